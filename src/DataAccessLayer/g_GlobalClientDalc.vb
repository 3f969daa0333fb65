#Region "Namespace"

Imports Pelravia.Bank.Model
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.SqlClient
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps rows of the g_GlobalClient table to g_GlobalClient objects and back, with shared
    ''' methods for insert, update, delete and select, plus reflection-based conversion between
    ''' lists and DataTables. Every public operation funnels through one full overload that picks a
    ''' connection-string name (the configured default when empty), builds parameterized SQL with
    ''' db.BuildParameterName, and runs it either alone or inside a caller-supplied DbTransaction.
    ''' Retrieve runs the select and hands the open reader to BuildList, which fills one object per
    ''' row. Null handling differs by path: Insert writes NULL for absent values, while Update skips
    ''' absent values and treats MinValue sentinels as explicit NULLs. No state is kept between
    ''' calls; each call creates its own Database and command.
    ''' </summary>
    Public Class g_GlobalClientDalc
#Region "Insert Method"
        ''' <summary>
        ''' Simplest insert: no transaction, so the statement runs on its own connection, and an
        ''' empty name selects the connection string from ConfigManager.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal g_globalclient As g_GlobalClient)
            Insert(g_globalclient, Nothing, String.Empty)
        End Sub
        ''' <summary>
        ''' Insert on a named connection string without a transaction; passing Nothing or an empty
        ''' name behaves exactly like the one-argument overload.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal g_globalclient As g_GlobalClient, ByVal connectionStringName As String)
            Insert(g_globalclient, Nothing, connectionStringName)
        End Sub
        ''' <summary>
        ''' Insert inside the caller's transaction; the command runs on that transaction's
        ''' connection, and the Finally block in the full overload leaves that connection open for
        ''' the caller to commit or roll back.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal g_globalclient As g_GlobalClient, ByVal transaction As DbTransaction)
            Insert(g_globalclient, transaction, String.Empty)
        End Sub
        ''' <summary>
        ''' Writes every column of the record in one INSERT, with no column skipped, so fields left
        ''' empty on the object become NULL in the row. The key GlobalClientId is sent like any
        ''' other column, so its value comes from the caller; when it has no value, NULL is sent and
        ''' the table decides whether that is accepted. Nullable fields without a value and string
        ''' fields that are Nothing map to DBNull, and DateTime fields equal to DateTime.MinValue
        ''' also map to DBNull. Integer and Decimal MinValue are written literally here, unlike in
        ''' Update.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal g_globalclient As g_GlobalClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            'Create the Database object, using the default database service. The
            'default database service is determined through configuration.
            Dim db As Database
            ' An empty or Nothing name falls back to the configured default, so callers with no
            ' preference pass String.Empty; a non-empty name must match a connection string that
            ' DatabaseFactory can find in configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            ' The column list and the values list are matched by position, so the nth name in the
            ' bracketed list receives the nth placeholder appended below; reordering one list
            ' without the other stores values in the wrong columns.
            sqlCommand.Append("insert into g_GlobalClient(")

            ' Column names are bracketed so that each one is taken as a plain identifier whatever
            ' it is called.
            sqlCommand.Append("[GlobalClientId], [OrgElementId], [ClientId], [TitleId], [Name1], [Name2], [Name3], [Title], [NationalityCode], [ClientOpDate], [DateOfBirth], [Pan], [MemberNumber], [SeniorCitizenFlag], [EmpFlag], [EmployeeId], [AddressId], [GuardianName], [GuardianAddressId], [GuardianRelationCode], [OccupationCode], [OccupationAddressId], [EnteredBy], [PassedBy], [LgaId], [Gender], [AddressProofDocumentId], [PermanentAddressId], [ClientType], [ParentClientId], [BasicSalary], [Client_No], [MemberTypeId], [PassportNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsIndiClient], [IsPEP], [IsRelatedPEP], [Occupation], [IncomeSlabId], [FatherName], [Nationality], [IsResident], [CitizenshipCardNo], [IsPanCardCopyAttached], [RegDate], [NonIndiClienttypeId], [NonIndiClientType], [IsHavingForExService], [IsHavingGamingService], [IsHavingMoneyLendingService], [Qualification], [ClientCategoryId], [KYCRefNo], [PEPCatId], [Form6061RefNo], [NationalIndentityNo], [ListedOnNSE], [RegistrationNo], [IsTDSExcempted], [TDSExcemptionRemarks], [IsTDSExcepted], [TDSExceptionId], [DrivingLicenceNumber], [IdentityCardNumber], [SuccessFlag]")
            sqlCommand.Append(") values( ")
            ' The first placeholder has no leading comma and every later one starts with a comma,
            ' which keeps the list valid without trimming; BuildParameterName adds the provider's
            ' prefix, for example "@GlobalClientId" on SQL Server.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("GlobalClientId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClientId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TitleId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Name1"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Name2"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Name3"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Title"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NationalityCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClientOpDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DateOfBirth"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Pan"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MemberNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SeniorCitizenFlag"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EmpFlag"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EmployeeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("GuardianName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("GuardianAddressId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("GuardianRelationCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OccupationCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OccupationAddressId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LgaId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Gender"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressProofDocumentId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PermanentAddressId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClientType"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ParentClientId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BasicSalary"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Client_No"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MemberTypeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassportNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsIndiClient"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsPEP"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsRelatedPEP"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Occupation"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IncomeSlabId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FatherName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Nationality"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsResident"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CitizenshipCardNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsPanCardCopyAttached"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RegDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NonIndiClienttypeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NonIndiClientType"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsHavingForExService"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsHavingGamingService"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsHavingMoneyLendingService"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Qualification"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClientCategoryId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("KYCRefNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PEPCatId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Form6061RefNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NationalIndentityNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ListedOnNSE"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RegistrationNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsTDSExcempted"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TDSExcemptionRemarks"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsTDSExcepted"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TDSExceptionId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DrivingLicenceNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IdentityCardNumber"))
            ' SuccessFlag closes both lists; a new column needs three matching edits in this
            ' method: the bracketed name, a placeholder here, and an AddInParameter call below.
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SuccessFlag"))

            sqlCommand.Append(")")

            ' The SQL text is fixed before any values are attached; GetSqlStringCommand makes a
            ' text command and the AddInParameter calls fill in the placeholders by name.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' One Object holds each column's value in turn; every block assigns it on both
            ' branches before AddInParameter, so no value carries over from the previous column.
            Dim value As Object

            ' Nullable(Of T) fields use HasValue as the test for presence; a field without a value
            ' becomes DBNull rather than Nothing, because ADO.NET expects DBNull.Value to mean SQL
            ' NULL.
            If g_globalclient.GlobalClientId.HasValue Then
                value = g_globalclient.GlobalClientId
            Else
                value = DBNull.Value
            End If

            ' The parameter name is built with the same BuildParameterName call as the
            ' placeholder, so the two stay identical; a mismatch would leave the placeholder
            ' without a value and the command would fail.
            db.AddInParameter(dbCommand, db.BuildParameterName("GlobalClientId"), DbType.Int32, value)

            ' In this method an OrgElementId of Integer.MinValue is stored as that number, not as
            ' NULL; only the date fields have a sentinel on insert.
            If g_globalclient.OrgElementId.HasValue Then
                value = g_globalclient.OrgElementId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, value)

            If g_globalclient.ClientId.HasValue Then
                value = g_globalclient.ClientId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, value)

            If g_globalclient.TitleId.HasValue Then
                value = g_globalclient.TitleId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TitleId"), DbType.Int32, value)

            ' String fields are tested against Nothing only, so an empty string is stored as an
            ' empty string and only Nothing becomes NULL.
            If Not g_globalclient.Name1 Is Nothing Then
                value = g_globalclient.Name1
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, value)

            If Not g_globalclient.Name2 Is Nothing Then
                value = g_globalclient.Name2
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, value)

            If Not g_globalclient.Name3 Is Nothing Then
                value = g_globalclient.Name3
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, value)

            If Not g_globalclient.Title Is Nothing Then
                value = g_globalclient.Title
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Title"), DbType.String, value)

            If g_globalclient.NationalityCode.HasValue Then
                value = g_globalclient.NationalityCode
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("NationalityCode"), DbType.Int32, value)

            ' Date fields need two tests: a value of DateTime.MinValue is treated as "not set" and
            ' stored as NULL, so a ClientOpDate of 0001-01-01 never reaches the database while any
            ' later date is written as given.
            If g_globalclient.ClientOpDate.HasValue AndAlso g_globalclient.ClientOpDate.Value <> DateTime.MinValue Then
                value = g_globalclient.ClientOpDate
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ClientOpDate"), DbType.DateTime, value)

            If g_globalclient.DateOfBirth.HasValue AndAlso g_globalclient.DateOfBirth.Value <> DateTime.MinValue Then
                value = g_globalclient.DateOfBirth
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("DateOfBirth"), DbType.DateTime, value)

            If Not g_globalclient.Pan Is Nothing Then
                value = g_globalclient.Pan
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, value)

            If g_globalclient.MemberNumber.HasValue Then
                value = g_globalclient.MemberNumber
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("MemberNumber"), DbType.Int32, value)

            ' Boolean flags have no sentinel; a value of False is written as False and only a
            ' missing value becomes NULL.
            If g_globalclient.SeniorCitizenFlag.HasValue Then
                value = g_globalclient.SeniorCitizenFlag
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("SeniorCitizenFlag"), DbType.Boolean, value)

            If g_globalclient.EmpFlag.HasValue Then
                value = g_globalclient.EmpFlag
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("EmpFlag"), DbType.Boolean, value)

            If g_globalclient.EmployeeId.HasValue Then
                value = g_globalclient.EmployeeId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, value)

            If g_globalclient.AddressId.HasValue Then
                value = g_globalclient.AddressId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, value)

            If Not g_globalclient.GuardianName Is Nothing Then
                value = g_globalclient.GuardianName
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("GuardianName"), DbType.String, value)

            If g_globalclient.GuardianAddressId.HasValue Then
                value = g_globalclient.GuardianAddressId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("GuardianAddressId"), DbType.Int32, value)

            If g_globalclient.GuardianRelationCode.HasValue Then
                value = g_globalclient.GuardianRelationCode
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("GuardianRelationCode"), DbType.Int32, value)

            If g_globalclient.OccupationCode.HasValue Then
                value = g_globalclient.OccupationCode
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, value)

            If g_globalclient.OccupationAddressId.HasValue Then
                value = g_globalclient.OccupationAddressId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, value)

            If g_globalclient.EnteredBy.HasValue Then
                value = g_globalclient.EnteredBy
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, value)

            If g_globalclient.PassedBy.HasValue Then
                value = g_globalclient.PassedBy
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, value)

            If g_globalclient.LgaId.HasValue Then
                value = g_globalclient.LgaId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LgaId"), DbType.Int32, value)

            If g_globalclient.Gender.HasValue Then
                value = g_globalclient.Gender
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, value)

            If g_globalclient.AddressProofDocumentId.HasValue Then
                value = g_globalclient.AddressProofDocumentId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocumentId"), DbType.Int32, value)

            If g_globalclient.PermanentAddressId.HasValue Then
                value = g_globalclient.PermanentAddressId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("PermanentAddressId"), DbType.Int32, value)

            If g_globalclient.ClientType.HasValue Then
                value = g_globalclient.ClientType
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, value)

            If g_globalclient.ParentClientId.HasValue Then
                value = g_globalclient.ParentClientId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, value)

            ' BasicSalary is sent as DbType.Decimal; Decimal.MinValue is written as is on insert,
            ' while Update turns that same value into NULL.
            If g_globalclient.BasicSalary.HasValue Then
                value = g_globalclient.BasicSalary
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("BasicSalary"), DbType.Decimal, value)

            ' Client_No is a string column, so the same Nothing-to-NULL rule as the name fields
            ' applies.
            If Not g_globalclient.Client_No Is Nothing Then
                value = g_globalclient.Client_No
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Client_No"), DbType.String, value)

            If g_globalclient.MemberTypeId.HasValue Then
                value = g_globalclient.MemberTypeId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("MemberTypeId"), DbType.Int32, value)

            If Not g_globalclient.PassportNo Is Nothing Then
                value = g_globalclient.PassportNo
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("PassportNo"), DbType.String, value)

            If g_globalclient.CreatedBy.HasValue Then
                value = g_globalclient.CreatedBy
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

            If g_globalclient.CreatedOn.HasValue AndAlso g_globalclient.CreatedOn.Value <> DateTime.MinValue Then
                value = g_globalclient.CreatedOn
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

            If g_globalclient.LastModifiedBy.HasValue Then
                value = g_globalclient.LastModifiedBy
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

            If g_globalclient.LastModifiedOn.HasValue AndAlso g_globalclient.LastModifiedOn.Value <> DateTime.MinValue Then
                value = g_globalclient.LastModifiedOn
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

            If g_globalclient.IsIndiClient.HasValue Then
                value = g_globalclient.IsIndiClient
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsIndiClient"), DbType.Boolean, value)

            ' IsPEP and IsRelatedPEP are sent as Int32 rather than Boolean, so any integer the
            ' object holds is stored unchanged.
            If g_globalclient.IsPEP.HasValue Then
                value = g_globalclient.IsPEP
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsPEP"), DbType.Int32, value)

            If g_globalclient.IsRelatedPEP.HasValue Then
                value = g_globalclient.IsRelatedPEP
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsRelatedPEP"), DbType.Int32, value)

            If Not g_globalclient.Occupation Is Nothing Then
                value = g_globalclient.Occupation
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Occupation"), DbType.String, value)

            If g_globalclient.IncomeSlabId.HasValue Then
                value = g_globalclient.IncomeSlabId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IncomeSlabId"), DbType.Int32, value)

            If Not g_globalclient.FatherName Is Nothing Then
                value = g_globalclient.FatherName
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("FatherName"), DbType.String, value)

            If Not g_globalclient.Nationality Is Nothing Then
                value = g_globalclient.Nationality
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Nationality"), DbType.String, value)

            If g_globalclient.IsResident.HasValue Then
                value = g_globalclient.IsResident
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsResident"), DbType.Boolean, value)

            If Not g_globalclient.CitizenshipCardNo Is Nothing Then
                value = g_globalclient.CitizenshipCardNo
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CitizenshipCardNo"), DbType.String, value)

            If g_globalclient.IsPanCardCopyAttached.HasValue Then
                value = g_globalclient.IsPanCardCopyAttached
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsPanCardCopyAttached"), DbType.Boolean, value)

            If g_globalclient.RegDate.HasValue AndAlso g_globalclient.RegDate.Value <> DateTime.MinValue Then
                value = g_globalclient.RegDate
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("RegDate"), DbType.DateTime, value)

            If g_globalclient.NonIndiClienttypeId.HasValue Then
                value = g_globalclient.NonIndiClienttypeId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("NonIndiClienttypeId"), DbType.Int32, value)

            If Not g_globalclient.NonIndiClientType Is Nothing Then
                value = g_globalclient.NonIndiClientType
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("NonIndiClientType"), DbType.String, value)

            If g_globalclient.IsHavingForExService.HasValue Then
                value = g_globalclient.IsHavingForExService
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsHavingForExService"), DbType.Boolean, value)

            If g_globalclient.IsHavingGamingService.HasValue Then
                value = g_globalclient.IsHavingGamingService
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsHavingGamingService"), DbType.Boolean, value)

            If g_globalclient.IsHavingMoneyLendingService.HasValue Then
                value = g_globalclient.IsHavingMoneyLendingService
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsHavingMoneyLendingService"), DbType.Boolean, value)

            If Not g_globalclient.Qualification Is Nothing Then
                value = g_globalclient.Qualification
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Qualification"), DbType.String, value)

            ' ClientCategoryId is handled as a string, with a Nothing check and DbType.String,
            ' even though the name ends in Id.
            If Not g_globalclient.ClientCategoryId Is Nothing Then
                value = g_globalclient.ClientCategoryId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ClientCategoryId"), DbType.String, value)

            If Not g_globalclient.KYCRefNo Is Nothing Then
                value = g_globalclient.KYCRefNo
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("KYCRefNo"), DbType.String, value)

            If g_globalclient.PEPCatId.HasValue Then
                value = g_globalclient.PEPCatId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("PEPCatId"), DbType.Int32, value)

            If Not g_globalclient.Form6061RefNo Is Nothing Then
                value = g_globalclient.Form6061RefNo
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Form6061RefNo"), DbType.String, value)

            If Not g_globalclient.NationalIndentityNo Is Nothing Then
                value = g_globalclient.NationalIndentityNo
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("NationalIndentityNo"), DbType.String, value)

            If g_globalclient.ListedOnNSE.HasValue Then
                value = g_globalclient.ListedOnNSE
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ListedOnNSE"), DbType.Boolean, value)

            If Not g_globalclient.RegistrationNo Is Nothing Then
                value = g_globalclient.RegistrationNo
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationNo"), DbType.String, value)

            If g_globalclient.IsTDSExcempted.HasValue Then
                value = g_globalclient.IsTDSExcempted
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsTDSExcempted"), DbType.Boolean, value)

            If Not g_globalclient.TDSExcemptionRemarks Is Nothing Then
                value = g_globalclient.TDSExcemptionRemarks
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TDSExcemptionRemarks"), DbType.String, value)

            If g_globalclient.IsTDSExcepted.HasValue Then
                value = g_globalclient.IsTDSExcepted
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsTDSExcepted"), DbType.Boolean, value)

            If g_globalclient.TDSExceptionId.HasValue Then
                value = g_globalclient.TDSExceptionId
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TDSExceptionId"), DbType.Int32, value)

            If Not g_globalclient.DrivingLicenceNumber Is Nothing Then
                value = g_globalclient.DrivingLicenceNumber
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("DrivingLicenceNumber"), DbType.String, value)

            If Not g_globalclient.IdentityCardNumber Is Nothing Then
                value = g_globalclient.IdentityCardNumber
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IdentityCardNumber"), DbType.String, value)

            ' SuccessFlag is the last parameter and is sent as Int32; after this the command holds
            ' one parameter for every placeholder in the values list.
            If g_globalclient.SuccessFlag.HasValue Then
                value = g_globalclient.SuccessFlag
            Else
                value = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("SuccessFlag"), DbType.Int32, value)

            ' ExecuteScalar runs the INSERT and its return value is discarded; the method reports
            ' success only by not throwing.
            Try
                If transaction Is Nothing Then
                    ' Without a transaction, the Database object supplies the connection for this
                    ' single statement.
                    db.ExecuteScalar(dbCommand)
                Else
                    ' With a transaction, the statement joins it and the row is kept only if the
                    ' caller later commits.
                    db.ExecuteScalar(dbCommand, transaction)
                End If
            Catch ex As Exception
                ' The caught exception is thrown again, so the caller sees the same exception
                ' object after the Finally block has run.
                Throw ex
            Finally
                ' The connection is closed here only when this method owns it; a transaction's
                ' connection belongs to the caller and must stay open until the transaction ends.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Method"
        ''' <summary>
        ''' Key-based update with the default connection and no transaction: the WHERE clause
        ''' becomes GlobalClientId = parameter, and the return value is the number of rows changed.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_globalclient As g_GlobalClient) As Integer
            Return Update(g_globalclient, Nothing, Nothing, String.Empty)
        End Function
        ''' <summary>
        ''' Key-based update that joins the caller's transaction; the connection named in
        ''' configuration is used to build the Database object.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_globalclient As g_GlobalClient, ByVal transaction As DbTransaction) As Integer
            Return Update(g_globalclient, Nothing, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Key-based update inside a transaction with an explicit connection-string name.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_globalclient As g_GlobalClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(g_globalclient, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' Criteria-based update: criteria replaces the key match, so every row it matches gets the
        ''' same SET values and GlobalClientId on the object is ignored.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_globalclient As g_GlobalClient, ByVal criteria As String) As Integer
            Return Update(g_globalclient, criteria, Nothing, String.Empty)
        End Function
        ''' <summary>
        ''' Criteria-based update on a named connection without a transaction.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_globalclient As g_GlobalClient, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(g_globalclient, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_globalclient As g_GlobalClient, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(g_globalclient, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Partial update in two passes: the first builds a SET list holding only the fields that
        ''' are present on the object, and the second adds one parameter for each of those same
        ''' fields. A field counts as present when a Nullable has a value or a string is not
        ''' Nothing; absent fields leave their columns untouched. Integer.MinValue, Decimal.MinValue
        ''' and DateTime.MinValue act as "set to NULL" markers, while string and Boolean fields have
        ''' no way to be cleared. GlobalClientId is never in the SET list; it is only used to find
        ''' the row.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_globalclient As g_GlobalClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Create the Database object, using the default database service. The
            'default database service is determined through configuration.
            Dim db As Database
            ' The Database object is chosen the same way as in Insert, so a criteria update and a
            ' key update on the same name hit the same database.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()
            ' At this point the builder holds only SET items, so "not empty" means an earlier
            ' column was added and a comma separator is needed. For example, with only
            ' OrgElementId and Name1 set the list becomes "OrgElementId = @OrgElementId, Name1 =
            ' @Name1".
            If g_globalclient.OrgElementId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                ' Each SET item uses the same BuildParameterName call as its parameter in the
                ' second pass; both passes must use the same presence test, or a placeholder is
                ' left without a value.
                sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))

            End If

            If g_globalclient.ClientId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))

            End If

            If g_globalclient.TitleId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("TitleId = {0}", db.BuildParameterName("TitleId"))

            End If

            ' A Nothing string is left out of the SET list, so Update cannot turn a string column
            ' back into NULL; setting it to an empty string stores an empty string.
            If Not g_globalclient.Name1 Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Name1 = {0}", db.BuildParameterName("Name1"))

            End If

            If Not g_globalclient.Name2 Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Name2 = {0}", db.BuildParameterName("Name2"))

            End If

            If Not g_globalclient.Name3 Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Name3 = {0}", db.BuildParameterName("Name3"))

            End If

            If Not g_globalclient.Title Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Title = {0}", db.BuildParameterName("Title"))

            End If

            If g_globalclient.NationalityCode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("NationalityCode = {0}", db.BuildParameterName("NationalityCode"))

            End If

            ' Date columns enter the SET list whenever they have a value, including
            ' DateTime.MinValue; the second pass then sends NULL for that value, which is how a
            ' date is cleared.
            If g_globalclient.ClientOpDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ClientOpDate = {0}", db.BuildParameterName("ClientOpDate"))

            End If

            If g_globalclient.DateOfBirth.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("DateOfBirth = {0}", db.BuildParameterName("DateOfBirth"))

            End If

            If Not g_globalclient.Pan Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Pan = {0}", db.BuildParameterName("Pan"))

            End If

            If g_globalclient.MemberNumber.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MemberNumber = {0}", db.BuildParameterName("MemberNumber"))

            End If

            ' Boolean flags are included whenever they have a value; because False is a real value
            ' here, there is no way to set a flag column to NULL through this method.
            If g_globalclient.SeniorCitizenFlag.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("SeniorCitizenFlag = {0}", db.BuildParameterName("SeniorCitizenFlag"))

            End If

            If g_globalclient.EmpFlag.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("EmpFlag = {0}", db.BuildParameterName("EmpFlag"))

            End If

            If g_globalclient.EmployeeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))

            End If

            If g_globalclient.AddressId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))

            End If

            If Not g_globalclient.GuardianName Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("GuardianName = {0}", db.BuildParameterName("GuardianName"))

            End If

            If g_globalclient.GuardianAddressId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("GuardianAddressId = {0}", db.BuildParameterName("GuardianAddressId"))

            End If

            If g_globalclient.GuardianRelationCode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("GuardianRelationCode = {0}", db.BuildParameterName("GuardianRelationCode"))

            End If

            If g_globalclient.OccupationCode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("OccupationCode = {0}", db.BuildParameterName("OccupationCode"))

            End If

            If g_globalclient.OccupationAddressId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("OccupationAddressId = {0}", db.BuildParameterName("OccupationAddressId"))

            End If

            If g_globalclient.EnteredBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))

            End If

            If g_globalclient.PassedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))

            End If

            If g_globalclient.LgaId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LgaId = {0}", db.BuildParameterName("LgaId"))

            End If

            If g_globalclient.Gender.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Gender = {0}", db.BuildParameterName("Gender"))

            End If

            If g_globalclient.AddressProofDocumentId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("AddressProofDocumentId = {0}", db.BuildParameterName("AddressProofDocumentId"))

            End If

            If g_globalclient.PermanentAddressId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("PermanentAddressId = {0}", db.BuildParameterName("PermanentAddressId"))

            End If

            If g_globalclient.ClientType.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ClientType = {0}", db.BuildParameterName("ClientType"))

            End If

            If g_globalclient.ParentClientId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ParentClientId = {0}", db.BuildParameterName("ParentClientId"))

            End If

            If g_globalclient.BasicSalary.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("BasicSalary = {0}", db.BuildParameterName("BasicSalary"))

            End If

            If Not g_globalclient.Client_No Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Client_No = {0}", db.BuildParameterName("Client_No"))

            End If

            If g_globalclient.MemberTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MemberTypeId = {0}", db.BuildParameterName("MemberTypeId"))

            End If

            If Not g_globalclient.PassportNo Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("PassportNo = {0}", db.BuildParameterName("PassportNo"))

            End If

            If g_globalclient.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

            End If

            ' CreatedOn is updated like any other column when it has a value, so callers who want
            ' to keep the original creation time must leave it without a value.
            If g_globalclient.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

            End If

            If g_globalclient.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

            End If

            If g_globalclient.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

            End If

            If g_globalclient.IsIndiClient.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsIndiClient = {0}", db.BuildParameterName("IsIndiClient"))

            End If

            If g_globalclient.IsPEP.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsPEP = {0}", db.BuildParameterName("IsPEP"))

            End If

            If g_globalclient.IsRelatedPEP.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsRelatedPEP = {0}", db.BuildParameterName("IsRelatedPEP"))

            End If

            If Not g_globalclient.Occupation Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Occupation = {0}", db.BuildParameterName("Occupation"))

            End If

            If g_globalclient.IncomeSlabId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IncomeSlabId = {0}", db.BuildParameterName("IncomeSlabId"))

            End If

            If Not g_globalclient.FatherName Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("FatherName = {0}", db.BuildParameterName("FatherName"))

            End If

            If Not g_globalclient.Nationality Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Nationality = {0}", db.BuildParameterName("Nationality"))

            End If

            If g_globalclient.IsResident.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsResident = {0}", db.BuildParameterName("IsResident"))

            End If

            If Not g_globalclient.CitizenshipCardNo Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CitizenshipCardNo = {0}", db.BuildParameterName("CitizenshipCardNo"))

            End If

            If g_globalclient.IsPanCardCopyAttached.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsPanCardCopyAttached = {0}", db.BuildParameterName("IsPanCardCopyAttached"))

            End If

            If g_globalclient.RegDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("RegDate = {0}", db.BuildParameterName("RegDate"))

            End If

            If g_globalclient.NonIndiClienttypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("NonIndiClienttypeId = {0}", db.BuildParameterName("NonIndiClienttypeId"))

            End If

            If Not g_globalclient.NonIndiClientType Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("NonIndiClientType = {0}", db.BuildParameterName("NonIndiClientType"))

            End If

            If g_globalclient.IsHavingForExService.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsHavingForExService = {0}", db.BuildParameterName("IsHavingForExService"))

            End If

            If g_globalclient.IsHavingGamingService.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsHavingGamingService = {0}", db.BuildParameterName("IsHavingGamingService"))

            End If

            If g_globalclient.IsHavingMoneyLendingService.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsHavingMoneyLendingService = {0}", db.BuildParameterName("IsHavingMoneyLendingService"))

            End If

            If Not g_globalclient.Qualification Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Qualification = {0}", db.BuildParameterName("Qualification"))

            End If

            If Not g_globalclient.ClientCategoryId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ClientCategoryId = {0}", db.BuildParameterName("ClientCategoryId"))

            End If

            If Not g_globalclient.KYCRefNo Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("KYCRefNo = {0}", db.BuildParameterName("KYCRefNo"))

            End If

            If g_globalclient.PEPCatId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("PEPCatId = {0}", db.BuildParameterName("PEPCatId"))

            End If

            If Not g_globalclient.Form6061RefNo Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Form6061RefNo = {0}", db.BuildParameterName("Form6061RefNo"))

            End If

            If Not g_globalclient.NationalIndentityNo Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("NationalIndentityNo = {0}", db.BuildParameterName("NationalIndentityNo"))

            End If

            If g_globalclient.ListedOnNSE.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ListedOnNSE = {0}", db.BuildParameterName("ListedOnNSE"))

            End If

            If Not g_globalclient.RegistrationNo Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("RegistrationNo = {0}", db.BuildParameterName("RegistrationNo"))

            End If

            If g_globalclient.IsTDSExcempted.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsTDSExcempted = {0}", db.BuildParameterName("IsTDSExcempted"))

            End If

            If Not g_globalclient.TDSExcemptionRemarks Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("TDSExcemptionRemarks = {0}", db.BuildParameterName("TDSExcemptionRemarks"))

            End If

            If g_globalclient.IsTDSExcepted.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsTDSExcepted = {0}", db.BuildParameterName("IsTDSExcepted"))

            End If

            If g_globalclient.TDSExceptionId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("TDSExceptionId = {0}", db.BuildParameterName("TDSExceptionId"))

            End If

            If Not g_globalclient.DrivingLicenceNumber Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("DrivingLicenceNumber = {0}", db.BuildParameterName("DrivingLicenceNumber"))

            End If

            If Not g_globalclient.IdentityCardNumber Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IdentityCardNumber = {0}", db.BuildParameterName("IdentityCardNumber"))

            End If

            If g_globalclient.SuccessFlag.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("SuccessFlag = {0}", db.BuildParameterName("SuccessFlag"))

            End If

            ' When no field is present the method returns 0 before touching the database, so an
            ' empty object is never turned into an UPDATE with an empty SET clause.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria the row is matched on the key parameter; with criteria the text is
            ' appended as given, so it must be a complete SQL condition whose names and literals
            ' suit this table.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  GlobalClientId = {0}", db.BuildParameterName("GlobalClientId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted at position 0 only after the SET list and
            ' WHERE are built, which lets the earlier comma checks and the emptiness test see just
            ' the SET items.
            sqlCommand.Insert(0, "update g_GlobalClient set ")

            ' The command text is final here; the parameter blocks below must add exactly the
            ' placeholders that the text now contains.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' This pass repeats the first pass's HasValue test for each field, so the parameters
            ' line up with the SET items appended earlier.
            If g_globalclient.OrgElementId.HasValue Then
                ' Integer.MinValue (-2147483648) is read as "clear this column": the column stays
                ' in the SET list but receives DBNull, so an OrgElementId of that value sets the
                ' stored OrgElementId to NULL.
                If g_globalclient.OrgElementId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_globalclient.OrgElementId)
                End If
            End If

            If g_globalclient.ClientId.HasValue Then
                If g_globalclient.ClientId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, g_globalclient.ClientId)
                End If
            End If

            If g_globalclient.TitleId.HasValue Then
                If g_globalclient.TitleId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TitleId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TitleId"), DbType.Int32, g_globalclient.TitleId)
                End If
            End If

            ' Strings are passed through unchanged; no empty-string or sentinel test is made, so
            ' "" is stored as "".
            If g_globalclient.Name1 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, g_globalclient.Name1)
            End If

            If g_globalclient.Name2 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, g_globalclient.Name2)
            End If

            If g_globalclient.Name3 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, g_globalclient.Name3)
            End If

            If g_globalclient.Title IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Title"), DbType.String, g_globalclient.Title)
            End If

            If g_globalclient.NationalityCode.HasValue Then
                If g_globalclient.NationalityCode = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NationalityCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NationalityCode"), DbType.Int32, g_globalclient.NationalityCode)
                End If
            End If

            If g_globalclient.ClientOpDate.HasValue Then
                ' A ClientOpDate of DateTime.MinValue sends NULL, and any other date is sent as
                ' given.
                If g_globalclient.ClientOpDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientOpDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientOpDate"), DbType.DateTime, g_globalclient.ClientOpDate)
                End If
            End If

            If g_globalclient.DateOfBirth.HasValue Then
                If g_globalclient.DateOfBirth = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DateOfBirth"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DateOfBirth"), DbType.DateTime, g_globalclient.DateOfBirth)
                End If
            End If

            If g_globalclient.Pan IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, g_globalclient.Pan)
            End If

            If g_globalclient.MemberNumber.HasValue Then
                If g_globalclient.MemberNumber = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberNumber"), DbType.Int32, g_globalclient.MemberNumber)
                End If
            End If

            ' SeniorCitizenFlag is sent directly because a Boolean has no sentinel; True and False
            ' are both written.
            If g_globalclient.SeniorCitizenFlag.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SeniorCitizenFlag"), DbType.Boolean, g_globalclient.SeniorCitizenFlag)
            End If

            If g_globalclient.EmpFlag.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmpFlag"), DbType.Boolean, g_globalclient.EmpFlag)
            End If

            If g_globalclient.EmployeeId.HasValue Then
                If g_globalclient.EmployeeId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, g_globalclient.EmployeeId)
                End If
            End If

            If g_globalclient.AddressId.HasValue Then
                If g_globalclient.AddressId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, g_globalclient.AddressId)
                End If
            End If

            If g_globalclient.GuardianName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GuardianName"), DbType.String, g_globalclient.GuardianName)
            End If

            If g_globalclient.GuardianAddressId.HasValue Then
                If g_globalclient.GuardianAddressId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("GuardianAddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("GuardianAddressId"), DbType.Int32, g_globalclient.GuardianAddressId)
                End If
            End If

            If g_globalclient.GuardianRelationCode.HasValue Then
                If g_globalclient.GuardianRelationCode = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("GuardianRelationCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("GuardianRelationCode"), DbType.Int32, g_globalclient.GuardianRelationCode)
                End If
            End If

            If g_globalclient.OccupationCode.HasValue Then
                If g_globalclient.OccupationCode = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, g_globalclient.OccupationCode)
                End If
            End If

            If g_globalclient.OccupationAddressId.HasValue Then
                If g_globalclient.OccupationAddressId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, g_globalclient.OccupationAddressId)
                End If
            End If

            If g_globalclient.EnteredBy.HasValue Then
                If g_globalclient.EnteredBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, g_globalclient.EnteredBy)
                End If
            End If

            If g_globalclient.PassedBy.HasValue Then
                If g_globalclient.PassedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, g_globalclient.PassedBy)
                End If
            End If

            If g_globalclient.LgaId.HasValue Then
                If g_globalclient.LgaId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LgaId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LgaId"), DbType.Int32, g_globalclient.LgaId)
                End If
            End If

            If g_globalclient.Gender.HasValue Then
                If g_globalclient.Gender = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, g_globalclient.Gender)
                End If
            End If

            If g_globalclient.AddressProofDocumentId.HasValue Then
                If g_globalclient.AddressProofDocumentId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocumentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocumentId"), DbType.Int32, g_globalclient.AddressProofDocumentId)
                End If
            End If

            If g_globalclient.PermanentAddressId.HasValue Then
                If g_globalclient.PermanentAddressId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PermanentAddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PermanentAddressId"), DbType.Int32, g_globalclient.PermanentAddressId)
                End If
            End If

            If g_globalclient.ClientType.HasValue Then
                If g_globalclient.ClientType = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, g_globalclient.ClientType)
                End If
            End If

            If g_globalclient.ParentClientId.HasValue Then
                If g_globalclient.ParentClientId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, g_globalclient.ParentClientId)
                End If
            End If

            If g_globalclient.BasicSalary.HasValue Then
                ' BasicSalary uses Decimal.MinValue as its clear marker, unlike Insert, which
                ' would store that value literally.
                If g_globalclient.BasicSalary = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BasicSalary"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BasicSalary"), DbType.Decimal, g_globalclient.BasicSalary)
                End If
            End If

            If g_globalclient.Client_No IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Client_No"), DbType.String, g_globalclient.Client_No)
            End If

            If g_globalclient.MemberTypeId.HasValue Then
                If g_globalclient.MemberTypeId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberTypeId"), DbType.Int32, g_globalclient.MemberTypeId)
                End If
            End If

            If g_globalclient.PassportNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassportNo"), DbType.String, g_globalclient.PassportNo)
            End If

            If g_globalclient.CreatedBy.HasValue Then
                If g_globalclient.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_globalclient.CreatedBy)
                End If
            End If

            If g_globalclient.CreatedOn.HasValue Then
                If g_globalclient.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_globalclient.CreatedOn)
                End If
            End If

            If g_globalclient.LastModifiedBy.HasValue Then
                If g_globalclient.LastModifiedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_globalclient.LastModifiedBy)
                End If
            End If

            If g_globalclient.LastModifiedOn.HasValue Then
                If g_globalclient.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_globalclient.LastModifiedOn)
                End If
            End If

            If g_globalclient.IsIndiClient.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsIndiClient"), DbType.Boolean, g_globalclient.IsIndiClient)
            End If

            ' IsPEP uses the integer sentinel because it is sent as Int32, so Integer.MinValue
            ' clears it and every other integer is stored.
            If g_globalclient.IsPEP.HasValue Then
                If g_globalclient.IsPEP = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsPEP"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsPEP"), DbType.Int32, g_globalclient.IsPEP)
                End If
            End If

            If g_globalclient.IsRelatedPEP.HasValue Then
                If g_globalclient.IsRelatedPEP = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsRelatedPEP"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsRelatedPEP"), DbType.Int32, g_globalclient.IsRelatedPEP)
                End If
            End If

            If g_globalclient.Occupation IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Occupation"), DbType.String, g_globalclient.Occupation)
            End If

            If g_globalclient.IncomeSlabId.HasValue Then
                If g_globalclient.IncomeSlabId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IncomeSlabId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IncomeSlabId"), DbType.Int32, g_globalclient.IncomeSlabId)
                End If
            End If

            If g_globalclient.FatherName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FatherName"), DbType.String, g_globalclient.FatherName)
            End If

            If g_globalclient.Nationality IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Nationality"), DbType.String, g_globalclient.Nationality)
            End If

            If g_globalclient.IsResident.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsResident"), DbType.Boolean, g_globalclient.IsResident)
            End If

            If g_globalclient.CitizenshipCardNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CitizenshipCardNo"), DbType.String, g_globalclient.CitizenshipCardNo)
            End If

            If g_globalclient.IsPanCardCopyAttached.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsPanCardCopyAttached"), DbType.Boolean, g_globalclient.IsPanCardCopyAttached)
            End If

            If g_globalclient.RegDate.HasValue Then
                If g_globalclient.RegDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegDate"), DbType.DateTime, g_globalclient.RegDate)
                End If
            End If

            If g_globalclient.NonIndiClienttypeId.HasValue Then
                If g_globalclient.NonIndiClienttypeId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NonIndiClienttypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NonIndiClienttypeId"), DbType.Int32, g_globalclient.NonIndiClienttypeId)
                End If
            End If

            If g_globalclient.NonIndiClientType IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NonIndiClientType"), DbType.String, g_globalclient.NonIndiClientType)
            End If

            If g_globalclient.IsHavingForExService.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsHavingForExService"), DbType.Boolean, g_globalclient.IsHavingForExService)
            End If

            If g_globalclient.IsHavingGamingService.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsHavingGamingService"), DbType.Boolean, g_globalclient.IsHavingGamingService)
            End If

            If g_globalclient.IsHavingMoneyLendingService.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsHavingMoneyLendingService"), DbType.Boolean, g_globalclient.IsHavingMoneyLendingService)
            End If

            If g_globalclient.Qualification IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Qualification"), DbType.String, g_globalclient.Qualification)
            End If

            If g_globalclient.ClientCategoryId IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientCategoryId"), DbType.String, g_globalclient.ClientCategoryId)
            End If

            If g_globalclient.KYCRefNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("KYCRefNo"), DbType.String, g_globalclient.KYCRefNo)
            End If

            If g_globalclient.PEPCatId.HasValue Then
                If g_globalclient.PEPCatId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PEPCatId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PEPCatId"), DbType.Int32, g_globalclient.PEPCatId)
                End If
            End If

            If g_globalclient.Form6061RefNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Form6061RefNo"), DbType.String, g_globalclient.Form6061RefNo)
            End If

            If g_globalclient.NationalIndentityNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NationalIndentityNo"), DbType.String, g_globalclient.NationalIndentityNo)
            End If

            If g_globalclient.ListedOnNSE.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ListedOnNSE"), DbType.Boolean, g_globalclient.ListedOnNSE)
            End If

            If g_globalclient.RegistrationNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationNo"), DbType.String, g_globalclient.RegistrationNo)
            End If

            If g_globalclient.IsTDSExcempted.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsTDSExcempted"), DbType.Boolean, g_globalclient.IsTDSExcempted)
            End If

            If g_globalclient.TDSExcemptionRemarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TDSExcemptionRemarks"), DbType.String, g_globalclient.TDSExcemptionRemarks)
            End If

            If g_globalclient.IsTDSExcepted.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsTDSExcepted"), DbType.Boolean, g_globalclient.IsTDSExcepted)
            End If

            If g_globalclient.TDSExceptionId.HasValue Then
                If g_globalclient.TDSExceptionId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TDSExceptionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TDSExceptionId"), DbType.Int32, g_globalclient.TDSExceptionId)
                End If
            End If

            If g_globalclient.DrivingLicenceNumber IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DrivingLicenceNumber"), DbType.String, g_globalclient.DrivingLicenceNumber)
            End If

            If g_globalclient.IdentityCardNumber IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IdentityCardNumber"), DbType.String, g_globalclient.IdentityCardNumber)
            End If

            If g_globalclient.SuccessFlag.HasValue Then
                If g_globalclient.SuccessFlag = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SuccessFlag"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SuccessFlag"), DbType.Int32, g_globalclient.SuccessFlag)
                End If
            End If

            ' The key parameter is added only when the WHERE clause uses it; with criteria,
            ' GlobalClientId is not sent. For a key update the caller must have set GlobalClientId
            ' on the object, since no HasValue check is made.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GlobalClientId"), DbType.Int32, g_globalclient.GlobalClientId)
            End If
            ' ExecuteNonQuery returns the number of rows the UPDATE changed, so 0 after the SET
            ' list was built means no row matched the key or criteria.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                ' The exception is passed on to the caller after the Finally block runs, with no
                ' wrapping.
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when no transaction was given,
                ' because a transaction's connection belongs to the caller.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the row whose GlobalClientId matches the object's key, on the default connection
        ''' and with no transaction, returning the number of rows removed.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_globalclient As g_GlobalClient) As Integer
            Return Delete(g_globalclient, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_globalclient As g_GlobalClient, ByVal transaction As DbTransaction) As Integer
            Return Delete(g_globalclient, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based delete inside a transaction with an explicit connection-string name.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_globalclient As g_GlobalClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(g_globalclient, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based delete with no object; every row matching the condition is removed, and
        ''' an empty criteria falls back to the key path, which then needs an object.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Criteria-based delete on a named connection without a transaction.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based delete inside the caller's transaction.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds either "delete from g_GlobalClient where GlobalClientId = parameter" or the same
        ''' statement with the caller's condition, then executes it and returns the number of rows
        ''' removed. When criteria is empty, g_globalclient must not be Nothing, since its
        ''' GlobalClientId supplies the key value.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_globalclient As g_GlobalClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Create the Database object, using the default database service. The
            'default database service is determined through configuration.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()
            ' The table name is fixed text and only the WHERE part varies.
            sqlCommand.AppendFormat("delete from g_GlobalClient")

            ' An empty or Nothing criteria selects the key match; any other text is used as the
            ' condition as given.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where GlobalClientId =  {0}", db.BuildParameterName("GlobalClientId"))
            Else
                ' The criteria string is inserted as SQL text, not as a parameter, so values
                ' inside it must already be written as valid SQL literals.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If


            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' The key parameter is added under the same condition that put its placeholder in the
            ' text, so the placeholder and the value always appear together.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GlobalClientId"), DbType.Int32, g_globalclient.GlobalClientId)
            End If

            ' ExecuteNonQuery reports the rows deleted: for a key delete this is 0 or 1 on a
            ' unique key, for a criteria delete it can be any count.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' When a transaction is given, its connection is left open; otherwise the
                ' command's connection is closed if it is still open.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Runs "select * from g_GlobalClient" with an optional WHERE condition and turns the
        ''' result into a list through BuildList. An empty or Nothing criteria returns every row of
        ''' the table. The reader is closed in Finally whether BuildList succeeds or throws.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_GlobalClient)

            ' select * is needed because BuildList reads columns by name and expects every mapped
            ' column to be present in the result.
            Dim sqlQuery As String = "select * from g_GlobalClient"

            If Not String.IsNullOrEmpty(criteria) Then
                ' The condition is joined to the query as raw SQL text, so it must be a complete,
                ' valid condition on this table.
                sqlQuery = sqlQuery + " where " + criteria
            End If

            'Create the Database object, using the default database service. The
            'default database service is determined through configuration.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The reader starts as Nothing so the Finally block can tell whether ExecuteReader got
            ' as far as returning one.
            Dim dataReader As IDataReader = Nothing

            Try
                ' ExecuteReader with CommandType.Text runs the assembled query on a connection the
                ' Database object opens for it.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' The list is built while the reader is still open; the Finally block closes the
                ' reader only after BuildList has read every row.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' Closing is skipped when ExecuteReader threw before returning a reader, or when
                ' the reader is already closed.
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then

                    dataReader.Close()

                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns every row on the default connection, since both criteria and connection name are
        ''' empty.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of g_GlobalClient)

            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Returns the rows matching the condition, using the default connection.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of g_GlobalClient)

            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Looks up one record by key by formatting the condition as text: a key of 42 becomes
        ''' "GlobalClientId = 42". Because the key is an Integer, the text is always a plain number.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal globalclientid As Integer, ByVal connectionStringName As String) As g_GlobalClient
            Dim g_globalclientList As List(Of g_GlobalClient) = Retrieve(String.Format("GlobalClientId = {0}", globalclientid), connectionStringName)
            ' No matching row gives Nothing rather than an exception, so callers must test for
            ' Nothing.
            If g_globalclientList.Count = 0 Then
                Return Nothing
            End If
            ' When more than one row matches, only the first in reader order is returned.
            Return g_globalclientList(0)
        End Function
        ''' <summary>
        ''' Key lookup on the default connection.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal globalclientid As Integer) As g_GlobalClient
            Return RetrieveByKey(globalclientid, String.Empty)

        End Function

#End Region

#Region "Build List Method"

        ''' <summary>
        ''' Reads the reader to its end, creating one g_GlobalClient per row and copying each
        ''' non-NULL column into the property of the same name. NULL columns are skipped, so those
        ''' properties keep whatever the constructor gave them. The reader must contain every column
        ''' named here, or reading the first row fails.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_GlobalClient)
            Dim g_globalclientList As New List(Of g_GlobalClient)

            Dim g_globalclient As g_GlobalClient
            ' Read advances one row at a time and returns False after the last row, so an empty
            ' result ends the loop at once and yields an empty list.
            While dataReader.Read()
                ' A fresh object for each row keeps values from one row from leaking into the
                ' next.
                g_globalclient = New g_GlobalClient()

                ' IsDBNull is tested first because assigning DBNull to a typed property would
                ' fail; skipping the assignment leaves the property at its default.
                If Not IsDBNull(dataReader("GlobalClientId")) Then _
                    g_globalclient.GlobalClientId = dataReader("GlobalClientId")

                If Not IsDBNull(dataReader("OrgElementId")) Then _
                    g_globalclient.OrgElementId = dataReader("OrgElementId")

                If Not IsDBNull(dataReader("ClientId")) Then _
                    g_globalclient.ClientId = dataReader("ClientId")

                If Not IsDBNull(dataReader("TitleId")) Then _
                    g_globalclient.TitleId = dataReader("TitleId")

                If Not IsDBNull(dataReader("Name1")) Then _
                    g_globalclient.Name1 = dataReader("Name1")

                If Not IsDBNull(dataReader("Name2")) Then _
                    g_globalclient.Name2 = dataReader("Name2")

                If Not IsDBNull(dataReader("Name3")) Then _
                    g_globalclient.Name3 = dataReader("Name3")

                If Not IsDBNull(dataReader("Title")) Then _
                    g_globalclient.Title = dataReader("Title")

                If Not IsDBNull(dataReader("NationalityCode")) Then _
                    g_globalclient.NationalityCode = dataReader("NationalityCode")

                ' A date column is copied as is; a stored date is never turned back into
                ' DateTime.MinValue, so values read here pass straight through a later Update.
                If Not IsDBNull(dataReader("ClientOpDate")) Then _
                    g_globalclient.ClientOpDate = dataReader("ClientOpDate")

                If Not IsDBNull(dataReader("DateOfBirth")) Then _
                    g_globalclient.DateOfBirth = dataReader("DateOfBirth")

                If Not IsDBNull(dataReader("Pan")) Then _
                    g_globalclient.Pan = dataReader("Pan")

                If Not IsDBNull(dataReader("MemberNumber")) Then _
                    g_globalclient.MemberNumber = dataReader("MemberNumber")

                ' Bit columns come back as Boolean and assign directly to the flag properties.
                If Not IsDBNull(dataReader("SeniorCitizenFlag")) Then _
                    g_globalclient.SeniorCitizenFlag = dataReader("SeniorCitizenFlag")

                If Not IsDBNull(dataReader("EmpFlag")) Then _
                    g_globalclient.EmpFlag = dataReader("EmpFlag")

                If Not IsDBNull(dataReader("EmployeeId")) Then _
                    g_globalclient.EmployeeId = dataReader("EmployeeId")

                If Not IsDBNull(dataReader("AddressId")) Then _
                    g_globalclient.AddressId = dataReader("AddressId")

                If Not IsDBNull(dataReader("GuardianName")) Then _
                    g_globalclient.GuardianName = dataReader("GuardianName")

                If Not IsDBNull(dataReader("GuardianAddressId")) Then _
                    g_globalclient.GuardianAddressId = dataReader("GuardianAddressId")

                If Not IsDBNull(dataReader("GuardianRelationCode")) Then _
                    g_globalclient.GuardianRelationCode = dataReader("GuardianRelationCode")

                If Not IsDBNull(dataReader("OccupationCode")) Then _
                    g_globalclient.OccupationCode = dataReader("OccupationCode")

                If Not IsDBNull(dataReader("OccupationAddressId")) Then _
                    g_globalclient.OccupationAddressId = dataReader("OccupationAddressId")

                If Not IsDBNull(dataReader("EnteredBy")) Then _
                    g_globalclient.EnteredBy = dataReader("EnteredBy")

                If Not IsDBNull(dataReader("PassedBy")) Then _
                    g_globalclient.PassedBy = dataReader("PassedBy")

                If Not IsDBNull(dataReader("LgaId")) Then _
                    g_globalclient.LgaId = dataReader("LgaId")

                If Not IsDBNull(dataReader("Gender")) Then _
                    g_globalclient.Gender = dataReader("Gender")

                If Not IsDBNull(dataReader("AddressProofDocumentId")) Then _
                    g_globalclient.AddressProofDocumentId = dataReader("AddressProofDocumentId")

                If Not IsDBNull(dataReader("PermanentAddressId")) Then _
                    g_globalclient.PermanentAddressId = dataReader("PermanentAddressId")

                If Not IsDBNull(dataReader("ClientType")) Then _
                    g_globalclient.ClientType = dataReader("ClientType")

                If Not IsDBNull(dataReader("ParentClientId")) Then _
                    g_globalclient.ParentClientId = dataReader("ParentClientId")

                ' BasicSalary comes back as Decimal and is assigned without rounding.
                If Not IsDBNull(dataReader("BasicSalary")) Then _
                    g_globalclient.BasicSalary = dataReader("BasicSalary")

                If Not IsDBNull(dataReader("Client_No")) Then _
                    g_globalclient.Client_No = dataReader("Client_No")

                If Not IsDBNull(dataReader("MemberTypeId")) Then _
                    g_globalclient.MemberTypeId = dataReader("MemberTypeId")

                If Not IsDBNull(dataReader("PassportNo")) Then _
                    g_globalclient.PassportNo = dataReader("PassportNo")

                If Not IsDBNull(dataReader("CreatedBy")) Then _
                    g_globalclient.CreatedBy = dataReader("CreatedBy")

                If Not IsDBNull(dataReader("CreatedOn")) Then _
                    g_globalclient.CreatedOn = dataReader("CreatedOn")

                If Not IsDBNull(dataReader("LastModifiedBy")) Then _
                    g_globalclient.LastModifiedBy = dataReader("LastModifiedBy")

                If Not IsDBNull(dataReader("LastModifiedOn")) Then _
                    g_globalclient.LastModifiedOn = dataReader("LastModifiedOn")

                If Not IsDBNull(dataReader("IsIndiClient")) Then _
                    g_globalclient.IsIndiClient = dataReader("IsIndiClient")

                ' IsPEP is read like the other integer columns, matching the Int32 type used when
                ' writing it.
                If Not IsDBNull(dataReader("IsPEP")) Then _
                    g_globalclient.IsPEP = dataReader("IsPEP")

                If Not IsDBNull(dataReader("IsRelatedPEP")) Then _
                    g_globalclient.IsRelatedPEP = dataReader("IsRelatedPEP")

                If Not IsDBNull(dataReader("Occupation")) Then _
                    g_globalclient.Occupation = dataReader("Occupation")

                If Not IsDBNull(dataReader("IncomeSlabId")) Then _
                    g_globalclient.IncomeSlabId = dataReader("IncomeSlabId")

                If Not IsDBNull(dataReader("FatherName")) Then _
                    g_globalclient.FatherName = dataReader("FatherName")

                If Not IsDBNull(dataReader("Nationality")) Then _
                    g_globalclient.Nationality = dataReader("Nationality")

                If Not IsDBNull(dataReader("IsResident")) Then _
                    g_globalclient.IsResident = dataReader("IsResident")

                If Not IsDBNull(dataReader("CitizenshipCardNo")) Then _
                    g_globalclient.CitizenshipCardNo = dataReader("CitizenshipCardNo")

                If Not IsDBNull(dataReader("IsPanCardCopyAttached")) Then _
                    g_globalclient.IsPanCardCopyAttached = dataReader("IsPanCardCopyAttached")

                If Not IsDBNull(dataReader("RegDate")) Then _
                    g_globalclient.RegDate = dataReader("RegDate")

                If Not IsDBNull(dataReader("NonIndiClienttypeId")) Then _
                    g_globalclient.NonIndiClienttypeId = dataReader("NonIndiClienttypeId")

                If Not IsDBNull(dataReader("NonIndiClientType")) Then _
                    g_globalclient.NonIndiClientType = dataReader("NonIndiClientType")

                If Not IsDBNull(dataReader("IsHavingForExService")) Then _
                    g_globalclient.IsHavingForExService = dataReader("IsHavingForExService")

                If Not IsDBNull(dataReader("IsHavingGamingService")) Then _
                    g_globalclient.IsHavingGamingService = dataReader("IsHavingGamingService")

                If Not IsDBNull(dataReader("IsHavingMoneyLendingService")) Then _
                    g_globalclient.IsHavingMoneyLendingService = dataReader("IsHavingMoneyLendingService")

                If Not IsDBNull(dataReader("Qualification")) Then _
                    g_globalclient.Qualification = dataReader("Qualification")

                ' ClientCategoryId is read into a string property, consistent with how Insert and
                ' Update send it.
                If Not IsDBNull(dataReader("ClientCategoryId")) Then _
                    g_globalclient.ClientCategoryId = dataReader("ClientCategoryId")

                If Not IsDBNull(dataReader("KYCRefNo")) Then _
                    g_globalclient.KYCRefNo = dataReader("KYCRefNo")

                If Not IsDBNull(dataReader("PEPCatId")) Then _
                    g_globalclient.PEPCatId = dataReader("PEPCatId")

                If Not IsDBNull(dataReader("Form6061RefNo")) Then _
                    g_globalclient.Form6061RefNo = dataReader("Form6061RefNo")

                If Not IsDBNull(dataReader("NationalIndentityNo")) Then _
                    g_globalclient.NationalIndentityNo = dataReader("NationalIndentityNo")

                If Not IsDBNull(dataReader("ListedOnNSE")) Then _
                    g_globalclient.ListedOnNSE = dataReader("ListedOnNSE")

                If Not IsDBNull(dataReader("RegistrationNo")) Then _
                    g_globalclient.RegistrationNo = dataReader("RegistrationNo")

                If Not IsDBNull(dataReader("IsTDSExcempted")) Then _
                    g_globalclient.IsTDSExcempted = dataReader("IsTDSExcempted")

                If Not IsDBNull(dataReader("TDSExcemptionRemarks")) Then _
                    g_globalclient.TDSExcemptionRemarks = dataReader("TDSExcemptionRemarks")

                If Not IsDBNull(dataReader("IsTDSExcepted")) Then _
                    g_globalclient.IsTDSExcepted = dataReader("IsTDSExcepted")

                If Not IsDBNull(dataReader("TDSExceptionId")) Then _
                    g_globalclient.TDSExceptionId = dataReader("TDSExceptionId")

                If Not IsDBNull(dataReader("DrivingLicenceNumber")) Then _
                    g_globalclient.DrivingLicenceNumber = dataReader("DrivingLicenceNumber")

                If Not IsDBNull(dataReader("IdentityCardNumber")) Then _
                    g_globalclient.IdentityCardNumber = dataReader("IdentityCardNumber")

                If Not IsDBNull(dataReader("SuccessFlag")) Then _
                    g_globalclient.SuccessFlag = dataReader("SuccessFlag")

                ' The object is added after all columns are copied, so the list order follows the
                ' reader's row order.
                g_globalclientList.Add(g_globalclient)
            End While

            ' The result is never Nothing; a query with no rows gives an empty list.
            Return g_globalclientList
        End Function

#End Region

#Region "ToListOfObjects Methods"
        'ToListOfObjects Convert DataTable into List
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_GlobalClient)
            ' An empty table returns Nothing, not an empty list, so callers must test for Nothing
            ' before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim g_globalclientList As New List(Of g_GlobalClient)
            ' This first instance exists only to get the type for GetProperties; it is replaced
            ' before any row is read.
            Dim g_globalclient As New g_GlobalClient()
            ' The property list is read once and reused for every row; each public property must
            ' have a column of the same name in the table.
            Dim properties() As PropertyInfo = g_globalclient.[GetType]().GetProperties()
            ' Rows are processed by index in table order, so the list order matches the DataTable
            ' order.
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                ' A new object per row keeps one row's values from showing in another.
                g_globalclient = New g_GlobalClient()

                For Each pi As PropertyInfo In properties
                    ' dr(pi.Name) looks the column up by property name; a property with no
                    ' matching column throws ArgumentException, so the table needs every property
                    ' as a column.
                    If dr(pi.Name) Is DBNull.Value Then
                        ' DBNull cells become Nothing, which leaves a Nullable property without a
                        ' value and a string property as Nothing.
                        pi.SetValue(g_globalclient, Nothing, Nothing)
                    Else
                        ' SetValue stores the cell value through reflection, without the implicit
                        ' VB conversion BuildList relies on, so each column's type must fit its
                        ' property's type.
                        pi.SetValue(g_globalclient, dr(pi.Name), Nothing)
                    End If
                Next
                g_globalclientList.Add(g_globalclient)
            Next
            ' The locals are cleared before returning, and the list already holds every object
            ' built.
            g_globalclient = Nothing
            properties = Nothing
            Return g_globalclientList
        End Function

#End Region

#Region "ToDataTable Method"


        'ToDataTable Convert List into DataTable
        Public Shared Function ToDataTable(ByVal g_globalclientList As List(Of g_GlobalClient)) As DataTable
            ' An empty list returns Nothing rather than a table with columns and no rows.
            If g_globalclientList.Count = 0 Then
                Return Nothing
            End If

            Dim dr As DataRow
            ' Column layout is taken from the first item's runtime type and used for every item in
            ' the list.
            Dim properties() As PropertyInfo = g_globalclientList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            For i As Integer = 0 To properties.Length - 1
                Dim [property] As PropertyInfo = properties(i)
                ' DataColumn does not accept Nullable(Of T), so the underlying type is taken from
                ' the type's name string. For Nullable(Of Integer),
                ' "System.Nullable`1[System.Int32]" is cut from "[" to "[System.Int32]", then the
                ' brackets are removed to give "System.Int32".
                If [property].PropertyType.IsGenericType Then
                    ' Type.GetType is called with throwOnError False and ignoreCase True, so an
                    ' unknown name returns Nothing instead of throwing here.
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as String are used as the column type directly.
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            ' One DataRow is made per object, in list order.
            For i As Integer = 0 To g_globalclientList.Count - 1
                Dim g_globalclient As g_GlobalClient = g_globalclientList(i)
                dr = dt.NewRow()
                For Each pi As PropertyInfo In properties
                    ' Nothing and Nullables without a value both show up as Nothing through
                    ' GetValue, and become DBNull in the cell.
                    If pi.GetValue(g_globalclient, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        ' A Nullable with a value is boxed as its underlying type, which matches
                        ' the column type chosen above.
                        dr(pi.Name) = pi.GetValue(g_globalclient, Nothing)
                    End If
                Next
                ' The row is attached only after every property is copied, so partly filled rows
                ' never appear in the table.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region
    End Class

End Namespace
