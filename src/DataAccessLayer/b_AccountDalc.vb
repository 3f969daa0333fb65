Imports System.Text
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
#Region "b_AccountDalc"
    ''' <summary>
    ''' Data access class for "b_Account" entity.
    ''' </summary>
    Public Class b_AccountDalc
        ''' <summary>
        ''' Maps the b_Account table to b_Account objects through an Enterprise Library Database. It
        ''' offers static insert, partial update, delete and select routines, plus reflection-based
        ''' conversions between lists and DataTables. Each public overload of Insert, Update,
        ''' Delete, Retrieve and RetrieveByKey forwards to one full overload. That overload uses the
        ''' connection string named by the caller or, when the name is empty,
        ''' ConfigManager.ConnectionStringName. Statements are built as text whose placeholders come
        ''' from BuildParameterName, so the text and AddInParameter must use the same name. With a
        ''' DbTransaction the command runs on it and the connection stays open; without one, the
        ''' connection is closed afterwards.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account)
            ' The identity of the new row is written into this local and then dropped. Callers
            ' that need the new key must use an overload that takes AccountId ByRef.
            Dim AccountId As Integer = 0

            ' Nothing as the transaction and an empty connection name make the full overload run
            ' on its own connection against the default connection string.
            b_AccountDalc.Insert(b_account, Nothing, String.Empty, AccountId)
        End Sub

        ''' <summary>
        ''' Same insert against a named connection string. An empty or Nothing name still falls back
        ''' to the configured default inside the full overload.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account, connectionStringName As String)
            Dim AccountId As Integer = 0

            b_AccountDalc.Insert(b_account, Nothing, connectionStringName, AccountId)
        End Sub

        ''' <summary>
        ''' AccountId is ByRef and receives the value from scope_identity(). For example, if the new
        ''' row's identity is 1057, the caller's variable holds 1057 on return.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account, ByRef AccountId As Integer)
            b_AccountDalc.Insert(b_account, Nothing, String.Empty, AccountId)
        End Sub

        ''' <summary>
        ''' Combines a named connection string with returning the new key. The caller's AccountId is
        ''' overwritten only if ExecuteScalar succeeds.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account, connectionStringName As String, ByRef AccountId As Integer)
            b_AccountDalc.Insert(b_account, Nothing, connectionStringName, AccountId)
        End Sub

        ''' <summary>
        ''' Runs the insert inside the caller's transaction. The full overload then leaves the
        ''' connection open, so the caller stays responsible for commit or rollback.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account, transaction As DbTransaction, ByRef AccountId As Integer)
            b_AccountDalc.Insert(b_account, transaction, String.Empty, AccountId)
        End Sub

        ''' <summary>
        ''' A transaction together with a connection name: the Database object is still created from
        ''' the name, but the command executes on the transaction's connection.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account, transaction As DbTransaction, connectionStringName As String)
            Dim AccountId As Integer = 0

            b_AccountDalc.Insert(b_account, transaction, connectionStringName, AccountId)
        End Sub

        ''' <summary>
        ''' Inserts inside the caller's transaction and discards the generated key.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account, transaction As DbTransaction)
            Dim AccountId As Integer = 0

            b_AccountDalc.Insert(b_account, transaction, String.Empty, AccountId)
        End Sub

        ''' <summary>
        ''' Builds one INSERT naming every column except AccountId and binds each property, turning
        ''' Nothing into DBNull. It runs the statement with ExecuteScalar and stores the returned
        ''' identity in AccountId. The ByRef AccountId is only assigned after a successful
        ''' execution, so on failure the caller's variable keeps its previous value.
        ''' </summary>
        Public Shared Sub Insert(b_account As b_Account, transaction As DbTransaction, connectionStringName As String, ByRef AccountId As Integer)
            Dim db As Database

            ' A null or empty name selects ConfigManager.ConnectionStringName. Any other value
            ' must be a connection string name that DatabaseFactory can resolve from
            ' configuration, or creating the Database fails before any SQL is built.
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand

            ' The whole statement is assembled as text with named placeholders. No property value
            ' is concatenated into it; values travel only as parameters.
            Dim sqlCommand As New StringBuilder()

            ' The column list and the placeholder list are positional: the n-th column name pairs
            ' with the n-th placeholder appended below. Adding, removing or moving a column means
            ' changing both lists and the matching parameter block.
            sqlCommand.Append("insert into b_Account(")
            sqlCommand.Append("[ClientId], [AccountNumber], [OldAccountNumber], [OrgElementId], [AccountHeadId], [CategoryCode], [LedgerNumber], [AccountStatusCode], [ChequeBookFacility], [MinSignRequired], [AccountOpenDate], [AccountCloseDate], [StatusChangeDate], [MinimumBalance], [ModeOfOperationCode], [IntroducerId], [IntroducerName], [SuccessFlag], [OpeningBalance], [Balance], [EnteredBy], [PassedBy], [Currency], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Qualification], [AccountNumberForDisplay], [TdsRate], [PreClosureIntRate], [InterestRate1], [InterestRate2], [InterestRate3], [IndInterestRate], [LinkAccountId], [FlexiAccountId], [IsFlexi], [FlexiNoOfUnit], [FlexiUnitValue], [FlexiAmount], [FlexiMinAmount], [TargetBankListId], [TargetBranchListId], [npatypeId], [agentId], [DeviceMasterId], [LastTransactiondate], [IsAllowRenewal]")
            sqlCommand.Append(") values( ")
            ' The first placeholder has no leading comma and each later one starts with a comma,
            ' so the values list comes out as 'p1,p2,...,pn' with no trailing separator.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("ClientId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OldAccountNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CategoryCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LedgerNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountStatusCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ChequeBookFacility"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MinSignRequired"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountOpenDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountCloseDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("StatusChangeDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MinimumBalance"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ModeOfOperationCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IntroducerId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IntroducerName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SuccessFlag"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OpeningBalance"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Balance"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Currency"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Qualification"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountNumberForDisplay"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TdsRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PreClosureIntRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestRate1"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestRate2"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestRate3"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IndInterestRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LinkAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FlexiAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsFlexi"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FlexiNoOfUnit"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FlexiUnitValue"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FlexiAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FlexiMinAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TargetBankListId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TargetBranchListId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("npatypeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("agentId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DeviceMasterId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastTransactiondate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsAllowRenewal"))
            ' Closes the VALUES list before the identity query is appended. Both statements go to
            ' the server as one batch.
            sqlCommand.Append(")")
            ' Because it runs in the same batch and scope, scope_identity() returns the identity
            ' created by this INSERT rather than one created by a trigger or another session.
            ' ExecuteScalar returns it as the first column of the first row.
            sqlCommand.Append(" select scope_identity()")

            ' The command is created before any parameter is added, because AddInParameter
            ' attaches each parameter to this specific command object.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' objValue is reused for every column, and each block overwrites it in both branches
            ' before binding. A new block that assigned it in only one branch would silently bind
            ' the previous column's value.
            Dim objValue As Object
            ' A Nullable Integer without a value becomes DBNull, so the column is inserted as
            ' NULL. Integer.MinValue is not special here and is inserted as a real number; only
            ' Update treats it as a NULL marker.
            If b_account.ClientId.HasValue Then
                objValue = b_account.ClientId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, objValue)

            ' AccountNumber is bound as an Int32 parameter, while OldAccountNumber and
            ' AccountNumberForDisplay below are bound as strings. All three are copied from the
            ' object as given.
            If b_account.AccountNumber.HasValue Then
                objValue = b_account.AccountNumber
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.Int32, objValue)

            ' String properties are tested against Nothing rather than HasValue. Nothing becomes
            ' DBNull, while an empty string is bound unchanged and stored as an empty string, not
            ' as NULL.
            If b_account.OldAccountNumber IsNot Nothing Then
                objValue = b_account.OldAccountNumber
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OldAccountNumber"), DbType.[String], objValue)

            ' OrgElementId, AccountHeadId and CategoryCode follow the plain integer rule: a value
            ' is bound as given, and no value becomes NULL.
            If b_account.OrgElementId.HasValue Then
                objValue = b_account.OrgElementId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, objValue)

            If b_account.AccountHeadId.HasValue Then
                objValue = b_account.AccountHeadId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, objValue)

            If b_account.CategoryCode.HasValue Then
                objValue = b_account.CategoryCode
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CategoryCode"), DbType.Int32, objValue)

            ' LedgerNumber is bound as DbType.String, so its length and content are whatever the
            ' object holds. Any size limit is enforced by the database, not here.
            If b_account.LedgerNumber IsNot Nothing Then
                objValue = b_account.LedgerNumber
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LedgerNumber"), DbType.[String], objValue)

            If b_account.AccountStatusCode.HasValue Then
                objValue = b_account.AccountStatusCode
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountStatusCode"), DbType.Int32, objValue)

            ' Nullable Boolean: True or False is bound as DbType.Boolean, and no value becomes
            ' NULL.
            If b_account.ChequeBookFacility.HasValue Then
                objValue = b_account.ChequeBookFacility
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookFacility"), DbType.Boolean, objValue)

            If b_account.MinSignRequired.HasValue Then
                objValue = b_account.MinSignRequired
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MinSignRequired"), DbType.Int32, objValue)

            ' Dates follow a stricter rule: a missing value and DateTime.MinValue both become
            ' NULL. A default-initialised DateTime therefore never reaches the database; for
            ' example, AccountOpenDate = DateTime.MinValue inserts NULL.
            If b_account.AccountOpenDate.HasValue AndAlso b_account.AccountOpenDate.Value <> DateTime.MinValue Then
                objValue = b_account.AccountOpenDate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountOpenDate"), DbType.DateTime, objValue)

            ' The same MinValue-to-NULL rule applies to AccountCloseDate, so an open account can
            ' carry either Nothing or DateTime.MinValue here.
            If b_account.AccountCloseDate.HasValue AndAlso b_account.AccountCloseDate.Value <> DateTime.MinValue Then
                objValue = b_account.AccountCloseDate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountCloseDate"), DbType.DateTime, objValue)

            If b_account.StatusChangeDate.HasValue AndAlso b_account.StatusChangeDate.Value <> DateTime.MinValue Then
                objValue = b_account.StatusChangeDate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("StatusChangeDate"), DbType.DateTime, objValue)

            ' Decimal.MinValue is bound as a number in Insert. Only Update maps Decimal.MinValue
            ' to NULL, so that marker means different things in the two methods.
            If b_account.MinimumBalance.HasValue Then
                objValue = b_account.MinimumBalance
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MinimumBalance"), DbType.[Decimal], objValue)

            If b_account.ModeOfOperationCode.HasValue Then
                objValue = b_account.ModeOfOperationCode
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfOperationCode"), DbType.Int32, objValue)

            If b_account.IntroducerId.HasValue Then
                objValue = b_account.IntroducerId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IntroducerId"), DbType.Int32, objValue)

            If b_account.IntroducerName IsNot Nothing Then
                objValue = b_account.IntroducerName
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IntroducerName"), DbType.[String], objValue)

            If b_account.SuccessFlag.HasValue Then
                objValue = b_account.SuccessFlag
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SuccessFlag"), DbType.Int32, objValue)

            ' OpeningBalance and Balance are bound independently. Nothing here checks that one
            ' equals, or is derived from, the other.
            If b_account.OpeningBalance.HasValue Then
                objValue = b_account.OpeningBalance
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OpeningBalance"), DbType.[Decimal], objValue)

            If b_account.Balance.HasValue Then
                objValue = b_account.Balance
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.[Decimal], objValue)

            If b_account.EnteredBy.HasValue Then
                objValue = b_account.EnteredBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, objValue)

            If b_account.PassedBy.HasValue Then
                objValue = b_account.PassedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, objValue)

            ' Currency is bound as a string exactly as held by the object.
            If b_account.Currency IsNot Nothing Then
                objValue = b_account.Currency
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Currency"), DbType.[String], objValue)

            If b_account.CreatedBy.HasValue Then
                objValue = b_account.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            ' Audit fields are taken from the object as supplied; this method fills neither
            ' CreatedOn nor CreatedBy. A CreatedOn of DateTime.MinValue is stored as NULL under
            ' the date rule.
            If b_account.CreatedOn.HasValue AndAlso b_account.CreatedOn.Value <> DateTime.MinValue Then
                objValue = b_account.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If b_account.LastModifiedBy.HasValue Then
                objValue = b_account.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

            ' LastModifiedOn also goes through the date rule, so an unset value and
            ' DateTime.MinValue both give NULL.
            If b_account.LastModifiedOn.HasValue AndAlso b_account.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = b_account.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            If b_account.Qualification IsNot Nothing Then
                objValue = b_account.Qualification
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Qualification"), DbType.[String], objValue)

            If b_account.AccountNumberForDisplay IsNot Nothing Then
                objValue = b_account.AccountNumberForDisplay
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumberForDisplay"), DbType.[String], objValue)

            ' All rate columns, from TdsRate through IndInterestRate, are bound as DbType.Decimal.
            ' Any rounding to the column's precision happens on the server, not in this code.
            If b_account.TdsRate.HasValue Then
                objValue = b_account.TdsRate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TdsRate"), DbType.[Decimal], objValue)

            If b_account.PreClosureIntRate.HasValue Then
                objValue = b_account.PreClosureIntRate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PreClosureIntRate"), DbType.[Decimal], objValue)

            If b_account.InterestRate1.HasValue Then
                objValue = b_account.InterestRate1
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate1"), DbType.[Decimal], objValue)

            If b_account.InterestRate2.HasValue Then
                objValue = b_account.InterestRate2
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate2"), DbType.[Decimal], objValue)

            If b_account.InterestRate3.HasValue Then
                objValue = b_account.InterestRate3
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate3"), DbType.[Decimal], objValue)

            If b_account.IndInterestRate.HasValue Then
                objValue = b_account.IndInterestRate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IndInterestRate"), DbType.[Decimal], objValue)

            ' LinkAccountId and FlexiAccountId are plain nullable integers. Nothing here checks
            ' that they refer to existing rows.
            If b_account.LinkAccountId.HasValue Then
                objValue = b_account.LinkAccountId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LinkAccountId"), DbType.Int32, objValue)

            If b_account.FlexiAccountId.HasValue Then
                objValue = b_account.FlexiAccountId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FlexiAccountId"), DbType.Int32, objValue)

            ' IsFlexi is bound independently of the Flexi amount fields that follow. A row can be
            ' stored with IsFlexi False and Flexi values set, or the other way round.
            If b_account.IsFlexi.HasValue Then
                objValue = b_account.IsFlexi
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsFlexi"), DbType.Boolean, objValue)

            If b_account.FlexiNoOfUnit.HasValue Then
                objValue = b_account.FlexiNoOfUnit
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FlexiNoOfUnit"), DbType.Int32, objValue)

            If b_account.FlexiUnitValue.HasValue Then
                objValue = b_account.FlexiUnitValue
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FlexiUnitValue"), DbType.[Decimal], objValue)

            If b_account.FlexiAmount.HasValue Then
                objValue = b_account.FlexiAmount
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FlexiAmount"), DbType.[Decimal], objValue)

            If b_account.FlexiMinAmount.HasValue Then
                objValue = b_account.FlexiMinAmount
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FlexiMinAmount"), DbType.[Decimal], objValue)

            If b_account.TargetBankListId.HasValue Then
                objValue = b_account.TargetBankListId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TargetBankListId"), DbType.Int32, objValue)

            If b_account.TargetBranchListId.HasValue Then
                objValue = b_account.TargetBranchListId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TargetBranchListId"), DbType.Int32, objValue)

            If b_account.npatypeId.HasValue Then
                objValue = b_account.npatypeId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("npatypeId"), DbType.Int32, objValue)

            If b_account.agentId.HasValue Then
                objValue = b_account.agentId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("agentId"), DbType.Int32, objValue)

            If b_account.DeviceMasterId.HasValue Then
                objValue = b_account.DeviceMasterId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DeviceMasterId"), DbType.Int32, objValue)

            ' LastTransactiondate uses the date rule, so a MinValue placeholder becomes NULL
            ' rather than the earliest representable date.
            If b_account.LastTransactiondate.HasValue AndAlso b_account.LastTransactiondate.Value <> DateTime.MinValue Then
                objValue = b_account.LastTransactiondate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactiondate"), DbType.DateTime, objValue)

            ' This is the last parameter. The blocks run in the same order as the column list, but
            ' binding is by name, so only the names must match.
            If b_account.IsAllowRenewal.HasValue Then
                objValue = b_account.IsAllowRenewal
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsAllowRenewal"), DbType.Boolean, objValue)

            ' Without a transaction, ExecuteScalar opens and uses a connection of its own. With
            ' one, it runs on the transaction's connection.
            Try
                If transaction Is Nothing Then
                    ' CInt converts the scope_identity() result, which SQL Server returns as a
                    ' numeric value, to Integer. For example, a returned 1057 becomes AccountId =
                    ' 1057.
                    AccountId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    AccountId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owned it. With a transaction, the
                ' connection belongs to the caller and must stay open until commit or rollback.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Updates by primary key: passing Nothing as criteria makes the full overload filter on
        ''' b_account.AccountId.
        ''' </summary>
        Public Shared Function Update(b_account As b_Account) As Integer
            Dim affectedRows As Integer = Update(b_account, Nothing, Nothing, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates by key inside the caller's transaction. The connection is left open for the
        ''' caller.
        ''' </summary>
        Public Shared Function Update(b_account As b_Account, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Update(b_account, Nothing, transaction, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates by key with both a transaction and a named connection string.
        ''' </summary>
        Public Shared Function Update(b_account As b_Account, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Update(b_account, Nothing, transaction, connectionStringName)

            Return affectedRows
        End Function

        ''' <summary>
        ''' With criteria, the WHERE clause is that text, so the same SET values can reach many
        ''' rows. The returned count reflects all of them.
        ''' </summary>
        Public Shared Function Update(b_account As b_Account, criteria As String) As Integer
            Dim affectedRows As Integer = Update(b_account, criteria, Nothing, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Criteria update against a named connection string, outside any transaction.
        ''' </summary>
        Public Shared Function Update(b_account As b_Account, criteria As String, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Update(b_account, criteria, Nothing, connectionStringName)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Criteria update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(b_account As b_Account, criteria As String, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Update(b_account, criteria, transaction, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Builds a partial UPDATE in which only properties that are not Nothing appear in the SET
        ''' list. MinValue markers become NULL assignments. The statement is filtered by AccountId
        ''' or by raw criteria and run with ExecuteNonQuery, returning the affected row count, or 0
        ''' when there is nothing to set.
        ''' </summary>
        Public Shared Function Update(b_account As b_Account, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand

            ' The SET list is built first, without the 'update ... set' prefix, so that an empty
            ' builder means no assignment has been added yet.
            Dim sqlCommand As New StringBuilder

            ' A property left as Nothing is omitted from the statement, so its column keeps the
            ' stored value. This is what makes the update partial.
            If b_account.ClientId IsNot Nothing Then
                ' The separator rule puts a comma before every assignment except the first. For
                ' example, with only ClientId and Balance set, the list reads 'ClientId = <p>,
                ' Balance = <p>'.
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))
            End If

            If b_account.AccountNumber IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountNumber = {0}", db.BuildParameterName("AccountNumber"))
            End If

            ' A string column appears here whenever the string is not Nothing, an empty string
            ' included.
            If b_account.OldAccountNumber IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OldAccountNumber = {0}", db.BuildParameterName("OldAccountNumber"))
            End If

            If b_account.OrgElementId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

            If b_account.AccountHeadId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If b_account.CategoryCode IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CategoryCode = {0}", db.BuildParameterName("CategoryCode"))
            End If

            If b_account.LedgerNumber IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LedgerNumber = {0}", db.BuildParameterName("LedgerNumber"))
            End If

            If b_account.AccountStatusCode IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountStatusCode = {0}", db.BuildParameterName("AccountStatusCode"))
            End If

            If b_account.ChequeBookFacility IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ChequeBookFacility = {0}", db.BuildParameterName("ChequeBookFacility"))
            End If

            If b_account.MinSignRequired IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MinSignRequired = {0}", db.BuildParameterName("MinSignRequired"))
            End If

            ' Dates are added to the SET list even when they hold DateTime.MinValue. The binding
            ' step below turns that value into NULL instead of skipping the column.
            If b_account.AccountOpenDate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountOpenDate = {0}", db.BuildParameterName("AccountOpenDate"))
            End If

            If b_account.AccountCloseDate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountCloseDate = {0}", db.BuildParameterName("AccountCloseDate"))
            End If

            If b_account.StatusChangeDate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("StatusChangeDate = {0}", db.BuildParameterName("StatusChangeDate"))
            End If

            ' Decimal columns are added whenever they have a value. A Decimal.MinValue marker
            ' still produces an assignment, which is later bound as NULL.
            If b_account.MinimumBalance IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MinimumBalance = {0}", db.BuildParameterName("MinimumBalance"))
            End If

            If b_account.ModeOfOperationCode IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ModeOfOperationCode = {0}", db.BuildParameterName("ModeOfOperationCode"))
            End If

            If b_account.IntroducerId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IntroducerId = {0}", db.BuildParameterName("IntroducerId"))
            End If

            If b_account.IntroducerName IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IntroducerName = {0}", db.BuildParameterName("IntroducerName"))
            End If

            If b_account.SuccessFlag IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SuccessFlag = {0}", db.BuildParameterName("SuccessFlag"))
            End If

            If b_account.OpeningBalance IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OpeningBalance = {0}", db.BuildParameterName("OpeningBalance"))
            End If

            If b_account.Balance IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
            End If

            If b_account.EnteredBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If

            If b_account.PassedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If

            If b_account.Currency IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Currency = {0}", db.BuildParameterName("Currency"))
            End If

            If b_account.CreatedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            ' CreatedOn and CreatedBy are updated like any other field whenever they are set. To
            ' leave them unchanged, the caller must keep them Nothing.
            If b_account.CreatedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If b_account.LastModifiedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If b_account.LastModifiedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If b_account.Qualification IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Qualification = {0}", db.BuildParameterName("Qualification"))
            End If

            If b_account.AccountNumberForDisplay IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountNumberForDisplay = {0}", db.BuildParameterName("AccountNumberForDisplay"))
            End If

            If b_account.TdsRate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TdsRate = {0}", db.BuildParameterName("TdsRate"))
            End If

            If b_account.PreClosureIntRate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PreClosureIntRate = {0}", db.BuildParameterName("PreClosureIntRate"))
            End If

            If b_account.InterestRate1 IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestRate1 = {0}", db.BuildParameterName("InterestRate1"))
            End If

            If b_account.InterestRate2 IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestRate2 = {0}", db.BuildParameterName("InterestRate2"))
            End If

            If b_account.InterestRate3 IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestRate3 = {0}", db.BuildParameterName("InterestRate3"))
            End If

            If b_account.IndInterestRate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IndInterestRate = {0}", db.BuildParameterName("IndInterestRate"))
            End If

            If b_account.LinkAccountId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LinkAccountId = {0}", db.BuildParameterName("LinkAccountId"))
            End If

            If b_account.FlexiAccountId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FlexiAccountId = {0}", db.BuildParameterName("FlexiAccountId"))
            End If

            If b_account.IsFlexi IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsFlexi = {0}", db.BuildParameterName("IsFlexi"))
            End If

            If b_account.FlexiNoOfUnit IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FlexiNoOfUnit = {0}", db.BuildParameterName("FlexiNoOfUnit"))
            End If

            If b_account.FlexiUnitValue IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FlexiUnitValue = {0}", db.BuildParameterName("FlexiUnitValue"))
            End If

            If b_account.FlexiAmount IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FlexiAmount = {0}", db.BuildParameterName("FlexiAmount"))
            End If

            If b_account.FlexiMinAmount IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FlexiMinAmount = {0}", db.BuildParameterName("FlexiMinAmount"))
            End If

            If b_account.TargetBankListId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TargetBankListId = {0}", db.BuildParameterName("TargetBankListId"))
            End If

            If b_account.TargetBranchListId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TargetBranchListId = {0}", db.BuildParameterName("TargetBranchListId"))
            End If

            If b_account.npatypeId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("npatypeId = {0}", db.BuildParameterName("npatypeId"))
            End If

            If b_account.agentId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("agentId = {0}", db.BuildParameterName("agentId"))
            End If

            If b_account.DeviceMasterId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DeviceMasterId = {0}", db.BuildParameterName("DeviceMasterId"))
            End If

            If b_account.LastTransactiondate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastTransactiondate = {0}", db.BuildParameterName("LastTransactiondate"))
            End If

            If b_account.IsAllowRenewal IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsAllowRenewal = {0}", db.BuildParameterName("IsAllowRenewal"))
            End If


            ' With no property set there is nothing to update. The method returns 0 rows without
            ' building a command or touching the database.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Empty or Nothing criteria selects the key filter, whose parameter is added near the
            ' end. The later parameter step uses the same IsNullOrEmpty test, so the placeholder
            ' always gets a value.
            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  AccountId = {0}", db.BuildParameterName("AccountId"))
            Else
                ' The criteria text is inserted as-is after WHERE and is not parameterised, so it
                ' must be valid SQL for this table. For example, 'AccountStatusCode = 2' updates
                ' every account with that status.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is added last because the separator checks above depend on the builder
            ' starting empty.
            sqlCommand.Insert(0, "update b_Account set ")

            ' The command text is fixed here. Each parameter below must correspond to one
            ' placeholder already written into the SET list or the WHERE clause.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' A parameter is added only for a column in the SET list, under the same Nothing test,
            ' so every placeholder has exactly one matching parameter and there are no extra ones.
            If b_account.ClientId IsNot Nothing Then
                ' Integer.MinValue marks 'set this column to NULL'. For example, ClientId =
                ' Integer.MinValue writes ClientId = NULL, while ClientId = Nothing leaves the
                ' stored value untouched.
                If b_account.ClientId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, b_account.ClientId)
                End If
            End If

            If b_account.AccountNumber IsNot Nothing Then
                If b_account.AccountNumber.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.Int32, b_account.AccountNumber)
                End If
            End If

            ' Strings have no NULL marker: Nothing skips the column and any other value, empty
            ' included, is written. Update therefore cannot clear a string column back to NULL.
            If b_account.OldAccountNumber IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OldAccountNumber"), DbType.[String], b_account.OldAccountNumber)
            End If

            If b_account.OrgElementId IsNot Nothing Then
                If b_account.OrgElementId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, b_account.OrgElementId)
                End If
            End If

            If b_account.AccountHeadId IsNot Nothing Then
                If b_account.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_account.AccountHeadId)
                End If
            End If

            If b_account.CategoryCode IsNot Nothing Then
                If b_account.CategoryCode.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CategoryCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CategoryCode"), DbType.Int32, b_account.CategoryCode)
                End If
            End If

            If b_account.LedgerNumber IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LedgerNumber"), DbType.[String], b_account.LedgerNumber)
            End If

            If b_account.AccountStatusCode IsNot Nothing Then
                If b_account.AccountStatusCode.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountStatusCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountStatusCode"), DbType.Int32, b_account.AccountStatusCode)
                End If
            End If

            ' Booleans have no NULL marker either. Once set, the column can only be written as
            ' True or False.
            If b_account.ChequeBookFacility IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookFacility"), DbType.Boolean, b_account.ChequeBookFacility)
            End If

            If b_account.MinSignRequired IsNot Nothing Then
                If b_account.MinSignRequired.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MinSignRequired"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MinSignRequired"), DbType.Int32, b_account.MinSignRequired)
                End If
            End If

            ' DateTime.MinValue maps to NULL, matching Insert, so the marker behaves the same for
            ' dates in both methods.
            If b_account.AccountOpenDate IsNot Nothing Then
                If b_account.AccountOpenDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountOpenDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountOpenDate"), DbType.DateTime, b_account.AccountOpenDate)
                End If
            End If

            If b_account.AccountCloseDate IsNot Nothing Then
                If b_account.AccountCloseDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountCloseDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountCloseDate"), DbType.DateTime, b_account.AccountCloseDate)
                End If
            End If

            If b_account.StatusChangeDate IsNot Nothing Then
                If b_account.StatusChangeDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("StatusChangeDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("StatusChangeDate"), DbType.DateTime, b_account.StatusChangeDate)
                End If
            End If

            ' Decimal.MinValue marks NULL for decimal columns. Any other value, including 0, is
            ' written as a number.
            If b_account.MinimumBalance IsNot Nothing Then
                If b_account.MinimumBalance.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MinimumBalance"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MinimumBalance"), DbType.[Decimal], b_account.MinimumBalance)
                End If
            End If

            If b_account.ModeOfOperationCode IsNot Nothing Then
                If b_account.ModeOfOperationCode.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfOperationCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfOperationCode"), DbType.Int32, b_account.ModeOfOperationCode)
                End If
            End If

            If b_account.IntroducerId IsNot Nothing Then
                If b_account.IntroducerId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntroducerId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntroducerId"), DbType.Int32, b_account.IntroducerId)
                End If
            End If

            If b_account.IntroducerName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IntroducerName"), DbType.[String], b_account.IntroducerName)
            End If

            If b_account.SuccessFlag IsNot Nothing Then
                If b_account.SuccessFlag.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SuccessFlag"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SuccessFlag"), DbType.Int32, b_account.SuccessFlag)
                End If
            End If

            ' OpeningBalance and Balance can be set to NULL separately, each through its own
            ' Decimal.MinValue marker.
            If b_account.OpeningBalance IsNot Nothing Then
                If b_account.OpeningBalance.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OpeningBalance"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OpeningBalance"), DbType.[Decimal], b_account.OpeningBalance)
                End If
            End If

            If b_account.Balance IsNot Nothing Then
                If b_account.Balance.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.[Decimal], b_account.Balance)
                End If
            End If

            If b_account.EnteredBy IsNot Nothing Then
                If b_account.EnteredBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, b_account.EnteredBy)
                End If
            End If

            If b_account.PassedBy IsNot Nothing Then
                If b_account.PassedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, b_account.PassedBy)
                End If
            End If

            If b_account.Currency IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Currency"), DbType.[String], b_account.Currency)
            End If

            If b_account.CreatedBy IsNot Nothing Then
                If b_account.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_account.CreatedBy)
                End If
            End If

            If b_account.CreatedOn IsNot Nothing Then
                If b_account.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_account.CreatedOn)
                End If
            End If

            If b_account.LastModifiedBy IsNot Nothing Then
                If b_account.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_account.LastModifiedBy)
                End If
            End If

            If b_account.LastModifiedOn IsNot Nothing Then
                If b_account.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_account.LastModifiedOn)
                End If
            End If

            If b_account.Qualification IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Qualification"), DbType.[String], b_account.Qualification)
            End If

            If b_account.AccountNumberForDisplay IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumberForDisplay"), DbType.[String], b_account.AccountNumberForDisplay)
            End If

            ' Rate columns use the Decimal.MinValue marker the same way. For example, TdsRate =
            ' Decimal.MinValue stores NULL, and TdsRate = 0 stores zero.
            If b_account.TdsRate IsNot Nothing Then
                If b_account.TdsRate.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TdsRate"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TdsRate"), DbType.[Decimal], b_account.TdsRate)
                End If
            End If

            If b_account.PreClosureIntRate IsNot Nothing Then
                If b_account.PreClosureIntRate.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PreClosureIntRate"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PreClosureIntRate"), DbType.[Decimal], b_account.PreClosureIntRate)
                End If
            End If

            If b_account.InterestRate1 IsNot Nothing Then
                If b_account.InterestRate1.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate1"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate1"), DbType.[Decimal], b_account.InterestRate1)
                End If
            End If

            If b_account.InterestRate2 IsNot Nothing Then
                If b_account.InterestRate2.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate2"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate2"), DbType.[Decimal], b_account.InterestRate2)
                End If
            End If

            If b_account.InterestRate3 IsNot Nothing Then
                If b_account.InterestRate3.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate3"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate3"), DbType.[Decimal], b_account.InterestRate3)
                End If
            End If

            If b_account.IndInterestRate IsNot Nothing Then
                If b_account.IndInterestRate.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IndInterestRate"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IndInterestRate"), DbType.[Decimal], b_account.IndInterestRate)
                End If
            End If

            If b_account.LinkAccountId IsNot Nothing Then
                If b_account.LinkAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LinkAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LinkAccountId"), DbType.Int32, b_account.LinkAccountId)
                End If
            End If

            If b_account.FlexiAccountId IsNot Nothing Then
                If b_account.FlexiAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiAccountId"), DbType.Int32, b_account.FlexiAccountId)
                End If
            End If

            ' IsFlexi is written directly, with no NULL option, when set.
            If b_account.IsFlexi IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsFlexi"), DbType.Boolean, b_account.IsFlexi)
            End If

            If b_account.FlexiNoOfUnit IsNot Nothing Then
                If b_account.FlexiNoOfUnit.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiNoOfUnit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiNoOfUnit"), DbType.Int32, b_account.FlexiNoOfUnit)
                End If
            End If

            If b_account.FlexiUnitValue IsNot Nothing Then
                If b_account.FlexiUnitValue.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiUnitValue"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiUnitValue"), DbType.[Decimal], b_account.FlexiUnitValue)
                End If
            End If

            If b_account.FlexiAmount IsNot Nothing Then
                If b_account.FlexiAmount.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiAmount"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiAmount"), DbType.[Decimal], b_account.FlexiAmount)
                End If
            End If

            If b_account.FlexiMinAmount IsNot Nothing Then
                If b_account.FlexiMinAmount.Value = [Decimal].MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiMinAmount"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FlexiMinAmount"), DbType.[Decimal], b_account.FlexiMinAmount)
                End If
            End If

            If b_account.TargetBankListId IsNot Nothing Then
                If b_account.TargetBankListId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TargetBankListId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TargetBankListId"), DbType.Int32, b_account.TargetBankListId)
                End If
            End If

            If b_account.TargetBranchListId IsNot Nothing Then
                If b_account.TargetBranchListId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TargetBranchListId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TargetBranchListId"), DbType.Int32, b_account.TargetBranchListId)
                End If
            End If

            If b_account.npatypeId IsNot Nothing Then
                If b_account.npatypeId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("npatypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("npatypeId"), DbType.Int32, b_account.npatypeId)
                End If
            End If

            If b_account.agentId IsNot Nothing Then
                If b_account.agentId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("agentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("agentId"), DbType.Int32, b_account.agentId)
                End If
            End If

            If b_account.DeviceMasterId IsNot Nothing Then
                If b_account.DeviceMasterId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DeviceMasterId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DeviceMasterId"), DbType.Int32, b_account.DeviceMasterId)
                End If
            End If

            ' LastTransactiondate can be cleared to NULL only by setting it to DateTime.MinValue.
            If b_account.LastTransactiondate IsNot Nothing Then
                If b_account.LastTransactiondate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactiondate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactiondate"), DbType.DateTime, b_account.LastTransactiondate)
                End If
            End If

            If b_account.IsAllowRenewal IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsAllowRenewal"), DbType.Boolean, b_account.IsAllowRenewal)
            End If


            ' b_account.AccountId is bound only for the key filter. When criteria is supplied, the
            ' object's AccountId is ignored and does not limit the update.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_account.AccountId)
            End If

            Try
                Dim affectedRows As Integer
                ' Without a transaction, ExecuteNonQuery runs on its own connection. With one, it
                ' runs on the transaction's connection, so the change is only permanent when the
                ' caller commits.
                If transaction Is Nothing Then
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' ExecuteNonQuery returns the number of rows the UPDATE touched. 0 means no row
                ' matched the key or the criteria.
                Return affectedRows
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given, for the same
                ' ownership reason as in Insert.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row whose AccountId equals b_account.AccountId. Here b_account must not be
        ''' Nothing, because its key is read to bind the filter.
        ''' </summary>
        Public Shared Function Delete(b_account As b_Account) As Integer
            Dim affectedRows As Integer = Delete(b_account, Nothing, Nothing, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(b_account As b_Account, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(b_account, Nothing, transaction, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction, with an explicit connection string
        ''' name.
        ''' </summary>
        Public Shared Function Delete(b_account As b_Account, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(b_account, Nothing, transaction, connectionStringName)

            Return affectedRows
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass Nothing for the object, so criteria must be non-empty.
        ''' With an empty value, the full overload falls back to the key filter and reads AccountId
        ''' from that Nothing object.
        ''' </summary>
        Public Shared Function Delete(criteria As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Criteria delete against a named connection string, outside any transaction.
        ''' </summary>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Criteria delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)

            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes by key or by raw criteria and returns the affected row count. Criteria takes
        ''' precedence: when it is non-empty, b_account is never read and may be Nothing.
        ''' </summary>
        Public Shared Function Delete(b_account As b_Account, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand

            Dim sqlCommand As New StringBuilder

            ' AppendFormat is called without arguments, so this simply appends the text.
            sqlCommand.AppendFormat("delete from b_Account")

            ' The IsNullOrEmpty test chooses between the key placeholder and the raw criteria. The
            ' same test below decides whether the key parameter is added.
            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where AccountId =  {0}", db.BuildParameterName("AccountId"))
            Else
                ' Criteria is copied verbatim after WHERE. For example, 'ClientId = 7' deletes
                ' every account of that client, and the return value counts them.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Mirrors the test above so the AccountId placeholder and its parameter are always
            ' present together or absent together.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_account.AccountId)
            End If

            Try
                Dim affectedRows As Integer
                If transaction Is Nothing Then
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' The count of deleted rows is returned. 0 means nothing matched.
                Return affectedRows
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method opened it, that is, when no
                ' transaction was given.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Reads rows with 'select *' and an optional raw WHERE text, mapping each row through
        ''' BuildList. There is no transaction overload, so reads always run on their own connection
        ''' and see only committed data, according to the server's isolation level.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of b_Account)
            Dim sqlCommand As String = "select * from b_Account"
            ' Empty criteria returns the whole table. For example, 'Balance < 0' produces 'select
            ' * from b_Account where Balance < 0'.
            If Not [String].IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand & " where " & criteria
            End If

            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try
                ' ExecuteReader with CommandType.Text sends the string exactly as built, with no
                ' parameters.
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

                ' The list is fully built before Finally closes the reader, so the returned
                ' objects do not depend on the reader staying open.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' dataReader stays Nothing if ExecuteReader itself threw. The Nothing and IsClosed
                ' checks keep the cleanup from raising a second exception.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns every row of the table, using the default connection string.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_Account)
            Dim b_accountList As List(Of b_Account) = Retrieve([String].Empty, [String].Empty)

            Return b_accountList
        End Function

        ''' <summary>
        ''' Filters with raw criteria on the default connection string.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String) As List(Of b_Account)
            Dim b_accountList As List(Of b_Account) = Retrieve(criteria, [String].Empty)

            Return b_accountList
        End Function

        ''' <summary>
        ''' Builds the criteria from the integer key: for example, accountid 42 gives 'AccountId =
        ''' 42'. Returns the first matching row, or Nothing when there is none.
        ''' </summary>
        Public Shared Function RetrieveByKey(accountid As Integer, connectionStringName As String) As b_Account
            Dim b_accountList As List(Of b_Account) = Retrieve([String].Format("AccountId = {0}", accountid), connectionStringName)

            Dim b_account As b_Account
            ' An empty result gives Nothing rather than an empty object. Callers must test for
            ' Nothing before reading properties.
            If b_accountList.Count = 0 Then
                b_account = Nothing
            Else
                b_account = b_accountList(0)
            End If

            Return b_account
        End Function

        ''' <summary>
        ''' Key lookup on the default connection string.
        ''' </summary>
        Public Shared Function RetrieveByKey(accountid As Integer) As b_Account
            Dim b_account As b_Account = RetrieveByKey(accountid, [String].Empty)

            Return b_account
        End Function

        ''' <summary>
        ''' Reads every remaining row into a new b_Account and returns them in reader order. Each
        ''' column named below must exist in the result set, which 'select *' on b_Account provides.
        ''' </summary>
        Private Shared Function BuildList(dataReader As IDataReader) As List(Of b_Account)
            Dim b_accountList As New List(Of b_Account)()

            While dataReader.Read()
                Dim b_account As New b_Account()

                ' A NULL column leaves the property as a new b_Account has it, so NULL and
                ' never-set look the same afterwards. Non-NULL values go through CInt, CStr,
                ' CBool, CDec or CDate, so the column's value must be convertible to that type.
                If Not IsDBNull(dataReader("AccountId")) Then b_account.AccountId = CInt(dataReader("AccountId"))
                If Not IsDBNull(dataReader("ClientId")) Then b_account.ClientId = CInt(dataReader("ClientId"))
                If Not IsDBNull(dataReader("AccountNumber")) Then b_account.AccountNumber = CInt(dataReader("AccountNumber"))
                If Not IsDBNull(dataReader("OldAccountNumber")) Then b_account.OldAccountNumber = CStr(dataReader("OldAccountNumber"))
                If Not IsDBNull(dataReader("OrgElementId")) Then b_account.OrgElementId = CInt(dataReader("OrgElementId"))
                If Not IsDBNull(dataReader("AccountHeadId")) Then b_account.AccountHeadId = CInt(dataReader("AccountHeadId"))
                If Not IsDBNull(dataReader("CategoryCode")) Then b_account.CategoryCode = CInt(dataReader("CategoryCode"))
                If Not IsDBNull(dataReader("LedgerNumber")) Then b_account.LedgerNumber = CStr(dataReader("LedgerNumber"))
                If Not IsDBNull(dataReader("AccountStatusCode")) Then b_account.AccountStatusCode = CInt(dataReader("AccountStatusCode"))
                If Not IsDBNull(dataReader("ChequeBookFacility")) Then b_account.ChequeBookFacility = CBool(dataReader("ChequeBookFacility"))
                If Not IsDBNull(dataReader("MinSignRequired")) Then b_account.MinSignRequired = CInt(dataReader("MinSignRequired"))
                ' NULL dates stay unset here. Since Insert and Update store DateTime.MinValue as
                ' NULL, a MinValue placeholder comes back as an unset date.
                If Not IsDBNull(dataReader("AccountOpenDate")) Then b_account.AccountOpenDate = CDate(dataReader("AccountOpenDate"))
                If Not IsDBNull(dataReader("AccountCloseDate")) Then b_account.AccountCloseDate = CDate(dataReader("AccountCloseDate"))
                If Not IsDBNull(dataReader("StatusChangeDate")) Then b_account.StatusChangeDate = CDate(dataReader("StatusChangeDate"))
                If Not IsDBNull(dataReader("MinimumBalance")) Then b_account.MinimumBalance = CDec(dataReader("MinimumBalance"))
                If Not IsDBNull(dataReader("ModeOfOperationCode")) Then b_account.ModeOfOperationCode = CInt(dataReader("ModeOfOperationCode"))
                If Not IsDBNull(dataReader("IntroducerId")) Then b_account.IntroducerId = CInt(dataReader("IntroducerId"))
                If Not IsDBNull(dataReader("IntroducerName")) Then b_account.IntroducerName = CStr(dataReader("IntroducerName"))
                If Not IsDBNull(dataReader("SuccessFlag")) Then b_account.SuccessFlag = CInt(dataReader("SuccessFlag"))
                If Not IsDBNull(dataReader("OpeningBalance")) Then b_account.OpeningBalance = CDec(dataReader("OpeningBalance"))
                If Not IsDBNull(dataReader("Balance")) Then b_account.Balance = CDec(dataReader("Balance"))
                If Not IsDBNull(dataReader("EnteredBy")) Then b_account.EnteredBy = CInt(dataReader("EnteredBy"))
                If Not IsDBNull(dataReader("PassedBy")) Then b_account.PassedBy = CInt(dataReader("PassedBy"))
                If Not IsDBNull(dataReader("Currency")) Then b_account.Currency = CStr(dataReader("Currency"))
                If Not IsDBNull(dataReader("CreatedBy")) Then b_account.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then b_account.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then b_account.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then b_account.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                If Not IsDBNull(dataReader("Qualification")) Then b_account.Qualification = CStr(dataReader("Qualification"))
                If Not IsDBNull(dataReader("AccountNumberForDisplay")) Then b_account.AccountNumberForDisplay = CStr(dataReader("AccountNumberForDisplay"))
                If Not IsDBNull(dataReader("TdsRate")) Then b_account.TdsRate = CDec(dataReader("TdsRate"))
                If Not IsDBNull(dataReader("PreClosureIntRate")) Then b_account.PreClosureIntRate = CDec(dataReader("PreClosureIntRate"))
                If Not IsDBNull(dataReader("InterestRate1")) Then b_account.InterestRate1 = CDec(dataReader("InterestRate1"))
                If Not IsDBNull(dataReader("InterestRate2")) Then b_account.InterestRate2 = CDec(dataReader("InterestRate2"))
                If Not IsDBNull(dataReader("InterestRate3")) Then b_account.InterestRate3 = CDec(dataReader("InterestRate3"))
                If Not IsDBNull(dataReader("IndInterestRate")) Then b_account.IndInterestRate = CDec(dataReader("IndInterestRate"))
                If Not IsDBNull(dataReader("LinkAccountId")) Then b_account.LinkAccountId = CInt(dataReader("LinkAccountId"))
                If Not IsDBNull(dataReader("FlexiAccountId")) Then b_account.FlexiAccountId = CInt(dataReader("FlexiAccountId"))
                If Not IsDBNull(dataReader("IsFlexi")) Then b_account.IsFlexi = CBool(dataReader("IsFlexi"))
                If Not IsDBNull(dataReader("FlexiNoOfUnit")) Then b_account.FlexiNoOfUnit = CInt(dataReader("FlexiNoOfUnit"))
                If Not IsDBNull(dataReader("FlexiUnitValue")) Then b_account.FlexiUnitValue = CDec(dataReader("FlexiUnitValue"))
                If Not IsDBNull(dataReader("FlexiAmount")) Then b_account.FlexiAmount = CDec(dataReader("FlexiAmount"))
                If Not IsDBNull(dataReader("FlexiMinAmount")) Then b_account.FlexiMinAmount = CDec(dataReader("FlexiMinAmount"))
                If Not IsDBNull(dataReader("TargetBankListId")) Then b_account.TargetBankListId = CInt(dataReader("TargetBankListId"))
                If Not IsDBNull(dataReader("TargetBranchListId")) Then b_account.TargetBranchListId = CInt(dataReader("TargetBranchListId"))
                If Not IsDBNull(dataReader("npatypeId")) Then b_account.npatypeId = CInt(dataReader("npatypeId"))
                If Not IsDBNull(dataReader("agentId")) Then b_account.agentId = CInt(dataReader("agentId"))
                If Not IsDBNull(dataReader("DeviceMasterId")) Then b_account.DeviceMasterId = CInt(dataReader("DeviceMasterId"))
                If Not IsDBNull(dataReader("LastTransactiondate")) Then b_account.LastTransactiondate = CDate(dataReader("LastTransactiondate"))
                If Not IsDBNull(dataReader("IsAllowRenewal")) Then b_account.IsAllowRenewal = CBool(dataReader("IsAllowRenewal"))

                ' One object is added per row, so the list has exactly as many items as the query
                ' returned rows.
                b_accountList.Add(b_account)
            End While

            Return b_accountList
        End Function

        ''' <summary>
        ''' Fills objects by reflection: for each row, every public property of b_Account is set
        ''' from the DataTable column with the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_Account)
            ' An empty table gives Nothing, not an empty list, so callers must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim b_accountList As New List(Of b_Account)()
            ' This first instance only supplies the property list. Each row then gets its own new
            ' object, so rows never share an instance.
            Dim b_account As New b_Account()
            Dim dataRow As DataRow
            ' The property list is read once and reused for every row.
            Dim fields() As Reflection.PropertyInfo = b_account.[GetType]().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                dataRow = dt.Rows(i)
                b_account = New b_Account()

                For Each fieldInfo As Reflection.PropertyInfo In fields
                    ' Every property needs a column with exactly its name, or the DataRow indexer
                    ' throws. A DBNull cell sets the property to Nothing.
                    If dataRow(fieldInfo.Name) Is DBNull.Value Then
                        fieldInfo.SetValue(b_account, Nothing, Nothing)
                    Else
                        ' The cell value is assigned without conversion, so its runtime type must
                        ' fit the property. For example, an Int32 cell fits a Nullable(Of Integer)
                        ' property, but an Int64 cell makes SetValue throw.
                        fieldInfo.SetValue(b_account, dataRow(fieldInfo.Name), Nothing)
                    End If
                Next
                b_accountList.Add(b_account)
            Next

            b_account = Nothing
            fields = Nothing

            Return b_accountList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first list item, then adds
        ''' one row per item, in list order.
        ''' </summary>
        Public Shared Function ToDataTable(b_accountList As List(Of b_Account)) As DataTable
            ' An empty list gives Nothing rather than an empty table. The list itself must not be
            ' Nothing, because Count is read first.
            If b_accountList.Count = 0 Then
                Return Nothing
            End If

            Dim b_account As b_Account
            Dim dataRow As DataRow
            ' The property set comes from the first item's runtime type and is applied to every
            ' item in the list.
            Dim fields() As Reflection.PropertyInfo = b_accountList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0

            While i < fields.Length
                Dim fieldInfo As PropertyInfo = fields(i)

                ' A DataColumn cannot have a Nullable type, so for generic property types the type
                ' argument is cut out of the type's name. For example,
                ' 'System.Nullable`1[System.Int32]' becomes 'System.Int32', which Type.GetType
                ' then resolves case-insensitively without throwing.
                If fieldInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(fieldInfo.Name, Type.GetType(fieldInfo.PropertyType.ToString().Substring(fieldInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as String are used directly as the column type.
                    dt.Columns.Add(New DataColumn(fieldInfo.Name, fieldInfo.PropertyType))
                End If
                i += 1
            End While

            ' The counter is reset so it can be reused as the row index.
            i = 0
            While i < b_accountList.Count
                b_account = b_accountList(i)
                dataRow = dt.NewRow()

                For Each fieldInfo As Reflection.PropertyInfo In fields
                    ' Nothing becomes DBNull because a DataRow cell cannot be set to Nothing.
                    ' Otherwise the boxed value is stored; a Nullable that has a value boxes to
                    ' its underlying type, which matches the column type chosen above.
                    If fieldInfo.GetValue(b_account, Nothing) Is Nothing Then
                        dataRow(fieldInfo.Name) = DBNull.Value
                    Else
                        ' The property getter runs a second time for this assignment, so each cell
                        ' value is read twice.
                        dataRow(fieldInfo.Name) = fieldInfo.GetValue(b_account, Nothing)
                    End If
                Next
                ' NewRow only creates a row with the table's schema. It becomes part of the table
                ' only through Rows.Add.
                dt.Rows.Add(dataRow)
                i += 1
            End While

            dataRow = Nothing
            fields = Nothing

            Return dt
        End Function


    End Class
#End Region
End Namespace
