#Region " Imports "

Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Static data-access class for the d_DepositScheme table: each operation builds a SQL string with
''' provider-prefixed parameter names, binds values from a d_DepositScheme object, and runs it
''' through an Enterprise Library Database created from a named connection string. Short overloads
''' fill in defaults and call one full overload per operation, so changes to SQL or binding belong
''' in those full overloads.
''' </summary>
Public Class d_DepositSchemeDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Calls the full Insert with no transaction and an empty connection name, so the configured
    ''' default connection is used; the generated key lands in a local and is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme)

        Dim depositschemeId As Integer = 0
        Insert(d_depositscheme, Nothing, String.Empty, depositschemeId)

    End Sub

    ''' <summary>
    ''' Same as the single-argument form, but against the named connection; the new key is not
    ''' returned to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme, ByVal connectionStringName As String)

        Dim depositschemeId As Integer = 0
        Insert(d_depositscheme, Nothing, connectionStringName, depositschemeId)

    End Sub


    ''' <summary>
    ''' Returns the new identity through the ByRef DepositSchemeId, using the default connection and
    ''' no transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme, ByRef DepositSchemeId As Integer)

        Insert(d_depositscheme, Nothing, String.Empty, DepositSchemeId)

    End Sub

    ''' <summary>
    ''' Named connection, no transaction; the new identity is written back through the ByRef
    ''' argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme, ByVal connectionStringName As String, ByRef DepositSchemeId As Integer)

        Insert(d_depositscheme, Nothing, connectionStringName, DepositSchemeId)

    End Sub


    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name and returns the new key
    ''' ByRef; the caller still owns the transaction and must commit or roll it back.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction, ByRef DepositSchemeId As Integer)

        Insert(d_depositscheme, transaction, String.Empty, DepositSchemeId)

    End Sub


    ''' <summary>
    ''' Runs inside the caller's transaction against the named connection; the generated key is
    ''' dropped.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim depositschemeId As Integer = 0
        Insert(d_depositscheme, transaction, connectionStringName, depositschemeId)

    End Sub

    ''' <summary>
    ''' Transaction only; default connection name, generated key dropped.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction)

        Dim depositschemeId As Integer = 0
        Insert(d_depositscheme, transaction, String.Empty, depositschemeId)

    End Sub


    ''' <summary>
    ''' Full insert. It writes all 22 data columns in one INSERT, then reads back the new identity
    ''' in the same batch and assigns it to DepositSchemeId. Every other Insert overload ends up
    ''' here. A Nothing transaction runs the command on its own connection. A non-null transaction
    ''' enlists the command in the caller's work, and the caller keeps ownership of that
    ''' transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DepositSchemeId As Integer)

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.

        Dim dbCmd As DbCommand
        Dim DatabaseInstance As Database
        ' Null and empty names both fall back to ConfigManager.ConnectionStringName, so callers
        ' can pass String.Empty to mean "default". Update, Delete and Retrieve pick their database
        ' the same way.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            DatabaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            DatabaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Column list and value list are built separately, so each column here must sit in the
        ' same position as its placeholder below. Adding a column means adding it in three places:
        ' here, in the values list, and in the AddInParameter calls.
        Dim strSql As New StringBuilder()
        strSql.Append("insert into d_DepositScheme(")
        strSql.Append("[AccountTypeCode], [SchemeName], [MinimumAmount], [MaximumAmount], [PeriodUnit], [MinimumDuration], [MaximumDuration], [InterestCalculationMethod], [TransferToAccount], [DirectWithdrawal], [PrematuredAllowed], [Payable], [PreviousCalculationRequired], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [EffectiveFrom], [EffectiveTo], [CompoundingFrequency], [ProvisionAfterExpiry], [Factor]")
        strSql.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so on a SQL Server database
        ' "AccountTypeCode" becomes "@AccountTypeCode". The same call is used again when binding,
        ' which keeps the placeholder and the parameter name identical.
        strSql.AppendFormat("{0}", DatabaseInstance.BuildParameterName("AccountTypeCode"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("SchemeName"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("MinimumAmount"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("MaximumAmount"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("PeriodUnit"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("MinimumDuration"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("MaximumDuration"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("InterestCalculationMethod"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("TransferToAccount"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("DirectWithdrawal"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("PrematuredAllowed"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("Payable"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("PreviousCalculationRequired"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("CreatedBy"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("CreatedOn"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("LastModifiedBy"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("LastModifiedOn"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("EffectiveFrom"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("EffectiveTo"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("CompoundingFrequency"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("ProvisionAfterExpiry"))
        strSql.AppendFormat(",{0}", DatabaseInstance.BuildParameterName("Factor"))
        strSql.Append(")")
        ' Appending "select scope_identity()" to the same batch returns the identity value created
        ' by this INSERT in this scope. ExecuteScalar reads that value, so no second round trip is
        ' needed.
        strSql.Append(" select scope_identity()")
        ' From here on the SQL text is fixed. Every placeholder must get a matching parameter
        ' before execution, or the command fails.
        dbCmd = DatabaseInstance.GetSqlStringCommand(strSql.ToString())

        Dim AccountTypeCodeValue As Object
        ' Insert always binds all 22 parameters. A Nullable with no value becomes DBNull.Value so
        ' the column is stored as NULL; for example, an unset AccountTypeCode is written as NULL,
        ' not 0.
        If d_depositscheme.AccountTypeCode.HasValue Then
            AccountTypeCodeValue = d_depositscheme.AccountTypeCode
        Else
            AccountTypeCodeValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("AccountTypeCode"), DbType.Int32, AccountTypeCodeValue)

        Dim SchemeNameValue As Object
        ' SchemeName is a reference type, so the test is for Nothing rather than HasValue. An
        ' empty string is not Nothing and is stored as an empty string, not NULL.
        If d_depositscheme.SchemeName IsNot Nothing Then
            SchemeNameValue = d_depositscheme.SchemeName
        Else
            SchemeNameValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("SchemeName"), DbType.[String], SchemeNameValue)

        Dim MinimumAmountValue As Object
        If d_depositscheme.MinimumAmount.HasValue Then
            MinimumAmountValue = d_depositscheme.MinimumAmount
        Else
            MinimumAmountValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MinimumAmount"), DbType.Decimal, MinimumAmountValue)

        Dim MaximumAmountValue As Object
        If d_depositscheme.MaximumAmount.HasValue Then
            MaximumAmountValue = d_depositscheme.MaximumAmount
        Else
            MaximumAmountValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MaximumAmount"), DbType.Decimal, MaximumAmountValue)

        Dim PeriodUnitValue As Object
        If d_depositscheme.PeriodUnit.HasValue Then
            PeriodUnitValue = d_depositscheme.PeriodUnit
        Else
            PeriodUnitValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("PeriodUnit"), DbType.Int32, PeriodUnitValue)

        Dim MinimumDurationValue As Object
        If d_depositscheme.MinimumDuration.HasValue Then
            MinimumDurationValue = d_depositscheme.MinimumDuration
        Else
            MinimumDurationValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MinimumDuration"), DbType.Int32, MinimumDurationValue)

        Dim MaximumDurationValue As Object
        If d_depositscheme.MaximumDuration.HasValue Then
            MaximumDurationValue = d_depositscheme.MaximumDuration
        Else
            MaximumDurationValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MaximumDuration"), DbType.Int32, MaximumDurationValue)

        Dim InterestCalculationMethodValue As Object
        If d_depositscheme.InterestCalculationMethod.HasValue Then
            InterestCalculationMethodValue = d_depositscheme.InterestCalculationMethod
        Else
            InterestCalculationMethodValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("InterestCalculationMethod"), DbType.Int32, InterestCalculationMethodValue)

        Dim TransferToAccountValue As Object
        If d_depositscheme.TransferToAccount.HasValue Then
            TransferToAccountValue = d_depositscheme.TransferToAccount
        Else
            TransferToAccountValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("TransferToAccount"), DbType.[Boolean], TransferToAccountValue)

        Dim DirectWithdrawalValue As Object
        If d_depositscheme.DirectWithdrawal.HasValue Then
            DirectWithdrawalValue = d_depositscheme.DirectWithdrawal
        Else
            DirectWithdrawalValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("DirectWithdrawal"), DbType.[Boolean], DirectWithdrawalValue)

        Dim PrematuredAllowedValue As Object
        If d_depositscheme.PrematuredAllowed.HasValue Then
            PrematuredAllowedValue = d_depositscheme.PrematuredAllowed
        Else
            PrematuredAllowedValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("PrematuredAllowed"), DbType.[Boolean], PrematuredAllowedValue)

        Dim PayableValue As Object
        If d_depositscheme.Payable.HasValue Then
            PayableValue = d_depositscheme.Payable
        Else
            PayableValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("Payable"), DbType.[Boolean], PayableValue)

        Dim PreviousCalculationRequiredValue As Object
        If d_depositscheme.PreviousCalculationRequired.HasValue Then
            PreviousCalculationRequiredValue = d_depositscheme.PreviousCalculationRequired
        Else
            PreviousCalculationRequiredValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("PreviousCalculationRequired"), DbType.[Boolean], PreviousCalculationRequiredValue)

        Dim CreatedByValue As Object
        ' Numeric fields such as CreatedBy are written as given. Only the date fields below also
        ' treat DateTime.MinValue as "no value" on insert.
        If d_depositscheme.CreatedBy.HasValue Then
            CreatedByValue = d_depositscheme.CreatedBy
        Else
            CreatedByValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CreatedBy"), DbType.Int32, CreatedByValue)

        Dim CreatedOnValue As Object
        ' A CreatedOn equal to DateTime.MinValue is sent as NULL, just like a missing value.
        ' LastModifiedOn, EffectiveFrom and EffectiveTo follow the same rule.
        If d_depositscheme.CreatedOn.HasValue AndAlso d_depositscheme.CreatedOn.Value <> DateTime.MinValue Then
            CreatedOnValue = d_depositscheme.CreatedOn
        Else
            CreatedOnValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOnValue)

        Dim LastModifiedByValue As Object
        If d_depositscheme.LastModifiedBy.HasValue Then
            LastModifiedByValue = d_depositscheme.LastModifiedBy
        Else
            LastModifiedByValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedByValue)

        Dim LastModifiedOnValue As Object
        If d_depositscheme.LastModifiedOn.HasValue AndAlso d_depositscheme.LastModifiedOn.Value <> DateTime.MinValue Then
            LastModifiedOnValue = d_depositscheme.LastModifiedOn
        Else
            LastModifiedOnValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOnValue)

        Dim EffectiveFromValue As Object
        If d_depositscheme.EffectiveFrom.HasValue AndAlso d_depositscheme.EffectiveFrom.Value <> DateTime.MinValue Then
            EffectiveFromValue = d_depositscheme.EffectiveFrom
        Else
            EffectiveFromValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("EffectiveFrom"), DbType.DateTime, EffectiveFromValue)

        Dim EffectiveToValue As Object
        If d_depositscheme.EffectiveTo.HasValue AndAlso d_depositscheme.EffectiveTo.Value <> DateTime.MinValue Then
            EffectiveToValue = d_depositscheme.EffectiveTo
        Else
            EffectiveToValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("EffectiveTo"), DbType.DateTime, EffectiveToValue)

        Dim CompoundingFrequencyValue As Object
        If d_depositscheme.CompoundingFrequency.HasValue Then
            CompoundingFrequencyValue = d_depositscheme.CompoundingFrequency
        Else
            CompoundingFrequencyValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CompoundingFrequency"), DbType.Int32, CompoundingFrequencyValue)

        Dim ProvisionAfterExpiryValue As Object
        If d_depositscheme.ProvisionAfterExpiry.HasValue Then
            ProvisionAfterExpiryValue = d_depositscheme.ProvisionAfterExpiry
        Else
            ProvisionAfterExpiryValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("ProvisionAfterExpiry"), DbType.[Boolean], ProvisionAfterExpiryValue)

        Dim FactorValue As Object
        If d_depositscheme.Factor.HasValue Then
            FactorValue = d_depositscheme.Factor
        Else
            FactorValue = DBNull.Value
        End If
        DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("Factor"), DbType.Decimal, FactorValue)


        ' Without a transaction, the Database object supplies the connection. With one, the
        ' command runs on the transaction's connection, so it commits or rolls back with the
        ' caller's other statements.
        Try
            If transaction Is Nothing Then
                ' CInt converts the value returned by scope_identity(); for example, a returned 42
                ' sets DepositSchemeId to 42.
                DepositSchemeId = CInt(DatabaseInstance.ExecuteScalar(dbCmd))
            Else
                DepositSchemeId = CInt(DatabaseInstance.ExecuteScalar(dbCmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup only runs when this method supplied the connection. Any connection left open
            ' on the command is closed here. A connection that belongs to the caller's transaction
            ' is left open, because closing it would end that transaction's work.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing Then
                    If dbCmd.Connection.State = ConnectionState.Open Then
                        dbCmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Calls the full Update with no criteria, so the row is chosen by
    ''' d_depositscheme.DepositSchemeId, using the default connection and no transaction.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositscheme As d_DepositScheme) As Integer

        Return Update(d_depositscheme, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Key-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction) As Integer

        Return Update(d_depositscheme, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Key-based update inside the caller's transaction against the named connection.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(d_depositscheme, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates every row matching criteria, which is used verbatim as the WHERE text. Every
    ''' matching row receives the same set values, and DepositSchemeId on the object is ignored.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositscheme As d_DepositScheme, ByVal criteria As String) As Integer

        Return Update(d_depositscheme, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Criteria-based update against the named connection, without a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositscheme As d_DepositScheme, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(d_depositscheme, criteria, Nothing, connectionStringName)

    End Function


    ''' <summary>
    ''' Criteria-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositscheme As d_DepositScheme, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(d_depositscheme, criteria, transaction, String.Empty)

    End Function
    Public Shared Function Update(ByVal d_depositscheme As d_DepositScheme, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim dbCmd As DbCommand
        Dim DatabaseInstance As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            DatabaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            DatabaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim strSql As New StringBuilder()

        ' Each block adds ", " only when something is already in the builder, so the first
        ' assignment has no leading comma. Reordering the blocks changes only the order of
        ' assignments, not the meaning.
        If d_depositscheme.AccountTypeCode.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("AccountTypeCode = {0}", DatabaseInstance.BuildParameterName("AccountTypeCode"))
        End If

        If d_depositscheme.SchemeName IsNot Nothing Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("SchemeName = {0}", DatabaseInstance.BuildParameterName("SchemeName"))
        End If

        If d_depositscheme.MinimumAmount.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("MinimumAmount = {0}", DatabaseInstance.BuildParameterName("MinimumAmount"))
        End If

        If d_depositscheme.MaximumAmount.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("MaximumAmount = {0}", DatabaseInstance.BuildParameterName("MaximumAmount"))
        End If

        If d_depositscheme.PeriodUnit.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("PeriodUnit = {0}", DatabaseInstance.BuildParameterName("PeriodUnit"))
        End If

        If d_depositscheme.MinimumDuration.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("MinimumDuration = {0}", DatabaseInstance.BuildParameterName("MinimumDuration"))
        End If

        If d_depositscheme.MaximumDuration.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("MaximumDuration = {0}", DatabaseInstance.BuildParameterName("MaximumDuration"))
        End If

        If d_depositscheme.InterestCalculationMethod.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("InterestCalculationMethod = {0}", DatabaseInstance.BuildParameterName("InterestCalculationMethod"))
        End If

        If d_depositscheme.TransferToAccount.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("TransferToAccount = {0}", DatabaseInstance.BuildParameterName("TransferToAccount"))
        End If

        If d_depositscheme.DirectWithdrawal.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("DirectWithdrawal = {0}", DatabaseInstance.BuildParameterName("DirectWithdrawal"))
        End If

        If d_depositscheme.PrematuredAllowed.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("PrematuredAllowed = {0}", DatabaseInstance.BuildParameterName("PrematuredAllowed"))
        End If

        If d_depositscheme.Payable.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("Payable = {0}", DatabaseInstance.BuildParameterName("Payable"))
        End If

        If d_depositscheme.PreviousCalculationRequired.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("PreviousCalculationRequired = {0}", DatabaseInstance.BuildParameterName("PreviousCalculationRequired"))
        End If

        If d_depositscheme.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CreatedBy = {0}", DatabaseInstance.BuildParameterName("CreatedBy"))
        End If

        ' Dates are included whenever HasValue is true, even when they equal DateTime.MinValue.
        ' The matching binding below turns that value into NULL, so the SET clause and its
        ' parameter stay paired.
        If d_depositscheme.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CreatedOn = {0}", DatabaseInstance.BuildParameterName("CreatedOn"))
        End If

        If d_depositscheme.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("LastModifiedBy = {0}", DatabaseInstance.BuildParameterName("LastModifiedBy"))
        End If

        If d_depositscheme.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("LastModifiedOn = {0}", DatabaseInstance.BuildParameterName("LastModifiedOn"))
        End If

        If d_depositscheme.EffectiveFrom.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("EffectiveFrom = {0}", DatabaseInstance.BuildParameterName("EffectiveFrom"))
        End If

        If d_depositscheme.EffectiveTo.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("EffectiveTo = {0}", DatabaseInstance.BuildParameterName("EffectiveTo"))
        End If

        If d_depositscheme.CompoundingFrequency.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CompoundingFrequency = {0}", DatabaseInstance.BuildParameterName("CompoundingFrequency"))
        End If

        If d_depositscheme.ProvisionAfterExpiry.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("ProvisionAfterExpiry = {0}", DatabaseInstance.BuildParameterName("ProvisionAfterExpiry"))
        End If

        If d_depositscheme.Factor.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("Factor = {0}", DatabaseInstance.BuildParameterName("Factor"))
        End If

        ' Nothing to set: the method returns 0 before creating a command or touching the database,
        ' so an object with every property unset never runs an UPDATE.
        If strSql.Length = 0 Then
            Return 0
        End If

        ' An empty criteria string targets one row by key through a bound @DepositSchemeId-style
        ' parameter. Otherwise the criteria text is appended as the whole WHERE clause, with no
        ' parameters of its own.
        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat("  where  DepositSchemeId = {0}", DatabaseInstance.BuildParameterName("DepositSchemeId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted at position 0 only after the emptiness check
        ' above. That lets the check test just the assignment list and lets the comma logic treat
        ' an empty builder as "first item".
        strSql.Insert(0, "update d_DepositScheme set ")
        dbCmd = DatabaseInstance.GetSqlStringCommand(strSql.ToString())

        ' Parameters are added under exactly the same HasValue and Nothing conditions as the SET
        ' clause, so each placeholder has one parameter. Integer.MinValue acts as the "clear this
        ' column" marker: AccountTypeCode = Integer.MinValue stores NULL, while any other value is
        ' stored as is.
        If d_depositscheme.AccountTypeCode.HasValue Then
            If d_depositscheme.AccountTypeCode.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("AccountTypeCode"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("AccountTypeCode"), DbType.Int32, d_depositscheme.AccountTypeCode)
            End If
        End If

        ' SchemeName has no marker value for NULL. Nothing leaves the column unchanged, and any
        ' string, including an empty one, is written.
        If d_depositscheme.SchemeName IsNot Nothing Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("SchemeName"), DbType.[String], d_depositscheme.SchemeName)
        End If

        ' Decimal.MinValue is the "clear" marker for the decimal columns MinimumAmount,
        ' MaximumAmount and Factor.
        If d_depositscheme.MinimumAmount.HasValue Then
            If d_depositscheme.MinimumAmount.Value = Decimal.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MinimumAmount"), DbType.Decimal, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MinimumAmount"), DbType.Decimal, d_depositscheme.MinimumAmount)
            End If
        End If

        If d_depositscheme.MaximumAmount.HasValue Then
            If d_depositscheme.MaximumAmount.Value = Decimal.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MaximumAmount"), DbType.Decimal, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MaximumAmount"), DbType.Decimal, d_depositscheme.MaximumAmount)
            End If
        End If

        If d_depositscheme.PeriodUnit.HasValue Then
            If d_depositscheme.PeriodUnit.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("PeriodUnit"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("PeriodUnit"), DbType.Int32, d_depositscheme.PeriodUnit)
            End If
        End If

        If d_depositscheme.MinimumDuration.HasValue Then
            If d_depositscheme.MinimumDuration.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MinimumDuration"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MinimumDuration"), DbType.Int32, d_depositscheme.MinimumDuration)
            End If
        End If

        If d_depositscheme.MaximumDuration.HasValue Then
            If d_depositscheme.MaximumDuration.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MaximumDuration"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("MaximumDuration"), DbType.Int32, d_depositscheme.MaximumDuration)
            End If
        End If

        If d_depositscheme.InterestCalculationMethod.HasValue Then
            If d_depositscheme.InterestCalculationMethod.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("InterestCalculationMethod"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("InterestCalculationMethod"), DbType.Int32, d_depositscheme.InterestCalculationMethod)
            End If
        End If

        ' The Boolean columns have no marker. HasValue True writes True or False, and Nothing
        ' leaves the column as it is, so Update cannot set them to NULL.
        If d_depositscheme.TransferToAccount.HasValue Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("TransferToAccount"), DbType.[Boolean], d_depositscheme.TransferToAccount)
        End If

        If d_depositscheme.DirectWithdrawal.HasValue Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("DirectWithdrawal"), DbType.[Boolean], d_depositscheme.DirectWithdrawal)
        End If

        If d_depositscheme.PrematuredAllowed.HasValue Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("PrematuredAllowed"), DbType.[Boolean], d_depositscheme.PrematuredAllowed)
        End If

        If d_depositscheme.Payable.HasValue Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("Payable"), DbType.[Boolean], d_depositscheme.Payable)
        End If

        If d_depositscheme.PreviousCalculationRequired.HasValue Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("PreviousCalculationRequired"), DbType.[Boolean], d_depositscheme.PreviousCalculationRequired)
        End If

        If d_depositscheme.CreatedBy.HasValue Then
            If d_depositscheme.CreatedBy.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CreatedBy"), DbType.Int32, d_depositscheme.CreatedBy)
            End If
        End If

        ' DateTime.MinValue is the "clear" marker for the four date columns, which matches the SET
        ' clause built earlier.
        If d_depositscheme.CreatedOn.HasValue Then
            If d_depositscheme.CreatedOn.Value = DateTime.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CreatedOn"), DbType.DateTime, d_depositscheme.CreatedOn)
            End If
        End If

        If d_depositscheme.LastModifiedBy.HasValue Then
            If d_depositscheme.LastModifiedBy.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, d_depositscheme.LastModifiedBy)
            End If
        End If

        If d_depositscheme.LastModifiedOn.HasValue Then
            If d_depositscheme.LastModifiedOn.Value = DateTime.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, d_depositscheme.LastModifiedOn)
            End If
        End If

        If d_depositscheme.EffectiveFrom.HasValue Then
            If d_depositscheme.EffectiveFrom.Value = DateTime.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("EffectiveFrom"), DbType.DateTime, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("EffectiveFrom"), DbType.DateTime, d_depositscheme.EffectiveFrom)
            End If
        End If

        If d_depositscheme.EffectiveTo.HasValue Then
            If d_depositscheme.EffectiveTo.Value = DateTime.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("EffectiveTo"), DbType.DateTime, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("EffectiveTo"), DbType.DateTime, d_depositscheme.EffectiveTo)
            End If
        End If

        If d_depositscheme.CompoundingFrequency.HasValue Then
            If d_depositscheme.CompoundingFrequency.Value = Integer.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CompoundingFrequency"), DbType.Int32, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("CompoundingFrequency"), DbType.Int32, d_depositscheme.CompoundingFrequency)
            End If
        End If

        If d_depositscheme.ProvisionAfterExpiry.HasValue Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("ProvisionAfterExpiry"), DbType.[Boolean], d_depositscheme.ProvisionAfterExpiry)
        End If

        If d_depositscheme.Factor.HasValue Then
            If d_depositscheme.Factor.Value = Decimal.MinValue Then
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("Factor"), DbType.Decimal, DBNull.Value)
            Else
                DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("Factor"), DbType.Decimal, d_depositscheme.Factor)
            End If
        End If


        ' The key parameter is bound only for key-based updates. With criteria supplied, the SQL
        ' has no @DepositSchemeId placeholder, so adding one would leave an unused parameter. If
        ' the object's DepositSchemeId matches no row, the method returns 0.
        If String.IsNullOrEmpty(criteria) Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("DepositSchemeId"), DbType.Int32, d_depositscheme.DepositSchemeId)
        End If

        Dim returnValue As Integer

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the affected-row count, which becomes the function's
                ' result; for example, 1 for a key update that found its row.
                returnValue = DatabaseInstance.ExecuteNonQuery(dbCmd)
            Else
                returnValue = DatabaseInstance.ExecuteNonQuery(dbCmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection this method supplied is closed. A caller's
            ' transaction keeps its connection.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing Then
                    If dbCmd.Connection.State = ConnectionState.Open Then
                        dbCmd.Connection.Close()
                    End If
                End If
            End If
        End Try


        Return returnValue

    End Function


#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the single row whose key is d_depositscheme.DepositSchemeId, using the default
    ''' connection and no transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal d_depositscheme As d_DepositScheme) As Integer

        Return Delete(d_depositscheme, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction) As Integer

        Return Delete(d_depositscheme, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction against the named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal d_depositscheme As d_DepositScheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(d_depositscheme, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes every row matching the criteria text and passes Nothing as the entity. Precondition:
    ''' criteria must be non-empty, since an empty string switches to key mode and reads the key
    ''' from that Nothing entity.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Criteria-based delete against the named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction; the same non-empty criteria
    ''' precondition applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Full delete, which chooses key mode or criteria mode on whether criteria is empty. Key mode
    ''' needs a non-null d_depositscheme, because its DepositSchemeId is bound as a parameter.
    ''' Criteria mode ignores the entity and uses the text verbatim as the WHERE clause. The
    ''' affected-row count is returned, so 0 means nothing matched.
    ''' </summary>
    Public Shared Function Delete(ByVal d_depositscheme As d_DepositScheme, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim dbCmd As DbCommand
        Dim DatabaseInstance As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            DatabaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            DatabaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim strSql As New StringBuilder()
        strSql.AppendFormat("delete from d_DepositScheme")
        ' Key mode produces, for example, "delete from d_DepositScheme where DepositSchemeId =
        ' @DepositSchemeId", with the key bound as an Int32.
        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat(" where DepositSchemeId =  {0}", DatabaseInstance.BuildParameterName("DepositSchemeId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If

        dbCmd = DatabaseInstance.GetSqlStringCommand(strSql.ToString())

        ' This check mirrors the one that built the WHERE clause, so the key parameter exists
        ' exactly when its placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            DatabaseInstance.AddInParameter(dbCmd, DatabaseInstance.BuildParameterName("DepositSchemeId"), DbType.Int32, d_depositscheme.DepositSchemeId)
        End If

        Dim returnValue As Integer

        Try
            If transaction Is Nothing Then
                returnValue = DatabaseInstance.ExecuteNonQuery(dbCmd)
            Else
                returnValue = DatabaseInstance.ExecuteNonQuery(dbCmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction is in use.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing Then
                    If dbCmd.Connection.State = ConnectionState.Open Then
                        dbCmd.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return returnValue

    End Function


#End Region

#Region "Select Methods"

    ''' <summary>
    ''' Returns every row of d_DepositScheme as objects, read through the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of d_DepositScheme)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Filters with criteria, which is used verbatim as the WHERE clause; an empty string returns
    ''' all rows.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of d_DepositScheme)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Builds a plain SQL string with no bound parameters and maps each row through BuildList. No
    ''' row means an empty list, not Nothing. This method takes no transaction, so it reads outside
    ''' any transaction the caller has open.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of d_DepositScheme)

        Dim sql As String = "select * from d_DepositScheme"

        ' For example, the criteria "AccountTypeCode = 3" produces "select * from d_DepositScheme
        ' where AccountTypeCode = 3".
        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " & criteria
        End If
        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim DatabaseInstance As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            DatabaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            DatabaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try
            ' The whole result is read into the list before returning. The Finally block below
            ' then closes the reader, so no open reader escapes this method.
            dataReader = DatabaseInstance.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader stays Nothing if ExecuteReader fails, so it is checked before Close to
            ' avoid hiding the original exception.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Looks up one scheme by key on the default connection; returns Nothing when no row has that
    ''' key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal depositschemeid As Integer) As d_DepositScheme

        Return RetrieveByKey(depositschemeid, String.Empty)

    End Function

    Public Shared Function RetrieveByKey(ByVal depositschemeid As Integer, ByVal connectionStringName As String) As d_DepositScheme

        ' The key is formatted into the criteria text; for example, 7 gives "DepositSchemeId = 7".
        ' Because it is an Integer, the text is always a plain number.
        Dim d_depositschemeList As List(Of d_DepositScheme) = Retrieve(String.Format("DepositSchemeId = {0}", depositschemeid), connectionStringName)

        ' An empty result is reported as Nothing instead of an exception. Callers must check for
        ' Nothing before using the result.
        If d_depositschemeList.Count = 0 Then
            Return Nothing
        End If

        ' If the criteria ever matches more than one row, only the first row the reader returned
        ' is given back.
        Return d_depositschemeList(0)

    End Function

    ''' <summary>
    ''' Maps each reader row to a new d_DepositScheme by column name, so the result must contain
    ''' every column named here. Extra columns from "select *" are ignored.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of d_DepositScheme)

        Dim d_depositschemeList As New List(Of d_DepositScheme)

        ' Read advances one row at a time, and the loop ends when rows run out, so an empty result
        ' gives an empty list.
        While dataReader.Read()

            Dim d_depositscheme As New d_DepositScheme()
            ' A DBNull column leaves the property at whatever a new d_DepositScheme holds. Only
            ' non-null values are converted with CInt, CStr, CDec, CBool or CDate.
            If Not IsDBNull(dataReader("DepositSchemeId")) Then d_depositscheme.DepositSchemeId = CInt(dataReader("DepositSchemeId"))
            If Not IsDBNull(dataReader("AccountTypeCode")) Then d_depositscheme.AccountTypeCode = CInt(dataReader("AccountTypeCode"))
            If Not IsDBNull(dataReader("SchemeName")) Then d_depositscheme.SchemeName = CStr(dataReader("SchemeName"))
            If Not IsDBNull(dataReader("MinimumAmount")) Then d_depositscheme.MinimumAmount = CDec(dataReader("MinimumAmount"))
            If Not IsDBNull(dataReader("MaximumAmount")) Then d_depositscheme.MaximumAmount = CDec(dataReader("MaximumAmount"))
            If Not IsDBNull(dataReader("PeriodUnit")) Then d_depositscheme.PeriodUnit = CInt(dataReader("PeriodUnit"))
            If Not IsDBNull(dataReader("MinimumDuration")) Then d_depositscheme.MinimumDuration = CInt(dataReader("MinimumDuration"))
            If Not IsDBNull(dataReader("MaximumDuration")) Then d_depositscheme.MaximumDuration = CInt(dataReader("MaximumDuration"))
            If Not IsDBNull(dataReader("InterestCalculationMethod")) Then d_depositscheme.InterestCalculationMethod = CInt(dataReader("InterestCalculationMethod"))
            If Not IsDBNull(dataReader("TransferToAccount")) Then d_depositscheme.TransferToAccount = CBool(dataReader("TransferToAccount"))
            If Not IsDBNull(dataReader("DirectWithdrawal")) Then d_depositscheme.DirectWithdrawal = CBool(dataReader("DirectWithdrawal"))
            If Not IsDBNull(dataReader("PrematuredAllowed")) Then d_depositscheme.PrematuredAllowed = CBool(dataReader("PrematuredAllowed"))
            If Not IsDBNull(dataReader("Payable")) Then d_depositscheme.Payable = CBool(dataReader("Payable"))
            If Not IsDBNull(dataReader("PreviousCalculationRequired")) Then d_depositscheme.PreviousCalculationRequired = CBool(dataReader("PreviousCalculationRequired"))
            If Not IsDBNull(dataReader("CreatedBy")) Then d_depositscheme.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then d_depositscheme.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then d_depositscheme.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then d_depositscheme.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            If Not IsDBNull(dataReader("EffectiveFrom")) Then d_depositscheme.EffectiveFrom = CDate(dataReader("EffectiveFrom"))
            If Not IsDBNull(dataReader("EffectiveTo")) Then d_depositscheme.EffectiveTo = CDate(dataReader("EffectiveTo"))
            If Not IsDBNull(dataReader("CompoundingFrequency")) Then d_depositscheme.CompoundingFrequency = CInt(dataReader("CompoundingFrequency"))
            If Not IsDBNull(dataReader("ProvisionAfterExpiry")) Then d_depositscheme.ProvisionAfterExpiry = CBool(dataReader("ProvisionAfterExpiry"))
            If Not IsDBNull(dataReader("Factor")) Then d_depositscheme.Factor = CDec(dataReader("Factor"))

            d_depositschemeList.Add(d_depositscheme)
        End While

        Return d_depositschemeList

    End Function

#End Region


#Region "Helper Methods"

    ''' <summary>
    ''' Converts a DataTable to objects by reflection: each row's column with the same name as a
    ''' public property is copied into that property. Precondition: every public property of
    ''' d_DepositScheme needs a same-named column whose value fits its type, or the lookup or
    ''' SetValue throws.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of d_DepositScheme)

        ' A table with no rows returns Nothing rather than an empty list, unlike Retrieve, so
        ' callers must check for Nothing.
        If dt.Rows.Count = 0 Then Return Nothing

        Dim d_depositschemeList As New List(Of d_DepositScheme)
        Dim d_depositscheme As New d_DepositScheme()
        ' The property list is read once from a throwaway instance and reused for every row, since
        ' all rows map to the same type.
        Dim properties() As Reflection.PropertyInfo = d_depositscheme.[GetType]().GetProperties()

        For Each dr As DataRow In dt.Rows

            ' A fresh object is created per row; reusing one instance would make every list entry
            ' the same object holding the last row's values.
            d_depositscheme = New d_DepositScheme()

            For Each pi As Reflection.PropertyInfo In properties
                ' DBNull becomes Nothing, which fits Nullable(Of T) and String properties. Any
                ' other value is assigned as returned by the DataRow.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(d_depositscheme, Nothing, Nothing)
                Else
                    pi.SetValue(d_depositscheme, dr(pi.Name), Nothing)
                End If
            Next
            d_depositschemeList.Add(d_depositscheme)
        Next

        d_depositscheme = Nothing
        properties = Nothing

        Return d_depositschemeList

    End Function

    ''' <summary>
    ''' Converts a list of objects into a DataTable with one column per public property and one row
    ''' per object. An empty list returns Nothing, and a Nothing list throws on the Count check.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal d_depositschemeList As List(Of d_DepositScheme)) As DataTable

        If d_depositschemeList.Count = 0 Then Return Nothing

        Dim d_depositscheme As d_DepositScheme
        ' Columns come from the runtime type of the first element, so the list is assumed to hold
        ' only d_DepositScheme objects.
        Dim properties() As Reflection.PropertyInfo = d_depositschemeList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()

        For i As Integer = 0 To properties.Length - 1
            Dim pi As Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable(Of T) as a column type, so the inner type is
            ' recovered from the type name. For example, "System.Nullable`1[System.Int32]" is cut
            ' at "[" to "[System.Int32]", stripped of brackets to "System.Int32", then resolved
            ' with throwOnError False and ignoreCase True.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, are used directly as the column
                ' type.
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next

        For i As Integer = 0 To d_depositschemeList.Count - 1
            d_depositscheme = d_depositschemeList(i)
            ' NewRow makes a row with this table's schema. It only becomes part of the table when
            ' Rows.Add is called below.
            Dim dr As DataRow = dt.NewRow()
            For Each pi As Reflection.PropertyInfo In properties
                ' A property holding Nothing, including an unset Nullable, is stored as
                ' DBNull.Value, the DataTable's representation of a missing value.
                If pi.GetValue(d_depositscheme, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(d_depositscheme, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table corresponds to
            ' d_depositschemeList(i).
            dt.Rows.Add(dr)
        Next

        d_depositscheme = Nothing
        properties = Nothing
        Return dt

    End Function

#End Region


End Class
End Namespace
