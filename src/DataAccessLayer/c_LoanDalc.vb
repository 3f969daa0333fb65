Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access methods that move Pelravia.Bank.Model.c_Loan objects in and out of the
    ''' c_Loan table. Each group of public overloads only fills in missing arguments and calls one
    ''' worker method. The worker creates a Database from DatabaseFactory, builds a SQL text with
    ''' named parameters, and runs it either on its own or inside the caller's DbTransaction. The
    ''' class has no fields, so calls share no state and every call resolves its own Database.
    ''' BuildList turns rows read back into objects, and two reflection helpers convert between
    ''' DataTable rows and objects.
    ''' </summary>
    Public Class c_LoanDalc

#Region "Insert Overloads"
        ''' <summary>
        ''' Simplest insert: default connection, no transaction. The worker writes the new identity
        ''' into the local LoanId. That local starts at 0 because Nothing is the default Integer,
        ''' and its value is dropped when this method returns. Callers who need the generated key
        ''' use one of the overloads with a ByRef LoanId.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan)
            Dim LoanId As Integer = Nothing
            Insert(c_loan, Nothing, String.Empty, LoanId)
        End Sub
        ''' <summary>
        ''' Inserts through a named connection string instead of the default one. An empty or
        ''' Nothing name behaves like the overload above, because the worker falls back to
        ''' ConfigManager.ConnectionStringName for both.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal connectionStringName As String)
            Dim LoanId As Integer = Nothing
            Insert(c_loan, Nothing, connectionStringName, LoanId)
        End Sub
        ''' <summary>
        ''' Returns the identity of the new row through the ByRef LoanId. If the insert throws, the
        ''' worker never reaches the assignment, so the caller's variable keeps whatever it held
        ''' before the call.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByRef LoanId As Integer)
            Insert(c_loan, Nothing, String.Empty, LoanId)
        End Sub
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal connectionStringName As String, ByRef LoanId As Integer)
            Insert(c_loan, Nothing, connectionStringName, LoanId)
        End Sub
        ''' <summary>
        ''' Runs the insert inside the caller's transaction, so the new row commits or rolls back
        ''' together with the caller's other work. The connection string name is left empty, so the
        ''' Database object is still built from the default name. The command itself executes on the
        ''' connection that belongs to the transaction passed in.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction, ByRef LoanId As Integer)
            Insert(c_loan, transaction, String.Empty, LoanId)
        End Sub
        ''' <summary>
        ''' Combines a transaction with an explicit connection string name, and discards the
        ''' identity. The name only selects which Database object builds the parameter names.
        ''' Because a transaction is given, execution happens on the transaction's connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LoanId As Integer = Nothing
            Insert(c_loan, transaction, connectionStringName, LoanId)
        End Sub

        ''' <summary>
        ''' Transaction with the default connection string name; the generated key is not handed
        ''' back to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction)
            Dim LoanId As Integer = Nothing
            Insert(c_loan, transaction, String.Empty, LoanId)
        End Sub
        'Fetches the identity of the inserted row
        Public Shared Sub Insert(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanId As Integer)
            ' Connection selection shared by every worker method in this class. Nothing or an
            ' empty string means the default name from ConfigManager.ConnectionStringName. Any
            ' other text is looked up by DatabaseFactory as a configured connection string, so a
            ' misspelled name fails here, before any SQL is built.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand

            ' The statement is assembled as plain text: the column list, then one placeholder per
            ' column, then a second statement that returns the new key. INSERT ... VALUES pairs
            ' columns and values by position, not by name. The list below and the 68 placeholder
            ' lines must therefore stay in the same order and count. Adding a column means
            ' extending the list, adding a placeholder at the matching position and adding a
            ' parameter further down.
            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into c_Loan(")
            ' LoanId is not among these 68 columns; the database generates it, and the caller
            ' learns it only through the identity query appended at the end of the text.
            sqlCommand.Append("[AccountId], [SavingAccountId], [LoanSchemeId], [LoanCaseId], [LoanCaseNumber], [ApplicationDate], [AppraisalSanctionDate], [PreTakeOffDate], [LegalDepartmentSanctionDate], [DisbursementAdviceDate], [DisbursementDate], [ApprovalDate], [LoanTypeId], [LoanPeriod], [FirstPrincipleDueDate], [FirstInterestDueDate], [ExpiryDate], [LoanAmount], [DisbursementAmount], [InterestCalculationMethod], [InstallmentAppliedFrequency], [InstallmentAmount], [NPAFlag], [NPADefaultDate], [NPAHealthCode], [NPAMarkDate], [PrincipleMoratoriumPeriod], [InterestMoratoriumPeriod], [MoratoriumPeriodUnit], [MoratoriumPrincipleAmount], [MoratoriumInterestAmount], [MoratoriumExpiryDate], [OverdueAmount], [PrincipleInstallmentAmount], [InterestInstallmentAmount], [LoanMarginAmount], [LoanMarginPercent], [DoReschedule], [IsManualEMIChart], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [PriorityId], [CommunityId], [WeakerSectionId], [IsSubsidy], [BankDirectorId], [RelationId], [IsOnPLR], [PLR], [LoanPurposeId], [InterestRateRuleId], [ExtraInterestRate], [BoardResolutionNo], [BoardResolutionDate], [ISINTERESTUNAPPLIED], [IsPriority], [IsSecured], [SecurityTypeId], [IndustryId], [CurrentAcId], [IsExcludeFromNPA], [PrinRepayFreq], [IntRepayFreq], [comfreq], [AppliedAmount], [LoanAgainstType]")
            sqlCommand.Append(") values( ")
            ' The first placeholder is written without a separator and each later one with a
            ' leading comma, so the values list has no stray comma. With SQL Server naming,
            ' BuildParameterName turns AccountId into @AccountId. The result reads values(
            ' @AccountId,@SavingAccountId,@LoanSchemeId and so on up to @LoanAgainstType).
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SavingAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanSchemeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanCaseId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanCaseNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ApplicationDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AppraisalSanctionDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PreTakeOffDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LegalDepartmentSanctionDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DisbursementAdviceDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DisbursementDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ApprovalDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanTypeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanPeriod"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FirstPrincipleDueDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FirstInterestDueDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ExpiryDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DisbursementAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestCalculationMethod"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InstallmentAppliedFrequency"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InstallmentAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NPAFlag"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NPADefaultDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NPAHealthCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NPAMarkDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PrincipleMoratoriumPeriod"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestMoratoriumPeriod"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MoratoriumPeriodUnit"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MoratoriumPrincipleAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MoratoriumInterestAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MoratoriumExpiryDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OverdueAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PrincipleInstallmentAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestInstallmentAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanMarginAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanMarginPercent"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DoReschedule"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsManualEMIChart"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PriorityId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CommunityId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("WeakerSectionId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsSubsidy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BankDirectorId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RelationId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsOnPLR"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PLR"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanPurposeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestRateRuleId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ExtraInterestRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BoardResolutionNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BoardResolutionDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ISINTERESTUNAPPLIED"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsPriority"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsSecured"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SecurityTypeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IndustryId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CurrentAcId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsExcludeFromNPA"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PrinRepayFreq"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IntRepayFreq"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("comfreq"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AppliedAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanAgainstType"))
            sqlCommand.Append(")")
            ' The identity query is appended to the same command text, so both statements run as
            ' one batch on one connection. scope_identity() then returns the key generated by this
            ' insert in this scope, and that single value is what ExecuteScalar hands back below.
            ' Running the query as a separate command would lose that scope and could not see the
            ' new key.
            sqlCommand.Append(" select scope_identity()")
            ' The text command is created before any parameter is attached. Parameters are matched
            ' to placeholders by name, so the order of the AddInParameter calls below need not
            ' follow the column order. Each placeholder still needs exactly one parameter built
            ' from the same name.
            cmd = db.GetSqlStringCommand(sqlCommand.ToString)
            ' o is reused for every column. A nullable property that has a value is boxed and
            ' sent; one without a value becomes DBNull.Value, which stores SQL NULL. For example,
            ' AccountId = 17 sends 17, while an unset AccountId stores NULL. Unlike Update, this
            ' path treats Integer.MinValue, Decimal.MinValue and the default DateTime as ordinary
            ' values and sends them unchanged.
            Dim o As Object
            If c_loan.AccountId.HasValue Then
                o = c_loan.AccountId
            Else
                o = DBNull.Value
            End If
            ' DbType.Int32 fixes the parameter type no matter what the boxed value is. The same
            ' Int32 mapping is used for all the id, period, frequency and code columns that
            ' follow. A column whose database type changes needs its DbType changed both here and
            ' in Update.
            db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, o)

            If c_loan.SavingAccountId.HasValue Then
                o = c_loan.SavingAccountId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SavingAccountId"), DbType.Int32, o)

            If c_loan.LoanSchemeId.HasValue Then
                o = c_loan.LoanSchemeId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeId"), DbType.Int32, o)

            If c_loan.LoanCaseId.HasValue Then
                o = c_loan.LoanCaseId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, o)

            ' The string columns are tested with IsNot Nothing because String has no HasValue.
            ' Only Nothing becomes NULL; an empty string is stored as an empty string.
            If c_loan.LoanCaseNumber IsNot Nothing Then
                o = c_loan.LoanCaseNumber
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanCaseNumber"), DbType.String, o)

            ' Dates are bound as DbType.DateTime. An unset date stores NULL. A set date is sent
            ' exactly as it is, including the default DateTime value, because the rule that a
            ' default date means NULL exists only in Update.
            If c_loan.ApplicationDate.HasValue Then
                o = c_loan.ApplicationDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ApplicationDate"), DbType.DateTime, o)

            If c_loan.AppraisalSanctionDate.HasValue Then
                o = c_loan.AppraisalSanctionDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AppraisalSanctionDate"), DbType.DateTime, o)

            If c_loan.PreTakeOffDate.HasValue Then
                o = c_loan.PreTakeOffDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PreTakeOffDate"), DbType.DateTime, o)

            If c_loan.LegalDepartmentSanctionDate.HasValue Then
                o = c_loan.LegalDepartmentSanctionDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LegalDepartmentSanctionDate"), DbType.DateTime, o)

            If c_loan.DisbursementAdviceDate.HasValue Then
                o = c_loan.DisbursementAdviceDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DisbursementAdviceDate"), DbType.DateTime, o)

            If c_loan.DisbursementDate.HasValue Then
                o = c_loan.DisbursementDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DisbursementDate"), DbType.DateTime, o)

            If c_loan.ApprovalDate.HasValue Then
                o = c_loan.ApprovalDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ApprovalDate"), DbType.DateTime, o)

            If c_loan.LoanTypeId.HasValue Then
                o = c_loan.LoanTypeId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanTypeId"), DbType.Int32, o)

            If c_loan.LoanPeriod.HasValue Then
                o = c_loan.LoanPeriod
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanPeriod"), DbType.Int32, o)

            If c_loan.FirstPrincipleDueDate.HasValue Then
                o = c_loan.FirstPrincipleDueDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FirstPrincipleDueDate"), DbType.DateTime, o)

            If c_loan.FirstInterestDueDate.HasValue Then
                o = c_loan.FirstInterestDueDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FirstInterestDueDate"), DbType.DateTime, o)

            If c_loan.ExpiryDate.HasValue Then
                o = c_loan.ExpiryDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), DbType.DateTime, o)

            ' Amounts are bound as DbType.Decimal, and no precision or scale is set on the
            ' parameter. The property's value is passed on with all its digits, and this method
            ' does no rounding of its own.
            If c_loan.LoanAmount.HasValue Then
                o = c_loan.LoanAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanAmount"), DbType.Decimal, o)

            If c_loan.DisbursementAmount.HasValue Then
                o = c_loan.DisbursementAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DisbursementAmount"), DbType.Decimal, o)

            If c_loan.InterestCalculationMethod.HasValue Then
                o = c_loan.InterestCalculationMethod
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestCalculationMethod"), DbType.Int32, o)

            If c_loan.InstallmentAppliedFrequency.HasValue Then
                o = c_loan.InstallmentAppliedFrequency
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InstallmentAppliedFrequency"), DbType.Int32, o)

            If c_loan.InstallmentAmount.HasValue Then
                o = c_loan.InstallmentAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, o)

            ' Flags such as NPAFlag are bound as DbType.Boolean. An unset flag stores NULL rather
            ' than False, so these columns can hold three states once written through this method.
            If c_loan.NPAFlag.HasValue Then
                o = c_loan.NPAFlag
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("NPAFlag"), DbType.Boolean, o)

            If c_loan.NPADefaultDate.HasValue Then
                o = c_loan.NPADefaultDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("NPADefaultDate"), DbType.DateTime, o)

            If c_loan.NPAHealthCode.HasValue Then
                o = c_loan.NPAHealthCode
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("NPAHealthCode"), DbType.Int32, o)

            If c_loan.NPAMarkDate.HasValue Then
                o = c_loan.NPAMarkDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("NPAMarkDate"), DbType.DateTime, o)

            If c_loan.PrincipleMoratoriumPeriod.HasValue Then
                o = c_loan.PrincipleMoratoriumPeriod
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PrincipleMoratoriumPeriod"), DbType.Int32, o)

            If c_loan.InterestMoratoriumPeriod.HasValue Then
                o = c_loan.InterestMoratoriumPeriod
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestMoratoriumPeriod"), DbType.Int32, o)

            ' MoratoriumPeriodUnit is the second string column and follows the same rule as
            ' LoanCaseNumber: only Nothing stores NULL.
            If c_loan.MoratoriumPeriodUnit IsNot Nothing Then
                o = c_loan.MoratoriumPeriodUnit
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MoratoriumPeriodUnit"), DbType.String, o)

            If c_loan.MoratoriumPrincipleAmount.HasValue Then
                o = c_loan.MoratoriumPrincipleAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MoratoriumPrincipleAmount"), DbType.Decimal, o)

            If c_loan.MoratoriumInterestAmount.HasValue Then
                o = c_loan.MoratoriumInterestAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MoratoriumInterestAmount"), DbType.Decimal, o)

            If c_loan.MoratoriumExpiryDate.HasValue Then
                o = c_loan.MoratoriumExpiryDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MoratoriumExpiryDate"), DbType.DateTime, o)

            If c_loan.OverdueAmount.HasValue Then
                o = c_loan.OverdueAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OverdueAmount"), DbType.Decimal, o)

            If c_loan.PrincipleInstallmentAmount.HasValue Then
                o = c_loan.PrincipleInstallmentAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PrincipleInstallmentAmount"), DbType.Decimal, o)

            If c_loan.InterestInstallmentAmount.HasValue Then
                o = c_loan.InterestInstallmentAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestInstallmentAmount"), DbType.Decimal, o)

            If c_loan.LoanMarginAmount.HasValue Then
                o = c_loan.LoanMarginAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanMarginAmount"), DbType.Decimal, o)

            If c_loan.LoanMarginPercent.HasValue Then
                o = c_loan.LoanMarginPercent
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanMarginPercent"), DbType.Decimal, o)

            If c_loan.DoReschedule.HasValue Then
                o = c_loan.DoReschedule
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DoReschedule"), DbType.Boolean, o)

            If c_loan.IsManualEMIChart.HasValue Then
                o = c_loan.IsManualEMIChart
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsManualEMIChart"), DbType.Boolean, o)

            ' The audit columns are copied from the object like any other field. Nothing in this
            ' method stamps CreatedBy, CreatedOn, LastModifiedBy or LastModifiedOn on its own. The
            ' caller has to fill these properties before inserting if they are to be recorded.
            If c_loan.CreatedBy.HasValue Then
                o = c_loan.CreatedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

            If c_loan.CreatedOn.HasValue Then
                o = c_loan.CreatedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            If c_loan.LastModifiedBy.HasValue Then
                o = c_loan.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            If c_loan.LastModifiedOn.HasValue Then
                o = c_loan.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

            If c_loan.PriorityId.HasValue Then
                o = c_loan.PriorityId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PriorityId"), DbType.Int32, o)

            If c_loan.CommunityId.HasValue Then
                o = c_loan.CommunityId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CommunityId"), DbType.Int32, o)

            If c_loan.WeakerSectionId.HasValue Then
                o = c_loan.WeakerSectionId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("WeakerSectionId"), DbType.Int32, o)

            If c_loan.IsSubsidy.HasValue Then
                o = c_loan.IsSubsidy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsSubsidy"), DbType.Boolean, o)

            If c_loan.BankDirectorId.HasValue Then
                o = c_loan.BankDirectorId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("BankDirectorId"), DbType.Int32, o)

            If c_loan.RelationId.HasValue Then
                o = c_loan.RelationId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("RelationId"), DbType.Int32, o)

            If c_loan.IsOnPLR.HasValue Then
                o = c_loan.IsOnPLR
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsOnPLR"), DbType.Boolean, o)

            ' PLR is bound as DbType.Int32, while ExtraInterestRate below is bound as
            ' DbType.Decimal. Each DbType has to agree with the matching property type and column
            ' type, here and in the parameter pass of Update.
            If c_loan.PLR.HasValue Then
                o = c_loan.PLR
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PLR"), DbType.Int32, o)

            If c_loan.LoanPurposeId.HasValue Then
                o = c_loan.LoanPurposeId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, o)

            If c_loan.InterestRateRuleId.HasValue Then
                o = c_loan.InterestRateRuleId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestRateRuleId"), DbType.Int32, o)

            If c_loan.ExtraInterestRate.HasValue Then
                o = c_loan.ExtraInterestRate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, o)

            If c_loan.BoardResolutionNo.HasValue Then
                o = c_loan.BoardResolutionNo
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("BoardResolutionNo"), DbType.Int32, o)

            If c_loan.BoardResolutionDate.HasValue Then
                o = c_loan.BoardResolutionDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("BoardResolutionDate"), DbType.DateTime, o)

            If c_loan.ISINTERESTUNAPPLIED.HasValue Then
                o = c_loan.ISINTERESTUNAPPLIED
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ISINTERESTUNAPPLIED"), DbType.Boolean, o)

            If c_loan.IsPriority.HasValue Then
                o = c_loan.IsPriority
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsPriority"), DbType.Boolean, o)

            If c_loan.IsSecured.HasValue Then
                o = c_loan.IsSecured
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsSecured"), DbType.Boolean, o)

            If c_loan.SecurityTypeId.HasValue Then
                o = c_loan.SecurityTypeId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SecurityTypeId"), DbType.Int32, o)

            If c_loan.IndustryId.HasValue Then
                o = c_loan.IndustryId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IndustryId"), DbType.Int32, o)

            If c_loan.CurrentAcId.HasValue Then
                o = c_loan.CurrentAcId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CurrentAcId"), DbType.Int32, o)

            If c_loan.IsExcludeFromNPA.HasValue Then
                o = c_loan.IsExcludeFromNPA
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsExcludeFromNPA"), DbType.Boolean, o)

            If c_loan.PrinRepayFreq.HasValue Then
                o = c_loan.PrinRepayFreq
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PrinRepayFreq"), DbType.Int32, o)

            If c_loan.IntRepayFreq.HasValue Then
                o = c_loan.IntRepayFreq
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IntRepayFreq"), DbType.Int32, o)

            If c_loan.comfreq.HasValue Then
                o = c_loan.comfreq
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("comfreq"), DbType.Int32, o)

            If c_loan.AppliedAmount.HasValue Then
                o = c_loan.AppliedAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AppliedAmount"), DbType.Decimal, o)

            ' LoanAgainstType is the 68th and last parameter, so the parameter count now matches
            ' the 68 placeholders and 68 listed columns.
            If c_loan.LoanAgainstType.HasValue Then
                o = c_loan.LoanAgainstType
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanAgainstType"), DbType.Int32, o)

            ' Without a transaction, ExecuteScalar(cmd) runs on a connection the Database supplies
            ' for this call. With one, the insert joins the caller's transaction. The returned
            ' Object is the scope_identity() value and is converted to Integer when it is assigned
            ' to LoanId; for example, a returned 1042 sets LoanId to 1042. If execution throws,
            ' LoanId is left untouched.
            Try
                If transaction Is Nothing Then
                    LoanId = db.ExecuteScalar(cmd)
                Else
                    LoanId = db.ExecuteScalar(cmd, transaction)
                End If
            Catch ex As Exception
                ' The caught exception is rethrown to the caller; nothing is logged, wrapped or
                ' swallowed here.
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given. With a transaction,
                ' the connection belongs to the caller and has to stay open for later commands and
                ' for the commit itself. The Connection IsNot Nothing test covers a failure that
                ' happened before any connection was attached to the command.
                If transaction Is Nothing AndAlso (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "UpdateWithoutParam"
        ''' <summary>
        ''' Update overloads without criteria: the worker falls back to WHERE LoanId =
        ''' c_loan.LoanId, so the object's LoanId chooses the single row to change. The result is
        ''' the affected-row count. It is also 0 when the object has nothing to write.
        ''' </summary>
        Public Shared Function Update(ByVal c_loan As Pelravia.Bank.Model.c_Loan) As Integer
            Return Update(c_loan, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Same keyed update, but executed inside the caller's transaction with the default
        ''' connection string name.
        ''' </summary>
        Public Shared Function Update(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction) As Integer
            Return Update(c_loan, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Keyed update inside a transaction, with an explicit connection string name choosing the
        ''' Database object.
        ''' </summary>
        Public Shared Function Update(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_loan, Nothing, transaction, connectionStringName)
        End Function

#End Region

#Region "UpdateWithParam"
        ''' <summary>
        ''' Criteria overloads: the text is placed verbatim after "where". It must be valid SQL
        ''' against c_Loan and cannot refer to a parameter, because only column parameters are
        ''' added; c_loan.LoanId is ignored on this path. For example, criteria "LoanSchemeId = 3"
        ''' applies the same assignments to every loan in scheme 3.
        ''' </summary>
        Public Shared Function Update(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal criteria As String) As Integer
            Return Update(c_loan, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_loan, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(c_loan, criteria, transaction, String.Empty)
        End Function
#End Region

        ''' <summary>
        ''' Partial update: only properties that have a value, or strings that are not Nothing,
        ''' become SET assignments, and every other column keeps its stored value. To write NULL, a
        ''' caller sets a sentinel: Integer.MinValue for integers, Decimal.MinValue for decimals,
        ''' the default DateTime for dates. Booleans and strings have no sentinel, so this method
        ''' cannot make those columns NULL. The SET list is built first, then the WHERE clause, then
        ''' the "update c_Loan set" prefix.
        ''' </summary>
        Public Shared Function Update(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder
            ' ", " is added only when the builder already holds an assignment, so the first
            ' included column starts the list cleanly. Example: with only AccountId = 5 and
            ' NPAFlag = True set, the list becomes "AccountId = @AccountId, NPAFlag = @NPAFlag".
            ' This check depends on the builder holding nothing but assignments until the prefix
            ' is inserted.
            If c_loan.AccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If c_loan.SavingAccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SavingAccountId = {0}", db.BuildParameterName("SavingAccountId"))
            End If
            If c_loan.LoanSchemeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanSchemeId = {0}", db.BuildParameterName("LoanSchemeId"))
            End If
            If c_loan.LoanCaseId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanCaseId = {0}", db.BuildParameterName("LoanCaseId"))
            End If
            ' LoanCaseNumber is included whenever it is not Nothing, so an empty string overwrites
            ' the stored case number with an empty string.
            If c_loan.LoanCaseNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanCaseNumber = {0}", db.BuildParameterName("LoanCaseNumber"))
            End If
            ' A date is included as soon as it has a value, even when that value is the default
            ' DateTime. Whether the column gets the date or NULL is decided later, in the
            ' parameter pass.
            If c_loan.ApplicationDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ApplicationDate = {0}", db.BuildParameterName("ApplicationDate"))
            End If
            If c_loan.AppraisalSanctionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AppraisalSanctionDate = {0}", db.BuildParameterName("AppraisalSanctionDate"))
            End If
            If c_loan.PreTakeOffDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PreTakeOffDate = {0}", db.BuildParameterName("PreTakeOffDate"))
            End If
            If c_loan.LegalDepartmentSanctionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LegalDepartmentSanctionDate = {0}", db.BuildParameterName("LegalDepartmentSanctionDate"))
            End If
            If c_loan.DisbursementAdviceDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DisbursementAdviceDate = {0}", db.BuildParameterName("DisbursementAdviceDate"))
            End If
            If c_loan.DisbursementDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DisbursementDate = {0}", db.BuildParameterName("DisbursementDate"))
            End If
            If c_loan.ApprovalDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ApprovalDate = {0}", db.BuildParameterName("ApprovalDate"))
            End If
            If c_loan.LoanTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanTypeId = {0}", db.BuildParameterName("LoanTypeId"))
            End If
            If c_loan.LoanPeriod.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanPeriod = {0}", db.BuildParameterName("LoanPeriod"))
            End If
            If c_loan.FirstPrincipleDueDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FirstPrincipleDueDate = {0}", db.BuildParameterName("FirstPrincipleDueDate"))
            End If
            If c_loan.FirstInterestDueDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FirstInterestDueDate = {0}", db.BuildParameterName("FirstInterestDueDate"))
            End If
            If c_loan.ExpiryDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ExpiryDate = {0}", db.BuildParameterName("ExpiryDate"))
            End If
            If c_loan.LoanAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanAmount = {0}", db.BuildParameterName("LoanAmount"))
            End If
            If c_loan.DisbursementAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DisbursementAmount = {0}", db.BuildParameterName("DisbursementAmount"))
            End If
            If c_loan.InterestCalculationMethod.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestCalculationMethod = {0}", db.BuildParameterName("InterestCalculationMethod"))
            End If
            If c_loan.InstallmentAppliedFrequency.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InstallmentAppliedFrequency = {0}", db.BuildParameterName("InstallmentAppliedFrequency"))
            End If
            If c_loan.InstallmentAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InstallmentAmount = {0}", db.BuildParameterName("InstallmentAmount"))
            End If
            ' Booleans are included whenever HasValue is true, so False is written as False; only
            ' an unset flag leaves the column alone.
            If c_loan.NPAFlag.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("NPAFlag = {0}", db.BuildParameterName("NPAFlag"))
            End If
            If c_loan.NPADefaultDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("NPADefaultDate = {0}", db.BuildParameterName("NPADefaultDate"))
            End If
            If c_loan.NPAHealthCode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("NPAHealthCode = {0}", db.BuildParameterName("NPAHealthCode"))
            End If
            If c_loan.NPAMarkDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("NPAMarkDate = {0}", db.BuildParameterName("NPAMarkDate"))
            End If
            If c_loan.PrincipleMoratoriumPeriod.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PrincipleMoratoriumPeriod = {0}", db.BuildParameterName("PrincipleMoratoriumPeriod"))
            End If
            If c_loan.InterestMoratoriumPeriod.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestMoratoriumPeriod = {0}", db.BuildParameterName("InterestMoratoriumPeriod"))
            End If
            If c_loan.MoratoriumPeriodUnit IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MoratoriumPeriodUnit = {0}", db.BuildParameterName("MoratoriumPeriodUnit"))
            End If
            If c_loan.MoratoriumPrincipleAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MoratoriumPrincipleAmount = {0}", db.BuildParameterName("MoratoriumPrincipleAmount"))
            End If
            If c_loan.MoratoriumInterestAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MoratoriumInterestAmount = {0}", db.BuildParameterName("MoratoriumInterestAmount"))
            End If
            If c_loan.MoratoriumExpiryDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MoratoriumExpiryDate = {0}", db.BuildParameterName("MoratoriumExpiryDate"))
            End If
            If c_loan.OverdueAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OverdueAmount = {0}", db.BuildParameterName("OverdueAmount"))
            End If
            If c_loan.PrincipleInstallmentAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PrincipleInstallmentAmount = {0}", db.BuildParameterName("PrincipleInstallmentAmount"))
            End If
            If c_loan.InterestInstallmentAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestInstallmentAmount = {0}", db.BuildParameterName("InterestInstallmentAmount"))
            End If
            If c_loan.LoanMarginAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanMarginAmount = {0}", db.BuildParameterName("LoanMarginAmount"))
            End If
            If c_loan.LoanMarginPercent.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanMarginPercent = {0}", db.BuildParameterName("LoanMarginPercent"))
            End If
            If c_loan.DoReschedule.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DoReschedule = {0}", db.BuildParameterName("DoReschedule"))
            End If
            If c_loan.IsManualEMIChart.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsManualEMIChart = {0}", db.BuildParameterName("IsManualEMIChart"))
            End If
            ' An object read back through BuildList carries CreatedBy and CreatedOn from the row.
            ' Saving that object again therefore rewrites both columns with their existing values,
            ' unless the caller clears the properties first.
            If c_loan.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If c_loan.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If c_loan.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If c_loan.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If c_loan.PriorityId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PriorityId = {0}", db.BuildParameterName("PriorityId"))
            End If
            If c_loan.CommunityId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CommunityId = {0}", db.BuildParameterName("CommunityId"))
            End If
            If c_loan.WeakerSectionId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("WeakerSectionId = {0}", db.BuildParameterName("WeakerSectionId"))
            End If
            If c_loan.IsSubsidy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsSubsidy = {0}", db.BuildParameterName("IsSubsidy"))
            End If
            If c_loan.BankDirectorId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("BankDirectorId = {0}", db.BuildParameterName("BankDirectorId"))
            End If
            If c_loan.RelationId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("RelationId = {0}", db.BuildParameterName("RelationId"))
            End If
            If c_loan.IsOnPLR.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsOnPLR = {0}", db.BuildParameterName("IsOnPLR"))
            End If
            If c_loan.PLR.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PLR = {0}", db.BuildParameterName("PLR"))
            End If
            If c_loan.LoanPurposeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanPurposeId = {0}", db.BuildParameterName("LoanPurposeId"))
            End If
            If c_loan.InterestRateRuleId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestRateRuleId = {0}", db.BuildParameterName("InterestRateRuleId"))
            End If
            If c_loan.ExtraInterestRate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ExtraInterestRate = {0}", db.BuildParameterName("ExtraInterestRate"))
            End If
            If c_loan.BoardResolutionNo.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("BoardResolutionNo = {0}", db.BuildParameterName("BoardResolutionNo"))
            End If
            If c_loan.BoardResolutionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("BoardResolutionDate = {0}", db.BuildParameterName("BoardResolutionDate"))
            End If
            If c_loan.ISINTERESTUNAPPLIED.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ISINTERESTUNAPPLIED = {0}", db.BuildParameterName("ISINTERESTUNAPPLIED"))
            End If
            If c_loan.IsPriority.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsPriority = {0}", db.BuildParameterName("IsPriority"))
            End If
            If c_loan.IsSecured.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsSecured = {0}", db.BuildParameterName("IsSecured"))
            End If
            If c_loan.SecurityTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SecurityTypeId = {0}", db.BuildParameterName("SecurityTypeId"))
            End If
            If c_loan.IndustryId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IndustryId = {0}", db.BuildParameterName("IndustryId"))
            End If
            If c_loan.CurrentAcId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CurrentAcId = {0}", db.BuildParameterName("CurrentAcId"))
            End If
            If c_loan.IsExcludeFromNPA.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsExcludeFromNPA = {0}", db.BuildParameterName("IsExcludeFromNPA"))
            End If
            If c_loan.PrinRepayFreq.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PrinRepayFreq = {0}", db.BuildParameterName("PrinRepayFreq"))
            End If
            If c_loan.IntRepayFreq.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IntRepayFreq = {0}", db.BuildParameterName("IntRepayFreq"))
            End If
            If c_loan.comfreq.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("comfreq = {0}", db.BuildParameterName("comfreq"))
            End If
            If c_loan.AppliedAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AppliedAmount = {0}", db.BuildParameterName("AppliedAmount"))
            End If
            If c_loan.LoanAgainstType.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanAgainstType = {0}", db.BuildParameterName("LoanAgainstType"))
            End If
            ' When no property contributed an assignment, the method returns 0 without building a
            ' command or touching the database. A caller cannot tell this case apart from an
            ' update whose WHERE clause matched no rows.
            If String.IsNullOrEmpty(sqlCommand.ToString) Then
                Return 0
            End If
            ' With empty criteria the key placeholder is used, and the parameter for it is added
            ' near the end. The doubled spaces are harmless. A full keyed example is "update
            ' c_Loan set AccountId = @AccountId  where  LoanId = @LoanId".
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  LoanId = {0}", db.BuildParameterName("LoanId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only now. Written at the start, it would have
            ' made the builder non-empty before the first assignment, putting a comma straight
            ' after "set" and defeating the empty check above.
            sqlCommand.Insert(0, "update c_Loan set ")
            cmd = db.GetSqlStringCommand(sqlCommand.ToString)

            ' This second pass mirrors the SET pass: each condition here must match the one that
            ' wrote the placeholder. Otherwise the command carries a placeholder without a value,
            ' or a parameter with no placeholder. Integer.MinValue is the integer sentinel for
            ' NULL. For example, AccountId = -2147483648 keeps "AccountId = @AccountId" in the
            ' text but binds DBNull, so the column becomes NULL.
            If c_loan.AccountId.HasValue Then
                If c_loan.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, c_loan.AccountId)
                End If
            End If
            If c_loan.SavingAccountId.HasValue Then
                If c_loan.SavingAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("SavingAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("SavingAccountId"), DbType.Int32, c_loan.SavingAccountId)
                End If
            End If
            If c_loan.LoanSchemeId.HasValue Then
                If c_loan.LoanSchemeId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeId"), DbType.Int32, c_loan.LoanSchemeId)
                End If
            End If
            If c_loan.LoanCaseId.HasValue Then
                If c_loan.LoanCaseId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, c_loan.LoanCaseId)
                End If
            End If
            ' Strings have no sentinel here: any non-Nothing value, including an empty string, is
            ' written as it stands.
            If c_loan.LoanCaseNumber IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanCaseNumber"), DbType.String, c_loan.LoanCaseNumber)
            End If
            If c_loan.ApplicationDate.HasValue Then
                ' Comparing a DateTime with Nothing compares it with the default DateTime,
                ' midnight on 1 January 0001. That default is the date sentinel and binds NULL.
                ' For example, ApplicationDate = New DateTime() clears the column, while any real
                ' date is written unchanged.
                If c_loan.ApplicationDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("ApplicationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ApplicationDate"), DbType.DateTime, c_loan.ApplicationDate)
                End If
            End If
            If c_loan.AppraisalSanctionDate.HasValue Then
                If c_loan.AppraisalSanctionDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("AppraisalSanctionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AppraisalSanctionDate"), DbType.DateTime, c_loan.AppraisalSanctionDate)
                End If
            End If
            If c_loan.PreTakeOffDate.HasValue Then
                If c_loan.PreTakeOffDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("PreTakeOffDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PreTakeOffDate"), DbType.DateTime, c_loan.PreTakeOffDate)
                End If
            End If
            If c_loan.LegalDepartmentSanctionDate.HasValue Then
                If c_loan.LegalDepartmentSanctionDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("LegalDepartmentSanctionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LegalDepartmentSanctionDate"), DbType.DateTime, c_loan.LegalDepartmentSanctionDate)
                End If
            End If
            If c_loan.DisbursementAdviceDate.HasValue Then
                If c_loan.DisbursementAdviceDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("DisbursementAdviceDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DisbursementAdviceDate"), DbType.DateTime, c_loan.DisbursementAdviceDate)
                End If
            End If
            If c_loan.DisbursementDate.HasValue Then
                If c_loan.DisbursementDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("DisbursementDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DisbursementDate"), DbType.DateTime, c_loan.DisbursementDate)
                End If
            End If
            If c_loan.ApprovalDate.HasValue Then
                If c_loan.ApprovalDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("ApprovalDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ApprovalDate"), DbType.DateTime, c_loan.ApprovalDate)
                End If
            End If
            If c_loan.LoanTypeId.HasValue Then
                If c_loan.LoanTypeId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanTypeId"), DbType.Int32, c_loan.LoanTypeId)
                End If
            End If
            ' A LoanPeriod of 0 is a real value and is written as 0; only Integer.MinValue,
            ' -2147483648, turns into NULL.
            If c_loan.LoanPeriod.HasValue Then
                If c_loan.LoanPeriod.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanPeriod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanPeriod"), DbType.Int32, c_loan.LoanPeriod)
                End If
            End If
            If c_loan.FirstPrincipleDueDate.HasValue Then
                If c_loan.FirstPrincipleDueDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("FirstPrincipleDueDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("FirstPrincipleDueDate"), DbType.DateTime, c_loan.FirstPrincipleDueDate)
                End If
            End If
            If c_loan.FirstInterestDueDate.HasValue Then
                If c_loan.FirstInterestDueDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("FirstInterestDueDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("FirstInterestDueDate"), DbType.DateTime, c_loan.FirstInterestDueDate)
                End If
            End If
            If c_loan.ExpiryDate.HasValue Then
                If c_loan.ExpiryDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), DbType.DateTime, c_loan.ExpiryDate)
                End If
            End If
            ' Decimal.MinValue, -79228162514264337593543950335, is the decimal sentinel: it binds
            ' NULL, while 0 or any other amount is written as given.
            If c_loan.LoanAmount.HasValue Then
                If c_loan.LoanAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanAmount"), DbType.Decimal, c_loan.LoanAmount)
                End If
            End If
            If c_loan.DisbursementAmount.HasValue Then
                If c_loan.DisbursementAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DisbursementAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DisbursementAmount"), DbType.Decimal, c_loan.DisbursementAmount)
                End If
            End If
            If c_loan.InterestCalculationMethod.HasValue Then
                If c_loan.InterestCalculationMethod.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestCalculationMethod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestCalculationMethod"), DbType.Int32, c_loan.InterestCalculationMethod)
                End If
            End If
            If c_loan.InstallmentAppliedFrequency.HasValue Then
                If c_loan.InstallmentAppliedFrequency.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InstallmentAppliedFrequency"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InstallmentAppliedFrequency"), DbType.Int32, c_loan.InstallmentAppliedFrequency)
                End If
            End If
            If c_loan.InstallmentAmount.HasValue Then
                If c_loan.InstallmentAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, c_loan.InstallmentAmount)
                End If
            End If
            ' Booleans are bound directly from the nullable with no sentinel check, so True or
            ' False is written. NULL cannot be produced for these columns through Update.
            If c_loan.NPAFlag.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("NPAFlag"), DbType.Boolean, c_loan.NPAFlag)
            End If
            If c_loan.NPADefaultDate.HasValue Then
                If c_loan.NPADefaultDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("NPADefaultDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("NPADefaultDate"), DbType.DateTime, c_loan.NPADefaultDate)
                End If
            End If
            If c_loan.NPAHealthCode.HasValue Then
                If c_loan.NPAHealthCode.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("NPAHealthCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("NPAHealthCode"), DbType.Int32, c_loan.NPAHealthCode)
                End If
            End If
            If c_loan.NPAMarkDate.HasValue Then
                If c_loan.NPAMarkDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("NPAMarkDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("NPAMarkDate"), DbType.DateTime, c_loan.NPAMarkDate)
                End If
            End If
            If c_loan.PrincipleMoratoriumPeriod.HasValue Then
                If c_loan.PrincipleMoratoriumPeriod.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PrincipleMoratoriumPeriod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PrincipleMoratoriumPeriod"), DbType.Int32, c_loan.PrincipleMoratoriumPeriod)
                End If
            End If
            If c_loan.InterestMoratoriumPeriod.HasValue Then
                If c_loan.InterestMoratoriumPeriod.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestMoratoriumPeriod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestMoratoriumPeriod"), DbType.Int32, c_loan.InterestMoratoriumPeriod)
                End If
            End If
            ' MoratoriumPeriodUnit has the same rule as LoanCaseNumber: any non-Nothing string,
            ' even an empty one, replaces the stored value.
            If c_loan.MoratoriumPeriodUnit IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("MoratoriumPeriodUnit"), DbType.String, c_loan.MoratoriumPeriodUnit)
            End If
            If c_loan.MoratoriumPrincipleAmount.HasValue Then
                If c_loan.MoratoriumPrincipleAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("MoratoriumPrincipleAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("MoratoriumPrincipleAmount"), DbType.Decimal, c_loan.MoratoriumPrincipleAmount)
                End If
            End If
            If c_loan.MoratoriumInterestAmount.HasValue Then
                If c_loan.MoratoriumInterestAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("MoratoriumInterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("MoratoriumInterestAmount"), DbType.Decimal, c_loan.MoratoriumInterestAmount)
                End If
            End If
            If c_loan.MoratoriumExpiryDate.HasValue Then
                If c_loan.MoratoriumExpiryDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("MoratoriumExpiryDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("MoratoriumExpiryDate"), DbType.DateTime, c_loan.MoratoriumExpiryDate)
                End If
            End If
            If c_loan.OverdueAmount.HasValue Then
                If c_loan.OverdueAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OverdueAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OverdueAmount"), DbType.Decimal, c_loan.OverdueAmount)
                End If
            End If
            If c_loan.PrincipleInstallmentAmount.HasValue Then
                If c_loan.PrincipleInstallmentAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PrincipleInstallmentAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PrincipleInstallmentAmount"), DbType.Decimal, c_loan.PrincipleInstallmentAmount)
                End If
            End If
            If c_loan.InterestInstallmentAmount.HasValue Then
                If c_loan.InterestInstallmentAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestInstallmentAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestInstallmentAmount"), DbType.Decimal, c_loan.InterestInstallmentAmount)
                End If
            End If
            If c_loan.LoanMarginAmount.HasValue Then
                If c_loan.LoanMarginAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanMarginAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanMarginAmount"), DbType.Decimal, c_loan.LoanMarginAmount)
                End If
            End If
            If c_loan.LoanMarginPercent.HasValue Then
                If c_loan.LoanMarginPercent.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanMarginPercent"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanMarginPercent"), DbType.Decimal, c_loan.LoanMarginPercent)
                End If
            End If
            If c_loan.DoReschedule.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("DoReschedule"), DbType.Boolean, c_loan.DoReschedule)
            End If
            If c_loan.IsManualEMIChart.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsManualEMIChart"), DbType.Boolean, c_loan.IsManualEMIChart)
            End If
            If c_loan.CreatedBy.HasValue Then
                If c_loan.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, c_loan.CreatedBy)
                End If
            End If
            ' The same sentinel rule applies to the audit columns. A default CreatedOn clears the
            ' stored creation time, so callers should leave audit properties unset unless they
            ' mean to change them.
            If c_loan.CreatedOn.HasValue Then
                If c_loan.CreatedOn.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_loan.CreatedOn)
                End If
            End If
            If c_loan.LastModifiedBy.HasValue Then
                If c_loan.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_loan.LastModifiedBy)
                End If
            End If
            If c_loan.LastModifiedOn.HasValue Then
                If c_loan.LastModifiedOn.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_loan.LastModifiedOn)
                End If
            End If
            If c_loan.PriorityId.HasValue Then
                If c_loan.PriorityId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PriorityId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PriorityId"), DbType.Int32, c_loan.PriorityId)
                End If
            End If
            If c_loan.CommunityId.HasValue Then
                If c_loan.CommunityId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CommunityId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CommunityId"), DbType.Int32, c_loan.CommunityId)
                End If
            End If
            If c_loan.WeakerSectionId.HasValue Then
                If c_loan.WeakerSectionId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("WeakerSectionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("WeakerSectionId"), DbType.Int32, c_loan.WeakerSectionId)
                End If
            End If
            If c_loan.IsSubsidy.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsSubsidy"), DbType.Boolean, c_loan.IsSubsidy)
            End If
            If c_loan.BankDirectorId.HasValue Then
                If c_loan.BankDirectorId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("BankDirectorId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("BankDirectorId"), DbType.Int32, c_loan.BankDirectorId)
                End If
            End If
            If c_loan.RelationId.HasValue Then
                If c_loan.RelationId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("RelationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("RelationId"), DbType.Int32, c_loan.RelationId)
                End If
            End If
            If c_loan.IsOnPLR.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsOnPLR"), DbType.Boolean, c_loan.IsOnPLR)
            End If
            ' PLR follows the integer sentinel rule. Only the exact value Integer.MinValue becomes
            ' NULL; negative or zero rates are written as they are.
            If c_loan.PLR.HasValue Then
                If c_loan.PLR.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PLR"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PLR"), DbType.Int32, c_loan.PLR)
                End If
            End If
            If c_loan.LoanPurposeId.HasValue Then
                If c_loan.LoanPurposeId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, c_loan.LoanPurposeId)
                End If
            End If
            If c_loan.InterestRateRuleId.HasValue Then
                If c_loan.InterestRateRuleId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRateRuleId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRateRuleId"), DbType.Int32, c_loan.InterestRateRuleId)
                End If
            End If
            ' ExtraInterestRate is a decimal, so 0 is written as zero and only Decimal.MinValue
            ' clears it.
            If c_loan.ExtraInterestRate.HasValue Then
                If c_loan.ExtraInterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, c_loan.ExtraInterestRate)
                End If
            End If
            If c_loan.BoardResolutionNo.HasValue Then
                If c_loan.BoardResolutionNo.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("BoardResolutionNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("BoardResolutionNo"), DbType.Int32, c_loan.BoardResolutionNo)
                End If
            End If
            If c_loan.BoardResolutionDate.HasValue Then
                If c_loan.BoardResolutionDate.Value = Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("BoardResolutionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("BoardResolutionDate"), DbType.DateTime, c_loan.BoardResolutionDate)
                End If
            End If
            If c_loan.ISINTERESTUNAPPLIED.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ISINTERESTUNAPPLIED"), DbType.Boolean, c_loan.ISINTERESTUNAPPLIED)
            End If
            If c_loan.IsPriority.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsPriority"), DbType.Boolean, c_loan.IsPriority)
            End If
            If c_loan.IsSecured.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsSecured"), DbType.Boolean, c_loan.IsSecured)
            End If
            If c_loan.SecurityTypeId.HasValue Then
                If c_loan.SecurityTypeId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("SecurityTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("SecurityTypeId"), DbType.Int32, c_loan.SecurityTypeId)
                End If
            End If
            If c_loan.IndustryId.HasValue Then
                If c_loan.IndustryId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("IndustryId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("IndustryId"), DbType.Int32, c_loan.IndustryId)
                End If
            End If
            If c_loan.CurrentAcId.HasValue Then
                If c_loan.CurrentAcId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CurrentAcId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CurrentAcId"), DbType.Int32, c_loan.CurrentAcId)
                End If
            End If
            If c_loan.IsExcludeFromNPA.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsExcludeFromNPA"), DbType.Boolean, c_loan.IsExcludeFromNPA)
            End If
            If c_loan.PrinRepayFreq.HasValue Then
                If c_loan.PrinRepayFreq.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PrinRepayFreq"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PrinRepayFreq"), DbType.Int32, c_loan.PrinRepayFreq)
                End If
            End If
            If c_loan.IntRepayFreq.HasValue Then
                If c_loan.IntRepayFreq.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("IntRepayFreq"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("IntRepayFreq"), DbType.Int32, c_loan.IntRepayFreq)
                End If
            End If
            If c_loan.comfreq.HasValue Then
                If c_loan.comfreq.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("comfreq"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("comfreq"), DbType.Int32, c_loan.comfreq)
                End If
            End If
            If c_loan.AppliedAmount.HasValue Then
                If c_loan.AppliedAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AppliedAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AppliedAmount"), DbType.Decimal, c_loan.AppliedAmount)
                End If
            End If
            If c_loan.LoanAgainstType.HasValue Then
                If c_loan.LoanAgainstType.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanAgainstType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanAgainstType"), DbType.Int32, c_loan.LoanAgainstType)
                End If
            End If

            ' The key parameter is added only on the path whose WHERE clause contains @LoanId.
            ' LoanId never appears in the SET list, so this method cannot change a row's key.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanId"), DbType.Int32, c_loan.LoanId)
            End If

            ' ExecuteNonQuery returns the number of rows the UPDATE changed. That is 0 when the
            ' key does not exist, and possibly many when criteria match several rows.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Delete by object: the row is chosen by c_loan.LoanId, so c_loan must not be Nothing on
        ''' these three overloads.
        ''' </summary>
        Public Shared Function Delete(ByVal c_loan As Pelravia.Bank.Model.c_Loan) As Integer
            Return Delete(c_loan, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction) As Integer
            Return Delete(c_loan, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_loan, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Delete by criteria passes Nothing for the object. The criteria text therefore has to be
        ''' non-empty: with empty criteria, the worker would read LoanId from a Nothing object.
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
        ''' Criteria take precedence over the object. With criteria present, c_loan is never read;
        ''' for example, "AccountId = 12" deletes every loan row of account 12. Without criteria,
        ''' exactly the row whose LoanId equals c_loan.LoanId is targeted.
        ''' </summary>
        Public Shared Function Delete(ByVal c_loan As Pelravia.Bank.Model.c_Loan, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder
            ' AppendFormat is given no arguments here, so it behaves like Append and the text goes
            ' in unchanged.
            sqlCommand.AppendFormat("delete from c_Loan")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where LoanId =  {0}", db.BuildParameterName("LoanId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlCommand.ToString)

            ' The LoanId parameter is created only for the keyed WHERE clause, so it matches the
            ' placeholder written above on the same condition.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanId"), DbType.Int32, c_loan.LoanId)
            End If

            ' The returned value is the number of rows deleted, 0 when nothing matched. Execution
            ' and connection closing follow the same transaction rules as Insert and Update.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieve reads with select *, so every column that BuildList asks for by name is present
        ''' in the result. Criteria are appended after " where " verbatim, and Nothing or an empty
        ''' string returns every row of c_Loan. The criteria come before the connection name in the
        ''' signature, unlike the write methods.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.c_Loan)
            Dim sqlCommand As String = "select * from c_Loan"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' reader starts as Nothing, so the Finally block can tell whether ExecuteReader itself
            ' failed before returning a reader.
            Dim reader As IDataReader = Nothing
            Try
                reader = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' BuildList reads every row into new objects before returning. The Finally block
                ' therefore closes the reader only after the list is complete, and the list holds
                ' no reference back to the reader.
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                    reader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns every loan row from the default connection, since an empty criteria string skips
        ''' the WHERE clause.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.c_Loan)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Filtered read on the default connection; the criteria follow the same verbatim rule as
        ''' the worker overload.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.c_Loan)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The key is formatted into criteria text and passed to Retrieve; for example, loanid 42
        ''' produces "LoanId = 42". No matching row gives Nothing instead of an empty object. If
        ''' several rows matched, only the first one returned by the database would be used.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal loanid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.c_Loan
            Dim c_loans As List(Of Pelravia.Bank.Model.c_Loan) = Retrieve(System.String.Format("LoanId = {0}", loanid), connectionStringName)
            If c_loans.Count = 0 Then
                Return Nothing
            End If
            Return c_loans(0)
        End Function

        ''' <summary>
        ''' Key lookup on the default connection; callers must check for Nothing before using the
        ''' result.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal loanid As Integer) As Pelravia.Bank.Model.c_Loan
            Return RetrieveByKey(loanid, String.Empty)
        End Function

        ''' <summary>
        ''' One new object is created per row, and each column is copied only when it is not DBNull.
        ''' A NULL column leaves its property at the default, which for the nullable properties
        ''' means no value. When such an object is later passed to Update, those columns are left
        ''' out of the SET list and stay NULL.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.c_Loan)
            Dim c_loanList As New List(Of Pelravia.Bank.Model.c_Loan)
            Dim c_loan As Pelravia.Bank.Model.c_Loan
            While dataReader.Read
                c_loan = New Pelravia.Bank.Model.c_Loan
                ' Each column is fetched by name twice, once for the DBNull test and once for the
                ' value. The value is converted implicitly from Object to the property type on
                ' assignment, so a column type that cannot convert to its property fails here.
                If Not IsDBNull(dataReader("LoanId")) Then
                    c_loan.LoanId = dataReader("LoanId")
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    c_loan.AccountId = dataReader("AccountId")
                End If
                If Not IsDBNull(dataReader("SavingAccountId")) Then
                    c_loan.SavingAccountId = dataReader("SavingAccountId")
                End If
                If Not IsDBNull(dataReader("LoanSchemeId")) Then
                    c_loan.LoanSchemeId = dataReader("LoanSchemeId")
                End If
                If Not IsDBNull(dataReader("LoanCaseId")) Then
                    c_loan.LoanCaseId = dataReader("LoanCaseId")
                End If
                ' A NULL LoanCaseNumber leaves the property as Nothing, which Update then skips,
                ' while an empty string is copied and would be written back.
                If Not IsDBNull(dataReader("LoanCaseNumber")) Then
                    c_loan.LoanCaseNumber = dataReader("LoanCaseNumber")
                End If
                If Not IsDBNull(dataReader("ApplicationDate")) Then
                    c_loan.ApplicationDate = dataReader("ApplicationDate")
                End If
                If Not IsDBNull(dataReader("AppraisalSanctionDate")) Then
                    c_loan.AppraisalSanctionDate = dataReader("AppraisalSanctionDate")
                End If
                If Not IsDBNull(dataReader("PreTakeOffDate")) Then
                    c_loan.PreTakeOffDate = dataReader("PreTakeOffDate")
                End If
                If Not IsDBNull(dataReader("LegalDepartmentSanctionDate")) Then
                    c_loan.LegalDepartmentSanctionDate = dataReader("LegalDepartmentSanctionDate")
                End If
                If Not IsDBNull(dataReader("DisbursementAdviceDate")) Then
                    c_loan.DisbursementAdviceDate = dataReader("DisbursementAdviceDate")
                End If
                If Not IsDBNull(dataReader("DisbursementDate")) Then
                    c_loan.DisbursementDate = dataReader("DisbursementDate")
                End If
                If Not IsDBNull(dataReader("ApprovalDate")) Then
                    c_loan.ApprovalDate = dataReader("ApprovalDate")
                End If
                If Not IsDBNull(dataReader("LoanTypeId")) Then
                    c_loan.LoanTypeId = dataReader("LoanTypeId")
                End If
                If Not IsDBNull(dataReader("LoanPeriod")) Then
                    c_loan.LoanPeriod = dataReader("LoanPeriod")
                End If
                If Not IsDBNull(dataReader("FirstPrincipleDueDate")) Then
                    c_loan.FirstPrincipleDueDate = dataReader("FirstPrincipleDueDate")
                End If
                If Not IsDBNull(dataReader("FirstInterestDueDate")) Then
                    c_loan.FirstInterestDueDate = dataReader("FirstInterestDueDate")
                End If
                If Not IsDBNull(dataReader("ExpiryDate")) Then
                    c_loan.ExpiryDate = dataReader("ExpiryDate")
                End If
                If Not IsDBNull(dataReader("LoanAmount")) Then
                    c_loan.LoanAmount = dataReader("LoanAmount")
                End If
                If Not IsDBNull(dataReader("DisbursementAmount")) Then
                    c_loan.DisbursementAmount = dataReader("DisbursementAmount")
                End If
                If Not IsDBNull(dataReader("InterestCalculationMethod")) Then
                    c_loan.InterestCalculationMethod = dataReader("InterestCalculationMethod")
                End If
                If Not IsDBNull(dataReader("InstallmentAppliedFrequency")) Then
                    c_loan.InstallmentAppliedFrequency = dataReader("InstallmentAppliedFrequency")
                End If
                If Not IsDBNull(dataReader("InstallmentAmount")) Then
                    c_loan.InstallmentAmount = dataReader("InstallmentAmount")
                End If
                ' The bit column arrives as a Boolean and fills the nullable flag; a NULL flag
                ' stays unset, so it keeps its three-state meaning in the object.
                If Not IsDBNull(dataReader("NPAFlag")) Then
                    c_loan.NPAFlag = dataReader("NPAFlag")
                End If
                If Not IsDBNull(dataReader("NPADefaultDate")) Then
                    c_loan.NPADefaultDate = dataReader("NPADefaultDate")
                End If
                If Not IsDBNull(dataReader("NPAHealthCode")) Then
                    c_loan.NPAHealthCode = dataReader("NPAHealthCode")
                End If
                If Not IsDBNull(dataReader("NPAMarkDate")) Then
                    c_loan.NPAMarkDate = dataReader("NPAMarkDate")
                End If
                If Not IsDBNull(dataReader("PrincipleMoratoriumPeriod")) Then
                    c_loan.PrincipleMoratoriumPeriod = dataReader("PrincipleMoratoriumPeriod")
                End If
                If Not IsDBNull(dataReader("InterestMoratoriumPeriod")) Then
                    c_loan.InterestMoratoriumPeriod = dataReader("InterestMoratoriumPeriod")
                End If
                If Not IsDBNull(dataReader("MoratoriumPeriodUnit")) Then
                    c_loan.MoratoriumPeriodUnit = dataReader("MoratoriumPeriodUnit")
                End If
                If Not IsDBNull(dataReader("MoratoriumPrincipleAmount")) Then
                    c_loan.MoratoriumPrincipleAmount = dataReader("MoratoriumPrincipleAmount")
                End If
                If Not IsDBNull(dataReader("MoratoriumInterestAmount")) Then
                    c_loan.MoratoriumInterestAmount = dataReader("MoratoriumInterestAmount")
                End If
                If Not IsDBNull(dataReader("MoratoriumExpiryDate")) Then
                    c_loan.MoratoriumExpiryDate = dataReader("MoratoriumExpiryDate")
                End If
                If Not IsDBNull(dataReader("OverdueAmount")) Then
                    c_loan.OverdueAmount = dataReader("OverdueAmount")
                End If
                If Not IsDBNull(dataReader("PrincipleInstallmentAmount")) Then
                    c_loan.PrincipleInstallmentAmount = dataReader("PrincipleInstallmentAmount")
                End If
                If Not IsDBNull(dataReader("InterestInstallmentAmount")) Then
                    c_loan.InterestInstallmentAmount = dataReader("InterestInstallmentAmount")
                End If
                If Not IsDBNull(dataReader("LoanMarginAmount")) Then
                    c_loan.LoanMarginAmount = dataReader("LoanMarginAmount")
                End If
                If Not IsDBNull(dataReader("LoanMarginPercent")) Then
                    c_loan.LoanMarginPercent = dataReader("LoanMarginPercent")
                End If
                If Not IsDBNull(dataReader("DoReschedule")) Then
                    c_loan.DoReschedule = dataReader("DoReschedule")
                End If
                If Not IsDBNull(dataReader("IsManualEMIChart")) Then
                    c_loan.IsManualEMIChart = dataReader("IsManualEMIChart")
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    c_loan.CreatedBy = dataReader("CreatedBy")
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    c_loan.CreatedOn = dataReader("CreatedOn")
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    c_loan.LastModifiedBy = dataReader("LastModifiedBy")
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    c_loan.LastModifiedOn = dataReader("LastModifiedOn")
                End If
                If Not IsDBNull(dataReader("PriorityId")) Then
                    c_loan.PriorityId = dataReader("PriorityId")
                End If
                If Not IsDBNull(dataReader("CommunityId")) Then
                    c_loan.CommunityId = dataReader("CommunityId")
                End If
                If Not IsDBNull(dataReader("WeakerSectionId")) Then
                    c_loan.WeakerSectionId = dataReader("WeakerSectionId")
                End If
                If Not IsDBNull(dataReader("IsSubsidy")) Then
                    c_loan.IsSubsidy = dataReader("IsSubsidy")
                End If
                If Not IsDBNull(dataReader("BankDirectorId")) Then
                    c_loan.BankDirectorId = dataReader("BankDirectorId")
                End If
                If Not IsDBNull(dataReader("RelationId")) Then
                    c_loan.RelationId = dataReader("RelationId")
                End If
                If Not IsDBNull(dataReader("IsOnPLR")) Then
                    c_loan.IsOnPLR = dataReader("IsOnPLR")
                End If
                If Not IsDBNull(dataReader("PLR")) Then
                    c_loan.PLR = dataReader("PLR")
                End If
                If Not IsDBNull(dataReader("LoanPurposeId")) Then
                    c_loan.LoanPurposeId = dataReader("LoanPurposeId")
                End If
                If Not IsDBNull(dataReader("InterestRateRuleId")) Then
                    c_loan.InterestRateRuleId = dataReader("InterestRateRuleId")
                End If
                If Not IsDBNull(dataReader("ExtraInterestRate")) Then
                    c_loan.ExtraInterestRate = dataReader("ExtraInterestRate")
                End If
                If Not IsDBNull(dataReader("BoardResolutionNo")) Then
                    c_loan.BoardResolutionNo = dataReader("BoardResolutionNo")
                End If
                If Not IsDBNull(dataReader("BoardResolutionDate")) Then
                    c_loan.BoardResolutionDate = dataReader("BoardResolutionDate")
                End If
                If Not IsDBNull(dataReader("ISINTERESTUNAPPLIED")) Then
                    c_loan.ISINTERESTUNAPPLIED = dataReader("ISINTERESTUNAPPLIED")
                End If
                If Not IsDBNull(dataReader("IsPriority")) Then
                    c_loan.IsPriority = dataReader("IsPriority")
                End If
                If Not IsDBNull(dataReader("IsSecured")) Then
                    c_loan.IsSecured = dataReader("IsSecured")
                End If
                If Not IsDBNull(dataReader("SecurityTypeId")) Then
                    c_loan.SecurityTypeId = dataReader("SecurityTypeId")
                End If
                If Not IsDBNull(dataReader("IndustryId")) Then
                    c_loan.IndustryId = dataReader("IndustryId")
                End If
                If Not IsDBNull(dataReader("CurrentAcId")) Then
                    c_loan.CurrentAcId = dataReader("CurrentAcId")
                End If
                If Not IsDBNull(dataReader("IsExcludeFromNPA")) Then
                    c_loan.IsExcludeFromNPA = dataReader("IsExcludeFromNPA")
                End If
                If Not IsDBNull(dataReader("PrinRepayFreq")) Then
                    c_loan.PrinRepayFreq = dataReader("PrinRepayFreq")
                End If
                If Not IsDBNull(dataReader("IntRepayFreq")) Then
                    c_loan.IntRepayFreq = dataReader("IntRepayFreq")
                End If
                If Not IsDBNull(dataReader("comfreq")) Then
                    c_loan.comfreq = dataReader("comfreq")
                End If
                If Not IsDBNull(dataReader("AppliedAmount")) Then
                    c_loan.AppliedAmount = dataReader("AppliedAmount")
                End If
                If Not IsDBNull(dataReader("LoanAgainstType")) Then
                    c_loan.LoanAgainstType = dataReader("LoanAgainstType")
                End If
                ' The object is added only after all its columns are copied. The list keeps the
                ' row order of the reader, and an empty result yields an empty list rather than
                ' Nothing.
                c_loanList.Add(c_loan)
            End While
            Return c_loanList
        End Function

        ''' <summary>
        ''' Zero rows return Nothing, not an empty list, so callers need a Nothing check. Every
        ''' public property of c_Loan must have a column of the same name in dt, because dr(p.Name)
        ''' is read for each property. Values go to SetValue without conversion, so each column's
        ''' type must be assignable to its property type.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.c_Loan)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim mList As New List(Of Pelravia.Bank.Model.c_Loan)
            ' This first instance is used only to obtain the type. Its property list is fetched
            ' once and reused for every row, and each row then gets a fresh instance.
            Dim m As New Pelravia.Bank.Model.c_Loan
            Dim t As Type = m.[GetType]()
            Dim pList As System.Reflection.PropertyInfo() = t.GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                m = New Pelravia.Bank.Model.c_Loan
                For Each p As System.Reflection.PropertyInfo In pList
                    ' DBNull is turned into Nothing before SetValue, because DBNull cannot be
                    ' stored in a model property. For a nullable property, Nothing leaves it
                    ' without a value.
                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(m, Nothing, Nothing)
                    Else
                        p.SetValue(m, dr(p.Name), Nothing)
                    End If
                Next
                mList.Add(m)
            Next
            m = Nothing
            pList = Nothing
            Return mList
        End Function

        ''' <summary>
        ''' An empty list returns Nothing. The column layout comes from the runtime type of the
        ''' first element only, so every element is expected to be of that same type.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal c_loanList As List(Of Pelravia.Bank.Model.c_Loan)) As DataTable
            If c_loanList.Count = 0 Then
                Return Nothing
            End If
            Dim c_loan As Pelravia.Bank.Model.c_Loan = c_loanList(0)
            Dim t As Type = c_loan.[GetType]
            Dim pList As System.Reflection.PropertyInfo() = t.GetProperties()
            Dim result As New DataTable
            Dim i As Integer = 0
            While i < pList.Length
                Dim p As System.Reflection.PropertyInfo = pList(i)
                ' For a nullable property, the column type is taken from the name between the
                ' brackets of the property type's text. For example, Nullable(Of Integer) prints
                ' as System.Nullable`1[System.Int32]; the substring from "[" is [System.Int32],
                ' and removing the brackets leaves System.Int32. Type.GetType is then called with
                ' throwOnError False and ignoreCase True.
                If p.PropertyType.IsGenericType = True Then
                    result.Columns.Add(New DataColumn(p.Name, System.Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties, such as the String columns, use their own type for
                    ' the column.
                    result.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
                i += 1
            End While
            Dim j As Integer = 0
            Dim dr As DataRow
            ' One row is filled per list element, in list order, with columns matched to
            ' properties by name.
            Do While (j < c_loanList.Count)
                c_loan = c_loanList(j)
                dr = result.NewRow
                For Each p As System.Reflection.PropertyInfo In pList
                    ' A property that is Nothing, meaning an unset nullable or a Nothing string,
                    ' becomes DBNull in the row, since a DataRow cannot hold Nothing. The getter
                    ' is called a second time to store the value.
                    If p.GetValue(c_loan, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(c_loan, Nothing)
                    End If
                Next
                result.Rows.Add(dr)
                j = (j + 1)
            Loop
            dr = Nothing
            pList = Nothing
            Return result
        End Function

    End Class
End Namespace
