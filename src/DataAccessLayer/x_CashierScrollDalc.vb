Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data-access class that maps the Model x_CashierScroll entity to the x_CashierScroll
    ''' table with hand-built SQL. Each operation has one full overload that does the work, and the
    ''' shorter overloads only fill in defaults. The defaults are no transaction, no criteria, and
    ''' the configured connection string name.
    ''' </summary>
    Public Class x_CashierScrollDalc

        ''' <summary>
        ''' Both parameterless-id overloads pass a literal 0 into the ByRef id argument. VB then
        ''' passes a temporary, so the generated key is discarded and this overload gives the caller
        ''' no way to learn the new CashierScrollId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll)
            Insert(x_cashierscroll, Nothing, [String].Empty, 0)
        End Sub

        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal connectionStringName As String)
            Insert(x_cashierscroll, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Here the caller's own variable is forwarded ByRef. After the call it holds the identity
        ''' value that the insert generated.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByRef CashierScrollId As Integer)
            Insert(x_cashierscroll, Nothing, [String].Empty, CashierScrollId)
        End Sub

        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal connectionStringName As String, ByRef CashierScrollId As Integer)
            Insert(x_cashierscroll, Nothing, connectionStringName, CashierScrollId)
        End Sub

        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction, ByRef CashierScrollId As Integer)
            Insert(x_cashierscroll, transaction, [String].Empty, CashierScrollId)
        End Sub

        ''' <summary>
        ''' This overload and the next also pass a literal 0, so the new key is lost here too even
        ''' though a transaction is used.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_cashierscroll, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction)
            Insert(x_cashierscroll, transaction, [String].Empty, 0)
        End Sub

        ''' <summary>
        ''' Builds a parameterised INSERT for eight columns, executes it, and writes the new
        ''' identity into CashierScrollId. Every entity value travels as a parameter, never as SQL
        ''' text.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CashierScrollId As Integer)

            Dim db As Database

            ' An empty or Nothing connection string name falls back to
            ' ConfigManager.ConnectionStringName. Any other name is handed to
            ' DatabaseFactory.CreateDatabase unchanged, so it must exist in the configuration.
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim objParam As Object
            Dim sqlCommand As New StringBuilder()

            sqlCommand.Append("insert into x_CashierScroll(")
            ' CashierScrollId is absent from the column list because the database supplies it. The
            ' entity's own CashierScrollId value is ignored on insert.
            sqlCommand.Append("[OrgElementId], [CashierId], [TransactionNumber], [TransactionDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, so with the SQL Server provider this
            ' emits @OrgElementId. The same call is repeated when the parameter is added, so the
            ' placeholder text and the parameter name always match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CashierId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionNumber"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' The trailing select makes the batch return the identity produced by this insert.
            ' ExecuteScalar reads that value as the first column of the first row.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' A nullable property with no value is stored as DBNull.Value, which writes NULL.
            ' Integer.MinValue gets no special treatment here and is inserted as that number.
            If x_cashierscroll.OrgElementId.HasValue Then
                objParam = x_cashierscroll.OrgElementId
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, objParam)

            If x_cashierscroll.CashierId.HasValue Then
                objParam = x_cashierscroll.CashierId
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, objParam)

            If x_cashierscroll.TransactionNumber.HasValue Then
                objParam = x_cashierscroll.TransactionNumber
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, objParam)

            ' Date columns additionally treat DateTime.MinValue as "no value". A property holding
            ' that sentinel is written as NULL rather than as the minimum date.
            If x_cashierscroll.TransactionDate.HasValue AndAlso x_cashierscroll.TransactionDate.Value <> DateTime.MinValue Then
                objParam = x_cashierscroll.TransactionDate
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, objParam)

            If x_cashierscroll.CreatedBy.HasValue Then
                objParam = x_cashierscroll.CreatedBy
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objParam)

            If x_cashierscroll.CreatedOn.HasValue AndAlso x_cashierscroll.CreatedOn.Value <> DateTime.MinValue Then
                objParam = x_cashierscroll.CreatedOn
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objParam)

            If x_cashierscroll.LastModifiedBy.HasValue Then
                objParam = x_cashierscroll.LastModifiedBy
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objParam)

            If x_cashierscroll.LastModifiedOn.HasValue AndAlso x_cashierscroll.LastModifiedOn.Value <> DateTime.MinValue Then
                objParam = x_cashierscroll.LastModifiedOn
            Else
                objParam = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objParam)

            Try
                If transaction Is Nothing Then
                    ' SCOPE_IDENTITY returns a numeric type, which arrives as Decimal. CInt
                    ' converts it to Integer, for example 1057D becomes 1057 in CashierScrollId.
                    CashierScrollId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CashierScrollId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                ' Exceptions are rethrown to the caller. The Finally block below still runs first.
                Throw ex
            Finally
                ' The connection is closed only when this method did not receive a transaction. A
                ' caller-supplied transaction keeps its connection open for the statements that
                ' follow.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' All short Update overloads route to the four-argument version. Passing Nothing as
        ''' criteria means "update the row whose CashierScrollId matches the entity".
        ''' </summary>
        Public Shared Function Update(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll) As Integer
            Return Update(x_cashierscroll, Nothing, Nothing, [String].Empty)
        End Function

        Public Shared Function Update(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction) As Integer
            Return Update(x_cashierscroll, Nothing, transaction, [String].Empty)
        End Function

        Public Shared Function Update(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_cashierscroll, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal criteria As String) As Integer
            Return Update(x_cashierscroll, criteria, Nothing, [String].Empty)
        End Function

        Public Shared Function Update(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_cashierscroll, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_cashierscroll, criteria, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' Builds an UPDATE whose SET list contains only the properties that have a value. It
        ''' returns the row count from ExecuteNonQuery, or 0 without touching the database when
        ''' nothing is set.
        ''' </summary>
        Public Shared Function Update(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            ' A property that is Nothing is omitted, so its column keeps its current value. The
            ' comma is added only when earlier assignments already exist. For example, with only
            ' CashierId and LastModifiedOn set, the text becomes "CashierId = @CashierId,
            ' LastModifiedOn = @LastModifiedOn".
            If x_cashierscroll.OrgElementId.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If
            If x_cashierscroll.CashierId.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CashierId = {0}", db.BuildParameterName("CashierId"))
            End If
            If x_cashierscroll.TransactionNumber.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionNumber = {0}", db.BuildParameterName("TransactionNumber"))
            End If
            If x_cashierscroll.TransactionDate.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
            If x_cashierscroll.CreatedBy.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_cashierscroll.CreatedOn.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_cashierscroll.LastModifiedBy.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_cashierscroll.LastModifiedOn.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property has a value the builder is still empty. The method returns 0 rows
            ' affected and never builds or runs a command.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria the row is matched on the entity's CashierScrollId. With criteria
            ' the given text is appended verbatim after "where" and the key is not used at all, so
            ' every matching row receives the same values.
            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  CashierScrollId = {0}", db.BuildParameterName("CashierScrollId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted at position 0 only now. The SET list was
            ' assembled first so that the length test above could detect an empty list.
            sqlCommand.Insert(0, "update x_CashierScroll set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Update has its own sentinels, Integer.MinValue for integers and DateTime.MinValue
            ' for dates. A property holding one of these sets the column to NULL. This is the only
            ' way to clear a column, because Nothing means "leave unchanged".
            If x_cashierscroll.OrgElementId.HasValue Then
                If x_cashierscroll.OrgElementId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_cashierscroll.OrgElementId)
                End If
            End If
            If x_cashierscroll.CashierId.HasValue Then
                If x_cashierscroll.CashierId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, x_cashierscroll.CashierId)
                End If
            End If
            If x_cashierscroll.TransactionNumber.HasValue Then
                If x_cashierscroll.TransactionNumber.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, x_cashierscroll.TransactionNumber)
                End If
            End If
            If x_cashierscroll.TransactionDate.HasValue Then
                If x_cashierscroll.TransactionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_cashierscroll.TransactionDate)
                End If
            End If
            If x_cashierscroll.CreatedBy.HasValue Then
                If x_cashierscroll.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_cashierscroll.CreatedBy)
                End If
            End If
            If x_cashierscroll.CreatedOn.HasValue Then
                If x_cashierscroll.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashierscroll.CreatedOn)
                End If
            End If
            If x_cashierscroll.LastModifiedBy.HasValue Then
                If x_cashierscroll.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashierscroll.LastModifiedBy)
                End If
            End If
            If x_cashierscroll.LastModifiedOn.HasValue Then
                If x_cashierscroll.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashierscroll.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only on the keyed path, matching the WHERE text built
            ' above. Criteria text has no parameters bound to it.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollId"), DbType.Int32, x_cashierscroll.CashierScrollId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed here only for the no-transaction path.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Entity-based overloads delete by the entity's CashierScrollId. They require a
        ''' non-Nothing entity.
        ''' </summary>
        Public Shared Function Delete(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll) As Integer
            Return Delete(x_cashierscroll, Nothing, Nothing, [String].Empty)
        End Function

        Public Shared Function Delete(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_cashierscroll, Nothing, transaction, [String].Empty)
        End Function

        Public Shared Function Delete(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_cashierscroll, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing as the entity. They therefore need a non-empty
        ''' criteria string, because an empty one falls back to the key path, which reads
        ''' CashierScrollId from that entity.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, [String].Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' Builds a DELETE with either a keyed or a caller-supplied WHERE clause and returns the
        ''' number of rows removed. A WHERE clause is always present, so this method never issues an
        ''' unconditional delete.
        ''' </summary>
        Public Shared Function Delete(ByVal x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from x_CashierScroll")

            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where CashierScrollId =  {0}", db.BuildParameterName("CashierScrollId"))
            Else
                ' The criteria string becomes raw SQL after "where". A criteria such as "CashierId
                ' = 7" removes every row for that cashier.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If [String].IsNullOrEmpty(criteria) Then
                ' The parameter is bound only when the WHERE text uses the key placeholder. This
                ' mirrors the branch used to build the statement.
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollId"), DbType.Int32, x_cashierscroll.CashierScrollId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects all columns, optionally filtered by a raw WHERE fragment, and maps each row
        ''' through BuildList. The result may be an empty list but is never Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_CashierScroll)

            Dim sqlCommand As String = "select * from x_CashierScroll"
            If Not [String].IsNullOrEmpty(criteria) Then
                ' The criteria is concatenated as SQL text with no parameters. Callers must supply
                ' a complete boolean expression, for example "TransactionDate >= '2000-01-01'".
                sqlCommand = sqlCommand + " where " + criteria
            End If

            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                ' The command is run as plain text through the Database object. Because no
                ' transaction is taken, this method always runs outside any caller transaction.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed even when BuildList throws. The IsClosed check avoids a
                ' second close on an already-closed reader.
                If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Empty criteria means no WHERE clause, so every row of the table is returned.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_CashierScroll)
            Return Retrieve([String].Empty, [String].Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_CashierScroll)
            Return Retrieve(criteria, [String].Empty)
        End Function

        ''' <summary>
        ''' The key is formatted straight into a criteria string, so 42 becomes "CashierScrollId =
        ''' 42". The method then reuses Retrieve rather than a parameterised query.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal cashierscrollid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_CashierScroll
            Dim x_cashierscrollList As List(Of Pelravia.Bank.Model.x_CashierScroll) = Retrieve([String].Format("CashierScrollId = {0}", cashierscrollid), connectionStringName)
            ' No match yields Nothing rather than an exception. If several rows matched, only the
            ' first one returned by the reader is used.
            If x_cashierscrollList.Count = 0 Then
                Return Nothing
            Else
                Return x_cashierscrollList(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal cashierscrollid As Integer) As Pelravia.Bank.Model.x_CashierScroll
            Return RetrieveByKey(cashierscrollid, [String].Empty)
        End Function

        ''' <summary>
        ''' Reads the reader forward to the end, creating one entity per row. Columns are looked up
        ''' by name, so the result set must contain all nine columns, which select * provides.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_CashierScroll)
            Dim x_cashierscrollList As New List(Of Pelravia.Bank.Model.x_CashierScroll)
            Dim x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll
            Do While (dataReader.Read())
                x_cashierscroll = New Pelravia.Bank.Model.x_CashierScroll()

                ' A NULL column leaves the property at the value a new entity starts with.
                ' Non-null values are converted with CInt or CDate before assignment.
                If (Not IsDBNull(dataReader("CashierScrollId"))) Then
                    x_cashierscroll.CashierScrollId = CInt(dataReader("CashierScrollId"))
                End If
                If (Not IsDBNull(dataReader("OrgElementId"))) Then
                    x_cashierscroll.OrgElementId = CInt(dataReader("OrgElementId"))
                End If
                If (Not IsDBNull(dataReader("CashierId"))) Then
                    x_cashierscroll.CashierId = CInt(dataReader("CashierId"))
                End If
                If (Not IsDBNull(dataReader("TransactionNumber"))) Then
                    x_cashierscroll.TransactionNumber = CInt(dataReader("TransactionNumber"))
                End If
                If (Not IsDBNull(dataReader("TransactionDate"))) Then
                    x_cashierscroll.TransactionDate = CDate(dataReader("TransactionDate"))
                End If
                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    x_cashierscroll.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    x_cashierscroll.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    x_cashierscroll.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    x_cashierscroll.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                x_cashierscrollList.Add(x_cashierscroll)
            Loop
            Return x_cashierscrollList
        End Function

        ''' <summary>
        ''' Copies a DataTable into entities by reflection, matching every public property of the
        ''' entity to a column with the same name. A table with zero rows returns Nothing, not an
        ''' empty list, so callers must test for Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_CashierScroll)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim x_cashierscrollList As New List(Of Pelravia.Bank.Model.x_CashierScroll)
                Dim drow As DataRow
                Dim i As Integer

                Dim x_cashierscroll As New Pelravia.Bank.Model.x_CashierScroll()
                ' Properties are read once from a throwaway instance and reused for every row. The
                ' instance is replaced inside the loop before any values are assigned.
                Dim props() As System.Reflection.PropertyInfo = x_cashierscroll.[GetType]().GetProperties()

                For i = 0 To dt.Rows.Count - 1
                    drow = dt.Rows(i)
                    x_cashierscroll = New Pelravia.Bank.Model.x_CashierScroll()

                    For Each currentProp As System.Reflection.PropertyInfo In props
                        ' Each property name must exist as a column, or the DataRow indexer
                        ' throws. DBNull becomes Nothing. Any other value is passed to SetValue as
                        ' is, so the column type must be assignable to the property type.
                        If drow(currentProp.Name) Is DBNull.Value Then
                            currentProp.SetValue(x_cashierscroll, Nothing, Nothing)
                        Else
                            currentProp.SetValue(x_cashierscroll, drow(currentProp.Name), Nothing)
                        End If
                    Next

                    x_cashierscrollList.Add(x_cashierscroll)
                Next

                x_cashierscroll = Nothing
                props = Nothing

                Return x_cashierscrollList
            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per entity. An empty
        ''' list returns Nothing. The column set comes from the runtime type of the first element.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_cashierscrollList As List(Of Pelravia.Bank.Model.x_CashierScroll)) As DataTable
            If x_cashierscrollList.Count = 0 Then
                Return Nothing
            Else
                Dim props() As System.Reflection.PropertyInfo = x_cashierscrollList(0).[GetType]().GetProperties()
                Dim dt As New DataTable()
                Dim drow As DataRow
                Dim i As Integer = 0

                While i < props.Length
                    Dim currentProp As System.Reflection.PropertyInfo = props(i)
                    ' DataColumn cannot take a Nullable type, so the generic argument is extracted
                    ' from the type name. "System.Nullable`1[System.Int32]" is cut from "[" to
                    ' give "[System.Int32]", the brackets are stripped to leave "System.Int32",
                    ' and that name is resolved with Type.GetType without throwing and ignoring
                    ' case.
                    If currentProp.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(currentProp.Name, System.Type.[GetType](currentProp.PropertyType.ToString().Substring(currentProp.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic property types such as String or Integer are used directly
                        ' as the column type.
                        dt.Columns.Add(New DataColumn(currentProp.Name, currentProp.PropertyType))
                    End If
                    i += 1
                End While

                i = 0
                Do While i < x_cashierscrollList.Count
                    Dim x_cashierscroll As Pelravia.Bank.Model.x_CashierScroll = x_cashierscrollList(i)

                    drow = dt.NewRow()

                    For Each currentProp As System.Reflection.PropertyInfo In props
                        ' A property that returns Nothing, including an empty Nullable, is stored
                        ' as DBNull.Value. The getter is called a second time to copy a non-null
                        ' value.
                        If currentProp.GetValue(x_cashierscroll, Nothing) Is Nothing Then
                            drow(currentProp.Name) = DBNull.Value
                        Else
                            drow(currentProp.Name) = currentProp.GetValue(x_cashierscroll, Nothing)
                        End If
                    Next

                    ' Each row is added immediately after it is filled, so row order in the table
                    ' follows list order.
                    dt.Rows.Add(drow)

                    i += 1
                Loop

                ' The local references are cleared before returning. The table itself is returned
                ' with all rows already added.
                drow = Nothing
                props = Nothing

                Return dt
            End If
        End Function

    End Class
End Namespace
