Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data access for the st_ReportDesign table, whose rows form a tree through
    ''' ParentReportId. Each method opens its database from the named connection string. When that
    ''' name is Nothing or empty, it uses ConfigManager.ConnectionStringName instead. Criteria
    ''' strings are appended to the SQL text exactly as written and are not parameterized. They must
    ''' already be a valid condition over this table's columns.
    ''' </summary>
    Public Class st_ReportDesignDalc

#Region " Insert Method's "

        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign)
            ' This overload discards the generated id. The local exists only to satisfy the ByRef
            ' parameter of the full overload.
            Dim ReportId As Integer = 0
            Insert(st_reportdesign, Nothing, String.Empty, ReportId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <remarks>Note: If name of connection string is not supplied then the default value is obtained from the ConnectionStringName property of the ConfigManager class.</remarks>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign, ByVal connectionStringName As String)
            Dim ReportId As Integer = 0
            Insert(st_reportdesign, Nothing, connectionStringName, ReportId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="ReportId">The automatic ID generated.</param>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign, ByRef ReportId As Integer)
            Insert(st_reportdesign, Nothing, String.Empty, ReportId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <remarks>Note: If name of connection string is not supplied then the default value is obtained from the ConnectionStringName property of the ConfigManager class.</remarks>
        ''' <param name="ReportId">The automatic ID generated.</param>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign, ByVal connectionStringName As String, ByRef ReportId As Integer)
            Insert(st_reportdesign, Nothing, connectionStringName, ReportId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="ReportId">The automatic ID generated.</param>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction, ByRef ReportId As Integer)
            Insert(st_reportdesign, transaction, String.Empty, ReportId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ReportId As Integer = 0
            Insert(st_reportdesign, transaction, connectionStringName, ReportId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction)
            Dim ReportId As Integer = 0
            Insert(st_reportdesign, transaction, String.Empty, ReportId)
        End Sub


        ''' <summary>
        ''' Inserts a record into the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">An entity of type st_ReportDesign.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <remarks>Note: If name of connection string is not supplied then the default value is obtained from the ConnectionStringName property of the ConfigManager class.</remarks>
        Public Shared Sub Insert(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReportId As Integer)
            ' ReportId itself is not inserted, because the table assigns it. The ByRef ReportId is
            ' written only after the statement succeeds. On any failure it keeps the value the
            ' caller passed in.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlQuery As New StringBuilder
            sqlQuery.Append("insert into st_ReportDesign(")
            sqlQuery.Append("[ParentReportId], [ReportItemCode], [ReportItemName], [SequenceNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("ParentReportId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ReportItemCode"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ReportItemName"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SequenceNo"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' This runs in the same batch as the insert, so scope_identity returns the identity
            ' generated by this statement, not one from a trigger or another session.
            ' ExecuteScalar reads it as the first column of the first row.
            sqlQuery.Append(" select scope_identity()")
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            Dim paramValue As Object
            ' Nothing and DateTime.MinValue become NULL here. Unlike Update, an Int32.MinValue
            ' is sent as that literal value.
            If st_reportdesign.ParentReportId Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.ParentReportId
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, paramValue)

            If st_reportdesign.ReportItemCode Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.ReportItemCode
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemCode"), DbType.String, paramValue)

            If st_reportdesign.ReportItemName Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.ReportItemName
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemName"), DbType.String, paramValue)

            If st_reportdesign.SequenceNo Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.SequenceNo
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, paramValue)

            If st_reportdesign.CreatedBy Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.CreatedBy
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            If st_reportdesign.CreatedOn Is Nothing OrElse st_reportdesign.CreatedOn.Value = DateTime.MinValue Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.CreatedOn
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If st_reportdesign.LastModifiedBy Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.LastModifiedBy
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            If st_reportdesign.LastModifiedOn Is Nothing OrElse st_reportdesign.LastModifiedOn.Value = DateTime.MinValue Then
                paramValue = DBNull.Value
            Else
                paramValue = st_reportdesign.LastModifiedOn
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
            Try
                If transaction Is Nothing Then
                    ' scope_identity yields a numeric value, and CInt converts it. A value beyond
                    ' the Int32 range raises an OverflowException, and ReportId is left unchanged.
                    ReportId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ReportId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch exp As Exception
                Throw exp
            Finally
                ' A caller-supplied transaction owns its connection, which must stay open for the
                ' caller's later commands. The connection is closed here only when no transaction
                ' was given.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
            End Try
        End Sub

#End Region

#Region " Update Method's "

        ''' <summary>
        ''' Updates a record in the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        Public Shared Function Update(ByVal st_reportdesign As Model.st_ReportDesign) As Integer
            Return Update(st_reportdesign, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Update(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction) As Integer

            Return Update(st_reportdesign, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Update(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(st_reportdesign, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="criteria">The condition to be met by a record in order to be updated.</param>
        Public Shared Function Update(ByVal st_reportdesign As Model.st_ReportDesign, ByVal criteria As String) As Integer
            Return Update(st_reportdesign, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="criteria">The condition to be met by a record in order to be updated.</param>
        Public Shared Function Update(ByVal st_reportdesign As Model.st_ReportDesign, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(st_reportdesign, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="criteria">The condition to be met by a record in order to be updated.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Update(ByVal st_reportdesign As Model.st_ReportDesign, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(st_reportdesign, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">A st_ReportDesign object.</param>
        ''' <param name="criteria">The condition to be met by a record in order to be updated.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <remarks>Note: If name of connection string is not supplied then the default value is obtained from the ConnectionStringName property of the ConfigManager class.</remarks>
        Public Shared Function Update(ByVal st_reportdesign As Model.st_ReportDesign, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Builds a partial update. A property that is Nothing is left out of the SET list, so
            ' its column keeps its stored value. To write NULL instead, set an Int32 or DateTime
            ' property to its MinValue. String properties have no such marker and cannot be
            ' cleared this way. If every property is Nothing, no statement is sent and 0 is
            ' returned. Otherwise returns the number of rows the database reports as affected.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim strSQL As New StringBuilder
            If st_reportdesign.ParentReportId Is Nothing Then
            Else
                ' A separator is added only once an assignment already exists, so the list reads
                ' ParentReportId = @p, SequenceNo = @s with no leading comma.
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("ParentReportId = {0}", db.BuildParameterName("ParentReportId"))
            End If
            If st_reportdesign.ReportItemCode Is Nothing Then
            Else
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("ReportItemCode = {0}", db.BuildParameterName("ReportItemCode"))
            End If
            If st_reportdesign.ReportItemName Is Nothing Then
            Else
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("ReportItemName = {0}", db.BuildParameterName("ReportItemName"))
            End If
            If st_reportdesign.SequenceNo Is Nothing Then
            Else
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
            End If
            If st_reportdesign.CreatedBy Is Nothing Then
            Else
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If st_reportdesign.CreatedOn Is Nothing Then
            Else
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If st_reportdesign.LastModifiedBy Is Nothing Then
            Else
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If st_reportdesign.LastModifiedOn Is Nothing Then
            Else
                If Not [String].IsNullOrEmpty(strSQL.ToString()) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If strSQL.Length = 0 Then
                Return 0
            End If

            ' With criteria, the entity's ReportId is ignored and every matching row receives the
            ' same values. Without criteria, only the row with this ReportId is targeted.
            If String.IsNullOrEmpty(criteria) Then
                strSQL.AppendFormat("  where  ReportId = {0}", db.BuildParameterName("ReportId"))
            Else
                strSQL.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted last because the comma checks above test whether the builder
            ' is empty. Adding this text first would put a comma before the first assignment.
            strSQL.Insert(0, "update st_ReportDesign set ")
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(strSQL.ToString())
            ' Parameters must be added for exactly the columns placed in the SET list, using the
            ' same Nothing tests as above. Otherwise the command has unbound or surplus
            ' parameters.
            If st_reportdesign.ParentReportId Is Nothing Then
            Else
                ' Int32.MinValue is the marker for writing NULL, so that value itself can never be
                ' stored through Update.
                If st_reportdesign.ParentReportId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, st_reportdesign.ParentReportId)
                End If
            End If
            If st_reportdesign.ReportItemCode Is Nothing Then
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemCode"), DbType.String, st_reportdesign.ReportItemCode)
            End If
            If st_reportdesign.ReportItemName Is Nothing Then
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemName"), DbType.String, st_reportdesign.ReportItemName)
            End If
            If st_reportdesign.SequenceNo Is Nothing Then
            Else
                If st_reportdesign.SequenceNo.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, st_reportdesign.SequenceNo)
                End If
            End If
            If st_reportdesign.CreatedBy Is Nothing Then
            Else
                If st_reportdesign.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, st_reportdesign.CreatedBy)
                End If
            End If
            If st_reportdesign.CreatedOn Is Nothing Then
            Else
                ' DateTime.MinValue plays the same role for dates: it clears the column rather
                ' than being written.
                If st_reportdesign.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, st_reportdesign.CreatedOn)
                End If
            End If
            If st_reportdesign.LastModifiedBy Is Nothing Then
            Else
                If st_reportdesign.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, st_reportdesign.LastModifiedBy)
                End If
            End If
            If st_reportdesign.LastModifiedOn Is Nothing Then
            Else
                If st_reportdesign.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, st_reportdesign.LastModifiedOn)
                End If
            End If
            ' Bound only when the WHERE clause built above refers to it.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, st_reportdesign.ReportId)
            End If
            Try
                Dim returnValue As Integer
                If transaction Is Nothing Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return returnValue
            Catch exp As Exception
                Throw exp
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
            End Try
        End Function
#End Region

#Region " Delete Method's "
        ''' <summary>
        ''' Deletes a record from the st_ReportDesign table by its primary key.
        ''' </summary>
        ''' <param name="st_reportdesign">The object to be deleted.</param>
        Public Shared Function Delete(ByVal st_reportdesign As Model.st_ReportDesign) As Integer
            Return Delete(st_reportdesign, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the st_ReportDesign table by its primary key.
        ''' </summary>
        ''' <param name="st_reportdesign">The object to be deleted.</param>
        ''' <param name="transaction">The transaction object if the delete operation is part of a transaction, or null otherwise.</param>
        Public Shared Function Delete(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction) As Integer
            Return Delete(st_reportdesign, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the st_ReportDesign table by its primary key.
        ''' </summary>
        ''' <param name="st_reportdesign">The object to be deleted.</param>
        ''' <param name="transaction">The transaction object if the delete operation is part of a transaction, or null otherwise.</param>
        Public Shared Function Delete(ByVal st_reportdesign As Model.st_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(st_reportdesign, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records from the st_ReportDesign table.
        ''' </summary>
        ''' <param name="criteria"> The condition to be met by a record in order to be deleted.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the st_ReportDesign table.
        ''' </summary>
        ''' <param name="criteria"> The condition to be met by a record in order to be deleted.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records from the st_ReportDesign table.
        ''' </summary>
        ''' <param name="criteria"> The condition to be met by a record in order to be deleted.</param>
        ''' <param name="transaction">The transaction object if the delete operation is part of a transaction, or null otherwise.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the st_ReportDesign table.
        ''' </summary>
        ''' <param name="st_reportdesign">The object to be deleted.</param>
        ''' <param name="criteria"> The condition to be met by a record in order to be deleted.</param>
        ''' <param name="transaction">The transaction object if the delete operation is part of a transaction, or null otherwise.</param>
        Public Shared Function Delete(ByVal st_reportdesign As Model.st_ReportDesign, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' With empty criteria, the row is chosen by the entity's ReportId, so the entity must
            ' not be Nothing. The criteria-only overloads pass Nothing as the entity and therefore
            ' need a non-empty condition. Only rows matched by the condition are removed here.
            ' Rows whose ParentReportId points at a deleted ReportId are left as they are. Returns
            ' the number of rows affected.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim strSQL As New StringBuilder
            strSQL.AppendFormat("delete from st_ReportDesign")
            If String.IsNullOrEmpty(criteria) Then
                strSQL.AppendFormat(" where ReportId =  {0}", db.BuildParameterName("ReportId"))
            Else
                strSQL.AppendFormat(" where {0}", criteria)
            End If
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(strSQL.ToString())
            If String.IsNullOrEmpty(criteria) Then
                ' The entity is read only on this path, so Nothing is acceptable whenever criteria
                ' is given.
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, st_reportdesign.ReportId)
            End If
            Try
                Dim returnValue As Integer
                If transaction Is Nothing Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return returnValue
            Catch exp As Exception
                Throw exp
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then _
                dbCommand.Connection.Close()
            End Try
        End Function

#End Region

#Region " Select Method's "

        ''' <summary>
        ''' Retrieves a list of st_ReportDesign entities.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Model.st_ReportDesign)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a list of st_ReportDesign entities.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.st_ReportDesign)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a list of st_ReportDesign entities.
        ''' </summary>
        ''' <param name="criteria"> The condition to be met by the entities to be retrieved.</param>
        '''<param name="connectionStringName">Name of the connection string.</param>
        ''' <remarks>Note: If name of connection string is not supplied then the default value is obtained from the ConnectionStringName property of the ConfigManager class.</remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.st_ReportDesign)
            ' Without criteria, every row of the table is read into memory.
            Dim sql As String = "select * from st_ReportDesign"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If
            ' Get the database object from the configuration using the enterprise library
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                ' BuildList runs to completion before Finally, so all rows are read while the
                ' reader is still open.
                Return BuildList(dataReader)
            Catch exp As Exception
                Throw exp
            Finally
                ' The reader is closed on both success and failure. The IsClosed test avoids
                ' closing it twice.
                If dataReader IsNot Nothing AndAlso Not (dataReader.IsClosed) Then dataReader.Close()
            End Try
        End Function
#End Region

#Region "Select By Key Method's"

        ''' <summary>
        '''  Retrieves an st_ReportDesign object.
        ''' </summary>
        ''' <param name="reportid">id to be used in where clause.</param>
        Public Shared Function RetrieveByKey(ByVal reportid As Integer) As Model.st_ReportDesign
            Return RetrieveByKey(reportid, String.Empty)
        End Function

        ''' <summary>
        '''  Retrieves an st_ReportDesign object.
        ''' </summary>
        ''' <param name="reportid">id to be used in where clause.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Function RetrieveByKey(ByVal reportid As Integer, ByVal connectionStringName As String) As Model.st_ReportDesign
            ' The key is an Integer, so the condition contains only digits, for example ReportId =
            ' 42. An empty result returns Nothing. If several rows matched, only the first would
            ' be returned.
            Dim st_reportdesignList As List(Of Model.st_ReportDesign) = Retrieve(String.Format("ReportId = {0}", reportid), connectionStringName)
            If st_reportdesignList.Count = 0 Then
                Return Nothing
            Else
                Return st_reportdesignList(0)
            End If
        End Function

#End Region

#Region " BuildList Method's "
        ''' <summary>
        ''' Reads every column by name, so the query must return all nine columns named below, or
        ''' the lookup fails. A NULL column is skipped, which leaves that property as the new object
        ''' set it. Returns an empty list, not Nothing, when there are no rows.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Model.st_ReportDesign)
            Dim st_reportdesignList As New List(Of Model.st_ReportDesign)
            Dim st_reportdesign As Model.st_ReportDesign
            While dataReader.Read()
                st_reportdesign = New Model.st_ReportDesign()
                If Not IsDBNull(dataReader("ReportId")) Then
                    ' Convert.ToInt32 accepts any numeric column type whose value fits in Int32.
                    st_reportdesign.ReportId = Convert.ToInt32((dataReader("ReportId")))
                End If
                If Not IsDBNull(dataReader("ParentReportId")) Then
                    st_reportdesign.ParentReportId = Convert.ToInt32((dataReader("ParentReportId")))
                End If
                If Not IsDBNull(dataReader("ReportItemCode")) Then
                    st_reportdesign.ReportItemCode = Convert.ToString((dataReader("ReportItemCode")))
                End If
                If Not IsDBNull(dataReader("ReportItemName")) Then
                    st_reportdesign.ReportItemName = Convert.ToString((dataReader("ReportItemName")))
                End If
                If Not IsDBNull(dataReader("SequenceNo")) Then
                    st_reportdesign.SequenceNo = Convert.ToInt32((dataReader("SequenceNo")))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    st_reportdesign.CreatedBy = Convert.ToInt32((dataReader("CreatedBy")))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    st_reportdesign.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    st_reportdesign.LastModifiedBy = Convert.ToInt32((dataReader("LastModifiedBy")))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    st_reportdesign.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
                End If
                st_reportdesignList.Add(st_reportdesign)
            End While
            Return st_reportdesignList
        End Function
#End Region

#Region " ToList Method's "
        ''' <summary>
        ''' Returns Nothing, not an empty list, for a table with no rows. Every public property of
        ''' st_ReportDesign needs a column of the same name in dt, or the row lookup throws. Each
        ''' column's values must already have the property's type, because SetValue assigns them
        ''' without conversion. For example, an Int64 column fails against an Int32 property.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.st_ReportDesign)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim dataRow As DataRow
            Dim objectList As New List(Of Model.st_ReportDesign)
            ' This first instance only supplies the property list. Each row gets its own new
            ' object below.
            Dim obj As New Model.st_ReportDesign()
            Dim propertyInfoList As System.Reflection.PropertyInfo() = obj.[GetType]().GetProperties()
            For ictr As Integer = 0 To dt.Rows.Count - 1
                dataRow = dt.Rows(ictr)
                obj = New Model.st_ReportDesign()
                For Each propertyInfo As System.Reflection.PropertyInfo In propertyInfoList
                    ' DBNull cannot be assigned to a property, so it is mapped to Nothing.
                    If dataRow(propertyInfo.Name) Is DBNull.Value Then
                        propertyInfo.SetValue(obj, Nothing, Nothing)
                    Else
                        propertyInfo.SetValue(obj, dataRow(propertyInfo.Name), Nothing)
                    End If
                Next
                objectList.Add(obj)
            Next
            obj = Nothing
            propertyInfoList = Nothing
            Return objectList
        End Function
#End Region

#Region " To DataTable Method's  "

        ''' <summary>
        ''' Function to get a populated DataTable.
        ''' </summary>
        ''' <param name="st_reportdesignList">The object to be converted.</param>
        ''' <returns></returns>
        Public Shared Function ToDataTable(ByVal st_reportdesignList As List(Of Model.st_ReportDesign)) As DataTable
            ' An empty list yields Nothing rather than an empty table. A Nothing list throws on
            ' this line.
            If st_reportdesignList.Count = 0 Then Return Nothing
            ' Columns come from the first item's runtime type. Every later item is read through
            ' the same property list, so all items must be of that type.
            Dim propertyInfoList As System.Reflection.PropertyInfo() = st_reportdesignList(0).GetType().GetProperties()
            Dim ictr As Integer = 0
            'to create an In-Memory DataTable
            Dim dataTable As New DataTable()

            'Adding Columns to dataTable corresponding to properties in the enitity
            While ictr < propertyInfoList.Length
                Dim propertyInfo As System.Reflection.PropertyInfo = propertyInfoList(ictr)
                ' following condition checks for nullable types in entity
                If propertyInfo.PropertyType.IsGenericType Then
                    ' Unwraps Nullable(Of T) by name, because a DataColumn does not accept a
                    ' nullable type. For Nullable(Of Int32), ToString gives
                    ' System.Nullable`1[System.Int32]. Taking the text from the first bracket and
                    ' removing the brackets leaves System.Int32. Type.GetType is called without
                    ' throwing and ignoring case. A bare name like this resolves only for types in
                    ' the core library or the calling assembly.
                    dataTable.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Reference types such as String are used directly, and DataColumn already
                    ' allows DBNull for them.
                    dataTable.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
                ictr += 1
            End While
            Dim dataRow As DataRow = Nothing
            Dim st_reportdesign As Model.st_ReportDesign = Nothing
            ictr = 0

            ' Rows are added in list order, so table row n matches list item n.
            While ictr < st_reportdesignList.Count
                st_reportdesign = st_reportdesignList(ictr)
                dataRow = dataTable.NewRow()
                ' to copy the property values into the columns
                For Each propertyInfo As System.Reflection.PropertyInfo In propertyInfoList
                    ' A DataRow marks missing values with DBNull.Value, so Nothing is translated.
                    ' Each getter runs twice per property here, so getters must return the same
                    ' value on repeated calls.
                    If propertyInfo.GetValue(st_reportdesign, Nothing) Is Nothing Then
                        dataRow(propertyInfo.Name) = DBNull.Value
                    Else
                        dataRow(propertyInfo.Name) = propertyInfo.GetValue(st_reportdesign, Nothing)
                    End If
                Next
                dataTable.Rows.Add(dataRow)
                ictr += 1
            End While
            dataRow = Nothing
            propertyInfoList = Nothing
            Return dataTable
        End Function

#End Region

    End Class

End Namespace
