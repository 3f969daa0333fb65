Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
    ''' <summary>
    ''' Data-access class for the x_CashierScrollDetail table, built only from shared methods. Each
    ''' call creates its own Database, builds SQL text with provider-formatted parameter names, and
    ''' runs it either standalone or inside a caller-supplied DbTransaction. Row data moves through
    ''' x_CashierScrollDetail instances, whose Nothing-valued properties stand for columns to skip
    ''' or to store as NULL.
    ''' </summary>
    Public Class x_CashierScrollDetailDalc

#Region "Insert"
        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail)
            ' Passing Nothing for the ByRef id argument hands the full overload a temporary
            ' variable, so the generated identity is discarded. The same happens in every overload
            ' without an id parameter.
            Insert(x_cashierscrolldetail, Nothing, String.Empty, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal connectionStringName As String)
            Insert(x_cashierscrolldetail, Nothing, connectionStringName, Nothing)
        End Sub
        ''' <summary>
        ''' Use this overload, or another one with a ByRef CashierScrollDetailId, when the caller
        ''' needs the identity value the database assigns to the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByRef CashierScrollDetailId As Integer)
            Insert(x_cashierscrolldetail, Nothing, String.Empty, CashierScrollDetailId)
        End Sub

        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal connectionStringName As String, ByRef CashierScrollDetailId As Integer)
            Insert(x_cashierscrolldetail, Nothing, connectionStringName, CashierScrollDetailId)
        End Sub
        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction, ByRef CashierScrollDetailId As Integer)
            Insert(x_cashierscrolldetail, transaction, String.Empty, CashierScrollDetailId)
        End Sub

        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_cashierscrolldetail, transaction, connectionStringName, Nothing)
        End Sub
        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction)
            Insert(x_cashierscrolldetail, transaction, String.Empty, Nothing)
        End Sub
        ''' <summary>
        ''' Method to create a record in the x_CashierScrollDetail table
        ''' </summary>
        Public Shared Sub Insert(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CashierScrollDetailId As Integer)
            ' An empty or Nothing connectionStringName falls back to
            ' ConfigManager.ConnectionStringName. Every full overload in this class resolves the
            ' database the same way.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()
            Dim val As Object
            sqlQuery.Append("insert into x_CashierScrollDetail(")
            ' All seven data columns are always inserted. CashierScrollDetailId is not listed,
            ' because its value is read back from scope_identity below.
            sqlQuery.Append("[CashierScrollId], [DenominationId], [Quantity], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, for example @CashierScrollId on SQL
            ' Server. The same helper is used when adding the parameters, so the placeholders and
            ' the parameter names match.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("CashierScrollId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("DenominationId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Quantity"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' Appending scope_identity makes the batch return the identity created by this insert.
            ' ExecuteScalar then reads it in one round trip.
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Nothing becomes DBNull so that the column is written as NULL. Unlike Update, Insert
            ' gives Integer.MinValue no special meaning, so that value is stored as it stands.
            val = IIf(x_cashierscrolldetail.CashierScrollId Is Nothing, DBNull.Value, x_cashierscrolldetail.CashierScrollId)
            db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollId"), System.Data.DbType.Int32, val)
            val = IIf(x_cashierscrolldetail.DenominationId Is Nothing, DBNull.Value, x_cashierscrolldetail.DenominationId)
            db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), System.Data.DbType.Int32, val)
            val = IIf(x_cashierscrolldetail.Quantity Is Nothing, DBNull.Value, x_cashierscrolldetail.Quantity)
            db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), System.Data.DbType.Int32, val)
            val = IIf(x_cashierscrolldetail.CreatedBy Is Nothing, DBNull.Value, x_cashierscrolldetail.CreatedBy)
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, val)
            ' A CreatedOn of DateTime.MinValue is also stored as NULL. OrElse short-circuits, so
            ' .Value is only read when the property has a value.
            val = IIf(x_cashierscrolldetail.CreatedOn Is Nothing OrElse x_cashierscrolldetail.CreatedOn.Value = DateTime.MinValue, DBNull.Value, x_cashierscrolldetail.CreatedOn)
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, val)
            val = IIf(x_cashierscrolldetail.LastModifiedBy Is Nothing, DBNull.Value, x_cashierscrolldetail.LastModifiedBy)
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, val)
            val = IIf(x_cashierscrolldetail.LastModifiedOn Is Nothing OrElse x_cashierscrolldetail.LastModifiedOn.Value = DateTime.MinValue, DBNull.Value, x_cashierscrolldetail.LastModifiedOn)
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, val)

            Try

                If transaction Is Nothing Then
                    ' SQL Server returns scope_identity as a numeric value, and CInt narrows it
                    ' into the Integer id that is handed back to the caller.
                    CashierScrollDetailId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CashierScrollDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If


            Catch ex As Exception
                Throw ex
            Finally
                ' The command's connection is closed here only when no transaction was given. A
                ' transaction's connection belongs to the caller, who still needs it for commit or
                ' rollback.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update"
        Public Shared Function Update(ByVal x_cashierscrolldetail As x_CashierScrollDetail) As Integer
            ' Passing Nothing for criteria makes the full overload update the single row whose key
            ' is x_cashierscrolldetail.CashierScrollDetailId.
            Return Update(x_cashierscrolldetail, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Update(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction) As Integer
            Return Update(x_cashierscrolldetail, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Update(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_cashierscrolldetail, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' criteria is a raw SQL condition placed after WHERE, and it replaces the key match. Every
        ''' row it selects receives the same SET values.
        ''' </summary>
        Public Shared Function Update(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal criteria As String) As Integer
            Return Update(x_cashierscrolldetail, criteria, Nothing, String.Empty)
        End Function
        Public Shared Function Update(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_cashierscrolldetail, criteria, Nothing, connectionStringName)
        End Function
        Public Shared Function Update(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_cashierscrolldetail, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Method to update a record in the x_CashierScrollDetail table.
        ''' </summary>
        Public Shared Function Update(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal criteria As String, ByVal transaction As DbTransaction,
        ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            ' Only properties that are not Nothing become SET clauses, so a partial object updates
            ' only the columns it carries. The comma is added only after an earlier clause exists,
            ' which keeps the list well-formed whatever subset is present.
            If x_cashierscrolldetail.CashierScrollId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CashierScrollId = {0}", db.BuildParameterName("CashierScrollId"))
            End If
            If x_cashierscrolldetail.DenominationId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("DenominationId = {0}", db.BuildParameterName("DenominationId"))
            End If
            If x_cashierscrolldetail.Quantity IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
            End If
            If x_cashierscrolldetail.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' For dates, a non-Nothing value always produces a clause. Here DateTime.MinValue is
            ' only turned into NULL later, when the parameter is added, and is not skipped.
            If x_cashierscrolldetail.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_cashierscrolldetail.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_cashierscrolldetail.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' If every property is Nothing, there is nothing to set. The method returns 0 affected
            ' rows without building a command or touching the database.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' The WHERE clause is appended before the UPDATE prefix is inserted at position 0. For
            ' example, with only Quantity=5 set and no criteria, the text becomes "update
            ' x_CashierScrollDetail set Quantity = @Quantity  where  CashierScrollDetailId =
            ' @CashierScrollDetailId".
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  CashierScrollDetailId = {0}", db.BuildParameterName("CashierScrollDetailId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            sqlQuery.Insert(0, "update x_CashierScrollDetail set ")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Each parameter is added under the same Nothing test that produced its SET clause, so
            ' every placeholder in the text has exactly one value. A change to one block needs the
            ' matching change in the other.
            If x_cashierscrolldetail.CashierScrollId IsNot Nothing Then
                ' Integer.MinValue is the sentinel for clearing a column. It writes NULL, whereas
                ' Nothing leaves the column unchanged.
                If x_cashierscrolldetail.CashierScrollId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollId"), DbType.Int32, x_cashierscrolldetail.CashierScrollId)
                End If
            End If

            If x_cashierscrolldetail.DenominationId IsNot Nothing Then
                If x_cashierscrolldetail.DenominationId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, x_cashierscrolldetail.DenominationId)
                End If
            End If

            If x_cashierscrolldetail.Quantity IsNot Nothing Then
                If x_cashierscrolldetail.Quantity.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Int32, x_cashierscrolldetail.Quantity)
                End If
            End If

            If x_cashierscrolldetail.CreatedBy IsNot Nothing Then
                If x_cashierscrolldetail.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_cashierscrolldetail.CreatedBy)
                End If
            End If

            If x_cashierscrolldetail.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue plays the same clearing role for date columns and sets them to
                ' NULL.
                If x_cashierscrolldetail.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashierscrolldetail.CreatedOn)
                End If
            End If

            If x_cashierscrolldetail.LastModifiedBy IsNot Nothing Then
                If x_cashierscrolldetail.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashierscrolldetail.LastModifiedBy)
                End If
            End If

            If x_cashierscrolldetail.LastModifiedOn IsNot Nothing Then
                If x_cashierscrolldetail.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashierscrolldetail.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only on the key path, matching the placeholder emitted at
            ' the WHERE step. On the criteria path the condition carries its own values inline.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollDetailId"), DbType.Int32, x_cashierscrolldetail.CashierScrollDetailId)
            End If

            Try

                If transaction Is Nothing Then
                    ' The returned value is the ExecuteNonQuery row count. It is 0 when no row
                    ' matches the key or the criteria.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Same connection rule as in Insert: the connection is closed only when this
                ' method owned it, with no transaction passed in.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Delete"
        Public Shared Function Delete(ByVal x_cashierscrolldetail As x_CashierScrollDetail) As Integer
            ' The overloads that take an entity pass Nothing criteria, so they delete by the
            ' entity's CashierScrollDetailId key.
            Return Delete(x_cashierscrolldetail, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Delete(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_cashierscrolldetail, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Delete(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_cashierscrolldetail, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' The criteria overloads pass Nothing for the entity. The full method only reads the
        ''' entity on the key path, so a non-empty criteria is what keeps it from being
        ''' dereferenced.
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
        ''' Method to delete a record in the x_CashierScrollDetail table.
        ''' </summary>
        Public Shared Function Delete(ByVal x_cashierscrolldetail As x_CashierScrollDetail, ByVal criteria As String, ByVal transaction As DbTransaction,
        ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            sqlQuery.AppendFormat("delete from x_CashierScrollDetail")

            ' Either branch produces a WHERE clause, so this method never issues an unconditioned
            ' delete. An empty criteria always means "delete by key".
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where CashierScrollDetailId =  {0}", db.BuildParameterName("CashierScrollDetailId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' This key parameter pairs with the placeholder written above, and both are present
            ' only when criteria is empty.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollDetailId"), DbType.Int32, x_cashierscrolldetail.CashierScrollDetailId)
            End If


            Try
                If transaction Is Nothing Then
                    ' The returned value is the number of rows removed, which is 0 when nothing
                    ' matched.
                    Return db.ExecuteNonQuery(dbCommand)

                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If


            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied, leaving a
                ' caller's transaction usable afterwards.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Retrieve"
        ''' <summary>
        ''' Method to Get List of records in the x_CashierScrollDetail table.            
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_CashierScrollDetail)
            ' select * returns every column. BuildList then picks columns by name, so the table
            ' must keep the eight column names it reads.
            Dim commandText As String = "select * from x_CashierScrollDetail"
            If Not String.IsNullOrEmpty(criteria) Then
                ' criteria is appended as raw SQL after WHERE. An empty or Nothing criteria
                ' returns the whole table.
                commandText += " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' The reader is materialised into a list before the Finally block closes it. That
                ' is why BuildList has to finish reading inside this Try.
                dataReader = CType(db.ExecuteReader(CommandType.Text, commandText), DbDataReader)

                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

        End Function
        ''' <summary>
        ''' Method to Get List of records in the x_CashierScrollDetail table without paging
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_CashierScrollDetail)
            ' Both empty arguments mean the whole table from the default connection string.
            Return Retrieve(String.Empty, String.Empty)
        End Function
        ''' <summary>
        ''' Method to Get List of records in the x_CashierScrollDetail table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_CashierScrollDetail)
            Return Retrieve(criteria, String.Empty)
        End Function
        ''' <summary>
        ''' Method to Get a single record in the x_CashierScrollDetail table.
        ''' Returns Null if no records are found.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal cashierscrolldetailid As Integer, ByVal connectionStringName As String) As x_CashierScrollDetail
            ' The integer key is formatted into a criteria string. For example, 42 becomes
            ' "CashierScrollDetailId = 42", and that string goes through the general Retrieve
            ' path.
            Dim x_cashierscrolldetailList As List(Of x_CashierScrollDetail) = Retrieve(String.Format("CashierScrollDetailId = {0}", cashierscrolldetailid), connectionStringName)
            If x_cashierscrolldetailList.Count = 0 Then
                Return Nothing
            Else
                ' Only the first element is returned. Any further rows matching the key are
                ' ignored.
                Return x_cashierscrolldetailList(0)
            End If
        End Function
        Public Shared Function RetrieveByKey(ByVal cashierscrolldetailid As Integer) As x_CashierScrollDetail
            Return RetrieveByKey(cashierscrolldetailid, String.Empty)
        End Function
#End Region

#Region "BuildList"
        ''' <summary>
        ''' BuildList reads forward through the reader, creating one entity per row. It assumes the
        ''' reader is positioned before the first row and leaves it at the end.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_CashierScrollDetail)
            Dim x_cashierscrolldetailList As New List(Of x_CashierScrollDetail)

            While dataReader.Read()
                Dim x_cashierscrolldetail As New x_CashierScrollDetail()

                ' A DBNull column leaves the matching property at its default instead of assigning
                ' a value. For Nullable properties that default is Nothing.
                If Not IsDBNull(dataReader("CashierScrollDetailId")) Then
                    x_cashierscrolldetail.CashierScrollDetailId = CInt(dataReader("CashierScrollDetailId"))
                End If

                If Not IsDBNull(dataReader("CashierScrollId")) Then
                    x_cashierscrolldetail.CashierScrollId = CInt(dataReader("CashierScrollId"))
                End If

                If Not IsDBNull(dataReader("DenominationId")) Then
                    x_cashierscrolldetail.DenominationId = CInt(dataReader("DenominationId"))
                End If

                If Not IsDBNull(dataReader("Quantity")) Then
                    x_cashierscrolldetail.Quantity = CInt(dataReader("Quantity"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_cashierscrolldetail.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate converts the provider's date value. CreatedOn and LastModifiedOn are
                    ' the only date-typed fields read here.
                    x_cashierscrolldetail.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_cashierscrolldetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_cashierscrolldetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                x_cashierscrolldetailList.Add(x_cashierscrolldetail)
            End While

            Return x_cashierscrolldetailList
        End Function
        ''' <summary>
        ''' ToListOfObjects maps DataTable rows to entities by reflection. Every public property of
        ''' x_CashierScrollDetail needs a same-named column in dt, because a missing column name
        ''' makes the row indexer throw.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_CashierScrollDetail)
            ' A table with zero rows yields Nothing rather than an empty list, so callers have to
            ' test for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim x_cashierscrolldetailList As New List(Of x_CashierScrollDetail)
            Dim x_cashierscrolldetail As New x_CashierScrollDetail()
            Dim dr As DataRow
            ' Properties are read once from a throwaway instance and reused for every row. The
            ' instance created here is replaced before any row is filled.
            Dim props As System.Reflection.PropertyInfo() = x_cashierscrolldetail.[GetType]().GetProperties()

            For rowCount As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowCount)
                x_cashierscrolldetail = New x_CashierScrollDetail()
                For Each pi As System.Reflection.PropertyInfo In props
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(x_cashierscrolldetail, Nothing, Nothing)
                    Else
                        ' The raw column value is assigned directly. Its runtime type must
                        ' therefore be assignable to the property, for example an Int32 column to
                        ' an Integer? property.
                        pi.SetValue(x_cashierscrolldetail, dr(pi.Name), Nothing)
                    End If
                Next
                x_cashierscrolldetailList.Add(x_cashierscrolldetail)
            Next
            x_cashierscrolldetail = Nothing
            props = Nothing
            Return x_cashierscrolldetailList
        End Function
        ''' <summary>
        ''' ToDataTable is the reverse of ToListOfObjects: one column per public property and one
        ''' row per entity. An empty list returns Nothing, and the column layout is taken from the
        ''' first element's type.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_cashierscrolldetailList As List(Of x_CashierScrollDetail)) As DataTable
            If x_cashierscrolldetailList.Count = 0 Then
                Return Nothing
            End If

            Dim props As System.Reflection.PropertyInfo() = x_cashierscrolldetailList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim count As Integer

            For count = 0 To props.Length - 1
                Dim [property] As System.Reflection.PropertyInfo = props(count)
                ' DataColumn does not accept Nullable types, so the underlying type is recovered
                ' from the type's name.
                If ([property].PropertyType.IsGenericType) Then
                    ' Worked example: Nullable(Of Integer) prints as
                    ' "System.Nullable`1[System.Int32]". The substring from "[" is
                    ' "[System.Int32]", and stripping the brackets gives "System.Int32". That name
                    ' is resolved with throwOnError False and ignoreCase True.
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            Dim dr As DataRow
            count = 0
            While (count < x_cashierscrolldetailList.Count)
                Dim x_cashierscrolldetail As x_CashierScrollDetail = x_cashierscrolldetailList(count)
                dr = dt.NewRow()
                For i As Integer = 0 To props.Length - 1
                    Dim [property] As System.Reflection.PropertyInfo = props(i)
                    ' A property that is Nothing is stored as DBNull, so empty Nullable values
                    ' turn into null cells instead of failing the assignment.
                    If [property].GetValue(x_cashierscrolldetail, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(x_cashierscrolldetail, Nothing)
                    End If
                Next
                ' The row is added only after every property column has been filled. Each entity
                ' therefore yields exactly one complete row, in list order.
                dt.Rows.Add(dr)
                count += 1
            End While
            dr = Nothing
            props = Nothing
            Return dt

        End Function
#End Region

    End Class
End Namespace
