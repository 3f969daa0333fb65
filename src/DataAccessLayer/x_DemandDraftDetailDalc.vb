' Maps x_DemandDraftDetail model objects to and from rows of the x_DemandDraftDetail table through
' the Enterprise Library Database abstraction. For Insert, Update, Delete and Retrieve, the
' shorter overloads forward to one full overload. That overload resolves a Database from the given
' connection string name or the ConfigManager default, builds SQL text with named parameters, and
' runs it either on its own or on the caller's DbTransaction. No state is kept between calls: each
' call creates its own Database and command. BuildList turns rows read back into model objects,
' and two reflection helpers convert between model lists and DataTables whose columns are named
' after the model's properties.
#Region "Namespace Reference"

Imports System
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' The table's columns and the model's properties must line up. BuildList reads eight fixed
    ''' column names, while ToListOfObjects and ToDataTable use every public property of the model
    ''' by name.
    ''' </summary>
    Public Class x_DemandDraftDetailDalc

#Region "Insert Method"

        ''' <summary>
        ''' Overloads without a ByRef id throw away the generated key, so use one of the ByRef
        ''' overloads when the new DemandDraftDetailId is needed. An empty connection string name
        ''' selects the configured default.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail)
            Dim DemandDraftDetailId As Integer = 0
            Insert(x_demanddraftdetail, Nothing, String.Empty, DemandDraftDetailId)
        End Sub

        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal connectionStringName As String)
            Dim DemandDraftDetailId As Integer = 0
            Insert(x_demanddraftdetail, Nothing, connectionStringName, DemandDraftDetailId)
        End Sub

        ''' <summary>
        ''' The identity produced by the insert is written back into the caller's variable through
        ''' the ByRef parameter.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByRef DemandDraftDetailId As Int32)
            Insert(x_demanddraftdetail, Nothing, String.Empty, DemandDraftDetailId)
        End Sub

        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal connectionStringName As String, ByRef DemandDraftDetailId As Int32)
            Insert(x_demanddraftdetail, Nothing, connectionStringName, DemandDraftDetailId)
        End Sub

        ''' <summary>
        ''' When a transaction is passed, the insert joins it and the connection is left open so the
        ''' caller can commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction, ByRef DemandDraftDetailId As Int32)
            Insert(x_demanddraftdetail, transaction, String.Empty, DemandDraftDetailId)
        End Sub

        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim DemandDraftDetailId As Integer = 0
            Insert(x_demanddraftdetail, transaction, connectionStringName, DemandDraftDetailId)
        End Sub

        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction)
            Dim DemandDraftDetailId As Integer = 0
            Insert(x_demanddraftdetail, transaction, String.Empty, DemandDraftDetailId)
        End Sub

        ''' <summary>
        ''' This method performs insert operation to the x_DemandDraftDetail entity in .
        ''' </summary>
        ''' <param name="x_demanddraftdetail">In parameter is of x_DemandDraftDetail Model type and contains entity field values as its property. The property which values are not set are consider as null value in database.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DemandDraftDetailId As Int32)
            ' Nothing and an empty name both fall back to ConfigManager.ConnectionStringName, and
            ' Update, Delete and Retrieve resolve the database the same way.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder()
            ' DemandDraftDetailId is left out of the column list because the database generates it
            ' and the trailing select reads it back.
            sql.Append("insert into x_DemandDraftDetail(")
            sql.Append("[DemandDraftId], [TransactionId], [LedgerId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            ' Each placeholder comes from BuildParameterName so its text matches the name used
            ' when the parameter is added below, and the seven placeholders must stay in the same
            ' order as the column list.
            sql.AppendFormat("{0}", db.BuildParameterName("DemandDraftId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("TransactionId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LedgerId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")
            ' scope_identity() returns the identity created by this statement in the current
            ' scope, so the one batch both inserts and yields the new key as its single scalar
            ' value.
            sql.Append(" select scope_identity()")

            cmd = db.GetSqlStringCommand(sql.ToString())

            Dim dbValue As Object
            ' Insert always writes all seven columns, and any property without a value or holding
            ' DateTime.MinValue is stored as NULL. Int32.MinValue gets no special treatment here
            ' and is written as it is.
            If x_demanddraftdetail.DemandDraftId.HasValue Then
                dbValue = x_demanddraftdetail.DemandDraftId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DemandDraftId"), DbType.Int32, dbValue)

            If x_demanddraftdetail.TransactionId.HasValue Then
                dbValue = x_demanddraftdetail.TransactionId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("TransactionId"), DbType.Int32, dbValue)

            If x_demanddraftdetail.LedgerId.HasValue Then
                dbValue = x_demanddraftdetail.LedgerId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LedgerId"), DbType.Int32, dbValue)

            If x_demanddraftdetail.CreatedBy.HasValue Then
                dbValue = x_demanddraftdetail.CreatedBy
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, dbValue)

            If x_demanddraftdetail.CreatedOn.HasValue AndAlso x_demanddraftdetail.CreatedOn.Value <> DateTime.MinValue Then
                dbValue = x_demanddraftdetail.CreatedOn
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbValue)

            If x_demanddraftdetail.LastModifiedBy.HasValue Then
                dbValue = x_demanddraftdetail.LastModifiedBy
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbValue)

            If x_demanddraftdetail.LastModifiedOn.HasValue AndAlso x_demanddraftdetail.LastModifiedOn.Value <> DateTime.MinValue Then
                dbValue = x_demanddraftdetail.LastModifiedOn
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbValue)

            Try
                ' Without a transaction the Database supplies its own connection for the command;
                ' with one, the command runs on the transaction's connection.
                If transaction Is Nothing Then
                    ' If the table's next identity is 105, ExecuteScalar returns that value (a
                    ' decimal from scope_identity), CInt narrows it, and the caller's
                    ' DemandDraftDetailId becomes 105.
                    DemandDraftDetailId = CInt(db.ExecuteScalar(cmd))
                Else
                    DemandDraftDetailId = CInt(db.ExecuteScalar(cmd, transaction))

                End If

            Catch ex As Exception
                ' Failures such as constraint violations reach the caller, and the ByRef id keeps
                ' whatever value it had before the call.
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed, because a
                ' transaction's connection belongs to the caller and must stay open for further
                ' commands and the commit.
                If transaction Is Nothing AndAlso _
                    Not cmd.Connection Is Nothing AndAlso _
                    cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If
            End Try
        End Sub

#End Region

#Region " Update Methods "

        ''' <summary>
        ''' This method performs update operation to the x_DemandDraftDetail entity in .
        ''' </summary>
        ''' <param name="x_demanddraftdetail">In parameter is of x_DemandDraftDetail Model type and contains entity field values as its property. The property which values are not set are consider as null value in database.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal x_demanddraftdetail As x_DemandDraftDetail) As Integer
            ' Without criteria the row is matched on the entity's DemandDraftDetailId; the result
            ' is the number of rows the statement affected.
            Return Update(x_demanddraftdetail, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction) As Integer
            Return Update(x_demanddraftdetail, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_demanddraftdetail, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' With criteria, the given text replaces the key match in the WHERE clause, so one call
        ''' can change many rows and give each the same SET values.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal criteria As String) As Integer
            Return Update(x_demanddraftdetail, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_demanddraftdetail, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_demanddraftdetail, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' The SET list is built first from the properties that have a value, the WHERE clause is
        ''' added next, and the update prefix is inserted last. Parameters are then added under the
        ''' same names, and the row count from ExecuteNonQuery is returned.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder()
            ' Only properties that have a value join the SET list, so this is a partial update. If
            ' no column property is set, no statement is sent and 0 is returned.
            If x_demanddraftdetail.DemandDraftId.HasValue Then
                ' The builder stays empty until the first SET entry, so a comma goes only between
                ' entries and never in front of the first one.
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("DemandDraftId = {0}", db.BuildParameterName("DemandDraftId"))
            End If
            If x_demanddraftdetail.TransactionId.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("TransactionId = {0}", db.BuildParameterName("TransactionId"))
            End If
            If x_demanddraftdetail.LedgerId.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LedgerId = {0}", db.BuildParameterName("LedgerId"))
            End If
            If x_demanddraftdetail.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_demanddraftdetail.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_demanddraftdetail.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_demanddraftdetail.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' Returning here skips the database completely, so a result of 0 can mean either that
            ' nothing was set or that no row matched.
            If sql.Length = 0 Then
                Return 0
            End If

            ' For example, with only LedgerId = 7 set, DemandDraftDetailId = 12 and no criteria,
            ' the text becomes "update x_DemandDraftDetail set LedgerId = <LedgerId param>  where
            ' DemandDraftDetailId = <key param>", and it returns 1 if row 12 exists and 0
            ' otherwise.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  DemandDraftDetailId = {0}", db.BuildParameterName("DemandDraftDetailId"))
            Else
                ' The criteria text is appended unchanged as raw SQL, so it must be a complete,
                ' valid condition that uses the table's column names.
                sql.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted only now so that the emptiness check above tests the SET list
            ' alone.
            sql.Insert(0, "update x_DemandDraftDetail set ")

            cmd = db.GetSqlStringCommand(sql.ToString())

            ' In Update, Int32.MinValue and, for the date columns, DateTime.MinValue act as
            ' markers that write NULL. Setting a property to that value clears the column, while a
            ' property with no value leaves its column unchanged.
            If x_demanddraftdetail.DemandDraftId.HasValue Then
                If x_demanddraftdetail.DemandDraftId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DemandDraftId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DemandDraftId"), DbType.Int32, x_demanddraftdetail.DemandDraftId.Value)
                End If
            End If

            If x_demanddraftdetail.TransactionId.HasValue Then
                If x_demanddraftdetail.TransactionId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionId"), DbType.Int32, x_demanddraftdetail.TransactionId.Value)
                End If
            End If

            If x_demanddraftdetail.LedgerId.HasValue Then
                If x_demanddraftdetail.LedgerId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LedgerId"), DbType.Int32, x_demanddraftdetail.LedgerId.Value)
                End If
            End If

            If x_demanddraftdetail.CreatedBy.HasValue Then
                If x_demanddraftdetail.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_demanddraftdetail.CreatedBy.Value)
                End If
            End If

            ' For example, CreatedOn = DateTime.MinValue has already put "CreatedOn = <param>"
            ' into the SET list, and here DBNull is bound to it, so the stored date is cleared.
            If x_demanddraftdetail.CreatedOn.HasValue Then
                If x_demanddraftdetail.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_demanddraftdetail.CreatedOn.Value)
                End If
            End If

            If x_demanddraftdetail.LastModifiedBy.HasValue Then
                If x_demanddraftdetail.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_demanddraftdetail.LastModifiedBy.Value)
                End If
            End If

            If x_demanddraftdetail.LastModifiedOn.HasValue Then
                If x_demanddraftdetail.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_demanddraftdetail.LastModifiedOn.Value)
                End If
            End If

            ' The key parameter is added only in key mode, matching the placeholder appended
            ' earlier; with criteria the text has no such placeholder.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("DemandDraftDetailId"), DbType.Int32, x_demanddraftdetail.DemandDraftDetailId)
            End If

            Try
                If transaction Is Nothing Then
                    Return (db.ExecuteNonQuery(cmd))
                Else
                    Return (db.ExecuteNonQuery(cmd, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso _
                    Not cmd.Connection Is Nothing AndAlso _
                    cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If
            End Try

        End Function

#End Region

#Region " Delete Methods "


        ''' <summary>
        ''' Only the entity's DemandDraftDetailId is used; its other properties play no part in the
        ''' delete.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraftdetail As x_DemandDraftDetail) As Integer
            Return Delete(x_demanddraftdetail, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_demanddraftdetail, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_demanddraftdetail, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' The criteria-only overloads pass Nothing as the entity, so criteria must be non-empty
        ''' here, because otherwise the key would be read from a missing entity. For example,
        ''' Delete("DemandDraftId = 9") removes every row with that value.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method performs delete operation to the x_DemandDraftDetail entity in .
        ''' </summary>
        ''' <param name="x_demanddraftdetail">In parameter is of x_DemandDraftDetail Model type and uses its primary key field values in where condition of delete operation.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal x_demanddraftdetail As x_DemandDraftDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder()
            sql.AppendFormat("delete from x_DemandDraftDetail")

            ' An empty criteria selects key mode; any other text becomes the WHERE condition as
            ' written, and there is no mode that deletes without a condition.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where DemandDraftDetailId =  {0}", db.BuildParameterName("DemandDraftDetailId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sql.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("DemandDraftDetailId"), DbType.Int32, x_demanddraftdetail.DemandDraftDetailId)
            End If

            Try
                If transaction Is Nothing Then
                    ' The result is the number of rows removed, which is 0 when the key or
                    ' criteria matched nothing.
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso _
                    Not cmd.Connection Is Nothing AndAlso _
                    cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If
            End Try

        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' An empty criteria returns every row. Otherwise the text is joined after " where ", so
        ''' "LedgerId = 3" gives "select * from x_DemandDraftDetail where LedgerId = 3".
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DemandDraftDetail)
            Dim db As Database
            Dim sql As String = "select * from x_DemandDraftDetail"
            If Not String.IsNullOrEmpty(criteria) Then
                sql = sql + " where " + criteria
            End If
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' select * supplies all the columns BuildList reads by name, and the cast gives
                ' BuildList the DbDataReader type it expects.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed in Finally so it is released even when BuildList throws
                ' partway through the rows.
                If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method returns a List of x_DemandDraftDetail Model entities.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function Retrieve() As List(Of x_DemandDraftDetail)
            ' Returns every row of the table from the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_DemandDraftDetail)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' This method returns an instance of x_DemandDraftDetail Model entity which maps to a record in database.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal demanddraftdetailid As Int32, ByVal connectionStringName As String) As x_DemandDraftDetail
            ' The integer key is formatted straight into the criteria, so key 42 becomes
            ' "DemandDraftDetailId = 42" and runs through Retrieve.
            Dim x_demanddraftdetailList As List(Of [x_DemandDraftDetail]) = Retrieve(String.Format("DemandDraftDetailId = {0}", demanddraftdetailid), connectionStringName)

            ' When nothing matches the result is Nothing, not an empty object, so callers must
            ' check for it; if several rows matched, only the first is returned.
            If x_demanddraftdetailList.Count = 0 Then
                Return Nothing
            End If
            Return x_demanddraftdetailList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal demanddraftdetailid As Int32) As x_DemandDraftDetail
            Return RetrieveByKey(demanddraftdetailid, String.Empty)
        End Function

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_DemandDraftDetail)
            Dim x_demanddraftdetailList As New List(Of x_DemandDraftDetail)

            ' Each row read becomes a new model object, so the list follows the reader's row order
            ' and is empty when no row matched.
            Do While dataReader.Read()
                Dim x_demanddraftdetail As New x_DemandDraftDetail()

                ' A NULL column is skipped and the property keeps the value a new
                ' x_DemandDraftDetail starts with; the reader must expose each of these eight
                ' column names.
                If Not IsDBNull(dataReader("DemandDraftDetailId")) Then x_demanddraftdetail.DemandDraftDetailId = CInt(dataReader("DemandDraftDetailId"))

                If Not IsDBNull(dataReader("DemandDraftId")) Then x_demanddraftdetail.DemandDraftId = CInt(dataReader("DemandDraftId"))

                If Not IsDBNull(dataReader("TransactionId")) Then x_demanddraftdetail.TransactionId = CInt(dataReader("TransactionId"))

                If Not IsDBNull(dataReader("LedgerId")) Then x_demanddraftdetail.LedgerId = CInt(dataReader("LedgerId"))

                If Not IsDBNull(dataReader("CreatedBy")) Then x_demanddraftdetail.CreatedBy = CInt(dataReader("CreatedBy"))

                ' CDate turns the column value into a Date before it is assigned to the date
                ' property.
                If Not IsDBNull(dataReader("CreatedOn")) Then x_demanddraftdetail.CreatedOn = CDate(dataReader("CreatedOn"))

                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_demanddraftdetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))

                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_demanddraftdetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                x_demanddraftdetailList.Add(x_demanddraftdetail)
            Loop

            Return x_demanddraftdetailList
        End Function

        ''' <summary>
        ''' This method maps the dataset results to the x_demanddraftdetail model list.
        ''' </summary>
        ''' <param name="dt">Dataset as input parameter contains values from database</param>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DemandDraftDetail)
            ' An empty table gives Nothing rather than an empty list, unlike BuildList, so callers
            ' must handle both results.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim dr As DataRow
            Dim x_demanddraftdetailList As New List(Of x_DemandDraftDetail)
            Dim x_demanddraftdetail As New x_DemandDraftDetail()
            ' The property list is read once from a scratch instance and reused for every row; a
            ' new object is created for each row inside the loop.
            Dim properties As PropertyInfo() = x_demanddraftdetail.GetType().GetProperties()
            Dim index As Integer = 0

            Do While index < dt.Rows.Count
                dr = dt.Rows(index)
                x_demanddraftdetail = New x_DemandDraftDetail()

                For Each propertyInfo As PropertyInfo In properties
                    ' Every public property of the model needs a column of exactly the same name
                    ' in the table, and a DBNull cell sets the property to Nothing.
                    If dr(propertyInfo.Name) Is DBNull.Value Then
                        propertyInfo.SetValue(x_demanddraftdetail, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as it is, without conversion, so each
                        ' column's type must be assignable to its property's type.
                        propertyInfo.SetValue(x_demanddraftdetail, dr(propertyInfo.Name), Nothing)
                    End If
                Next

                x_demanddraftdetailList.Add(x_demanddraftdetail)
                index += 1
            Loop

            x_demanddraftdetail = Nothing
            properties = Nothing

            Return x_demanddraftdetailList
        End Function

#End Region

#Region " To DataTable Method "

        ''' <summary>
        ''' This method maps the List of x_demanddraftdetails to the dataset table.
        ''' </summary>
        ''' <param name="x_demanddraftdetailList">x_DemandDraftDetail list</param>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal x_demanddraftdetailList As List(Of x_DemandDraftDetail)) As DataTable
            ' An empty list gives Nothing rather than an empty table, so the caller must check for
            ' it.
            If x_demanddraftdetailList.Count = 0 Then
                Return Nothing
            End If

            ' The columns follow the properties of the first element's runtime type, and every
            ' later element is read with the same property list.
            Dim properties As PropertyInfo() = x_demanddraftdetailList(0).GetType().GetProperties()
            Dim dt As New DataTable()
            Dim index As Integer = 0

            Do While index < properties.Length
                Dim propertyInfo As PropertyInfo = properties(index)

                If propertyInfo.PropertyType.IsGenericType Then
                    ' A DataColumn cannot take a Nullable type, so the inner type name is cut from
                    ' the type's text. For example, "System.Nullable`1[System.Int32]" becomes
                    ' "System.Int32", which Type.GetType resolves without throwing and ignoring
                    ' case.
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If

                index += 1
            Loop

            index = 0

            Dim dr As DataRow
            Dim x_demanddraftdetail As x_DemandDraftDetail
            Do While index < x_demanddraftdetailList.Count
                x_demanddraftdetail = x_demanddraftdetailList(index)
                dr = dt.NewRow()

                For Each propertyInfo As PropertyInfo In properties
                    ' A property with no value boxes to Nothing and is stored as DBNull, which
                    ' keeps NULL apart from real zero or date values in the table.
                    If propertyInfo.GetValue(x_demanddraftdetail, Nothing) Is Nothing Then
                        dr(propertyInfo.Name) = DBNull.Value
                    Else
                        dr(propertyInfo.Name) = propertyInfo.GetValue(x_demanddraftdetail, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
                index += 1
            Loop

            dr = Nothing
            properties = Nothing

            Return dt
        End Function

#End Region

    End Class

End Namespace
