Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access class for the x_FDInterestProvision table. Each public method creates its
	''' own Database from a connection string name, builds SQL text with parameters, runs it, and
	''' maps rows to and from the model type. Every method that changes data has overloads that take
	''' a DbTransaction. When one is passed, the caller owns that transaction's connection; without
	''' one, the method closes the connection itself. Reads have no transaction overload. Criteria
	''' strings given to Update, Delete and Retrieve are copied word for word into the WHERE clause,
	''' so they must be complete SQL conditions that use this table's column names.
	''' </summary>
	Public Class x_FDInterestProvisionDalc
	
		#Region "Insert method "

        ''' <summary>
        ''' Uses the default connection string, no transaction and a literal 0 for the key. Because
        ''' that 0 is not a variable, VB writes the new key back into a temporary, so the generated
        ''' key is lost. Callers that need it must use an overload with a ByRef
        ''' FDInterestProvisionId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision)
            Insert(x_fdinterestprovision, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Same as the simplest form but with a named connection string. An empty name still falls
        ''' back to ConfigManager.ConnectionStringName inside the full overload, and the generated
        ''' key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal connectionStringName As String)
            Insert(x_fdinterestprovision, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Returns the new identity through FDInterestProvisionId. The value the caller's variable
        ''' holds beforehand is never read; it is only overwritten once the insert succeeds.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByRef FDInterestProvisionId As Integer)
            Insert(x_fdinterestprovision, Nothing, String.Empty, FDInterestProvisionId)
        End Sub

        ''' <summary>
        ''' Takes a named connection and returns the key through the ByRef argument. Forwarding the
        ''' argument ByRef keeps the write-back chain unbroken down to the full overload.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal connectionStringName As String, ByRef FDInterestProvisionId As Integer)
            Insert(x_fdinterestprovision, Nothing, connectionStringName, FDInterestProvisionId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction and returns the key. The connection string name
        ''' stays empty, so the Database object comes from the default name, while the command
        ''' itself runs on the transaction's connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction, ByRef FDInterestProvisionId As Integer)
            Insert(x_fdinterestprovision, transaction, String.Empty, FDInterestProvisionId)
        End Sub

        ''' <summary>
        ''' Takes a transaction and an explicit connection name; a literal 0 takes the key slot, so
        ''' the generated key is not returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_fdinterestprovision, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Takes a transaction only; uses the default connection name and discards the generated
        ''' key.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction)
            Insert(x_fdinterestprovision, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Writes every column except FDInterestProvisionId in one batch and returns the key the
        ''' database generates. Nothing properties are stored as NULL. Date properties equal to
        ''' DateTime.MinValue are also stored as NULL. Numeric, boolean and string values go in
        ''' exactly as given. On failure the exception reaches the caller, and FDInterestProvisionId
        ''' keeps whatever value it had before.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef FDInterestProvisionId As Integer)
            'Create the database object
            Dim db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Update,
            ' Delete and Retrieve repeat the same rule, so all four reach the same database by
            ' default.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            ' One object variable is reused for every column. Each block assigns it and then at
            ' once passes it to AddInParameter, so each parameter keeps its own value even after
            ' the variable is reassigned for the next column.
            Dim FDInterestProvisionIdObject As Object
            sqlCommand.Append("insert into x_FDInterestProvision(")
            ' The column list must stay in the same order as the placeholders appended below,
            ' because INSERT ... VALUES matches them by position. FDInterestProvisionId is not
            ' supplied here; its value is read back through scope_identity.
            sqlCommand.Append("[DepositSchemeId], [AccountHeadId], [AccountId], [Balance], [InterestAmount], [UnitCode], [Period], [InterestRate], [PostType], [DoPostInterest], [PostedFlag], [TransferToAccountId], [CalculationFromDate], [CalculationToDate], [FromDate], [ToDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix; for example,
            ' "DepositSchemeId" becomes "@DepositSchemeId" on SQL Server. The same call is used
            ' when the parameter is added, so placeholder and parameter names always match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("DepositSchemeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Balance"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("UnitCode"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Period"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PostType"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DoPostInterest"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PostedFlag"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransferToAccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CalculationFromDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CalculationToDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' This SELECT is appended to the same batch, so ExecuteScalar returns the identity
            ' created by this insert in this scope. For example, if the new row receives key 1057,
            ' the scalar is the numeric value 1057 and CInt turns it into the Integer 1057.
            sqlCommand.Append(" select scope_identity()")

            ' The command text is fixed here; the parameters added after this must cover every
            ' placeholder in it.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


            ' A Nothing property is sent as DBNull.Value, the value ADO.NET sends as SQL NULL. A
            ' bare Nothing would not reliably produce NULL.
            If x_fdinterestprovision.DepositSchemeId IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.DepositSchemeId
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            ' Integer and Decimal values are written unchanged here. Integer.MinValue is stored as
            ' -2147483648, even though Update reads that same value as a request to set NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, FDInterestProvisionIdObject)
            If x_fdinterestprovision.AccountHeadId IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.AccountHeadId
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, FDInterestProvisionIdObject)
            If x_fdinterestprovision.AccountId IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.AccountId
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, FDInterestProvisionIdObject)
            If x_fdinterestprovision.Balance IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.Balance
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, FDInterestProvisionIdObject)
            If x_fdinterestprovision.InterestAmount IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.InterestAmount
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, FDInterestProvisionIdObject)
            If x_fdinterestprovision.UnitCode IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.UnitCode
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("UnitCode"), DbType.Int32, FDInterestProvisionIdObject)
            If x_fdinterestprovision.Period IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.Period
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, FDInterestProvisionIdObject)
            If x_fdinterestprovision.InterestRate IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.InterestRate
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, FDInterestProvisionIdObject)
            If x_fdinterestprovision.PostType IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.PostType
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            ' PostType is sent as DbType.String. An empty string is stored as an empty string;
            ' only Nothing gives NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("PostType"), DbType.String, FDInterestProvisionIdObject)
            If x_fdinterestprovision.DoPostInterest IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.DoPostInterest
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            ' Boolean flags have no null marker. False is written as False, and only Nothing gives
            ' NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("DoPostInterest"), DbType.Boolean, FDInterestProvisionIdObject)
            If x_fdinterestprovision.PostedFlag IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.PostedFlag
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, FDInterestProvisionIdObject)
            If x_fdinterestprovision.TransferToAccountId IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.TransferToAccountId
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransferToAccountId"), DbType.Int32, FDInterestProvisionIdObject)
            ' Dates get an extra test: DateTime.MinValue is treated like Nothing and stored as
            ' NULL. This way an unset date never reaches the server, where DbType.DateTime cannot
            ' hold year 1. AndAlso short-circuits, so .Value is never read on a Nothing date.
            If x_fdinterestprovision.CalculationFromDate IsNot Nothing AndAlso x_fdinterestprovision.CalculationFromDate.Value <> DateTime.MinValue Then
                FDInterestProvisionIdObject = x_fdinterestprovision.CalculationFromDate
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, FDInterestProvisionIdObject)
            If x_fdinterestprovision.CalculationToDate IsNot Nothing AndAlso x_fdinterestprovision.CalculationToDate.Value <> DateTime.MinValue Then
                FDInterestProvisionIdObject = x_fdinterestprovision.CalculationToDate
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CalculationToDate"), DbType.DateTime, FDInterestProvisionIdObject)
            If x_fdinterestprovision.FromDate IsNot Nothing AndAlso x_fdinterestprovision.FromDate.Value <> DateTime.MinValue Then
                FDInterestProvisionIdObject = x_fdinterestprovision.FromDate
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, FDInterestProvisionIdObject)
            If x_fdinterestprovision.ToDate IsNot Nothing AndAlso x_fdinterestprovision.ToDate.Value <> DateTime.MinValue Then
                FDInterestProvisionIdObject = x_fdinterestprovision.ToDate
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, FDInterestProvisionIdObject)
            ' Remarks behaves like PostType: an empty string is kept as an empty string, and only
            ' Nothing gives NULL.
            If x_fdinterestprovision.Remarks IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.Remarks
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, FDInterestProvisionIdObject)
            If x_fdinterestprovision.CreatedBy IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.CreatedBy
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, FDInterestProvisionIdObject)
            ' The audit dates follow the same MinValue-to-NULL rule as the other four date
            ' columns.
            If x_fdinterestprovision.CreatedOn IsNot Nothing AndAlso x_fdinterestprovision.CreatedOn.Value <> DateTime.MinValue Then
                FDInterestProvisionIdObject = x_fdinterestprovision.CreatedOn
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, FDInterestProvisionIdObject)
            If x_fdinterestprovision.LastModifiedBy IsNot Nothing Then
                FDInterestProvisionIdObject = x_fdinterestprovision.LastModifiedBy
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, FDInterestProvisionIdObject)
            If x_fdinterestprovision.LastModifiedOn IsNot Nothing AndAlso x_fdinterestprovision.LastModifiedOn.Value <> DateTime.MinValue Then
                FDInterestProvisionIdObject = x_fdinterestprovision.LastModifiedOn
            Else
                FDInterestProvisionIdObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, FDInterestProvisionIdObject)

            ' Without a transaction, Enterprise Library opens a connection just for this call.
            ' With one, the command runs on the transaction's connection and joins it, so a later
            ' rollback also removes the inserted row.
            Try
                If transaction Is Nothing Then
                    FDInterestProvisionId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    FDInterestProvisionId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when no transaction was given. A
                ' transaction's connection belongs to the caller and must stay open for later
                ' commands and the commit or rollback. The Nothing and State checks let this
                ' cleanup run safely even when the command never got an open connection.
                If (transaction Is Nothing) AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

		#End Region

		#Region "Update method "

        ''' <summary>
        ''' In all the Update overloads, a criteria of Nothing means "match the row by the model's
        ''' FDInterestProvisionId". The Integer returned is the number of rows changed.
        ''' </summary>
        Public Shared Function Update(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision) As Integer
            Return Update(x_fdinterestprovision, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Runs inside the caller's transaction and updates by key.
        ''' </summary>
        Public Shared Function Update(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction) As Integer
            Return Update(x_fdinterestprovision, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Takes a transaction and a named connection and updates by key.
        ''' </summary>
        Public Shared Function Update(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_fdinterestprovision, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the model's key is ignored and every row matching the condition receives
        ''' the same values. For example, criteria "PostedFlag = 0" with only PostedFlag = True set
        ''' marks every unposted row as posted in a single statement.
        ''' </summary>
        Public Shared Function Update(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal criteria As String) As Integer
            Return Update(x_fdinterestprovision, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Takes criteria and a named connection, with no transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_fdinterestprovision, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Takes criteria inside the caller's transaction, using the default connection name.
        ''' </summary>
        Public Shared Function Update(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_fdinterestprovision, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Performs a partial update. Only properties that are not Nothing appear in the SET list,
        ''' so Nothing means "leave this column unchanged". The MinValue of a property's type means
        ''' "set this column to NULL". The SET list and the parameters are built from the same IsNot
        ''' Nothing tests, so a new column must be added to both, or the statement will name a
        ''' parameter that was never added. Returns the number of affected rows, or 0 without
        ''' running anything when no property is set.
        ''' </summary>
        Public Shared Function Update(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Create the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            ' At this point the builder holds only the SET list, so an empty builder means this is
            ' the first assignment and needs no leading comma. For example, with only
            ' DepositSchemeId and Remarks set, the list becomes "DepositSchemeId =
            ' @DepositSchemeId, Remarks = @Remarks".
            If x_fdinterestprovision.DepositSchemeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DepositSchemeId = {0}", db.BuildParameterName("DepositSchemeId"))
            End If
            If x_fdinterestprovision.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If x_fdinterestprovision.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If x_fdinterestprovision.Balance IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
            End If
            If x_fdinterestprovision.InterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
            End If
            If x_fdinterestprovision.UnitCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("UnitCode = {0}", db.BuildParameterName("UnitCode"))
            End If
            If x_fdinterestprovision.Period IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Period = {0}", db.BuildParameterName("Period"))
            End If
            If x_fdinterestprovision.InterestRate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If
            If x_fdinterestprovision.PostType IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PostType = {0}", db.BuildParameterName("PostType"))
            End If
            If x_fdinterestprovision.DoPostInterest IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DoPostInterest = {0}", db.BuildParameterName("DoPostInterest"))
            End If
            If x_fdinterestprovision.PostedFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PostedFlag = {0}", db.BuildParameterName("PostedFlag"))
            End If
            If x_fdinterestprovision.TransferToAccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransferToAccountId = {0}", db.BuildParameterName("TransferToAccountId"))
            End If
            ' Unlike Insert, a DateTime.MinValue date still enters the SET list here. The
            ' parameter block further down turns it into NULL, which is how a stored date gets
            ' cleared.
            If x_fdinterestprovision.CalculationFromDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CalculationFromDate = {0}", db.BuildParameterName("CalculationFromDate"))
            End If
            If x_fdinterestprovision.CalculationToDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CalculationToDate = {0}", db.BuildParameterName("CalculationToDate"))
            End If
            If x_fdinterestprovision.FromDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If
            If x_fdinterestprovision.ToDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If
            If x_fdinterestprovision.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If x_fdinterestprovision.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_fdinterestprovision.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_fdinterestprovision.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_fdinterestprovision.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' Returns early when there is nothing to set. Without this, the statement would read
            ' "update x_FDInterestProvision set  where ..." and fail.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' By default the WHERE clause matches the row by key, and its parameter is added last.
            ' With criteria, the text is inserted as is and no key parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  FDInterestProvisionId = {0}", db.BuildParameterName("FDInterestProvisionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The UPDATE prefix is added only now, because the emptiness test above relies on the
            ' builder holding nothing but the SET list. With only Balance set, the final text is
            ' "update x_FDInterestProvision set Balance = @Balance  where  FDInterestProvisionId =
            ' @FDInterestProvisionId".
            sqlCommand.Insert(0, "update x_FDInterestProvision set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Integer.MinValue marks "clear this column" and is sent as DBNull.Value. Any other
            ' value, including 0 or a negative number, is written as given.
            If x_fdinterestprovision.DepositSchemeId IsNot Nothing Then
                If x_fdinterestprovision.DepositSchemeId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, x_fdinterestprovision.DepositSchemeId)
                End If
            End If

            If x_fdinterestprovision.AccountHeadId IsNot Nothing Then
                If x_fdinterestprovision.AccountHeadId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_fdinterestprovision.AccountHeadId)
                End If
            End If

            If x_fdinterestprovision.AccountId IsNot Nothing Then
                If x_fdinterestprovision.AccountId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_fdinterestprovision.AccountId)
                End If
            End If

            ' Decimal.MinValue plays the same role for the decimal columns Balance, InterestAmount
            ' and InterestRate.
            If x_fdinterestprovision.Balance IsNot Nothing Then
                If x_fdinterestprovision.Balance = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, x_fdinterestprovision.Balance)
                End If
            End If

            If x_fdinterestprovision.InterestAmount IsNot Nothing Then
                If x_fdinterestprovision.InterestAmount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, x_fdinterestprovision.InterestAmount)
                End If
            End If

            If x_fdinterestprovision.UnitCode IsNot Nothing Then
                If x_fdinterestprovision.UnitCode = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("UnitCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("UnitCode"), DbType.Int32, x_fdinterestprovision.UnitCode)
                End If
            End If

            If x_fdinterestprovision.Period IsNot Nothing Then
                If x_fdinterestprovision.Period = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, x_fdinterestprovision.Period)
                End If
            End If

            If x_fdinterestprovision.InterestRate IsNot Nothing Then
                If x_fdinterestprovision.InterestRate = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, x_fdinterestprovision.InterestRate)
                End If
            End If

            ' PostType has no null marker. It can be changed to any string, including the empty
            ' string, but this method cannot set it to NULL.
            If x_fdinterestprovision.PostType IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PostType"), DbType.String, x_fdinterestprovision.PostType)
            End If
            ' The two Boolean columns likewise have no marker. True and False are written as
            ' given, and a column already NULL can only be left unchanged.
            If x_fdinterestprovision.DoPostInterest IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DoPostInterest"), DbType.Boolean, x_fdinterestprovision.DoPostInterest)
            End If
            If x_fdinterestprovision.PostedFlag IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, x_fdinterestprovision.PostedFlag)
            End If

            ' TransferToAccountId can be cleared with Integer.MinValue.
            If x_fdinterestprovision.TransferToAccountId IsNot Nothing Then
                If x_fdinterestprovision.TransferToAccountId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferToAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferToAccountId"), DbType.Int32, x_fdinterestprovision.TransferToAccountId)
                End If
            End If

            ' DateTime.MinValue clears each of the four period dates, so a caller can reset a date
            ' that Insert once stored.
            If x_fdinterestprovision.CalculationFromDate IsNot Nothing Then
                If x_fdinterestprovision.CalculationFromDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, x_fdinterestprovision.CalculationFromDate)
                End If
            End If

            If x_fdinterestprovision.CalculationToDate IsNot Nothing Then
                If x_fdinterestprovision.CalculationToDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculationToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculationToDate"), DbType.DateTime, x_fdinterestprovision.CalculationToDate)
                End If
            End If

            If x_fdinterestprovision.FromDate IsNot Nothing Then
                If x_fdinterestprovision.FromDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, x_fdinterestprovision.FromDate)
                End If
            End If

            If x_fdinterestprovision.ToDate IsNot Nothing Then
                If x_fdinterestprovision.ToDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, x_fdinterestprovision.ToDate)
                End If
            End If

            ' Remarks, like PostType, can be set to any string but never back to NULL through this
            ' method.
            If x_fdinterestprovision.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_fdinterestprovision.Remarks)
            End If
            ' The audit columns follow the same marker rules: Integer.MinValue clears CreatedBy
            ' and LastModifiedBy, and DateTime.MinValue clears CreatedOn and LastModifiedOn.
            If x_fdinterestprovision.CreatedBy IsNot Nothing Then
                If x_fdinterestprovision.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_fdinterestprovision.CreatedBy)
                End If
            End If
            If x_fdinterestprovision.CreatedOn IsNot Nothing Then
                If x_fdinterestprovision.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_fdinterestprovision.CreatedOn)
                End If
            End If
            If x_fdinterestprovision.LastModifiedBy IsNot Nothing Then
                If x_fdinterestprovision.LastModifiedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_fdinterestprovision.LastModifiedBy)
                End If
            End If
            If x_fdinterestprovision.LastModifiedOn IsNot Nothing Then
                If x_fdinterestprovision.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_fdinterestprovision.LastModifiedOn)
                End If
            End If

            ' This fills the key placeholder written when criteria is empty. The model's
            ' FDInterestProvisionId picks the row, so an object loaded through Retrieve or
            ' RetrieveByKey already carries the right key.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FDInterestProvisionId"), DbType.Int32, x_fdinterestprovision.FDInterestProvisionId)
            End If

            Dim count As Int32
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows affected. In key mode this is 1
                    ' when the key exists and 0 when no row has it; in criteria mode it is however
                    ' many rows matched.
                    count = db.ExecuteNonQuery(dbCommand)
                Else
                    count = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            ' A result of 0 can mean either that no property was set or that no row matched.
            Return count
        End Function

		#End Region

		#Region "Delete method "

        ''' <summary>
        ''' Deletes the single row whose key equals the model's FDInterestProvisionId, using the
        ''' default connection and no transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision) As Integer
            Return Delete(x_fdinterestprovision, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by key inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_fdinterestprovision, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by key inside a transaction, using a named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_fdinterestprovision, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass the model as Nothing. Their criteria must therefore be
        ''' non-empty, because an empty criteria sends the full method down the key path, which
        ''' reads FDInterestProvisionId from the model.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Takes criteria and a named connection, with no transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Takes criteria inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Removes the row matching the model's key when criteria is empty; otherwise removes every
        ''' row matching criteria. Returns the number of rows removed. For example, criteria
        ''' "AccountId = 15" deletes all rows with that AccountId and returns how many there were,
        ''' which may be 0.
        ''' </summary>
        Public Shared Function Delete(ByVal x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Create the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from x_FDInterestProvision")
            ' The key placeholder and the key parameter below are both controlled by the same
            ' empty-criteria test, so they are always added together.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where FDInterestProvisionId =  {0}", db.BuildParameterName("FDInterestProvisionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FDInterestProvisionId"), DbType.Int32, x_fdinterestprovision.FDInterestProvisionId)
            End If

            ' Follows the same connection rule as Insert and Update. The count is returned from
            ' inside Try, and Finally still runs before control returns to the caller.
            Try
                Dim count As Int32
                If transaction Is Nothing Then
                    count = db.ExecuteNonQuery(dbCommand)
                Else
                    count = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return count
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

		#End Region

        #Region "Retrieve method "

        ''' <summary>
        ''' Reads whole rows with select *, adding the WHERE clause only when criteria is given; an
        ''' empty criteria returns every row in the table. There is no ORDER BY, so row order is
        ''' left to the database. With no transaction overload, this read never sees rows that an
        ''' open transaction has not yet committed.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_FDInterestProvision)


            Dim sqlStmt As String = "select * from x_FDInterestProvision"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlStmt = sqlStmt & " where " & criteria
            End If

            'Create the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dataReader As DbDataReader = Nothing
            Try
                ' Without a transaction, Enterprise Library opens a connection for the reader and
                ' ties it to the reader, so closing the reader in Finally also releases the
                ' connection, even when BuildList throws.
                dataReader = db.ExecuteReader(CommandType.Text, sqlStmt)
                ' BuildList reads to the end of the result before the Finally block closes the
                ' reader, so the returned list is complete.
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
        ''' Returns every row through the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_FDInterestProvision)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Filters with criteria through the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_FDInterestProvision)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The integer key is formatted into the criteria. For example, 42 gives
        ''' "FDInterestProvisionId = 42", so the statement is "select * from x_FDInterestProvision
        ''' where FDInterestProvisionId = 42". Returns the first matching object, or Nothing when no
        ''' row has that key, so callers must check for Nothing.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal fdinterestprovisionid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_FDInterestProvision
            Dim x_fdinterestprovisionList As List(Of Pelravia.Bank.Model.x_FDInterestProvision) = Retrieve(String.Format("FDInterestProvisionId = {0}", fdinterestprovisionid), connectionStringName)
            If x_fdinterestprovisionList.Count = 0 Then
                Return Nothing
            Else
                Return x_fdinterestprovisionList(0)
            End If
        End Function

        ''' <summary>
        ''' Looks up by key through the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal fdinterestprovisionid As Integer) As Pelravia.Bank.Model.x_FDInterestProvision
            Return RetrieveByKey(fdinterestprovisionid, String.Empty)
        End Function

		#End Region

		#Region "BuildList method "

        ''' <summary>
        ''' Builds one new model object per row. Columns are read by name, so their order in select
        ''' * does not matter, but every named column must exist in the result or the reader's
        ''' indexer throws. A DBNull column leaves that property at a new object's default. A result
        ''' with zero rows yields an empty list, never Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_FDInterestProvision)
            Dim x_fdinterestprovisionList As New List(Of Pelravia.Bank.Model.x_FDInterestProvision)
            While dataReader.Read()
                Dim x_fdinterestprovision As New Pelravia.Bank.Model.x_FDInterestProvision
                ' The key is read here, unlike in Insert and Update, so returned objects can go
                ' straight back into the key-based Update and Delete.
                If Not IsDBNull(dataReader("FDInterestProvisionId")) Then
                    x_fdinterestprovision.FDInterestProvisionId = CInt(dataReader("FDInterestProvisionId"))
                End If
                If Not IsDBNull(dataReader("DepositSchemeId")) Then
                    x_fdinterestprovision.DepositSchemeId = CInt(dataReader("DepositSchemeId"))
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    x_fdinterestprovision.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    x_fdinterestprovision.AccountId = CInt(dataReader("AccountId"))
                End If
                If Not IsDBNull(dataReader("Balance")) Then
                    ' The decimal columns go through CDec and the integer columns through CInt, so
                    ' each database value must be convertible to the property's type.
                    x_fdinterestprovision.Balance = CDec(dataReader("Balance"))
                End If
                If Not IsDBNull(dataReader("InterestAmount")) Then
                    x_fdinterestprovision.InterestAmount = CDec(dataReader("InterestAmount"))
                End If
                If Not IsDBNull(dataReader("UnitCode")) Then
                    x_fdinterestprovision.UnitCode = CInt(dataReader("UnitCode"))
                End If
                If Not IsDBNull(dataReader("Period")) Then
                    x_fdinterestprovision.Period = CInt(dataReader("Period"))
                End If
                If Not IsDBNull(dataReader("InterestRate")) Then
                    x_fdinterestprovision.InterestRate = CDec(dataReader("InterestRate"))
                End If
                If Not IsDBNull(dataReader("PostType")) Then
                    ' PostType and Remarks are taken as strings through CStr. An empty string in
                    ' the database stays an empty string on the object.
                    x_fdinterestprovision.PostType = CStr(dataReader("PostType"))
                End If
                If Not IsDBNull(dataReader("DoPostInterest")) Then
                    x_fdinterestprovision.DoPostInterest = CBool(dataReader("DoPostInterest"))
                End If
                If Not IsDBNull(dataReader("PostedFlag")) Then
                    x_fdinterestprovision.PostedFlag = CBool(dataReader("PostedFlag"))
                End If
                If Not IsDBNull(dataReader("TransferToAccountId")) Then
                    x_fdinterestprovision.TransferToAccountId = CInt(dataReader("TransferToAccountId"))
                End If
                If Not IsDBNull(dataReader("CalculationFromDate")) Then
                    ' Dates come back exactly as stored. A NULL date leaves the property unset
                    ' instead of becoming DateTime.MinValue.
                    x_fdinterestprovision.CalculationFromDate = CDate(dataReader("CalculationFromDate"))
                End If
                If Not IsDBNull(dataReader("CalculationToDate")) Then
                    x_fdinterestprovision.CalculationToDate = CDate(dataReader("CalculationToDate"))
                End If
                If Not IsDBNull(dataReader("FromDate")) Then
                    x_fdinterestprovision.FromDate = CDate(dataReader("FromDate"))
                End If
                If Not IsDBNull(dataReader("ToDate")) Then
                    x_fdinterestprovision.ToDate = CDate(dataReader("ToDate"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    x_fdinterestprovision.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_fdinterestprovision.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_fdinterestprovision.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_fdinterestprovision.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_fdinterestprovision.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                x_fdinterestprovisionList.Add(x_fdinterestprovision)
            End While
            Return x_fdinterestprovisionList
        End Function

		#End Region

		#Region "ToList method"

    ''' <summary>
    ''' Turns a DataTable into model objects by matching column names to property names through
    ''' reflection. An empty table returns Nothing, not an empty list, unlike BuildList. Every
    ''' public property of the model needs a column with the same name, or the DataRow indexer
    ''' throws. Each value is assigned as stored, so a column's runtime type must fit its property,
    ''' for example Int32 into an Integer property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_FDInterestProvision)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim x_fdinterestprovisionList As New List(Of Pelravia.Bank.Model.x_FDInterestProvision)
                Dim x_fdinterestprovision As New Pelravia.Bank.Model.x_FDInterestProvision
                Dim dr As DataRow
                ' The property list is fetched once and reused for every row. The instance created
                ' just above serves only to supply the type and is replaced before any value is
                ' set.
                Dim properties As Reflection.PropertyInfo() = x_fdinterestprovision.GetType().GetProperties()
                Dim i As Integer = 0
                Do While (i < dt.Rows.Count)
                    dr = dt.Rows(i)
                    x_fdinterestprovision = New Pelravia.Bank.Model.x_FDInterestProvision
                    For Each pi As Reflection.PropertyInfo In properties
                        ' DBNull.Value is mapped back to Nothing, the reverse of the mapping done
                        ' in ToDataTable.
                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(x_fdinterestprovision, Nothing, Nothing)
                        Else
                            pi.SetValue(x_fdinterestprovision, dr(pi.Name), Nothing)
                        End If
                    Next
                    x_fdinterestprovisionList.Add(x_fdinterestprovision)
                    i = (i + 1)
                Loop
                x_fdinterestprovision = Nothing
                properties = Nothing
                Return x_fdinterestprovisionList
            End If
        End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per object. The column
    ''' types come from the first element's runtime type. An empty list returns Nothing rather than
    ''' an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_fdinterestprovisionList As List(Of Pelravia.Bank.Model.x_FDInterestProvision)) As DataTable
            If (x_fdinterestprovisionList.Count = 0) Then
                Return Nothing
            Else
                Dim properties As Reflection.PropertyInfo() = x_fdinterestprovisionList(0).GetType.GetProperties
                Dim dt As New DataTable
                Dim i As Integer = 0
                Do While (i < properties.Length)
                    Dim pi As Reflection.PropertyInfo = properties(i)
                    ' DataColumn cannot hold a Nullable(Of T) type, so generic property types are
                    ' unwrapped by text. "System.Nullable`1[System.Decimal]" is cut from the "["
                    ' to give "[System.Decimal]", the brackets are stripped to give
                    ' "System.Decimal", and Type.GetType resolves that name without throwing on
                    ' failure and ignoring case.
                    If pi.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic property types such as String are used for the column
                        ' exactly as they are.
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
                    i = (i + 1)
                Loop
                Dim x_fdinterestprovision As Pelravia.Bank.Model.x_FDInterestProvision
                Dim dr As DataRow
                i = 0
                Do While (i < x_fdinterestprovisionList.Count)
                    x_fdinterestprovision = x_fdinterestprovisionList(i)
                    dr = dt.NewRow
                    For Each pi As Reflection.PropertyInfo In properties
                        ' A Nothing property value is written as DBNull.Value, the DataTable's
                        ' null marker, matching the DBNull test in ToListOfObjects.
                        If pi.GetValue(x_fdinterestprovision, Nothing) Is Nothing Then
                            dr(pi.Name) = DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(x_fdinterestprovision, Nothing)
                        End If
                    Next
                    ' Each row is added only after all of its columns have been filled.
                    dt.Rows.Add(dr)
                    i = (i + 1)
                Loop
                dr = Nothing
                properties = Nothing
                Return dt
            End If
        End Function

		#End Region

	End Class
End Namespace
