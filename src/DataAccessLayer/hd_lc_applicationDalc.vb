#Region ""
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Acts as a data access logic for the "hd_lc_application" table.
''' </summary>
Public Class hd_lc_applicationDalc
#Region "Insert"

    ''' <summary>
    ''' Inserts a record into the hd_lc_application table.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application)
        ' LCApplicationId is a throwaway local here. The full overload writes the generated id
        ' into it by reference, and this overload drops it. Passing Nothing as the transaction
        ' makes the insert run on a connection of its own. String.Empty makes the full overload
        ' use the default connection string name held by ConfigManager.
        Dim LCApplicationId As Integer = 0
        Insert(hd_lc_application, Nothing, String.Empty, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the hd_lc_application table.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application, connectionStringName As String)
        ' Works like the parameterless form, but the insert goes to the database configured under
        ' connectionStringName. An empty or Nothing name falls back to the default name in the
        ' full overload, so passing String.Empty here behaves exactly like the one-argument
        ' overload.
        Dim LCApplicationId As Integer = 0
        Insert(hd_lc_application, Nothing, connectionStringName, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the hd_lc_application table.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    ''' <param name="LCApplicationId">(Output) The unique id for the newly inserted record.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application, ByRef LCApplicationId As Integer)
        ' The caller's variable is handed straight through by reference. After this returns it
        ' holds the value that scope_identity() produced for the new row, converted to Integer.
        Insert(hd_lc_application, Nothing, String.Empty, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the hd_lc_application table.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    ''' <param name="LCApplicationId">(Output) The unique id for the newly inserted record.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application, connectionStringName As String, ByRef LCApplicationId As Integer)
        ' Combines a named connection string with the id output. There is no transaction, so the
        ' connection used for the insert is closed again before this returns.
        Insert(hd_lc_application, Nothing, connectionStringName, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the hd_lc_application table within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    ''' <param name="LCApplicationId">(Output) The unique id for the newly inserted record.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction, ByRef LCApplicationId As Integer)
        ' With a transaction, the full overload runs the command on the connection that the
        ' transaction owns and leaves that connection open afterwards. Committing or rolling back
        ' stays the caller's job. Nothing is written permanently until the caller commits.
        Insert(hd_lc_application, transaction, String.Empty, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the hd_lc_application table within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction, connectionStringName As String)
        ' The id local is discarded after the call. Use the overload with a ByRef LCApplicationId
        ' when the new key is needed within the same transaction, for example to insert dependent
        ' rows.
        Dim LCApplicationId As Integer = 0
        Insert(hd_lc_application, transaction, connectionStringName, LCApplicationId)
    End Sub


    ''' <summary>
    ''' Inserts a record into the hd_lc_application table within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction)
        ' Transactional insert on the default connection string. The generated id is computed but
        ' not returned to the caller.
        Dim LCApplicationId As Integer = 0
        Insert(hd_lc_application, transaction, String.Empty, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the hd_lc_application table within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the inserting hd_lc_application.</param>
    ''' <param name="LCApplicationId">(Output) The unique id for the newly inserted record.</param>
    Public Shared Sub Insert(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef LCApplicationId As Integer)
        ' Resolves the target database. An empty or Nothing name uses
        ' ConfigManager.ConnectionStringName, and any other name is looked up through the
        ' Enterprise Library DatabaseFactory. Every public entry point in this class ends in a
        ' method that resolves its database this way, so the same connectionStringName rule holds
        ' for insert, update, delete and retrieve. When a transaction is also passed, the command
        ' runs on that transaction's connection.
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = Nothing
        ' objectValue is reused for every column. Each block below sets it either to the property
        ' value or to DBNull.Value just before the matching parameter is added. The previous
        ' column's value therefore never carries over.
        Dim objectValue As Object
        Dim sqlCommand As StringBuilder = New StringBuilder
        ' The statement is built in three parts: the explicit column list, a VALUES list of named
        ' placeholders, and a trailing select. LCApplicationId appears in neither list, so the
        ' database generates it and the trailing select reads it back.
        sqlCommand.Append("insert into hd_lc_application(")
        ' The 52 bracketed columns here and the 52 placeholders appended below pair up purely by
        ' position. Adding, removing or reordering a column means changing both lists in step. The
        ' AddInParameter calls further down bind by name, so their order does not matter.
        sqlCommand.Append("[LCReferenceNo], [ApplicantName], [ApplicantAddrLine1], [ApplicantAddrLine2], [ApplicantAddrLine3], [BeneficiaryName], [BeneficiaryAddrLine1], [BeneficiaryAddrLine2], [BeneficiaryAddrLine3], [Amount], [Specification], [UnitPrice], [Quantity], [LCExpiryDate], [LCPeriod], [DeliveryDate], [DispatchFor], [DispatchOn], [Consignee], [UltimateConsignee], [ConfirmationCharges], [Remarks], [PassFlag], [AuthorizedBy], [EnteredBy], [LCClose], [LCClosingDate], [LCDate], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [LcTypeId], [LcDescription], [LcStatus], [PlaceOfExpiry], [CurrencyCode], [ShipmentFrom], [ShipmentTo], [LastShipmentDate], [NewShipmentPeriod], [NewPlaceOfLoading], [NewPlaceOfDischarge], [PrincipleAccountNo], [FeeAccountNo], [IsImport], [GoodsDescription], [BeneficiaryBankAddress], [BeneficiaryBankName], [IsPartShipments], [IsTransshipment], [ShipmentTerms]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName turns a bare name into the provider's parameter token. For the SQL
        ' Server database this statement targets, 'LCReferenceNo' becomes '@LCReferenceNo'. The
        ' first placeholder has no leading comma and each later one has one, which yields 'values(
        ' @LCReferenceNo,@ApplicantName,...' with no stray separator.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("LCReferenceNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ApplicantName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ApplicantAddrLine1"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ApplicantAddrLine2"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ApplicantAddrLine3"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryAddrLine1"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryAddrLine2"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryAddrLine3"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Amount"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Specification"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("UnitPrice"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Quantity"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LCExpiryDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LCPeriod"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DeliveryDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DispatchFor"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DispatchOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Consignee"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("UltimateConsignee"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ConfirmationCharges"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassFlag"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AuthorizedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LCClose"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LCClosingDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LCDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LcTypeId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LcDescription"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LcStatus"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PlaceOfExpiry"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CurrencyCode"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ShipmentFrom"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ShipmentTo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastShipmentDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NewShipmentPeriod"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NewPlaceOfLoading"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NewPlaceOfDischarge"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PrincipleAccountNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FeeAccountNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsImport"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("GoodsDescription"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryBankAddress"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryBankName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsPartShipments"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsTransshipment"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ShipmentTerms"))
        ' Closes the VALUES list. The select added next is a second statement in the same batch,
        ' not part of the insert.
        sqlCommand.Append(")")
        ' scope_identity() returns the identity value generated by this insert in the current
        ' scope, so identity values produced by triggers writing to other tables are not picked
        ' up. It is the only result set in the batch, which is why ExecuteScalar below sees it as
        ' the first column of the first row.
        sqlCommand.Append(" select scope_identity()")
        ' GetSqlStringCommand wraps the text as a plain-text command with no parameters yet. Every
        ' placeholder written above must get an AddInParameter call before execution, or the
        ' server reports an undeclared variable.
        command = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The same pattern runs for each property: Nothing becomes DBNull.Value, so the column is
        ' stored as NULL, and any other value is bound as it is. String columns follow only this
        ' rule, so an empty string is stored as an empty string, not as NULL.
        If hd_lc_application.LCReferenceNo IsNot Nothing Then
            objectValue = hd_lc_application.LCReferenceNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LCReferenceNo"), DbType.String, objectValue)
        If hd_lc_application.ApplicantName IsNot Nothing Then
            objectValue = hd_lc_application.ApplicantName
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ApplicantName"), DbType.String, objectValue)
        If hd_lc_application.ApplicantAddrLine1 IsNot Nothing Then
            objectValue = hd_lc_application.ApplicantAddrLine1
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ApplicantAddrLine1"), DbType.String, objectValue)
        If hd_lc_application.ApplicantAddrLine2 IsNot Nothing Then
            objectValue = hd_lc_application.ApplicantAddrLine2
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ApplicantAddrLine2"), DbType.String, objectValue)
        If hd_lc_application.ApplicantAddrLine3 IsNot Nothing Then
            objectValue = hd_lc_application.ApplicantAddrLine3
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ApplicantAddrLine3"), DbType.String, objectValue)
        If hd_lc_application.BeneficiaryName IsNot Nothing Then
            objectValue = hd_lc_application.BeneficiaryName
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("BeneficiaryName"), DbType.String, objectValue)
        If hd_lc_application.BeneficiaryAddrLine1 IsNot Nothing Then
            objectValue = hd_lc_application.BeneficiaryAddrLine1
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("BeneficiaryAddrLine1"), DbType.String, objectValue)
        If hd_lc_application.BeneficiaryAddrLine2 IsNot Nothing Then
            objectValue = hd_lc_application.BeneficiaryAddrLine2
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("BeneficiaryAddrLine2"), DbType.String, objectValue)
        If hd_lc_application.BeneficiaryAddrLine3 IsNot Nothing Then
            objectValue = hd_lc_application.BeneficiaryAddrLine3
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("BeneficiaryAddrLine3"), DbType.String, objectValue)
        ' Amount is bound as DbType.Decimal. Unlike Update, Insert does not turn Decimal.MinValue
        ' or Int32.MinValue into NULL for numeric columns. Only Nothing produces NULL here, and
        ' zero is stored as zero.
        If hd_lc_application.Amount IsNot Nothing Then
            objectValue = hd_lc_application.Amount
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Amount"), DbType.Decimal, objectValue)
        If hd_lc_application.Specification IsNot Nothing Then
            objectValue = hd_lc_application.Specification
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Specification"), DbType.String, objectValue)
        If hd_lc_application.UnitPrice IsNot Nothing Then
            objectValue = hd_lc_application.UnitPrice
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("UnitPrice"), DbType.Decimal, objectValue)
        ' Quantity is an Int32 parameter. A Nothing quantity stores NULL, and 0 stores 0, so the
        ' two cases stay distinguishable in the table.
        If hd_lc_application.Quantity IsNot Nothing Then
            objectValue = hd_lc_application.Quantity
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Quantity"), DbType.Int32, objectValue)
        ' Date columns treat DateTime.MinValue as missing, in addition to Nothing. For example,
        ' LCExpiryDate = DateTime.MinValue is sent as DBNull.Value, while any real date is passed
        ' through unchanged. The same two-part test is repeated for every DateTime column below.
        If hd_lc_application.LCExpiryDate IsNot Nothing AndAlso hd_lc_application.LCExpiryDate.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.LCExpiryDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LCExpiryDate"), DbType.DateTime, objectValue)
        If hd_lc_application.LCPeriod IsNot Nothing Then
            objectValue = hd_lc_application.LCPeriod
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LCPeriod"), DbType.Int32, objectValue)
        ' DeliveryDate follows the date rule: Nothing or DateTime.MinValue gives NULL, and any
        ' other date is stored.
        If hd_lc_application.DeliveryDate IsNot Nothing AndAlso hd_lc_application.DeliveryDate.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.DeliveryDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("DeliveryDate"), DbType.DateTime, objectValue)
        If hd_lc_application.DispatchFor IsNot Nothing Then
            objectValue = hd_lc_application.DispatchFor
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("DispatchFor"), DbType.String, objectValue)
        If hd_lc_application.DispatchOn IsNot Nothing AndAlso hd_lc_application.DispatchOn.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.DispatchOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("DispatchOn"), DbType.DateTime, objectValue)
        If hd_lc_application.Consignee IsNot Nothing Then
            objectValue = hd_lc_application.Consignee
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Consignee"), DbType.String, objectValue)
        If hd_lc_application.UltimateConsignee IsNot Nothing Then
            objectValue = hd_lc_application.UltimateConsignee
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("UltimateConsignee"), DbType.String, objectValue)
        ' ConfirmationCharges is another decimal column. As with Amount, only Nothing gives NULL
        ' here.
        If hd_lc_application.ConfirmationCharges IsNot Nothing Then
            objectValue = hd_lc_application.ConfirmationCharges
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ConfirmationCharges"), DbType.Decimal, objectValue)
        If hd_lc_application.Remarks IsNot Nothing Then
            objectValue = hd_lc_application.Remarks
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, objectValue)
        If hd_lc_application.PassFlag IsNot Nothing Then
            objectValue = hd_lc_application.PassFlag
        Else
            objectValue = DBNull.Value
        End If
        ' Booleans such as PassFlag have no sentinel value. Only Nothing produces NULL, and both
        ' True and False are sent as DbType.Boolean values.
        db.AddInParameter(command, db.BuildParameterName("PassFlag"), DbType.Boolean, objectValue)
        If hd_lc_application.AuthorizedBy IsNot Nothing Then
            objectValue = hd_lc_application.AuthorizedBy
        Else
            objectValue = DBNull.Value
        End If
        ' AuthorizedBy is bound as whatever integer the caller set. No lookup or range check
        ' happens here, so any referential rule is left to the database.
        db.AddInParameter(command, db.BuildParameterName("AuthorizedBy"), DbType.Int32, objectValue)
        If hd_lc_application.EnteredBy IsNot Nothing Then
            objectValue = hd_lc_application.EnteredBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("EnteredBy"), DbType.Int32, objectValue)
        ' LCClose is stored exactly as given. Insert does not derive it from LCClosingDate or
        ' check that the two agree.
        If hd_lc_application.LCClose IsNot Nothing Then
            objectValue = hd_lc_application.LCClose
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LCClose"), DbType.Boolean, objectValue)
        If hd_lc_application.LCClosingDate IsNot Nothing AndAlso hd_lc_application.LCClosingDate.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.LCClosingDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LCClosingDate"), DbType.DateTime, objectValue)
        If hd_lc_application.LCDate IsNot Nothing AndAlso hd_lc_application.LCDate.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.LCDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LCDate"), DbType.DateTime, objectValue)
        If hd_lc_application.CreatedBy IsNot Nothing Then
            objectValue = hd_lc_application.CreatedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
        ' CreatedOn and LastModifiedOn are taken from the object as supplied. Nothing in this
        ' method stamps the current time, so a caller that leaves them Nothing or at
        ' DateTime.MinValue gets NULL in those columns.
        If hd_lc_application.CreatedOn IsNot Nothing AndAlso hd_lc_application.CreatedOn.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.CreatedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
        If hd_lc_application.LastModifyBy IsNot Nothing Then
            objectValue = hd_lc_application.LastModifyBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, objectValue)
        If hd_lc_application.LastModifiedOn IsNot Nothing AndAlso hd_lc_application.LastModifiedOn.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
        ' LcTypeId and LcStatus are plain Int32 parameters. Their meaning is defined outside this
        ' class, and the values are not checked here.
        If hd_lc_application.LcTypeId IsNot Nothing Then
            objectValue = hd_lc_application.LcTypeId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LcTypeId"), DbType.Int32, objectValue)
        If hd_lc_application.LcDescription IsNot Nothing Then
            objectValue = hd_lc_application.LcDescription
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LcDescription"), DbType.String, objectValue)
        If hd_lc_application.LcStatus IsNot Nothing Then
            objectValue = hd_lc_application.LcStatus
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LcStatus"), DbType.Int32, objectValue)
        If hd_lc_application.PlaceOfExpiry IsNot Nothing Then
            objectValue = hd_lc_application.PlaceOfExpiry
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("PlaceOfExpiry"), DbType.String, objectValue)
        If hd_lc_application.CurrencyCode IsNot Nothing Then
            objectValue = hd_lc_application.CurrencyCode
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CurrencyCode"), DbType.String, objectValue)
        If hd_lc_application.ShipmentFrom IsNot Nothing Then
            objectValue = hd_lc_application.ShipmentFrom
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ShipmentFrom"), DbType.String, objectValue)
        If hd_lc_application.ShipmentTo IsNot Nothing Then
            objectValue = hd_lc_application.ShipmentTo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ShipmentTo"), DbType.String, objectValue)
        ' LastShipmentDate uses the same Nothing-or-MinValue test as the other dates, so callers
        ' may use either to leave it empty.
        If hd_lc_application.LastShipmentDate IsNot Nothing AndAlso hd_lc_application.LastShipmentDate.Value <> DateTime.MinValue Then
            objectValue = hd_lc_application.LastShipmentDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastShipmentDate"), DbType.DateTime, objectValue)
        If hd_lc_application.NewShipmentPeriod IsNot Nothing Then
            objectValue = hd_lc_application.NewShipmentPeriod
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("NewShipmentPeriod"), DbType.Int32, objectValue)
        If hd_lc_application.NewPlaceOfLoading IsNot Nothing Then
            objectValue = hd_lc_application.NewPlaceOfLoading
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("NewPlaceOfLoading"), DbType.String, objectValue)
        If hd_lc_application.NewPlaceOfDischarge IsNot Nothing Then
            objectValue = hd_lc_application.NewPlaceOfDischarge
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("NewPlaceOfDischarge"), DbType.String, objectValue)
        If hd_lc_application.PrincipleAccountNo IsNot Nothing Then
            objectValue = hd_lc_application.PrincipleAccountNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("PrincipleAccountNo"), DbType.String, objectValue)
        If hd_lc_application.FeeAccountNo IsNot Nothing Then
            objectValue = hd_lc_application.FeeAccountNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("FeeAccountNo"), DbType.String, objectValue)
        ' IsImport, IsPartShipments and IsTransshipment are three independent nullable booleans.
        ' Each one stores NULL only when it is Nothing.
        If hd_lc_application.IsImport IsNot Nothing Then
            objectValue = hd_lc_application.IsImport
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("IsImport"), DbType.Boolean, objectValue)
        If hd_lc_application.GoodsDescription IsNot Nothing Then
            objectValue = hd_lc_application.GoodsDescription
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("GoodsDescription"), DbType.String, objectValue)
        If hd_lc_application.BeneficiaryBankAddress IsNot Nothing Then
            objectValue = hd_lc_application.BeneficiaryBankAddress
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("BeneficiaryBankAddress"), DbType.String, objectValue)
        If hd_lc_application.BeneficiaryBankName IsNot Nothing Then
            objectValue = hd_lc_application.BeneficiaryBankName
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("BeneficiaryBankName"), DbType.String, objectValue)
        If hd_lc_application.IsPartShipments IsNot Nothing Then
            objectValue = hd_lc_application.IsPartShipments
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("IsPartShipments"), DbType.Boolean, objectValue)
        If hd_lc_application.IsTransshipment IsNot Nothing Then
            objectValue = hd_lc_application.IsTransshipment
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("IsTransshipment"), DbType.Boolean, objectValue)
        If hd_lc_application.ShipmentTerms IsNot Nothing Then
            objectValue = hd_lc_application.ShipmentTerms
        Else
            objectValue = DBNull.Value
        End If
        ' This is the last of the 52 parameters. Every placeholder in the VALUES list now has
        ' exactly one parameter of the same name, which the batch needs before it can run.
        db.AddInParameter(command, db.BuildParameterName("ShipmentTerms"), DbType.String, objectValue)

        ' When transaction is Nothing, the library opens a connection just for this call.
        ' Otherwise the command is attached to the transaction's connection, so the insert commits
        ' or rolls back together with the caller's other work.
        Try

            If transaction Is Nothing Then
                ' ExecuteScalar returns the scope_identity() value as a decimal boxed in an
                ' Object. CInt narrows it to the Integer written back through the ByRef parameter.
                ' For example, if the new row receives identity 1057, scope_identity() yields 1057
                ' as a decimal and LCApplicationId becomes 1057. If the insert fails, the
                ' exception leaves before this assignment, so the caller's variable keeps its
                ' previous value.
                LCApplicationId = CInt(db.ExecuteScalar(command))
            Else
                ' Same read-back inside the caller's transaction. The id is valid at once for
                ' further commands in that transaction, even before commit.
                LCApplicationId = CInt(db.ExecuteScalar(command, transaction))
            End If
        Catch e As Exception
            ' The caught exception is thrown on to the caller unchanged in type, so callers see
            ' the provider's own error. The Finally block below still runs as it propagates.
            Throw e
        Finally
            ' Connection cleanup applies only to the non-transactional path. With a transaction,
            ' the connection belongs to that transaction and must stay open for further commands
            ' and for the commit, so it is never closed here.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    ' The State check makes the close harmless whether or not the library has
                    ' already released the connection. Close is called only on a connection that
                    ' is still open.
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Updates the hd_lc_application record identified by its LCApplicationId.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the updating hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Update(hd_lc_application As hd_lc_application) As Integer
        ' The key-based default. Nothing as the criteria makes the full overload match the row by
        ' hd_lc_application.LCApplicationId, with no transaction and the default connection
        ' string. The result is the row count from ExecuteNonQuery, or 0 when the object carries
        ' no values at all.
        Return Update(hd_lc_application, Nothing, CType(Nothing, System.Data.Common.DbTransaction), String.Empty)
    End Function

    ''' <summary>
    ''' Updates the hd_lc_application record identified by its LCApplicationId within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the updating hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Update(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction) As Integer
        ' Key-based update inside the caller's transaction. The connection stays open afterwards
        ' for the caller to commit or roll back.
        Return Update(hd_lc_application, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates the hd_lc_application record identified by its LCApplicationId within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the updating hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Update(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
        ' Key-based update inside a transaction, using the named connection string for database
        ' resolution.
        Return Update(hd_lc_application, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates the hd_lc_application record(s) matching the criteria.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to update; when empty the record is matched by its LCApplicationId.</param>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the updating hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Update(hd_lc_application As hd_lc_application, criteria As String) As Integer
        ' A non-empty criteria replaces the key match entirely. The object's LCApplicationId is
        ' then ignored, and every row the criteria selects receives the same column values.
        Return Update(hd_lc_application, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates the hd_lc_application record(s) matching the criteria.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to update; when empty the record is matched by its LCApplicationId.</param>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the updating hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Update(hd_lc_application As hd_lc_application, criteria As String, connectionStringName As String) As Integer
        ' Criteria-based update against a named database, with no transaction.
        Return Update(hd_lc_application, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates the hd_lc_application record(s) matching the criteria within a transaction.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to update; when empty the record is matched by its LCApplicationId.</param>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the updating hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Update(hd_lc_application As hd_lc_application, criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
        ' Criteria-based update inside a transaction on the default connection string.
        Return Update(hd_lc_application, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates the hd_lc_application record(s) matching the criteria within a transaction.
    ''' Only the properties that have a value are written.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to update; when empty the record is matched by its LCApplicationId.</param>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the updating hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Update(hd_lc_application As hd_lc_application, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
        ' db is resolved first because BuildParameterName is needed both for the SET list and for
        ' the parameters, and both must use the same provider tokens.
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        ' The builder first collects only the 'Column = @Column' pairs. The where clause and the
        ' 'update ... set' prefix are added later, after checking whether any pair was written.
        Dim sqlCommand As StringBuilder = New StringBuilder
        Dim command As DbCommand

        ' This is a partial update. A column appears in the SET list only when its property is not
        ' Nothing, so properties left Nothing keep their stored values. A comma is written only
        ' when something is already in the builder, so the first pair has no leading separator.
        ' For example, with only ApplicantName and Amount set, the list becomes 'ApplicantName =
        ' @ApplicantName, Amount = @Amount'.
        If hd_lc_application.LCReferenceNo IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LCReferenceNo = {0}", db.BuildParameterName("LCReferenceNo"))
        End If
        ' String columns have no sentinel value. Nothing skips the column, and an empty string is
        ' written as an empty string, so this method never stores NULL into a text column.
        If hd_lc_application.ApplicantName IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ApplicantName = {0}", db.BuildParameterName("ApplicantName"))
        End If
        If hd_lc_application.ApplicantAddrLine1 IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ApplicantAddrLine1 = {0}", db.BuildParameterName("ApplicantAddrLine1"))
        End If
        If hd_lc_application.ApplicantAddrLine2 IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ApplicantAddrLine2 = {0}", db.BuildParameterName("ApplicantAddrLine2"))
        End If
        If hd_lc_application.ApplicantAddrLine3 IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ApplicantAddrLine3 = {0}", db.BuildParameterName("ApplicantAddrLine3"))
        End If
        If hd_lc_application.BeneficiaryName IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BeneficiaryName = {0}", db.BuildParameterName("BeneficiaryName"))
        End If
        If hd_lc_application.BeneficiaryAddrLine1 IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BeneficiaryAddrLine1 = {0}", db.BuildParameterName("BeneficiaryAddrLine1"))
        End If
        If hd_lc_application.BeneficiaryAddrLine2 IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BeneficiaryAddrLine2 = {0}", db.BuildParameterName("BeneficiaryAddrLine2"))
        End If
        If hd_lc_application.BeneficiaryAddrLine3 IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BeneficiaryAddrLine3 = {0}", db.BuildParameterName("BeneficiaryAddrLine3"))
        End If
        ' Amount is still included when it holds Decimal.MinValue. The parameter block below turns
        ' that value into NULL, so setting a numeric property to its MinValue is how a caller
        ' clears the column.
        If hd_lc_application.Amount IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If
        If hd_lc_application.Specification IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Specification = {0}", db.BuildParameterName("Specification"))
        End If
        If hd_lc_application.UnitPrice IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("UnitPrice = {0}", db.BuildParameterName("UnitPrice"))
        End If
        If hd_lc_application.Quantity IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
        End If
        ' Dates take the same route. DateTime.MinValue keeps LCExpiryDate in the SET list and is
        ' bound later as NULL.
        If hd_lc_application.LCExpiryDate IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LCExpiryDate = {0}", db.BuildParameterName("LCExpiryDate"))
        End If
        If hd_lc_application.LCPeriod IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LCPeriod = {0}", db.BuildParameterName("LCPeriod"))
        End If
        If hd_lc_application.DeliveryDate IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DeliveryDate = {0}", db.BuildParameterName("DeliveryDate"))
        End If
        If hd_lc_application.DispatchFor IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DispatchFor = {0}", db.BuildParameterName("DispatchFor"))
        End If
        If hd_lc_application.DispatchOn IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DispatchOn = {0}", db.BuildParameterName("DispatchOn"))
        End If
        If hd_lc_application.Consignee IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Consignee = {0}", db.BuildParameterName("Consignee"))
        End If
        If hd_lc_application.UltimateConsignee IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("UltimateConsignee = {0}", db.BuildParameterName("UltimateConsignee"))
        End If
        If hd_lc_application.ConfirmationCharges IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ConfirmationCharges = {0}", db.BuildParameterName("ConfirmationCharges"))
        End If
        If hd_lc_application.Remarks IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        ' Boolean columns such as PassFlag have no MinValue sentinel. Update can set them to True
        ' or False but never to NULL, and Nothing simply leaves the column as stored.
        If hd_lc_application.PassFlag IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
        End If
        If hd_lc_application.AuthorizedBy IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AuthorizedBy = {0}", db.BuildParameterName("AuthorizedBy"))
        End If
        If hd_lc_application.EnteredBy IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If hd_lc_application.LCClose IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LCClose = {0}", db.BuildParameterName("LCClose"))
        End If
        If hd_lc_application.LCClosingDate IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LCClosingDate = {0}", db.BuildParameterName("LCClosingDate"))
        End If
        If hd_lc_application.LCDate IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LCDate = {0}", db.BuildParameterName("LCDate"))
        End If
        ' CreatedBy and CreatedOn are treated like any other column. If the object carries them
        ' they are overwritten, so a caller that only wants to change other columns should leave
        ' them Nothing.
        If hd_lc_application.CreatedBy IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If hd_lc_application.CreatedOn IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If hd_lc_application.LastModifyBy IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        ' LastModifiedOn is not stamped automatically. It changes only when the caller sets it on
        ' the object.
        If hd_lc_application.LastModifiedOn IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If hd_lc_application.LcTypeId IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LcTypeId = {0}", db.BuildParameterName("LcTypeId"))
        End If
        If hd_lc_application.LcDescription IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LcDescription = {0}", db.BuildParameterName("LcDescription"))
        End If
        If hd_lc_application.LcStatus IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LcStatus = {0}", db.BuildParameterName("LcStatus"))
        End If
        If hd_lc_application.PlaceOfExpiry IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PlaceOfExpiry = {0}", db.BuildParameterName("PlaceOfExpiry"))
        End If
        If hd_lc_application.CurrencyCode IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CurrencyCode = {0}", db.BuildParameterName("CurrencyCode"))
        End If
        If hd_lc_application.ShipmentFrom IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ShipmentFrom = {0}", db.BuildParameterName("ShipmentFrom"))
        End If
        If hd_lc_application.ShipmentTo IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ShipmentTo = {0}", db.BuildParameterName("ShipmentTo"))
        End If
        If hd_lc_application.LastShipmentDate IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastShipmentDate = {0}", db.BuildParameterName("LastShipmentDate"))
        End If
        If hd_lc_application.NewShipmentPeriod IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("NewShipmentPeriod = {0}", db.BuildParameterName("NewShipmentPeriod"))
        End If
        If hd_lc_application.NewPlaceOfLoading IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("NewPlaceOfLoading = {0}", db.BuildParameterName("NewPlaceOfLoading"))
        End If
        If hd_lc_application.NewPlaceOfDischarge IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("NewPlaceOfDischarge = {0}", db.BuildParameterName("NewPlaceOfDischarge"))
        End If
        If hd_lc_application.PrincipleAccountNo IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PrincipleAccountNo = {0}", db.BuildParameterName("PrincipleAccountNo"))
        End If
        If hd_lc_application.FeeAccountNo IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FeeAccountNo = {0}", db.BuildParameterName("FeeAccountNo"))
        End If
        If hd_lc_application.IsImport IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsImport = {0}", db.BuildParameterName("IsImport"))
        End If
        If hd_lc_application.GoodsDescription IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("GoodsDescription = {0}", db.BuildParameterName("GoodsDescription"))
        End If
        If hd_lc_application.BeneficiaryBankAddress IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BeneficiaryBankAddress = {0}", db.BuildParameterName("BeneficiaryBankAddress"))
        End If
        If hd_lc_application.BeneficiaryBankName IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BeneficiaryBankName = {0}", db.BuildParameterName("BeneficiaryBankName"))
        End If
        If hd_lc_application.IsPartShipments IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsPartShipments = {0}", db.BuildParameterName("IsPartShipments"))
        End If
        If hd_lc_application.IsTransshipment IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsTransshipment = {0}", db.BuildParameterName("IsTransshipment"))
        End If
        If hd_lc_application.ShipmentTerms IsNot Nothing Then
            If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ShipmentTerms = {0}", db.BuildParameterName("ShipmentTerms"))
        End If

        ' An object whose properties are all Nothing produces an empty SET list. Returning 0 here
        ' skips the database call entirely. The test must come before the where clause is
        ' appended, because after that Length is never zero.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the row is matched by key, and the LCApplicationId parameter is added
        ' further down under the same condition. With criteria, the text is appended verbatim
        ' after 'where', so it must be a complete SQL condition the server accepts.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted at position 0 only now, so that the Length test above measured
        ' just the SET pairs. The final text looks like 'update hd_lc_application set
        ' ApplicantName = @ApplicantName, Amount = @Amount  where  LCApplicationId =
        ' @LCApplicationId'.
        sqlCommand.Insert(0, "update hd_lc_application set ")

        ' The command text is now fixed. Each placeholder written into it needs a parameter added
        ' by the blocks below.
        command = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The parameter blocks mirror the SET-list blocks one for one and test the same
        ' conditions. If one side gains or loses a column without the other, the command either
        ' refers to an undeclared parameter or carries a parameter that nothing uses.
        If hd_lc_application.LCReferenceNo IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("LCReferenceNo"), DbType.String, hd_lc_application.LCReferenceNo)
        End If
        If hd_lc_application.ApplicantName IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ApplicantName"), DbType.String, hd_lc_application.ApplicantName)
        End If
        If hd_lc_application.ApplicantAddrLine1 IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ApplicantAddrLine1"), DbType.String, hd_lc_application.ApplicantAddrLine1)
        End If
        If hd_lc_application.ApplicantAddrLine2 IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ApplicantAddrLine2"), DbType.String, hd_lc_application.ApplicantAddrLine2)
        End If
        If hd_lc_application.ApplicantAddrLine3 IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ApplicantAddrLine3"), DbType.String, hd_lc_application.ApplicantAddrLine3)
        End If
        If hd_lc_application.BeneficiaryName IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("BeneficiaryName"), DbType.String, hd_lc_application.BeneficiaryName)
        End If
        If hd_lc_application.BeneficiaryAddrLine1 IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("BeneficiaryAddrLine1"), DbType.String, hd_lc_application.BeneficiaryAddrLine1)
        End If
        If hd_lc_application.BeneficiaryAddrLine2 IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("BeneficiaryAddrLine2"), DbType.String, hd_lc_application.BeneficiaryAddrLine2)
        End If
        If hd_lc_application.BeneficiaryAddrLine3 IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("BeneficiaryAddrLine3"), DbType.String, hd_lc_application.BeneficiaryAddrLine3)
        End If
        If hd_lc_application.Amount IsNot Nothing Then
            ' Inside this branch Amount is known to have a value, so this is a plain decimal test.
            ' Decimal.MinValue is sent as DBNull.Value, clearing the column, while any other
            ' amount, zero included, is written as it is.
            If (hd_lc_application.Amount = Decimal.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("Amount"), DbType.Decimal, hd_lc_application.Amount)
            End If
        End If
        If hd_lc_application.Specification IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Specification"), DbType.String, hd_lc_application.Specification)
        End If
        If hd_lc_application.UnitPrice IsNot Nothing Then
            If (hd_lc_application.UnitPrice = Decimal.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("UnitPrice"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("UnitPrice"), DbType.Decimal, hd_lc_application.UnitPrice)
            End If
        End If
        If hd_lc_application.Quantity IsNot Nothing Then
            ' Int32.MinValue is the clearing sentinel for integer columns. Quantity =
            ' Int32.MinValue writes NULL, while Quantity = 0 writes 0.
            If (hd_lc_application.Quantity = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("Quantity"), DbType.Int32, hd_lc_application.Quantity)
            End If
        End If
        If hd_lc_application.LCExpiryDate IsNot Nothing Then
            ' DateTime.MinValue clears the date column the same way. This matches Insert, which
            ' also stores that value as NULL.
            If (hd_lc_application.LCExpiryDate = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LCExpiryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LCExpiryDate"), DbType.DateTime, hd_lc_application.LCExpiryDate)
            End If
        End If
        If hd_lc_application.LCPeriod IsNot Nothing Then
            If (hd_lc_application.LCPeriod = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LCPeriod"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LCPeriod"), DbType.Int32, hd_lc_application.LCPeriod)
            End If
        End If
        If hd_lc_application.DeliveryDate IsNot Nothing Then
            If (hd_lc_application.DeliveryDate = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("DeliveryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("DeliveryDate"), DbType.DateTime, hd_lc_application.DeliveryDate)
            End If
        End If
        If hd_lc_application.DispatchFor IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("DispatchFor"), DbType.String, hd_lc_application.DispatchFor)
        End If
        If hd_lc_application.DispatchOn IsNot Nothing Then
            If (hd_lc_application.DispatchOn = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("DispatchOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("DispatchOn"), DbType.DateTime, hd_lc_application.DispatchOn)
            End If
        End If
        If hd_lc_application.Consignee IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Consignee"), DbType.String, hd_lc_application.Consignee)
        End If
        If hd_lc_application.UltimateConsignee IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("UltimateConsignee"), DbType.String, hd_lc_application.UltimateConsignee)
        End If
        ' ConfirmationCharges uses the decimal sentinel like Amount and UnitPrice.
        ' Decimal.MinValue clears it, and any other value overwrites it.
        If hd_lc_application.ConfirmationCharges IsNot Nothing Then
            If (hd_lc_application.ConfirmationCharges = Decimal.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("ConfirmationCharges"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("ConfirmationCharges"), DbType.Decimal, hd_lc_application.ConfirmationCharges)
            End If
        End If
        If hd_lc_application.Remarks IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, hd_lc_application.Remarks)
        End If
        If hd_lc_application.PassFlag IsNot Nothing Then
            ' PassFlag is bound directly. True and False both reach the database, and no value
            ' maps to NULL.
            db.AddInParameter(command, db.BuildParameterName("PassFlag"), DbType.Boolean, hd_lc_application.PassFlag)
        End If
        If hd_lc_application.AuthorizedBy IsNot Nothing Then
            If (hd_lc_application.AuthorizedBy = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("AuthorizedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("AuthorizedBy"), DbType.Int32, hd_lc_application.AuthorizedBy)
            End If
        End If
        If hd_lc_application.EnteredBy IsNot Nothing Then
            If (hd_lc_application.EnteredBy = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("EnteredBy"), DbType.Int32, hd_lc_application.EnteredBy)
            End If
        End If
        If hd_lc_application.LCClose IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("LCClose"), DbType.Boolean, hd_lc_application.LCClose)
        End If
        If hd_lc_application.LCClosingDate IsNot Nothing Then
            If (hd_lc_application.LCClosingDate = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LCClosingDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LCClosingDate"), DbType.DateTime, hd_lc_application.LCClosingDate)
            End If
        End If
        If hd_lc_application.LCDate IsNot Nothing Then
            If (hd_lc_application.LCDate = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LCDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LCDate"), DbType.DateTime, hd_lc_application.LCDate)
            End If
        End If
        ' CreatedBy follows the integer rule: Int32.MinValue clears it, and any other integer
        ' replaces the stored creator.
        If hd_lc_application.CreatedBy IsNot Nothing Then
            If (hd_lc_application.CreatedBy = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, hd_lc_application.CreatedBy)
            End If
        End If
        If hd_lc_application.CreatedOn IsNot Nothing Then
            If (hd_lc_application.CreatedOn = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, hd_lc_application.CreatedOn)
            End If
        End If
        If hd_lc_application.LastModifyBy IsNot Nothing Then
            If (hd_lc_application.LastModifyBy = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, hd_lc_application.LastModifyBy)
            End If
        End If
        If hd_lc_application.LastModifiedOn IsNot Nothing Then
            If (hd_lc_application.LastModifiedOn = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, hd_lc_application.LastModifiedOn)
            End If
        End If
        ' LcTypeId and LcStatus follow the integer rule too. Int32.MinValue writes NULL, and every
        ' other integer is stored unchanged.
        If hd_lc_application.LcTypeId IsNot Nothing Then
            If (hd_lc_application.LcTypeId = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LcTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LcTypeId"), DbType.Int32, hd_lc_application.LcTypeId)
            End If
        End If
        If hd_lc_application.LcDescription IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("LcDescription"), DbType.String, hd_lc_application.LcDescription)
        End If
        If hd_lc_application.LcStatus IsNot Nothing Then
            If (hd_lc_application.LcStatus = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LcStatus"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LcStatus"), DbType.Int32, hd_lc_application.LcStatus)
            End If
        End If
        If hd_lc_application.PlaceOfExpiry IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("PlaceOfExpiry"), DbType.String, hd_lc_application.PlaceOfExpiry)
        End If
        If hd_lc_application.CurrencyCode IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("CurrencyCode"), DbType.String, hd_lc_application.CurrencyCode)
        End If
        If hd_lc_application.ShipmentFrom IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ShipmentFrom"), DbType.String, hd_lc_application.ShipmentFrom)
        End If
        If hd_lc_application.ShipmentTo IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ShipmentTo"), DbType.String, hd_lc_application.ShipmentTo)
        End If
        ' LastShipmentDate can be cleared with DateTime.MinValue or replaced with a real date, and
        ' it is left alone when Nothing.
        If hd_lc_application.LastShipmentDate IsNot Nothing Then
            If (hd_lc_application.LastShipmentDate = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LastShipmentDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastShipmentDate"), DbType.DateTime, hd_lc_application.LastShipmentDate)
            End If
        End If
        If hd_lc_application.NewShipmentPeriod IsNot Nothing Then
            If (hd_lc_application.NewShipmentPeriod = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("NewShipmentPeriod"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("NewShipmentPeriod"), DbType.Int32, hd_lc_application.NewShipmentPeriod)
            End If
        End If
        If hd_lc_application.NewPlaceOfLoading IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("NewPlaceOfLoading"), DbType.String, hd_lc_application.NewPlaceOfLoading)
        End If
        If hd_lc_application.NewPlaceOfDischarge IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("NewPlaceOfDischarge"), DbType.String, hd_lc_application.NewPlaceOfDischarge)
        End If
        If hd_lc_application.PrincipleAccountNo IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("PrincipleAccountNo"), DbType.String, hd_lc_application.PrincipleAccountNo)
        End If
        If hd_lc_application.FeeAccountNo IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("FeeAccountNo"), DbType.String, hd_lc_application.FeeAccountNo)
        End If
        ' IsImport, like the other booleans, is bound as given when not Nothing.
        If hd_lc_application.IsImport IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("IsImport"), DbType.Boolean, hd_lc_application.IsImport)
        End If
        If hd_lc_application.GoodsDescription IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("GoodsDescription"), DbType.String, hd_lc_application.GoodsDescription)
        End If
        If hd_lc_application.BeneficiaryBankAddress IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("BeneficiaryBankAddress"), DbType.String, hd_lc_application.BeneficiaryBankAddress)
        End If
        If hd_lc_application.BeneficiaryBankName IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("BeneficiaryBankName"), DbType.String, hd_lc_application.BeneficiaryBankName)
        End If
        If hd_lc_application.IsPartShipments IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("IsPartShipments"), DbType.Boolean, hd_lc_application.IsPartShipments)
        End If
        If hd_lc_application.IsTransshipment IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("IsTransshipment"), DbType.Boolean, hd_lc_application.IsTransshipment)
        End If
        If hd_lc_application.ShipmentTerms IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ShipmentTerms"), DbType.String, hd_lc_application.ShipmentTerms)
        End If

        ' The key parameter is added only for the key-based where clause, under the same test that
        ' chose that clause, so the placeholder and its value always travel together. A key that
        ' matches no row makes the update affect nothing, and the method returns 0.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("LCApplicationId"), DbType.Int32, hd_lc_application.LCApplicationId)
        End If

        Try

            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the update changed. 0 means no row
                ' matched the key or criteria, not an error. A criteria may touch many rows.
                Return db.ExecuteNonQuery(command)
            Else
                ' The transactional path runs on the caller's transaction. The changes become
                ' permanent only when the caller commits.
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch e As Exception
            Throw e
        Finally
            ' As in Insert, the connection is closed only on the non-transactional path, so a
            ' caller's transaction keeps its connection open.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes the hd_lc_application record identified by its LCApplicationId.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the deleting hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Delete(hd_lc_application As hd_lc_application) As Integer
        ' Key-based delete. Nothing as the criteria makes the full overload match
        ' hd_lc_application.LCApplicationId, so the record argument must not be Nothing on this
        ' path.
        Return Delete(hd_lc_application, Nothing, CType(Nothing, System.Data.Common.DbTransaction), String.Empty)
    End Function

    ''' <summary>
    ''' Deletes the hd_lc_application record identified by its LCApplicationId within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the deleting hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Delete(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction) As Integer
        ' Key-based delete inside the caller's transaction. The row disappears for good only when
        ' the transaction commits.
        Return Delete(hd_lc_application, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes the hd_lc_application record identified by its LCApplicationId within a transaction.
    ''' </summary>
    ''' <param name="hd_lc_application">An instance of <see cref="hd_lc_application"/> class that contains information for the deleting hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Delete(hd_lc_application As hd_lc_application, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
        ' Key-based delete inside a transaction, resolving the database by the given connection
        ' string name.
        Return Delete(hd_lc_application, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes the hd_lc_application records matching the criteria.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to delete.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Delete(criteria As String) As Integer
        ' A criteria-only delete passes Nothing for the record. This works because a non-empty
        ' criteria means the record is never read. An empty criteria here would reach the key
        ' branch with no record and fail when its LCApplicationId is read.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes the hd_lc_application records matching the criteria.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to delete.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        ' Criteria delete against a named database, outside any transaction.
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes the hd_lc_application records matching the criteria within a transaction.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to delete.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Delete(criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
        ' Criteria delete inside a transaction on the default connection string.
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes hd_lc_application records within a transaction.
    ''' </summary>
    ''' <param name="criteria">The where clause selecting the records to delete; when empty the record is matched by the LCApplicationId of hd_lc_application.</param>
    ''' <returns>An integer indicating the number of rows affected in the database.</returns>
    Public Shared Function Delete(hd_lc_application As hd_lc_application, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
        ' The database is resolved exactly as in Insert and Update, so the same empty-name
        ' fallback applies.
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim sqlCommand As StringBuilder = New StringBuilder
        ' Without criteria the text becomes 'delete from hd_lc_application where LCApplicationId =
        ' @LCApplicationId'. With criteria 'Amount = 0' it becomes 'delete from hd_lc_application
        ' where Amount = 0', which removes every matching row. Both branches append a where
        ' clause, so no path here emits a bare 'delete from' statement.
        sqlCommand.AppendFormat("delete from hd_lc_application")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where LCApplicationId =  {0}", db.BuildParameterName("LCApplicationId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        Dim command As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The key parameter is tied to the same empty-criteria test that chose the key clause, so
        ' the placeholder and its parameter are always added together.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("LCApplicationId"), DbType.Int32, hd_lc_application.LCApplicationId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of deleted rows. 0 means nothing matched, not a failure.
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch e As Exception
            Throw e
        Finally
            ' The cleanup matches Insert and Update. A caller's transaction keeps its connection
            ' open, and otherwise a still-open connection is closed.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve"

    ''' <summary>
    ''' <para>Retrieves records from the hd_lc_application table.</para>
    ''' <para>All records are retrieved from the hd_lc_application table if the criteria is not specified.</para>
    ''' </summary>
    ''' <param name="criteria">All records are retrieved if the criteria is not specified.</param>
    ''' <returns>An instance of <see cref="List(Of hd_lc_application)"/> class that has the record(s) retrieved.</returns>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of hd_lc_application)
        ' The criteria is appended after ' where ' exactly as given, so it must be SQL the server
        ' accepts. For example, criteria 'LcStatus = 2' gives 'select * from hd_lc_application
        ' where LcStatus = 2', and an empty or Nothing criteria returns every row.
        Dim sqlCommand As String = "select * from hd_lc_application"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If
        ' The database is resolved after the text is built. An empty name falls back to
        ' ConfigManager.ConnectionStringName, as elsewhere in this class.
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim dr As IDataReader = Nothing

        Try
            ' The reader is produced directly from the text, with no parameters. BuildList
            ' consumes every row while the reader is open, so the returned list is fully filled
            ' before the reader is closed.
            dr = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dr)
        Catch e As Exception
            Throw e
        Finally
            ' The reader is closed even when BuildList throws partway through, and the IsClosed
            ' check makes this harmless if it was already closed. Closing the reader releases the
            ' connection that ExecuteReader opened for it.
            If (dr IsNot Nothing) AndAlso (dr.IsClosed = False) Then
                dr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' <para>Retrieves all records from the hd_lc_application table.</para>
    ''' </summary>
    ''' <returns>An instance of <see cref="List(Of hd_lc_application)"/> class that has the record(s) retrieved.</returns>
    Public Shared Function Retrieve() As List(Of hd_lc_application)
        ' Both empty strings mean no where clause and the default connection string, so this
        ' returns every row of the table.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' <para>Retrieves records from the hd_lc_application table.</para>
    ''' <para>All records are retrieved from the hd_lc_application table if the criteria is not specified.</para>
    ''' </summary>
    ''' <param name="criteria">All records are retrieved if the criteria is not specified.</param>
    ''' <returns>An instance of <see cref="List(Of hd_lc_application)"/> class that has the record(s) retrieved.</returns>
    Public Shared Function Retrieve(criteria As String) As List(Of hd_lc_application)
        ' Criteria only, on the default connection string. An empty criteria returns every row.
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' The integer key is formatted into the criteria text, so 42 becomes 'LCApplicationId = 42'.
    ''' The first row found is returned, or Nothing when no row has that id, so callers must test
    ''' for Nothing before using the result.
    ''' </summary>
    Public Shared Function RetrieveByKey(lcapplicationid As Integer, connectionStringName As String) As hd_lc_application
        Dim results As List(Of hd_lc_application) = Retrieve(String.Format("LCApplicationId = {0}", lcapplicationid), connectionStringName)
        If results.Count = 0 Then
            Return Nothing
        End If
        Return results(0)
    End Function

    ''' <summary>
    ''' Key lookup on the default connection string, with the same Nothing-when-absent result.
    ''' </summary>
    Public Shared Function RetrieveByKey(lcapplicationid As Integer) As hd_lc_application
        Return RetrieveByKey(lcapplicationid, String.Empty)
    End Function

#End Region

#Region "BuildModel"

    ''' <summary>
    ''' Maps every remaining row of an open reader to a new hd_lc_application. It advances the
    ''' reader to the end but does not close it, leaving that to the caller, which is Retrieve's
    ''' Finally block.
    ''' </summary>
    Private Shared Function BuildList(dataReader As IDataReader) As List(Of hd_lc_application)

        Dim resultList As List(Of hd_lc_application) = New List(Of hd_lc_application)
        Dim hd_lc_application As hd_lc_application

        ' Each column is looked up by name, so the query feeding this reader must return every
        ' column named below. 'select * from hd_lc_application' in Retrieve satisfies that.
        While dataReader.Read()
            hd_lc_application = New hd_lc_application
            ' NULL columns are skipped, leaving the property as a new hd_lc_application holds it.
            ' Non-null values are converted with CInt, CStr, CDec, CDate or CBool. Unlike Insert
            ' and Update, this reads LCApplicationId, so retrieved objects carry their key and can
            ' be passed back to the key-based Update and Delete.
            If IsDBNull(dataReader("LCApplicationId")) = False Then hd_lc_application.LCApplicationId = CInt(dataReader("LCApplicationId"))
            If IsDBNull(dataReader("LCReferenceNo")) = False Then hd_lc_application.LCReferenceNo = CStr(dataReader("LCReferenceNo"))
            If IsDBNull(dataReader("ApplicantName")) = False Then hd_lc_application.ApplicantName = CStr(dataReader("ApplicantName"))
            If IsDBNull(dataReader("ApplicantAddrLine1")) = False Then hd_lc_application.ApplicantAddrLine1 = CStr(dataReader("ApplicantAddrLine1"))
            If IsDBNull(dataReader("ApplicantAddrLine2")) = False Then hd_lc_application.ApplicantAddrLine2 = CStr(dataReader("ApplicantAddrLine2"))
            If IsDBNull(dataReader("ApplicantAddrLine3")) = False Then hd_lc_application.ApplicantAddrLine3 = CStr(dataReader("ApplicantAddrLine3"))
            If IsDBNull(dataReader("BeneficiaryName")) = False Then hd_lc_application.BeneficiaryName = CStr(dataReader("BeneficiaryName"))
            If IsDBNull(dataReader("BeneficiaryAddrLine1")) = False Then hd_lc_application.BeneficiaryAddrLine1 = CStr(dataReader("BeneficiaryAddrLine1"))
            If IsDBNull(dataReader("BeneficiaryAddrLine2")) = False Then hd_lc_application.BeneficiaryAddrLine2 = CStr(dataReader("BeneficiaryAddrLine2"))
            If IsDBNull(dataReader("BeneficiaryAddrLine3")) = False Then hd_lc_application.BeneficiaryAddrLine3 = CStr(dataReader("BeneficiaryAddrLine3"))
            ' Amount, UnitPrice and ConfirmationCharges come back as Decimal through CDec. A NULL
            ' column leaves the property unset, which is exactly the state that Update treats as
            ' 'leave the column alone'. A retrieved object passed straight to Update therefore
            ' rewrites its non-null columns with their current values and leaves null columns
            ' untouched.
            If IsDBNull(dataReader("Amount")) = False Then hd_lc_application.Amount = CDec(dataReader("Amount"))
            If IsDBNull(dataReader("Specification")) = False Then hd_lc_application.Specification = CStr(dataReader("Specification"))
            If IsDBNull(dataReader("UnitPrice")) = False Then hd_lc_application.UnitPrice = CDec(dataReader("UnitPrice"))
            If IsDBNull(dataReader("Quantity")) = False Then hd_lc_application.Quantity = CInt(dataReader("Quantity"))
            ' Dates are read with CDate. A NULL date leaves the property unset rather than setting
            ' it to DateTime.MinValue.
            If IsDBNull(dataReader("LCExpiryDate")) = False Then hd_lc_application.LCExpiryDate = CDate(dataReader("LCExpiryDate"))
            If IsDBNull(dataReader("LCPeriod")) = False Then hd_lc_application.LCPeriod = CInt(dataReader("LCPeriod"))
            If IsDBNull(dataReader("DeliveryDate")) = False Then hd_lc_application.DeliveryDate = CDate(dataReader("DeliveryDate"))
            If IsDBNull(dataReader("DispatchFor")) = False Then hd_lc_application.DispatchFor = CStr(dataReader("DispatchFor"))
            If IsDBNull(dataReader("DispatchOn")) = False Then hd_lc_application.DispatchOn = CDate(dataReader("DispatchOn"))
            If IsDBNull(dataReader("Consignee")) = False Then hd_lc_application.Consignee = CStr(dataReader("Consignee"))
            If IsDBNull(dataReader("UltimateConsignee")) = False Then hd_lc_application.UltimateConsignee = CStr(dataReader("UltimateConsignee"))
            If IsDBNull(dataReader("ConfirmationCharges")) = False Then hd_lc_application.ConfirmationCharges = CDec(dataReader("ConfirmationCharges"))
            If IsDBNull(dataReader("Remarks")) = False Then hd_lc_application.Remarks = CStr(dataReader("Remarks"))
            ' Boolean columns come through CBool. A NULL boolean stays unset, so True, False and
            ' unknown remain distinct on the object.
            If IsDBNull(dataReader("PassFlag")) = False Then hd_lc_application.PassFlag = CBool(dataReader("PassFlag"))
            If IsDBNull(dataReader("AuthorizedBy")) = False Then hd_lc_application.AuthorizedBy = CInt(dataReader("AuthorizedBy"))
            If IsDBNull(dataReader("EnteredBy")) = False Then hd_lc_application.EnteredBy = CInt(dataReader("EnteredBy"))
            If IsDBNull(dataReader("LCClose")) = False Then hd_lc_application.LCClose = CBool(dataReader("LCClose"))
            If IsDBNull(dataReader("LCClosingDate")) = False Then hd_lc_application.LCClosingDate = CDate(dataReader("LCClosingDate"))
            If IsDBNull(dataReader("LCDate")) = False Then hd_lc_application.LCDate = CDate(dataReader("LCDate"))
            If IsDBNull(dataReader("CreatedBy")) = False Then hd_lc_application.CreatedBy = CInt(dataReader("CreatedBy"))
            If IsDBNull(dataReader("CreatedOn")) = False Then hd_lc_application.CreatedOn = CDate(dataReader("CreatedOn"))
            If IsDBNull(dataReader("LastModifyBy")) = False Then hd_lc_application.LastModifyBy = CInt(dataReader("LastModifyBy"))
            If IsDBNull(dataReader("LastModifiedOn")) = False Then hd_lc_application.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            If IsDBNull(dataReader("LcTypeId")) = False Then hd_lc_application.LcTypeId = CInt(dataReader("LcTypeId"))
            If IsDBNull(dataReader("LcDescription")) = False Then hd_lc_application.LcDescription = CStr(dataReader("LcDescription"))
            If IsDBNull(dataReader("LcStatus")) = False Then hd_lc_application.LcStatus = CInt(dataReader("LcStatus"))
            If IsDBNull(dataReader("PlaceOfExpiry")) = False Then hd_lc_application.PlaceOfExpiry = CStr(dataReader("PlaceOfExpiry"))
            If IsDBNull(dataReader("CurrencyCode")) = False Then hd_lc_application.CurrencyCode = CStr(dataReader("CurrencyCode"))
            If IsDBNull(dataReader("ShipmentFrom")) = False Then hd_lc_application.ShipmentFrom = CStr(dataReader("ShipmentFrom"))
            If IsDBNull(dataReader("ShipmentTo")) = False Then hd_lc_application.ShipmentTo = CStr(dataReader("ShipmentTo"))
            If IsDBNull(dataReader("LastShipmentDate")) = False Then hd_lc_application.LastShipmentDate = CDate(dataReader("LastShipmentDate"))
            If IsDBNull(dataReader("NewShipmentPeriod")) = False Then hd_lc_application.NewShipmentPeriod = CInt(dataReader("NewShipmentPeriod"))
            If IsDBNull(dataReader("NewPlaceOfLoading")) = False Then hd_lc_application.NewPlaceOfLoading = CStr(dataReader("NewPlaceOfLoading"))
            If IsDBNull(dataReader("NewPlaceOfDischarge")) = False Then hd_lc_application.NewPlaceOfDischarge = CStr(dataReader("NewPlaceOfDischarge"))
            If IsDBNull(dataReader("PrincipleAccountNo")) = False Then hd_lc_application.PrincipleAccountNo = CStr(dataReader("PrincipleAccountNo"))
            If IsDBNull(dataReader("FeeAccountNo")) = False Then hd_lc_application.FeeAccountNo = CStr(dataReader("FeeAccountNo"))
            If IsDBNull(dataReader("IsImport")) = False Then hd_lc_application.IsImport = CBool(dataReader("IsImport"))
            If IsDBNull(dataReader("GoodsDescription")) = False Then hd_lc_application.GoodsDescription = CStr(dataReader("GoodsDescription"))
            If IsDBNull(dataReader("BeneficiaryBankAddress")) = False Then hd_lc_application.BeneficiaryBankAddress = CStr(dataReader("BeneficiaryBankAddress"))
            If IsDBNull(dataReader("BeneficiaryBankName")) = False Then hd_lc_application.BeneficiaryBankName = CStr(dataReader("BeneficiaryBankName"))
            If IsDBNull(dataReader("IsPartShipments")) = False Then hd_lc_application.IsPartShipments = CBool(dataReader("IsPartShipments"))
            If IsDBNull(dataReader("IsTransshipment")) = False Then hd_lc_application.IsTransshipment = CBool(dataReader("IsTransshipment"))
            If IsDBNull(dataReader("ShipmentTerms")) = False Then hd_lc_application.ShipmentTerms = CStr(dataReader("ShipmentTerms"))

            ' Each row gets its own instance, created at the top of the loop, so the list never
            ' holds the same object twice.
            resultList.Add(hd_lc_application)
        End While

        ' An empty reader yields an empty list, never Nothing. ToListOfObjects and ToDataTable
        ' below differ here: they return Nothing for empty input.
        Return resultList

    End Function

    ''' <summary>
    ''' This method maps the rows of a datatable to a list of hd_lc_applications.
    ''' </summary>
    ''' <param name="dt">A datatable whose rows correspond to hd_lc_application records.</param>
    ''' <returns>An instance of <see cref="List(Of hd_lc_application)"/> class, or Nothing when the table has no rows.</returns>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of hd_lc_application)
        ' Zero rows returns Nothing rather than an empty list, so callers must test for Nothing
        ' before iterating.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim hd_lc_applicationList As List(Of hd_lc_application) = New List(Of hd_lc_application)
        ' This first instance exists only so that GetType().GetProperties() can list the public
        ' properties. It is replaced by a fresh instance for each row.
        Dim hd_lc_application As hd_lc_application = New hd_lc_application

        ' Every public property is mapped, so the DataTable must have a column whose name matches
        ' each property name. A missing column makes the DataRow indexer throw an
        ' ArgumentException.
        Dim properties As PropertyInfo() = hd_lc_application.GetType().GetProperties()
        Dim dr As DataRow
        For count As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(count)
            ' A new object per row keeps the list entries independent of one another.
            hd_lc_application = New hd_lc_application
            For Each pi As PropertyInfo In properties
                ' DBNull becomes Nothing for the property. Any other value is assigned as stored
                ' in the row, so the column's data type must be assignable to the property type,
                ' for example an Int32 column into an Integer or Nullable(Of Integer) property.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(hd_lc_application, Nothing, Nothing)
                Else
                    pi.SetValue(hd_lc_application, dr(pi.Name), Nothing)
                End If
            Next
            hd_lc_applicationList.Add(hd_lc_application)
        Next
        hd_lc_application = Nothing
        properties = Nothing
        Return hd_lc_applicationList
    End Function

    ''' <summary>
    ''' This method maps a list of hd_lc_applications to a datatable.
    ''' </summary>
    ''' <param name="hd_lc_applicationList">A list of hd_lc_application records.</param>
    ''' <returns>An instance of <see cref="Datatable"/> class, or Nothing when the list is empty.</returns>
    Public Shared Function ToDataTable(hd_lc_applicationList As List(Of hd_lc_application)) As DataTable
        ' An empty list returns Nothing instead of an empty table. The property list is taken from
        ' the first item's runtime type, so every item must expose those same properties for the
        ' per-row GetValue calls to succeed.
        If hd_lc_applicationList.Count = 0 Then
            Return Nothing
        End If
        Dim properties As PropertyInfo() = hd_lc_applicationList.Item(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable
        For Count As Integer = 0 To properties.Length - 1
            Dim propertyInformation As PropertyInfo = properties(Count)
            ' DataColumn does not accept Nullable(Of T) as a column type, so for a generic
            ' property type the underlying type name is cut out of the type's display name and
            ' resolved again. For example, 'System.Nullable`1[System.Int32]' cut from the '['
            ' gives '[System.Int32]'. Removing the brackets leaves 'System.Int32', which
            ' Type.GetType resolves case-insensitively and without throwing.
            If propertyInformation.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(propertyInformation.Name, System.Type.GetType(propertyInformation.PropertyType.ToString().Substring(propertyInformation.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types, such as String, are used directly as the column type.
                dt.Columns.Add(New DataColumn(propertyInformation.Name, propertyInformation.PropertyType))
            End If
        Next
        Dim dr As DataRow
        For Count As Integer = 0 To hd_lc_applicationList.Count - 1
            Dim hd_lc_application As hd_lc_application = hd_lc_applicationList.Item(Count)
            ' One row per list item. NewRow creates it with the column set built above.
            dr = dt.NewRow()
            For Each propertyInformation As PropertyInfo In properties
                ' A Nothing property becomes DBNull.Value, which is how a DataRow holds a missing
                ' value. Otherwise the value is stored, and a Nullable value arrives as its
                ' underlying type because boxing unwraps it, which matches the column type chosen
                ' above.
                If propertyInformation.GetValue(hd_lc_application, Nothing) Is Nothing Then
                    dr(propertyInformation.Name) = DBNull.Value
                Else
                    dr(propertyInformation.Name) = propertyInformation.GetValue(hd_lc_application, Nothing)
                End If
            Next
            ' The row joins the table only here, after all its columns are set. NewRow alone does
            ' not attach it.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        properties = Nothing
        ' Returns a table with one column per public property and one row per list item, in list
        ' order.
        Return dt
    End Function


#End Region

End Class
' END CLASS DEFINITION hd_lc_applicationDalc

End Namespace
