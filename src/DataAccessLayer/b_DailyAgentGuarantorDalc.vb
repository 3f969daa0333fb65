Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

    ''' <summary>
    ''' Static data-access helpers for the b_DailyAgentGuarantor table. Every public entry point
    ''' ends up in one full overload each for Insert, Update and Delete, and in one
    ''' Retrieve(criteria, connectionStringName) for reads. Each full overload picks a database,
    ''' builds parameterised SQL, and runs it either on its own connection or inside a
    ''' caller-supplied DbTransaction.
    ''' </summary>
    Public Class b_DailyAgentGuarantorDalc
	
		#Region "Insert b_DailyAgentGuarantor"
        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor)
            ' The new identity is written into this local and then dropped. Callers that need the
            ' generated key must use one of the ByRef overloads.
            Dim DailyAgentGuarantorId As Integer = 0
            ' Passing Nothing for the transaction and String.Empty for the name makes the full
            ' overload run on its own connection from the default connection string.
            Insert(b_dailyagentguarantor, Nothing, String.Empty, DailyAgentGuarantorId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal connectionStringName As String)
            Dim DailyAgentGuarantorId As Integer = 0
            ' A non-empty connectionStringName picks a named configuration entry instead of the
            ' default from ConfigManager.
            Insert(b_dailyagentguarantor, Nothing, connectionStringName, DailyAgentGuarantorId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByRef DailyAgentGuarantorId As Integer)
            ' The ByRef argument is passed straight through, so after the call it holds the value
            ' that scope_identity returned for the new row.
            Insert(b_dailyagentguarantor, Nothing, String.Empty, DailyAgentGuarantorId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal connectionStringName As String, ByRef DailyAgentGuarantorId As Integer)
            ' Same as the overload above, but against the named connection string. The generated
            ' key still flows back through the ByRef argument.
            Insert(b_dailyagentguarantor, Nothing, connectionStringName, DailyAgentGuarantorId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction, ByRef DailyAgentGuarantorId As Integer)
            ' Runs inside the caller's transaction, so the row stays uncommitted until the caller
            ' commits. The connection is not closed here.
            Insert(b_dailyagentguarantor, transaction, String.Empty, DailyAgentGuarantorId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim DailyAgentGuarantorId As Integer = 0
            ' When the transaction is non-null, the connection string name only decides which
            ' Database object builds parameter names and runs the command. The command itself runs
            ' under the transaction.
            Insert(b_dailyagentguarantor, transaction, connectionStringName, DailyAgentGuarantorId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction)
            Dim DailyAgentGuarantorId As Integer = 0
            ' The generated key is discarded here, as in the parameterless-key overloads above.
            Insert(b_dailyagentguarantor, transaction, String.Empty, DailyAgentGuarantorId)
        End Sub


        ''' <summary>
        ''' Inserts a record into the table b_DailyAgentGuarantor.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to insert.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Sub Insert(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyAgentGuarantorId As Integer)

            ' Null or empty names fall back to ConfigManager.ConnectionStringName. This same
            ' selection rule is repeated in Update, Delete and Retrieve.
            Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim objectvalue As Object
            Dim sqlCommand As StringBuilder = New StringBuilder

            sqlCommand.Append("insert into b_DailyAgentGuarantor(")
            ' The column order here must match the order of the placeholders appended below,
            ' because values bind by position in the VALUES list. DailyAgentGuarantorId is left
            ' out so the database assigns it.
            sqlCommand.Append("[ClientId], [AccountHeadId], [GuarantorName], [GuarantorAddress], [SecurityDeposit], [AccountStatusCode], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName applies the provider's prefix, for example @ClientId on SQL
            ' Server. The same call is used again when adding parameters, so the names in the text
            ' and in the parameter collection agree.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("ClientId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GuarantorName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GuarantorAddress"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SecurityDeposit"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountStatusCode"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
     
            ' Appending select scope_identity() to the same batch makes ExecuteScalar return the
            ' identity created by this insert. SQL Server returns it as a decimal, which CInt
            ' below converts to Integer.
            sqlCommand.Append(" select scope_identity()")

            ' Only placeholders go into the SQL text. Every value, including the two strings, is
            ' supplied through typed parameters.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' A nullable property with no value becomes DBNull, so the column is stored as NULL
            ' rather than being omitted. All twelve columns always get a parameter.
            If b_dailyagentguarantor.ClientId.HasValue Then
                objectvalue = b_dailyagentguarantor.ClientId
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, objectvalue)
            If b_dailyagentguarantor.AccountHeadId.HasValue Then
                objectvalue = b_dailyagentguarantor.AccountHeadId
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, objectvalue)
            ' Only Nothing maps to NULL. An empty string is stored as an empty string.
            If b_dailyagentguarantor.GuarantorName IsNot Nothing Then
                objectvalue = b_dailyagentguarantor.GuarantorName
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("GuarantorName"), DbType.String, objectvalue)
            If b_dailyagentguarantor.GuarantorAddress IsNot Nothing Then
                objectvalue = b_dailyagentguarantor.GuarantorAddress
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("GuarantorAddress"), DbType.String, objectvalue)
            ' SecurityDeposit is bound as DbType.Decimal. Its value is passed unchanged, including
            ' Decimal.MinValue, unlike Update, which turns that sentinel into NULL.
            If b_dailyagentguarantor.SecurityDeposit.HasValue Then
                objectvalue = b_dailyagentguarantor.SecurityDeposit
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SecurityDeposit"), DbType.Decimal, objectvalue)
            If b_dailyagentguarantor.AccountStatusCode.HasValue Then
                objectvalue = b_dailyagentguarantor.AccountStatusCode
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountStatusCode"), DbType.Int32, objectvalue)
            If b_dailyagentguarantor.EnteredBy.HasValue Then
                objectvalue = b_dailyagentguarantor.EnteredBy
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, objectvalue)
            If b_dailyagentguarantor.PassedBy.HasValue Then
                objectvalue = b_dailyagentguarantor.PassedBy
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, objectvalue)
            If b_dailyagentguarantor.CreatedBy.HasValue Then
                objectvalue = b_dailyagentguarantor.CreatedBy
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectvalue)
            ' For the two dates, both a missing value and DateTime.MinValue are stored as NULL.
            ' Integer fields get no such sentinel check on insert, so Int32.MinValue would be
            ' written as a number.
            If b_dailyagentguarantor.CreatedOn.HasValue AndAlso b_dailyagentguarantor.CreatedOn.Value <> DateTime.MinValue Then
                objectvalue = b_dailyagentguarantor.CreatedOn
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectvalue)
            If b_dailyagentguarantor.LastModifiedBy.HasValue Then
                objectvalue = b_dailyagentguarantor.LastModifiedBy
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectvalue)
            If b_dailyagentguarantor.LastModifiedOn.HasValue AndAlso b_dailyagentguarantor.LastModifiedOn.Value <> DateTime.MinValue Then
                objectvalue = b_dailyagentguarantor.LastModifiedOn
            Else
				objectvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectvalue)
            Try

                ' Without a transaction, the Database object runs the command on its own
                ' connection. With one, it runs on the transaction's connection.
                If transaction Is Nothing Then
                     DailyAgentGuarantorId = CInt(db.ExecuteScalar(dbCommand))
                Else
                     ' The ExecuteScalar result is the scope_identity value from the batch. It
                     ' lands in the ByRef argument only if the call succeeds.
                     DailyAgentGuarantorId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                ' Any failure from execution or conversion propagates to the caller after the
                ' Finally block has run.
                Throw ex
            Finally
                ' The connection is only closed when this method owns it. Under a caller's
                ' transaction it must stay open so the caller can continue and commit.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
                End If
            End Try
        End Sub
	
		#End Region

		#Region "Update b_DailyAgentGuarantor"
        ''' <summary>
        ''' Updates a record in the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to update.</param>
        Public Shared Function Update(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor) As Integer
            ' Criteria Nothing means the row is matched by the object's DailyAgentGuarantorId. The
            ' transaction and connection name also fall back to their defaults.
            Dim rowsAffected As Integer = Update(b_dailyagentguarantor, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to update.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        Public Shared Function Update(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction) As Integer
            ' Key-based update inside the caller's transaction. The return value is the count of
            ' rows the UPDATE touched.
            Dim rowsAffected As Integer = Update(b_dailyagentguarantor, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to update.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function Update(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-based update under the caller's transaction, using the named connection string.
            Dim rowsAffected As Integer = Update(b_dailyagentguarantor, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to update. </param>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        Public Shared Function Update(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal criteria As String) As Integer
            ' A non-empty criteria string replaces the key match entirely. The update can then
            ' touch many rows or none, and the return value reports how many.
            Dim rowsAffected As Integer = Update(b_dailyagentguarantor, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function
		
		
        ''' <summary>
        ''' Updates a record in the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to update. </param>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function Update(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based update against the named connection string, on its own connection.
            Dim rowsAffected As Integer = Update(b_dailyagentguarantor, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to update. </param>
        ''' <param name="criteria">Additional search criteria for the where condition. </param>
        ''' <param name="transaction">The transaction to run under.</param>
        Public Shared Function Update(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based update under the caller's transaction, using the default connection
            ' string.
            Dim rowsAffected As Integer = Update(b_dailyagentguarantor, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to update. </param>
        ''' <param name="criteria">Additional search criteria for the where condition. </param>
        ''' <param name="transaction">The transaction to run under.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function Update(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Holds the ExecuteNonQuery result. It is only reached when at least one column is
            ' set.
            Dim rowsAffected As Integer
            Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim sqlCommand As StringBuilder = New StringBuilder

            ' The SET list includes only the properties that hold a value, so absent properties
            ' leave their columns unchanged. Before each later item a comma separator is added
            ' unless the builder is still empty. For example, with only ClientId and GuarantorName
            ' set, the text becomes ClientId = @ClientId, GuarantorName = @GuarantorName.
            If b_dailyagentguarantor.ClientId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))
            End If
            If b_dailyagentguarantor.AccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            ' For strings, Nothing means leave the column alone, while an empty string is written
            ' as an empty string. There is no way to set these two columns to NULL through this
            ' method.
            If b_dailyagentguarantor.GuarantorName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("GuarantorName = {0}", db.BuildParameterName("GuarantorName"))
            End If
            If b_dailyagentguarantor.GuarantorAddress IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("GuarantorAddress = {0}", db.BuildParameterName("GuarantorAddress"))
            End If
            If b_dailyagentguarantor.SecurityDeposit.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("SecurityDeposit = {0}", db.BuildParameterName("SecurityDeposit"))
            End If
            If b_dailyagentguarantor.AccountStatusCode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("AccountStatusCode = {0}", db.BuildParameterName("AccountStatusCode"))
            End If
            If b_dailyagentguarantor.EnteredBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If b_dailyagentguarantor.PassedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
            If b_dailyagentguarantor.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, a CreatedOn of DateTime.MinValue still enters the SET list. It is
            ' turned into NULL when the parameter is bound below.
            If b_dailyagentguarantor.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If b_dailyagentguarantor.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If b_dailyagentguarantor.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property is set there is nothing to update. The method returns 0 without
            ' opening a connection or checking the criteria.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' The key parameter is named here only on the key path. The matching value is added
            ' near the end, under the same condition.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  DailyAgentGuarantorId = {0}", db.BuildParameterName("DailyAgentGuarantorId"))
            Else
                ' The criteria text is inserted verbatim as the WHERE condition. It is not
                ' parameterised, so any literal values must already be in SQL form.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The UPDATE prefix is added last because the SET list had to be built first to know
            ' whether anything would be updated.
            sqlCommand.Insert(0, "update b_DailyAgentGuarantor set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under the same HasValue and IsNot Nothing conditions as the SET
            ' list, so every placeholder in the text has exactly one bound value.
            If b_dailyagentguarantor.ClientId.HasValue Then
                ' Int32.MinValue works as a sentinel that writes NULL. For example, ClientId =
                ' Int32.MinValue produces SET ClientId = @ClientId with a DBNull value.
                If b_dailyagentguarantor.ClientId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, b_dailyagentguarantor.ClientId)
                End If
            End If
            If b_dailyagentguarantor.AccountHeadId.HasValue Then
                If b_dailyagentguarantor.AccountHeadId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_dailyagentguarantor.AccountHeadId)
                End If
            End If
            ' String parameters have no sentinel. Any non-Nothing value, including an empty
            ' string, is written as it is.
            If b_dailyagentguarantor.GuarantorName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GuarantorName"), DbType.String, b_dailyagentguarantor.GuarantorName)
            End If
            If b_dailyagentguarantor.GuarantorAddress IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GuarantorAddress"), DbType.String, b_dailyagentguarantor.GuarantorAddress)
            End If
            If b_dailyagentguarantor.SecurityDeposit.HasValue Then
                ' Decimal.MinValue is the sentinel for clearing SecurityDeposit to NULL. Any other
                ' value is written as given.
                If b_dailyagentguarantor.SecurityDeposit.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SecurityDeposit"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SecurityDeposit"), DbType.Decimal, b_dailyagentguarantor.SecurityDeposit)
                End If
            End If
            If b_dailyagentguarantor.AccountStatusCode.HasValue Then
                If b_dailyagentguarantor.AccountStatusCode.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountStatusCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountStatusCode"), DbType.Int32, b_dailyagentguarantor.AccountStatusCode)
                End If
            End If
            If b_dailyagentguarantor.EnteredBy.HasValue Then
                If b_dailyagentguarantor.EnteredBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, b_dailyagentguarantor.EnteredBy)
                End If
            End If
            If b_dailyagentguarantor.PassedBy.HasValue Then
                If b_dailyagentguarantor.PassedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, b_dailyagentguarantor.PassedBy)
                End If
            End If
            If b_dailyagentguarantor.CreatedBy.HasValue Then
                If b_dailyagentguarantor.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_dailyagentguarantor.CreatedBy)
                End If
            End If
            ' DateTime.MinValue is the NULL sentinel for the date columns. This matches how Insert
            ' treats the same value.
            If b_dailyagentguarantor.CreatedOn.HasValue Then
                If b_dailyagentguarantor.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_dailyagentguarantor.CreatedOn)
                End If
            End If
            If b_dailyagentguarantor.LastModifiedBy.HasValue Then
                If b_dailyagentguarantor.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_dailyagentguarantor.LastModifiedBy)
                End If
            End If
            If b_dailyagentguarantor.LastModifiedOn.HasValue Then
                If b_dailyagentguarantor.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_dailyagentguarantor.LastModifiedOn)
                End If
            End If
            ' The key is only bound when the WHERE clause uses it. In that case the object's
            ' DailyAgentGuarantorId chooses the row, for example 42 yields WHERE
            ' DailyAgentGuarantorId = @DailyAgentGuarantorId bound to 42.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentGuarantorId"), DbType.Int32, b_dailyagentguarantor.DailyAgentGuarantorId)
            End If

            Try

                ' The transaction choice follows the same pattern as Insert. The command runs on a
                ' caller's connection only when a transaction is supplied.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed, leaving a caller's
                ' transaction connection open.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
                End If
            End Try

            ' A result of 0 can mean either that no row matched, or that the early return above
            ' was taken because no property was set.
            Return rowsAffected
        End Function
		
		#End Region

		#Region "Delete b_DailyAgentGuarantor"
        ''' <summary>
        ''' Deletes a record from the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to delete.</param>
        Public Shared Function Delete(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor) As Integer
            ' Key-based delete: the object's DailyAgentGuarantorId selects the single row to
            ' remove.
            Dim rowsAffected As Integer = Delete(b_dailyagentguarantor, Nothing, Nothing, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        ''' Deletes a record from the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to delete.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        Public Shared Function Delete(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction) As Integer

            ' Deletes by key inside the caller's transaction. The deletion stays uncommitted until
            ' the caller commits.
            Dim rowsAffected As Integer = Delete(b_dailyagentguarantor, Nothing, transaction, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        ''' Deletes a record from the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to delete.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function Delete(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Key-based delete under a transaction, with the named connection string.
            Dim rowsAffected As Integer = Delete(b_dailyagentguarantor, Nothing, transaction, connectionStringName)
            Return rowsAffected

        End Function

        ''' <summary>
        ''' Deletes a record from the table.
        ''' </summary>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' No object is passed, so criteria must be non-empty. The key path would otherwise
            ' read DailyAgentGuarantorId from Nothing.
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the table.
        ''' </summary>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based delete on the named connection string. The same requirement of
            ' non-empty criteria applies.
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the table.
        ''' </summary>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction. Every row matching the
            ' condition is removed under that transaction.
            Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the table.
        ''' </summary>
        ''' <param name="b_dailyagentguarantor">The object to delete.</param>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        ''' <param name="transaction">The transaction to run under.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function Delete(ByVal b_dailyagentguarantor As b_DailyAgentGuarantor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Connection selection follows the same rule as Insert and Update: an empty name means
            ' the ConfigManager default.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim rowsAffected As Integer
            Dim sqlCommand As StringBuilder = New StringBuilder

            ' There is no guard against an empty WHERE clause. Exactly one of the two branches
            ' below always adds a condition.
            sqlCommand.AppendFormat("delete from b_DailyAgentGuarantor")

            ' With empty criteria the row is chosen by key. Otherwise the raw criteria text forms
            ' the condition, and the object, if any, is ignored.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where DailyAgentGuarantorId =  {0}", db.BuildParameterName("DailyAgentGuarantorId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' This condition matches the one above, so the placeholder in the text is bound only
            ' when it was written.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentGuarantorId"), DbType.Int32, b_dailyagentguarantor.DailyAgentGuarantorId)
            End If

            Try

                ' Without a transaction the delete runs on its own connection. Under one it runs
                ' on the caller's connection, which keeps the deletion uncommitted.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Connection cleanup is skipped under a caller's transaction, as in Insert and
                ' Update.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
                End If
            End Try

            ' The number of deleted rows. 0 means nothing matched the key or criteria.
            Return rowsAffected

        End Function
		
		#End Region
	
		#Region "Select from b_DailyAgentGuarantor"
        ''' <summary>
        ''' Retrieves records from the table.
        ''' </summary>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DailyAgentGuarantor)
            Dim db As Database
            Dim dataReader As DbDataReader
            ' select * returns every column. BuildList then reads the columns it needs by name, so
            ' their order in the table does not matter.
            Dim sqlCommand As String = "select * from b_DailyAgentGuarantor"
            ' Criteria is concatenated as raw SQL after WHERE. For example, ClientId = 7 gives
            ' select * from b_DailyAgentGuarantor where ClientId = 7.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand & " where " & criteria
            End If
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            dataReader = Nothing

            Try
                ' The command text is sent as-is with no parameters. Any values must already be
                ' embedded in the criteria text.
                dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlCommand), DbDataReader)
                ' BuildList reads the reader to the end before the Finally block runs, so the
                ' returned list is complete even though the reader is closed afterwards.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed on both success and failure. On the non-transaction path,
                ' closing the reader releases its connection.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            End Try

        End Function

        ''' <summary>
        ''' Retrieves records from the table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_DailyAgentGuarantor)
            ' Returns every row in the table, using the default connection string.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves records from the table.
        ''' </summary>
        ''' <param name="criteria">Additional search criteria for the where condition.</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_DailyAgentGuarantor)
            ' Filters by the raw criteria text, using the default connection string.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a record from the table by its primary key.
        ''' </summary>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Shared Function RetrieveByKey(ByVal dailyagentguarantorid As Integer, ByVal connectionStringName As String) As b_DailyAgentGuarantor
            ' The key is formatted straight into the criteria. For example, 42 produces
            ' DailyAgentGuarantorId = 42, and the generic Retrieve runs that as the WHERE clause.
            Dim b_dailyagentguarantorList As List(Of b_DailyAgentGuarantor) = Retrieve(String.Format("DailyAgentGuarantorId = {0}", dailyagentguarantorid), connectionStringName)
            ' A missing key yields Nothing instead of an exception. If several rows matched, only
            ' the first one read would be returned.
            If b_dailyagentguarantorList.Count = 0 Then
                Return Nothing
            Else
                Return b_dailyagentguarantorList(0)
            End If
        End Function

        ''' <summary>
        ''' Retrieves a record from the table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal dailyagentguarantorid As Integer) As b_DailyAgentGuarantor
            ' Key lookup against the default connection string.
            Return RetrieveByKey(dailyagentguarantorid, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a list of objects from a DataReader.
        ''' </summary>
        ''' <param name="dataReader">The data reader to build the list from.</param>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_DailyAgentGuarantor)
            ' Reused for each row, with a fresh instance assigned on every pass so the list never
            ' holds the same object twice.
            Dim b_dailyagentguarantor As b_DailyAgentGuarantor
            Dim list As List(Of b_DailyAgentGuarantor) = New List(Of b_DailyAgentGuarantor)

            While dataReader.Read()
                b_dailyagentguarantor = New b_DailyAgentGuarantor()
                ' Each column is copied only when it is not DBNull, so a NULL leaves the property
                ' at whatever the new object started with.
                If Not IsDBNull(dataReader("DailyAgentGuarantorId")) Then b_dailyagentguarantor.DailyAgentGuarantorId = CInt(dataReader("DailyAgentGuarantorId"))
                If Not IsDBNull(dataReader("ClientId")) Then b_dailyagentguarantor.ClientId = CInt(dataReader("ClientId"))
                If Not IsDBNull(dataReader("AccountHeadId")) Then b_dailyagentguarantor.AccountHeadId = CInt(dataReader("AccountHeadId"))
                ' CStr and CInt convert the boxed values from the reader. A column whose database
                ' type cannot convert would throw here and abort the whole list.
                If Not IsDBNull(dataReader("GuarantorName")) Then b_dailyagentguarantor.GuarantorName = CStr(dataReader("GuarantorName"))
                If Not IsDBNull(dataReader("GuarantorAddress")) Then b_dailyagentguarantor.GuarantorAddress = CStr(dataReader("GuarantorAddress"))
                ' CDec reads the money column as Decimal, which matches the DbType.Decimal used
                ' when writing it.
                If Not IsDBNull(dataReader("SecurityDeposit")) Then b_dailyagentguarantor.SecurityDeposit = CDec(dataReader("SecurityDeposit"))
                If Not IsDBNull(dataReader("AccountStatusCode")) Then b_dailyagentguarantor.AccountStatusCode = CInt(dataReader("AccountStatusCode"))
                If Not IsDBNull(dataReader("EnteredBy")) Then b_dailyagentguarantor.EnteredBy = CInt(dataReader("EnteredBy"))
                If Not IsDBNull(dataReader("PassedBy")) Then b_dailyagentguarantor.PassedBy = CInt(dataReader("PassedBy"))
                If Not IsDBNull(dataReader("CreatedBy")) Then b_dailyagentguarantor.CreatedBy = CInt(dataReader("CreatedBy"))
                ' CDate turns the stored datetime back into a Date, so a round trip through Insert
                ' and Retrieve keeps the value.
                If Not IsDBNull(dataReader("CreatedOn")) Then b_dailyagentguarantor.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then b_dailyagentguarantor.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then b_dailyagentguarantor.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                ' Rows are appended in the order the reader returns them. That order is whatever
                ' the database produces, since the query has no ORDER BY.
                list.Add(b_dailyagentguarantor)
            End While

            Return list
        End Function
		
		
        ''' <summary>
        ''' Builds a list of object from a DataTable.
        ''' </summary>
        ''' <param name="dt">The data table to build the list from.</param>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DailyAgentGuarantor)
            ' An empty table yields Nothing rather than an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim b_dailyagentguarantorList As List(Of b_DailyAgentGuarantor) = New List(Of b_DailyAgentGuarantor)

            Dim b_dailyagentguarantor As b_DailyAgentGuarantor = New b_DailyAgentGuarantor
            Dim dr As DataRow
            Dim propertyInfo As Reflection.PropertyInfo()
            ' The property list is fetched once and reused for every row. Every public property
            ' needs a same-named column in the table, or the indexer lookup below fails.
            propertyInfo = b_dailyagentguarantor.GetType().GetProperties()


            For i As Integer = 0 To dt.Rows.Count - 1

                dr = dt.Rows(i)

                b_dailyagentguarantor = New b_DailyAgentGuarantor()
                ' Properties are filled by name through reflection. Any column without a matching
                ' property is ignored.
                For Each pi As System.Reflection.PropertyInfo In propertyInfo
                    ' A DBNull cell sets the property to Nothing, which for a nullable value type
                    ' means no value.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(b_dailyagentguarantor, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as it is, without conversion. The column's
                        ' runtime type must therefore fit the property, for example Integer for a
                        ' Nullable(Of Integer).
                        pi.SetValue(b_dailyagentguarantor, dr(pi.Name), Nothing)
                    End If
                Next
                b_dailyagentguarantorList.Add(b_dailyagentguarantor)
            Next
            ' Clearing these locals has no effect on the returned list. It only drops the
            ' references held by this method.
            b_dailyagentguarantor = Nothing
            propertyInfo = Nothing

            Return b_dailyagentguarantorList
        End Function
	
		#End Region

        ''' <summary>
        ''' Converts a list of entities into a DataTable, with one column per public property and
        ''' one row per item. This is the reverse of ToListOfObjects.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_dailyagentguarantorList As List(Of b_DailyAgentGuarantor)) As DataTable

            ' An empty list yields Nothing rather than an empty table. A list of Nothing is not
            ' accepted, since Count is read first.
            If b_dailyagentguarantorList.Count = 0 Then
                Return Nothing
            End If
            ' Column definitions come from the first item's runtime type. Every later item is then
            ' read with these same PropertyInfo objects.
            Dim propertyInfo As Reflection.PropertyInfo() = b_dailyagentguarantorList(0).GetType().GetProperties()
            Dim dataTable As DataTable = New DataTable()
            Dim dr As DataRow

            For i As Integer = 0 To propertyInfo.Length - 1
                If propertyInfo(i).PropertyType.IsGenericType Then
                    ' A DataColumn cannot have a Nullable type, so the inner type name is pulled
                    ' out of the type's text form. For example, System.Nullable`1[System.Int32] is
                    ' cut at [ and loses its brackets, giving System.Int32. Type.GetType then
                    ' resolves it case-insensitively without throwing.
                    dataTable.Columns.Add(New DataColumn(propertyInfo(i).Name, Type.GetType(propertyInfo(i).PropertyType.ToString().Substring(propertyInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties, such as String, are used with their own type as the
                    ' column type.
                    dataTable.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
                End If
            Next

            ' One DataRow is created per list item, keeping the list order.
            For i As Integer = 0 To b_dailyagentguarantorList.Count - 1
                Dim b_dailyagentguarantor As b_DailyAgentGuarantor
                b_dailyagentguarantor = b_dailyagentguarantorList(i)
                dr = dataTable.NewRow()
                For j As Integer = 0 To propertyInfo.Length - 1
                    ' Properties that return Nothing, including nullables with no value, are
                    ' stored as DBNull, so the table treats them as missing.
                    If propertyInfo(j).GetValue(b_dailyagentguarantor, Nothing) Is Nothing Then
                        dr(propertyInfo(j).Name) = DBNull.Value

                    Else
                        ' Non-null values are unwrapped from their nullable boxes and fit the
                        ' underlying column types chosen above.
                        dr(propertyInfo(j).Name) = propertyInfo(j).GetValue(b_dailyagentguarantor, Nothing)
                    End If
                Next
                ' The row joins the table only after all its cells are filled.
                dataTable.Rows.Add(dr)
            Next
            dr = Nothing
            propertyInfo = Nothing
            ' The caller receives a table whose columns follow the property order that
            ' GetProperties returned.
            Return dataTable
        End Function

    End Class
End Namespace
