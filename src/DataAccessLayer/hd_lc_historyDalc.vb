Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


Namespace DataAccessLayer
''' <summary>
''' A data access class for working directly with assets in the hd_lc_history table.
''' </summary>
Public Class hd_lc_historyDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Inserts using the connection named by ConfigManager.ConnectionStringName, with no
    ''' transaction. Nothing is passed to the ByRef key parameter, so the key the database generates
    ''' is dropped and the caller cannot read it. Use an overload with a ByRef LCHistoryId argument
    ''' when the new key is needed.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history)
        Hd_Lc_HistoryDalc.Insert(hd_lc_history, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts on the named connection with no transaction. An empty or Nothing name falls back to
    ''' the configured default inside the full overload. The generated LCHistoryId is dropped
    ''' because Nothing fills the ByRef slot.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history, ByVal connectionStringName As String)
        Hd_Lc_HistoryDalc.Insert(hd_lc_history, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts on the default connection and writes the new LCHistoryId back into the caller's
    ''' variable. The value comes from the scalar the insert batch returns.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history, ByRef LCHistoryId As Integer)
        Hd_Lc_HistoryDalc.Insert(hd_lc_history, Nothing, String.Empty, LCHistoryId)
    End Sub

    ''' <summary>
    ''' Same as the previous overload, but on the named connection. LCHistoryId receives the
    ''' generated key once the insert succeeds.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history, ByVal connectionStringName As String, ByRef LCHistoryId As Integer)
        Hd_Lc_HistoryDalc.Insert(hd_lc_history, Nothing, connectionStringName, LCHistoryId)
    End Sub

    ''' <summary>
    ''' Runs the insert inside the caller's transaction and returns the new key through LCHistoryId.
    ''' The Database object is still built from the default connection name. It supplies the
    ''' parameter naming, while the command runs on the connection owned by the transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction, ByRef LCHistoryId As Integer)
        Hd_Lc_HistoryDalc.Insert(hd_lc_history, transaction, String.Empty, LCHistoryId)
    End Sub

    ''' <summary>
    ''' Inserts inside the caller's transaction on the named database. The generated key is dropped
    ''' because Nothing fills the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Hd_Lc_HistoryDalc.Insert(hd_lc_history, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts inside the caller's transaction using the default connection name. The generated key
    ''' is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction)
        Hd_Lc_HistoryDalc.Insert(hd_lc_history, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Every other Insert overload ends here. It builds one parameterised INSERT batch for all 39
    ''' data columns and fills one parameter per column from the entity. It then runs the batch with
    ''' ExecuteScalar, so the scalar the batch selects becomes LCHistoryId. With a transaction, the
    ''' command joins it and the connection is left to the caller. Without one, the method runs on
    ''' its own connection and closes it afterwards. The entity must not be Nothing, because every
    ''' property is read without a check.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCHistoryId As Integer)
        Dim db As Database
        ' Nothing and String.Empty both count as no name here. Every overload that leaves the name
        ' out therefore reaches the same configured connection.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCmd As DbCommand
        Dim sqlQuery As New StringBuilder
        ' The column list and the VALUES placeholders are written separately and matched only by
        ' position. Adding, removing or moving a column means making the same change in both lists
        ' and adding a matching parameter below.
        sqlQuery.Append("insert into hd_lc_history(")
        ' LCHistoryId is not in this list, so the database assigns it. The batch reads it back
        ' through scope_identity. All 39 remaining columns are always written, whether or not the
        ' entity property is set.
        sqlQuery.Append("[LCApplicationId], [LCReferenceNo], [ApplicantName], [ApplicantAddrLine1], [ApplicantAddrLine2], [ApplicantAddrLine3], [BeneficiaryName], [BeneficiaryAddrLine1], [BeneficiaryAddrLine2], [BeneficiaryAddrLine3], [Amount], [Specification], [UnitPrice], [Quantity], [LCExpiryDate], [LCPeriod], [DeliveryDate], [DispatchFor], [DispatchOn], [Consignee], [UltimateConsignee], [ConfirmationCharges], [Remarks], [PassFlag], [AuthorizedBy], [EnteredBy], [LCClose], [LCClosingDate], [LCDate], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [LcTypeId], [LcDescription], [LcStatus], [PlaceOfExpiry], [CurrencyCode], [LCHistoryDate]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so on a SQL Server database
        ' this yields @LCApplicationId. The same call is used again when the parameter is added,
        ' so the placeholder text and the parameter name always agree.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("LCApplicationId"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LCReferenceNo"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ApplicantName"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ApplicantAddrLine1"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ApplicantAddrLine2"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ApplicantAddrLine3"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryName"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryAddrLine1"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryAddrLine2"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BeneficiaryAddrLine3"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Amount"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Specification"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("UnitPrice"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Quantity"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LCExpiryDate"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LCPeriod"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("DeliveryDate"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("DispatchFor"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("DispatchOn"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Consignee"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("UltimateConsignee"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ConfirmationCharges"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassFlag"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AuthorizedBy"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LCClose"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LCClosingDate"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LCDate"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LcTypeId"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LcDescription"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LcStatus"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("PlaceOfExpiry"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CurrencyCode"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LCHistoryDate"))


        ' The closing bracket ends the VALUES list. The SELECT that follows runs in the same
        ' command as the insert.
        sqlQuery.Append(")")
        ' scope_identity returns the identity value created by this batch's own insert, not one
        ' created by a trigger or another session. This lets the single ExecuteScalar call both
        ' insert the row and hand back its new key.
        sqlQuery.Append(" select scope_identity()")

        ' The SQL text is complete before the command is created. Parameters are attached
        ' afterwards and are matched by name, not by position.
        sqlCmd = db.GetSqlStringCommand(sqlQuery.ToString())

        ' A property left as Nothing must be sent as DBNull.Value, because ADO.NET turns only
        ' DBNull into SQL NULL. The same pattern repeats for each column below.
        Dim paramValueThis As Object
        If hd_lc_history.LCApplicationId IsNot Nothing Then
            paramValueThis = hd_lc_history.LCApplicationId
        Else
            paramValueThis = DBNull.Value
        End If
        ' The DbType here must suit the column. An Int32 parameter given a value outside the Int32
        ' range fails when the command runs, not when the parameter is added.
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCApplicationId"), DbType.Int32, paramValueThis)

        Dim paramValueThisLcReferenceNo As Object
        If hd_lc_history.LCReferenceNo IsNot Nothing Then
            paramValueThisLcReferenceNo = hd_lc_history.LCReferenceNo
        Else
            paramValueThisLcReferenceNo = DBNull.Value
        End If
        ' String columns have no sentinel on insert. An empty string is stored as an empty string,
        ' and only Nothing becomes NULL.
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCReferenceNo"), DbType.String, paramValueThisLcReferenceNo)

        Dim paramValueThisApplicantName As Object
        If hd_lc_history.ApplicantName IsNot Nothing Then
            paramValueThisApplicantName = hd_lc_history.ApplicantName
        Else
            paramValueThisApplicantName = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantName"), DbType.String, paramValueThisApplicantName)

        Dim paramValueThisApplicantAddrLine1 As Object
        If hd_lc_history.ApplicantAddrLine1 IsNot Nothing Then
            paramValueThisApplicantAddrLine1 = hd_lc_history.ApplicantAddrLine1
        Else
            paramValueThisApplicantAddrLine1 = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantAddrLine1"), DbType.String, paramValueThisApplicantAddrLine1)

        Dim paramValueThisApplicantAddrLine2 As Object
        If hd_lc_history.ApplicantAddrLine2 IsNot Nothing Then
            paramValueThisApplicantAddrLine2 = hd_lc_history.ApplicantAddrLine2
        Else
            paramValueThisApplicantAddrLine2 = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantAddrLine2"), DbType.String, paramValueThisApplicantAddrLine2)

        Dim paramValueThisApplicantAddrLine3 As Object
        If hd_lc_history.ApplicantAddrLine3 IsNot Nothing Then
            paramValueThisApplicantAddrLine3 = hd_lc_history.ApplicantAddrLine3
        Else
            paramValueThisApplicantAddrLine3 = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantAddrLine3"), DbType.String, paramValueThisApplicantAddrLine3)

        Dim paramValueThisBeneficiaryName As Object
        If hd_lc_history.BeneficiaryName IsNot Nothing Then
            paramValueThisBeneficiaryName = hd_lc_history.BeneficiaryName
        Else
            paramValueThisBeneficiaryName = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryName"), DbType.String, paramValueThisBeneficiaryName)

        Dim paramValueThisBeneficiaryAddrLine1 As Object
        If hd_lc_history.BeneficiaryAddrLine1 IsNot Nothing Then
            paramValueThisBeneficiaryAddrLine1 = hd_lc_history.BeneficiaryAddrLine1
        Else
            paramValueThisBeneficiaryAddrLine1 = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryAddrLine1"), DbType.String, paramValueThisBeneficiaryAddrLine1)

        Dim paramValueThisBeneficiaryAddrLine2 As Object
        If hd_lc_history.BeneficiaryAddrLine2 IsNot Nothing Then
            paramValueThisBeneficiaryAddrLine2 = hd_lc_history.BeneficiaryAddrLine2
        Else
            paramValueThisBeneficiaryAddrLine2 = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryAddrLine2"), DbType.String, paramValueThisBeneficiaryAddrLine2)

        Dim paramValueThisBeneficiaryAddrLine3 As Object
        If hd_lc_history.BeneficiaryAddrLine3 IsNot Nothing Then
            paramValueThisBeneficiaryAddrLine3 = hd_lc_history.BeneficiaryAddrLine3
        Else
            paramValueThisBeneficiaryAddrLine3 = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryAddrLine3"), DbType.String, paramValueThisBeneficiaryAddrLine3)

        Dim paramValueThisAmount As Object
        If hd_lc_history.Amount IsNot Nothing Then
            paramValueThisAmount = hd_lc_history.Amount
        Else
            paramValueThisAmount = DBNull.Value
        End If
        ' Amount, UnitPrice and ConfirmationCharges go out as Decimal. On insert a set value is
        ' sent unchanged; only Nothing is turned into NULL.
        db.AddInParameter(sqlCmd, db.BuildParameterName("Amount"), DbType.Decimal, paramValueThisAmount)

        Dim paramValueThisSpecification As Object
        If hd_lc_history.Specification IsNot Nothing Then
            paramValueThisSpecification = hd_lc_history.Specification
        Else
            paramValueThisSpecification = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("Specification"), DbType.String, paramValueThisSpecification)

        Dim paramValueThisUnitPrice As Object
        If hd_lc_history.UnitPrice IsNot Nothing Then
            paramValueThisUnitPrice = hd_lc_history.UnitPrice
        Else
            paramValueThisUnitPrice = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("UnitPrice"), DbType.Decimal, paramValueThisUnitPrice)

        Dim paramValueThisQuantity As Object
        If hd_lc_history.Quantity IsNot Nothing Then
            paramValueThisQuantity = hd_lc_history.Quantity
        Else
            paramValueThisQuantity = DBNull.Value
        End If
        ' Integer columns such as Quantity are passed through unchanged when set, and only Nothing
        ' is turned into NULL in this method.
        db.AddInParameter(sqlCmd, db.BuildParameterName("Quantity"), DbType.Int32, paramValueThisQuantity)

        Dim paramValueThisLCExpiryDate As Object
        ' Date columns also treat DateTime.MinValue as empty. A Nullable date that holds
        ' 01/01/0001 is stored as NULL rather than sent as is, and that value is outside the SQL
        ' Server datetime range, which begins in 1753. The same test is used for all eight date
        ' columns in this method.
        If hd_lc_history.LCExpiryDate IsNot Nothing AndAlso hd_lc_history.LCExpiryDate.Value <> DateTime.MinValue Then
            paramValueThisLCExpiryDate = hd_lc_history.LCExpiryDate
        Else
            paramValueThisLCExpiryDate = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCExpiryDate"), DbType.DateTime, paramValueThisLCExpiryDate)

        Dim paramValueThisLCPeriod As Object
        If hd_lc_history.LCPeriod IsNot Nothing Then
            paramValueThisLCPeriod = hd_lc_history.LCPeriod
        Else
            paramValueThisLCPeriod = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCPeriod"), DbType.Int32, paramValueThisLCPeriod)

        Dim paramValueThisDeliveryDate As Object
        If hd_lc_history.DeliveryDate IsNot Nothing AndAlso hd_lc_history.DeliveryDate.Value <> DateTime.MinValue Then
            paramValueThisDeliveryDate = hd_lc_history.DeliveryDate
        Else
            paramValueThisDeliveryDate = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("DeliveryDate"), DbType.DateTime, paramValueThisDeliveryDate)

        Dim paramValueThisDispatchFor As Object
        If hd_lc_history.DispatchFor IsNot Nothing Then
            paramValueThisDispatchFor = hd_lc_history.DispatchFor
        Else
            paramValueThisDispatchFor = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("DispatchFor"), DbType.String, paramValueThisDispatchFor)

        Dim paramValueThisDispatchOn As Object
        If hd_lc_history.DispatchOn IsNot Nothing AndAlso hd_lc_history.DispatchOn.Value <> DateTime.MinValue Then
            paramValueThisDispatchOn = hd_lc_history.DispatchOn
        Else
            paramValueThisDispatchOn = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("DispatchOn"), DbType.DateTime, paramValueThisDispatchOn)

        Dim paramValueThisConsignee As Object
        If hd_lc_history.Consignee IsNot Nothing Then
            paramValueThisConsignee = hd_lc_history.Consignee
        Else
            paramValueThisConsignee = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("Consignee"), DbType.String, paramValueThisConsignee)

        Dim paramValueThisUltimateConsignee As Object
        If hd_lc_history.UltimateConsignee IsNot Nothing Then
            paramValueThisUltimateConsignee = hd_lc_history.UltimateConsignee
        Else
            paramValueThisUltimateConsignee = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("UltimateConsignee"), DbType.String, paramValueThisUltimateConsignee)

        Dim paramValueThisConfirmationCharges As Object
        If hd_lc_history.ConfirmationCharges IsNot Nothing Then
            paramValueThisConfirmationCharges = hd_lc_history.ConfirmationCharges
        Else
            paramValueThisConfirmationCharges = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("ConfirmationCharges"), DbType.Decimal, paramValueThisConfirmationCharges)

        Dim paramValueThisRemarks As Object
        If hd_lc_history.Remarks IsNot Nothing Then
            paramValueThisRemarks = hd_lc_history.Remarks
        Else
            paramValueThisRemarks = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("Remarks"), DbType.String, paramValueThisRemarks)

        Dim paramValueThisPassFlag As Object
        If hd_lc_history.PassFlag IsNot Nothing Then
            paramValueThisPassFlag = hd_lc_history.PassFlag
        Else
            paramValueThisPassFlag = DBNull.Value
        End If
        ' Boolean flags are written as given, so a False value is stored as False and only Nothing
        ' becomes NULL.
        db.AddInParameter(sqlCmd, db.BuildParameterName("PassFlag"), DbType.Boolean, paramValueThisPassFlag)

        Dim paramValueThisAuthorizedBy As Object
        If hd_lc_history.AuthorizedBy IsNot Nothing Then
            paramValueThisAuthorizedBy = hd_lc_history.AuthorizedBy
        Else
            paramValueThisAuthorizedBy = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("AuthorizedBy"), DbType.Int32, paramValueThisAuthorizedBy)

        Dim paramValueThisEnteredBy As Object
        If hd_lc_history.EnteredBy IsNot Nothing Then
            paramValueThisEnteredBy = hd_lc_history.EnteredBy
        Else
            paramValueThisEnteredBy = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValueThisEnteredBy)

        Dim paramValueThisLCClose As Object
        If hd_lc_history.LCClose IsNot Nothing Then
            paramValueThisLCClose = hd_lc_history.LCClose
        Else
            paramValueThisLCClose = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCClose"), DbType.Boolean, paramValueThisLCClose)

        Dim paramValueThisLCClosingDate As Object
        If hd_lc_history.LCClosingDate IsNot Nothing AndAlso hd_lc_history.LCClosingDate.Value <> DateTime.MinValue Then
            paramValueThisLCClosingDate = hd_lc_history.LCClosingDate
        Else
            paramValueThisLCClosingDate = DBNull.Value
        End If
        ' LCClosingDate follows the same rule as the other dates: Nothing or MinValue becomes
        ' NULL, any other value is stored unchanged.
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCClosingDate"), DbType.DateTime, paramValueThisLCClosingDate)

        Dim paramValueThisLCDate As Object
        If hd_lc_history.LCDate IsNot Nothing AndAlso hd_lc_history.LCDate.Value <> DateTime.MinValue Then
            paramValueThisLCDate = hd_lc_history.LCDate
        Else
            paramValueThisLCDate = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCDate"), DbType.DateTime, paramValueThisLCDate)

        Dim paramValueThisCreatedBy As Object
        If hd_lc_history.CreatedBy IsNot Nothing Then
            paramValueThisCreatedBy = hd_lc_history.CreatedBy
        Else
            paramValueThisCreatedBy = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValueThisCreatedBy)

        Dim paramValueThisCreatedOn As Object
        If hd_lc_history.CreatedOn IsNot Nothing AndAlso hd_lc_history.CreatedOn.Value <> DateTime.MinValue Then
            paramValueThisCreatedOn = hd_lc_history.CreatedOn
        Else
            paramValueThisCreatedOn = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValueThisCreatedOn)

        Dim paramValueThisLastModifyBy As Object
        If hd_lc_history.LastModifyBy IsNot Nothing Then
            paramValueThisLastModifyBy = hd_lc_history.LastModifyBy
        Else
            paramValueThisLastModifyBy = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValueThisLastModifyBy)

        Dim paramValueThisLastModifiedOn As Object
        If hd_lc_history.LastModifiedOn IsNot Nothing AndAlso hd_lc_history.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValueThisLastModifiedOn = hd_lc_history.LastModifiedOn
        Else
            paramValueThisLastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValueThisLastModifiedOn)

        Dim paramValueThisLcTypeId As Object
        If hd_lc_history.LcTypeId IsNot Nothing Then
            paramValueThisLcTypeId = hd_lc_history.LcTypeId
        Else
            paramValueThisLcTypeId = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LcTypeId"), DbType.Int32, paramValueThisLcTypeId)

        Dim paramValueThisLcDescription As Object
        If hd_lc_history.LcDescription IsNot Nothing Then
            paramValueThisLcDescription = hd_lc_history.LcDescription
        Else
            paramValueThisLcDescription = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LcDescription"), DbType.String, paramValueThisLcDescription)

        Dim paramValueThisLcStatus As Object
        If hd_lc_history.LcStatus IsNot Nothing Then
            paramValueThisLcStatus = hd_lc_history.LcStatus
        Else
            paramValueThisLcStatus = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LcStatus"), DbType.Int32, paramValueThisLcStatus)

        Dim paramValueThisPlaceOfExpiry As Object
        If hd_lc_history.PlaceOfExpiry IsNot Nothing Then
            paramValueThisPlaceOfExpiry = hd_lc_history.PlaceOfExpiry
        Else
            paramValueThisPlaceOfExpiry = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("PlaceOfExpiry"), DbType.String, paramValueThisPlaceOfExpiry)

        Dim paramValueThisCurrencyCode As Object
        If hd_lc_history.CurrencyCode IsNot Nothing Then
            paramValueThisCurrencyCode = hd_lc_history.CurrencyCode
        Else
            paramValueThisCurrencyCode = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("CurrencyCode"), DbType.String, paramValueThisCurrencyCode)

        Dim paramValueThisLCHistoryDate As Object
        If hd_lc_history.LCHistoryDate IsNot Nothing AndAlso hd_lc_history.LCHistoryDate.Value <> DateTime.MinValue Then
            paramValueThisLCHistoryDate = hd_lc_history.LCHistoryDate
        Else
            paramValueThisLCHistoryDate = DBNull.Value
        End If
        ' This is the last of the 39 parameters. Its name and order match the final placeholder
        ' built above.
        db.AddInParameter(sqlCmd, db.BuildParameterName("LCHistoryDate"), DbType.DateTime, paramValueThisLCHistoryDate)


        ' A transaction decides which connection is used. Without one, the library opens a
        ' connection just for this call. With one, the command joins the transaction's open
        ' connection and must not close it.
        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns an Object. Here it is converted implicitly to Integer, the
                ' type of the ByRef parameter. For example, a new row with identity 1057 comes
                ' back from scope_identity as the numeric value 1057 and is stored as the Integer
                ' 1057.
                LCHistoryId = db.ExecuteScalar(sqlCmd)
            Else
                LCHistoryId = db.ExecuteScalar(sqlCmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. With a transaction,
            ' the connection belongs to the caller, who may still run more commands and must
            ' commit or roll back on it.
            If transaction Is Nothing Then
                If sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                    sqlCmd.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Updates by primary key on the default connection, with no transaction. Only properties that
    ''' are not Nothing are written. The function returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_history As hd_lc_history) As Integer
        Return Hd_Lc_HistoryDalc.Update(hd_lc_history, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates by primary key inside the caller's transaction. Nothing criteria selects the
    ''' LCHistoryId filter taken from the entity.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction) As Integer
        Return Hd_Lc_HistoryDalc.Update(hd_lc_history, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update inside a transaction. The named connection supplies the Database object
    ''' used for parameter naming.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Hd_Lc_HistoryDalc.Update(hd_lc_history, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates every row that matches criteria, not the row with the entity's key. The criteria
    ''' text is placed verbatim after WHERE and must be a valid SQL condition.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_history As hd_lc_history, ByVal criteria As String) As Integer
        Return Hd_Lc_HistoryDalc.Update(hd_lc_history, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based update on the named connection, with no transaction.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_history As hd_lc_history, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Hd_Lc_HistoryDalc.Update(hd_lc_history, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based update inside the caller's transaction, using the default connection name.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_history As hd_lc_history, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Hd_Lc_HistoryDalc.Update(hd_lc_history, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial UPDATE. Only properties that are not Nothing get a SET assignment, so a
    ''' property left as Nothing keeps its current column value. To set a numeric or date column to
    ''' NULL, the caller sets its property to the type's MinValue. The method then adds the WHERE
    ''' clause, prefixes the UPDATE keyword, attaches matching parameters and runs ExecuteNonQuery.
    ''' It returns the number of rows affected, or 0 when nothing was assigned.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_history As hd_lc_history, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCmd As DbCommand
        Dim sqlQuery As New StringBuilder

        ' Only the assignments are collected first. That is why an empty builder means no
        ' assignment has been written yet, and the comma is added only before the second and later
        ' assignments.
        If hd_lc_history.LCApplicationId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            ' For example, if only LCReferenceNo and Amount are set, the builder holds
            ' "LCReferenceNo = @LCReferenceNo, Amount = @Amount" once all fields have been
            ' checked.
            sqlQuery.AppendFormat("LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
        End If
        If hd_lc_history.LCReferenceNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCReferenceNo = {0}", db.BuildParameterName("LCReferenceNo"))
        End If
        If hd_lc_history.ApplicantName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantName = {0}", db.BuildParameterName("ApplicantName"))
        End If
        If hd_lc_history.ApplicantAddrLine1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantAddrLine1 = {0}", db.BuildParameterName("ApplicantAddrLine1"))
        End If
        If hd_lc_history.ApplicantAddrLine2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantAddrLine2 = {0}", db.BuildParameterName("ApplicantAddrLine2"))
        End If
        If hd_lc_history.ApplicantAddrLine3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantAddrLine3 = {0}", db.BuildParameterName("ApplicantAddrLine3"))
        End If
        If hd_lc_history.BeneficiaryName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryName = {0}", db.BuildParameterName("BeneficiaryName"))
        End If
        If hd_lc_history.BeneficiaryAddrLine1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryAddrLine1 = {0}", db.BuildParameterName("BeneficiaryAddrLine1"))
        End If
        If hd_lc_history.BeneficiaryAddrLine2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryAddrLine2 = {0}", db.BuildParameterName("BeneficiaryAddrLine2"))
        End If
        If hd_lc_history.BeneficiaryAddrLine3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryAddrLine3 = {0}", db.BuildParameterName("BeneficiaryAddrLine3"))
        End If
        If hd_lc_history.Amount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If
        If hd_lc_history.Specification IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Specification = {0}", db.BuildParameterName("Specification"))
        End If
        If hd_lc_history.UnitPrice IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("UnitPrice = {0}", db.BuildParameterName("UnitPrice"))
        End If
        If hd_lc_history.Quantity IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
        End If
        ' A date property that holds DateTime.MinValue still gets an assignment here. Its
        ' parameter is set to DBNull later, so the column is cleared rather than left alone.
        If hd_lc_history.LCExpiryDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCExpiryDate = {0}", db.BuildParameterName("LCExpiryDate"))
        End If
        If hd_lc_history.LCPeriod IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCPeriod = {0}", db.BuildParameterName("LCPeriod"))
        End If
        If hd_lc_history.DeliveryDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("DeliveryDate = {0}", db.BuildParameterName("DeliveryDate"))
        End If
        If hd_lc_history.DispatchFor IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("DispatchFor = {0}", db.BuildParameterName("DispatchFor"))
        End If
        If hd_lc_history.DispatchOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("DispatchOn = {0}", db.BuildParameterName("DispatchOn"))
        End If
        If hd_lc_history.Consignee IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Consignee = {0}", db.BuildParameterName("Consignee"))
        End If
        If hd_lc_history.UltimateConsignee IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("UltimateConsignee = {0}", db.BuildParameterName("UltimateConsignee"))
        End If
        If hd_lc_history.ConfirmationCharges IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ConfirmationCharges = {0}", db.BuildParameterName("ConfirmationCharges"))
        End If
        If hd_lc_history.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        ' A Boolean property is written whenever it is not Nothing. False is a real value to
        ' store, not a sentinel.
        If hd_lc_history.PassFlag IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
        End If
        If hd_lc_history.AuthorizedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("AuthorizedBy = {0}", db.BuildParameterName("AuthorizedBy"))
        End If
        If hd_lc_history.EnteredBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If hd_lc_history.LCClose IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCClose = {0}", db.BuildParameterName("LCClose"))
        End If
        If hd_lc_history.LCClosingDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCClosingDate = {0}", db.BuildParameterName("LCClosingDate"))
        End If
        If hd_lc_history.LCDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCDate = {0}", db.BuildParameterName("LCDate"))
        End If
        If hd_lc_history.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If hd_lc_history.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If hd_lc_history.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If hd_lc_history.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If hd_lc_history.LcTypeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LcTypeId = {0}", db.BuildParameterName("LcTypeId"))
        End If
        If hd_lc_history.LcDescription IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LcDescription = {0}", db.BuildParameterName("LcDescription"))
        End If
        If hd_lc_history.LcStatus IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LcStatus = {0}", db.BuildParameterName("LcStatus"))
        End If
        If hd_lc_history.PlaceOfExpiry IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("PlaceOfExpiry = {0}", db.BuildParameterName("PlaceOfExpiry"))
        End If
        If hd_lc_history.CurrencyCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CurrencyCode = {0}", db.BuildParameterName("CurrencyCode"))
        End If
        If hd_lc_history.LCHistoryDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCHistoryDate = {0}", db.BuildParameterName("LCHistoryDate"))
        End If

        ' With no assignments there is no valid UPDATE to send. The method returns 0 without
        ' creating a command or opening a connection, the same count a no-match update would give.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is chosen by the entity's LCHistoryId through a parameter.
        ' Criteria text replaces that filter entirely, and then no key parameter is added.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  LCHistoryId = {0}", db.BuildParameterName("LCHistoryId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted at position 0 only now, so the emptiness and comma checks
        ' above saw only assignments. The example above becomes "update hd_lc_history set
        ' LCReferenceNo = @LCReferenceNo, Amount = @Amount  where  LCHistoryId = @LCHistoryId".
        sqlQuery.Insert(0, "update hd_lc_history set ")

        ' The command text is final here. Every placeholder it contains must get a parameter of
        ' the same name below, or execution fails for an undeclared variable.
        sqlCmd = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Each parameter is added under the same IsNot Nothing test as its SET assignment, so
        ' placeholders and parameters match one to one. Changing one test without the other either
        ' leaves a placeholder unbound or adds an unused parameter.
        If hd_lc_history.LCApplicationId IsNot Nothing Then
            ' Integer.MinValue is the marker for writing NULL. An entity with LCApplicationId set
            ' to that value clears the column instead of storing -2147483648.
            If hd_lc_history.LCApplicationId = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCApplicationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCApplicationId"), DbType.Int32, hd_lc_history.LCApplicationId)
            End If
        End If
        ' String properties have no NULL marker in this method. Any string that is not Nothing,
        ' including an empty one, is written as given, so Update cannot set a text column to NULL.
        If hd_lc_history.LCReferenceNo IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("LCReferenceNo"), DbType.String, hd_lc_history.LCReferenceNo)
        End If
        If hd_lc_history.ApplicantName IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantName"), DbType.String, hd_lc_history.ApplicantName)
        End If
        If hd_lc_history.ApplicantAddrLine1 IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantAddrLine1"), DbType.String, hd_lc_history.ApplicantAddrLine1)
        End If
        If hd_lc_history.ApplicantAddrLine2 IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantAddrLine2"), DbType.String, hd_lc_history.ApplicantAddrLine2)
        End If
        If hd_lc_history.ApplicantAddrLine3 IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicantAddrLine3"), DbType.String, hd_lc_history.ApplicantAddrLine3)
        End If
        If hd_lc_history.BeneficiaryName IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryName"), DbType.String, hd_lc_history.BeneficiaryName)
        End If
        If hd_lc_history.BeneficiaryAddrLine1 IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryAddrLine1"), DbType.String, hd_lc_history.BeneficiaryAddrLine1)
        End If
        If hd_lc_history.BeneficiaryAddrLine2 IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryAddrLine2"), DbType.String, hd_lc_history.BeneficiaryAddrLine2)
        End If
        If hd_lc_history.BeneficiaryAddrLine3 IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("BeneficiaryAddrLine3"), DbType.String, hd_lc_history.BeneficiaryAddrLine3)
        End If
        If hd_lc_history.Amount IsNot Nothing Then
            ' Decimal.MinValue marks Amount to be cleared to NULL. Any other value, including
            ' zero, is written unchanged.
            If hd_lc_history.Amount = Decimal.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("Amount"), DbType.Decimal, hd_lc_history.Amount)
            End If
        End If
        If hd_lc_history.Specification IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("Specification"), DbType.String, hd_lc_history.Specification)
        End If
        If hd_lc_history.UnitPrice IsNot Nothing Then
            ' UnitPrice follows the Decimal.MinValue rule: that value becomes DBNull, anything
            ' else is stored.
            If hd_lc_history.UnitPrice = Decimal.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("UnitPrice"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("UnitPrice"), DbType.Decimal, hd_lc_history.UnitPrice)
            End If
        End If
        If hd_lc_history.Quantity IsNot Nothing Then
            ' Quantity of Integer.MinValue clears the column, while 0 is stored as zero.
            If hd_lc_history.Quantity = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("Quantity"), DbType.Int32, hd_lc_history.Quantity)
            End If
        End If
        If hd_lc_history.LCExpiryDate IsNot Nothing Then
            ' A DateTime.MinValue expiry date becomes NULL, which matches how the insert path
            ' treats the same value.
            If hd_lc_history.LCExpiryDate = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCExpiryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCExpiryDate"), DbType.DateTime, hd_lc_history.LCExpiryDate)
            End If
        End If
        If hd_lc_history.LCPeriod IsNot Nothing Then
            If hd_lc_history.LCPeriod = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCPeriod"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCPeriod"), DbType.Int32, hd_lc_history.LCPeriod)
            End If
        End If
        If hd_lc_history.DeliveryDate IsNot Nothing Then
            If hd_lc_history.DeliveryDate = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("DeliveryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("DeliveryDate"), DbType.DateTime, hd_lc_history.DeliveryDate)
            End If
        End If
        If hd_lc_history.DispatchFor IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("DispatchFor"), DbType.String, hd_lc_history.DispatchFor)
        End If
        If hd_lc_history.DispatchOn IsNot Nothing Then
            If hd_lc_history.DispatchOn = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("DispatchOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("DispatchOn"), DbType.DateTime, hd_lc_history.DispatchOn)
            End If
        End If
        If hd_lc_history.Consignee IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("Consignee"), DbType.String, hd_lc_history.Consignee)
        End If
        If hd_lc_history.UltimateConsignee IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("UltimateConsignee"), DbType.String, hd_lc_history.UltimateConsignee)
        End If
        If hd_lc_history.ConfirmationCharges IsNot Nothing Then
            ' ConfirmationCharges uses the same Decimal.MinValue marker as the other money
            ' columns.
            If hd_lc_history.ConfirmationCharges = Decimal.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("ConfirmationCharges"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("ConfirmationCharges"), DbType.Decimal, hd_lc_history.ConfirmationCharges)
            End If
        End If
        If hd_lc_history.Remarks IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("Remarks"), DbType.String, hd_lc_history.Remarks)
        End If
        ' PassFlag has no NULL marker. Once set, its True or False value is written and the column
        ' cannot be cleared through this method.
        If hd_lc_history.PassFlag IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("PassFlag"), DbType.Boolean, hd_lc_history.PassFlag)
        End If
        If hd_lc_history.AuthorizedBy IsNot Nothing Then
            ' The user-id columns AuthorizedBy, EnteredBy, CreatedBy and LastModifyBy all treat
            ' Integer.MinValue as a request for NULL.
            If hd_lc_history.AuthorizedBy = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("AuthorizedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("AuthorizedBy"), DbType.Int32, hd_lc_history.AuthorizedBy)
            End If
        End If
        If hd_lc_history.EnteredBy IsNot Nothing Then
            If hd_lc_history.EnteredBy = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, hd_lc_history.EnteredBy)
            End If
        End If
        If hd_lc_history.LCClose IsNot Nothing Then
            ' LCClose, like PassFlag, is written as given whenever it is not Nothing.
            db.AddInParameter(sqlCmd, db.BuildParameterName("LCClose"), DbType.Boolean, hd_lc_history.LCClose)
        End If
        If hd_lc_history.LCClosingDate IsNot Nothing Then
            If hd_lc_history.LCClosingDate = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCClosingDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCClosingDate"), DbType.DateTime, hd_lc_history.LCClosingDate)
            End If
        End If
        If hd_lc_history.LCDate IsNot Nothing Then
            If hd_lc_history.LCDate = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCDate"), DbType.DateTime, hd_lc_history.LCDate)
            End If
        End If
        If hd_lc_history.CreatedBy IsNot Nothing Then
            If hd_lc_history.CreatedBy = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, hd_lc_history.CreatedBy)
            End If
        End If
        If hd_lc_history.CreatedOn IsNot Nothing Then
            If hd_lc_history.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, hd_lc_history.CreatedOn)
            End If
        End If
        If hd_lc_history.LastModifyBy IsNot Nothing Then
            If hd_lc_history.LastModifyBy = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, hd_lc_history.LastModifyBy)
            End If
        End If
        If hd_lc_history.LastModifiedOn IsNot Nothing Then
            If hd_lc_history.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, hd_lc_history.LastModifiedOn)
            End If
        End If
        If hd_lc_history.LcTypeId IsNot Nothing Then
            If hd_lc_history.LcTypeId = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LcTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LcTypeId"), DbType.Int32, hd_lc_history.LcTypeId)
            End If
        End If
        If hd_lc_history.LcDescription IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("LcDescription"), DbType.String, hd_lc_history.LcDescription)
        End If
        If hd_lc_history.LcStatus IsNot Nothing Then
            ' LcStatus of Integer.MinValue clears the status column, and any other integer,
            ' including 0, is stored.
            If hd_lc_history.LcStatus = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LcStatus"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LcStatus"), DbType.Int32, hd_lc_history.LcStatus)
            End If
        End If
        If hd_lc_history.PlaceOfExpiry IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("PlaceOfExpiry"), DbType.String, hd_lc_history.PlaceOfExpiry)
        End If
        If hd_lc_history.CurrencyCode IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("CurrencyCode"), DbType.String, hd_lc_history.CurrencyCode)
        End If
        If hd_lc_history.LCHistoryDate IsNot Nothing Then
            ' This is the last field. An LCHistoryDate of DateTime.MinValue clears the column here
            ' as well.
            If hd_lc_history.LCHistoryDate = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCHistoryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LCHistoryDate"), DbType.DateTime, hd_lc_history.LCHistoryDate)
            End If
        End If

        ' The key parameter is added only when the WHERE clause uses it, which is why this repeats
        ' the criteria test above. Its value is read from the entity, so a key-based update needs
        ' an entity with LCHistoryId set.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("LCHistoryId"), DbType.Int32, hd_lc_history.LCHistoryId)
        End If

        ' ExecuteNonQuery returns the number of rows changed. A key-based update that returns 0
        ' means no row had that LCHistoryId, while a criteria update may return any count.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCmd)
            Else
                Return db.ExecuteNonQuery(sqlCmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The same connection rule as Insert applies: the connection is closed here only when
            ' the call was not part of a caller's transaction.
            If transaction Is Nothing Then
                If sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                    sqlCmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the row whose LCHistoryId matches the entity's key, on the default connection. The
    ''' function returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal hd_lc_history As hd_lc_history) As Integer
        Return Hd_Lc_HistoryDalc.Delete(hd_lc_history, Nothing, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction) As Integer
        Return Hd_Lc_HistoryDalc.Delete(hd_lc_history, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Key-based delete inside a transaction, with the Database object built from the named
    ''' connection.
    ''' </summary>
    Public Shared Function Delete(ByVal hd_lc_history As hd_lc_history, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Hd_Lc_HistoryDalc.Delete(hd_lc_history, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' Deletes every row that matches the criteria text. The entity is passed as Nothing, so the
    ''' criteria must not be empty. Otherwise the full overload falls back to the key filter and
    ''' reads LCHistoryId from Nothing, which throws NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Hd_Lc_HistoryDalc.Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based delete on the named connection. The same non-empty criteria rule applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Hd_Lc_HistoryDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction. The same non-empty criteria rule
    ''' applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Hd_Lc_HistoryDalc.Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a DELETE that targets either the entity's key or the given criteria text. It runs the
    ''' statement with ExecuteNonQuery and returns the number of rows removed, closing its own
    ''' connection when no transaction was supplied.
    ''' </summary>
    Public Shared Function Delete(ByVal hd_lc_history As hd_lc_history, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCmd As DbCommand
        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from hd_lc_history")


        ' Empty criteria means delete by key through a named parameter. Otherwise the criteria
        ' string becomes the whole WHERE condition, so a broad condition removes many rows.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where LCHistoryId =  {0}", db.BuildParameterName("LCHistoryId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlCmd = db.GetSqlStringCommand(sqlQuery.ToString())

        ' This test must match the one above so the @LCHistoryId placeholder gets its value. A
        ' key-based delete with a Nothing entity fails here.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("LCHistoryId"), DbType.Int32, hd_lc_history.LCHistoryId)
        End If

        ' The return value is the count from ExecuteNonQuery. For example, a key-based delete of
        ' an existing row returns 1, and a missing key returns 0.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCmd)
            Else
                Return db.ExecuteNonQuery(sqlCmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                    sqlCmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Reads rows with "select *" and an optional caller-supplied WHERE condition, then maps each
    ''' row into an entity through BuildList. It returns an empty list, not Nothing, when no rows
    ''' match.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of hd_lc_history)
        Dim query As String = "select * from hd_lc_history"
        ' The criteria text is joined directly after " where ". For example, "LcStatus = 2" yields
        ' "select * from hd_lc_history where LcStatus = 2".
        If Not String.IsNullOrEmpty(criteria) Then
            query = String.Concat(query, " where ", criteria)
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' The query runs as plain text, without parameters. Every value the caller needs in
            ' the filter must already be in the criteria string.
            dataReader = db.ExecuteReader(CommandType.Text, query)
            ' BuildList reads the reader to its end before returning, so all rows are in memory
            ' before the Finally block closes the reader.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even if mapping throws halfway, which releases its connection.
            ' The check skips the close when ExecuteReader itself failed and dataReader is still
            ' Nothing.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row in the table on the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of hd_lc_history)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Filters with the given criteria on the default connection. Empty criteria returns all rows.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of hd_lc_history)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one row by key by building the criteria text from the integer. For example, 42
    ''' produces "LCHistoryId = 42". Because the value is an Integer, the generated condition is
    ''' always a plain number comparison.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lchistoryid As Integer, ByVal connectionStringName As String) As hd_lc_history
        Dim hd_lc_historyList As List(Of hd_lc_history) = Retrieve(String.Format("LCHistoryId = {0}", lchistoryid), connectionStringName)
        ' No match returns Nothing, so callers must check for it. If more than one row matched,
        ' only the first row the reader returned would be used.
        If hd_lc_historyList.Count = 0 Then
            Return Nothing
        Else
            Return hd_lc_historyList(0)
        End If
    End Function


    ''' <summary>
    ''' Key lookup on the default connection. The result is a single entity or Nothing, even though
    ''' the local variable is named like a list.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lchistoryid As Integer) As hd_lc_history
        Dim hd_lc_historyList As hd_lc_history = RetrieveByKey(lchistoryid, String.Empty)
        Return hd_lc_historyList
    End Function


    ''' <summary>
    ''' Turns each reader row into a new entity and reads every column by name. A column missing
    ''' from the result set throws, so the SELECT must return all the columns named here. The list
    ''' keeps the reader's row order.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of hd_lc_history)
        Dim hd_lc_historyList As New List(Of hd_lc_history)
        Dim hd_lc_history As hd_lc_history
        While dataReader.Read()
            hd_lc_history = New hd_lc_history
            ' A NULL column is skipped, so the matching property keeps the default value of a
            ' newly created entity rather than being set explicitly.
            If Not IsDBNull(dataReader("LCHistoryId")) Then
                ' CInt, CStr, CDec, CDate and CBool convert the boxed column value. A column whose
                ' type cannot convert, such as a non-numeric string read with CInt, throws and
                ' ends the whole read.
                Dim pLCHistoryId As Integer = CInt(dataReader("LCHistoryId"))
                hd_lc_history.LCHistoryId = pLCHistoryId
            End If
            If Not IsDBNull(dataReader("LCApplicationId")) Then
                Dim pLCApplicationId As Integer = CInt(dataReader("LCApplicationId"))
                hd_lc_history.LCApplicationId = pLCApplicationId
            End If
            If Not IsDBNull(dataReader("LCReferenceNo")) Then
                Dim pLCReferenceNo As String = CStr(dataReader("LCReferenceNo"))
                hd_lc_history.LCReferenceNo = pLCReferenceNo
            End If
            If Not IsDBNull(dataReader("ApplicantName")) Then
                Dim pApplicantName As String = CStr(dataReader("ApplicantName"))
                hd_lc_history.ApplicantName = pApplicantName
            End If
            If Not IsDBNull(dataReader("ApplicantAddrLine1")) Then
                Dim pApplicantAddrLine1 As String = CStr(dataReader("ApplicantAddrLine1"))
                hd_lc_history.ApplicantAddrLine1 = pApplicantAddrLine1
            End If
            If Not IsDBNull(dataReader("ApplicantAddrLine2")) Then
                Dim pApplicantAddrLine2 As String = CStr(dataReader("ApplicantAddrLine2"))
                hd_lc_history.ApplicantAddrLine2 = pApplicantAddrLine2
            End If
            If Not IsDBNull(dataReader("ApplicantAddrLine3")) Then
                Dim pApplicantAddrLine3 As String = CStr(dataReader("ApplicantAddrLine3"))
                hd_lc_history.ApplicantAddrLine3 = pApplicantAddrLine3
            End If
            If Not IsDBNull(dataReader("BeneficiaryName")) Then
                Dim pBeneficiaryName As String = CStr(dataReader("BeneficiaryName"))
                hd_lc_history.BeneficiaryName = pBeneficiaryName
            End If
            If Not IsDBNull(dataReader("BeneficiaryAddrLine1")) Then
                Dim pBeneficiaryAddrLine1 As String = CStr(dataReader("BeneficiaryAddrLine1"))
                hd_lc_history.BeneficiaryAddrLine1 = pBeneficiaryAddrLine1
            End If
            If Not IsDBNull(dataReader("BeneficiaryAddrLine2")) Then
                Dim pBeneficiaryAddrLine2 As String = CStr(dataReader("BeneficiaryAddrLine2"))
                hd_lc_history.BeneficiaryAddrLine2 = pBeneficiaryAddrLine2
            End If
            If Not IsDBNull(dataReader("BeneficiaryAddrLine3")) Then
                Dim pBeneficiaryAddrLine3 As String = CStr(dataReader("BeneficiaryAddrLine3"))
                hd_lc_history.BeneficiaryAddrLine3 = pBeneficiaryAddrLine3
            End If
            If Not IsDBNull(dataReader("Amount")) Then
                ' Money columns are read with CDec, so a numeric column keeps its scale. For
                ' example, 1250.50 is returned as the Decimal 1250.50.
                Dim pAmount As Decimal = CDec(dataReader("Amount"))
                hd_lc_history.Amount = pAmount
            End If
            If Not IsDBNull(dataReader("Specification")) Then
                Dim pSpecification As String = CStr(dataReader("Specification"))
                hd_lc_history.Specification = pSpecification
            End If
            If Not IsDBNull(dataReader("UnitPrice")) Then
                Dim pUnitPrice As Decimal = CDec(dataReader("UnitPrice"))
                hd_lc_history.UnitPrice = pUnitPrice
            End If
            If Not IsDBNull(dataReader("Quantity")) Then
                Dim pQuantity As Integer = CInt(dataReader("Quantity"))
                hd_lc_history.Quantity = pQuantity
            End If
            If Not IsDBNull(dataReader("LCExpiryDate")) Then
                Dim pLCExpiryDate As DateTime = CDate(dataReader("LCExpiryDate"))
                hd_lc_history.LCExpiryDate = pLCExpiryDate
            End If
            If Not IsDBNull(dataReader("LCPeriod")) Then
                Dim pLCPeriod As Integer = CInt(dataReader("LCPeriod"))
                hd_lc_history.LCPeriod = pLCPeriod
            End If
            If Not IsDBNull(dataReader("DeliveryDate")) Then
                Dim pDeliveryDate As DateTime = CDate(dataReader("DeliveryDate"))
                hd_lc_history.DeliveryDate = pDeliveryDate
            End If
            If Not IsDBNull(dataReader("DispatchFor")) Then
                Dim pDispatchFor As String = CStr(dataReader("DispatchFor"))
                hd_lc_history.DispatchFor = pDispatchFor
            End If
            If Not IsDBNull(dataReader("DispatchOn")) Then
                Dim pDispatchOn As DateTime = CDate(dataReader("DispatchOn"))
                hd_lc_history.DispatchOn = pDispatchOn
            End If
            If Not IsDBNull(dataReader("Consignee")) Then
                Dim pConsignee As String = CStr(dataReader("Consignee"))
                hd_lc_history.Consignee = pConsignee
            End If
            If Not IsDBNull(dataReader("UltimateConsignee")) Then
                Dim pUltimateConsignee As String = CStr(dataReader("UltimateConsignee"))
                hd_lc_history.UltimateConsignee = pUltimateConsignee
            End If
            If Not IsDBNull(dataReader("ConfirmationCharges")) Then
                Dim pConfirmationCharges As Decimal = CDec(dataReader("ConfirmationCharges"))
                hd_lc_history.ConfirmationCharges = pConfirmationCharges
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                Dim pRemarks As String = CStr(dataReader("Remarks"))
                hd_lc_history.Remarks = pRemarks
            End If
            If Not IsDBNull(dataReader("PassFlag")) Then
                ' Flag columns go through CBool. A bit column of 1 becomes True and 0 becomes
                ' False.
                Dim pPassFlag As Boolean = CBool(dataReader("PassFlag"))
                hd_lc_history.PassFlag = pPassFlag
            End If
            If Not IsDBNull(dataReader("AuthorizedBy")) Then
                Dim pAuthorizedBy As Integer = CInt(dataReader("AuthorizedBy"))
                hd_lc_history.AuthorizedBy = pAuthorizedBy
            End If
            If Not IsDBNull(dataReader("EnteredBy")) Then
                Dim pEnteredBy As Integer = CInt(dataReader("EnteredBy"))
                hd_lc_history.EnteredBy = pEnteredBy
            End If
            If Not IsDBNull(dataReader("LCClose")) Then
                Dim pLCClose As Boolean = CBool(dataReader("LCClose"))
                hd_lc_history.LCClose = pLCClose
            End If
            If Not IsDBNull(dataReader("LCClosingDate")) Then
                Dim pLCClosingDate As DateTime = CDate(dataReader("LCClosingDate"))
                hd_lc_history.LCClosingDate = pLCClosingDate
            End If
            If Not IsDBNull(dataReader("LCDate")) Then
                Dim pLCDate As DateTime = CDate(dataReader("LCDate"))
                hd_lc_history.LCDate = pLCDate
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                Dim pCreatedBy As Integer = CInt(dataReader("CreatedBy"))
                hd_lc_history.CreatedBy = pCreatedBy
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                Dim pCreatedOn As DateTime = CDate(dataReader("CreatedOn"))
                hd_lc_history.CreatedOn = pCreatedOn
            End If
            If Not IsDBNull(dataReader("LastModifyBy")) Then
                Dim pLastModifyBy As Integer = CInt(dataReader("LastModifyBy"))
                hd_lc_history.LastModifyBy = pLastModifyBy
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                Dim pLastModifiedOn As DateTime = CDate(dataReader("LastModifiedOn"))
                hd_lc_history.LastModifiedOn = pLastModifiedOn
            End If
            If Not IsDBNull(dataReader("LcTypeId")) Then
                Dim pLcTypeId As Integer = CInt(dataReader("LcTypeId"))
                hd_lc_history.LcTypeId = pLcTypeId
            End If
            If Not IsDBNull(dataReader("LcDescription")) Then
                Dim pLcDescription As String = CStr(dataReader("LcDescription"))
                hd_lc_history.LcDescription = pLcDescription
            End If
            If Not IsDBNull(dataReader("LcStatus")) Then
                Dim pLcStatus As Integer = CInt(dataReader("LcStatus"))
                hd_lc_history.LcStatus = pLcStatus
            End If
            If Not IsDBNull(dataReader("PlaceOfExpiry")) Then
                Dim pPlaceOfExpiry As String = CStr(dataReader("PlaceOfExpiry"))
                hd_lc_history.PlaceOfExpiry = pPlaceOfExpiry
            End If
            If Not IsDBNull(dataReader("CurrencyCode")) Then
                Dim pCurrencyCode As String = CStr(dataReader("CurrencyCode"))
                hd_lc_history.CurrencyCode = pCurrencyCode
            End If
            If Not IsDBNull(dataReader("LCHistoryDate")) Then
                Dim pLCHistoryDate As DateTime = CDate(dataReader("LCHistoryDate"))
                hd_lc_history.LCHistoryDate = pLCHistoryDate
            End If
            ' Each entity is added only after all columns are copied, so the list never holds a
            ' half-filled entity unless an exception abandons the read.
            hd_lc_historyList.Add(hd_lc_history)
        End While
        Return hd_lc_historyList
    End Function

    ''' <summary>
    ''' Maps a DataTable into entities by reflection. Each public property is matched to the column
    ''' with the same name. This works only when the table holds a column for every property, such
    ''' as one produced by ToDataTable.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of hd_lc_history)
        ' An empty table returns Nothing, not an empty list, unlike Retrieve. A Nothing table
        ' throws on the Rows access.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim hd_lc_historyList As New List(Of hd_lc_history)
            Dim hd_lc_history As New hd_lc_history

            Dim l_dataRow As DataRow
            Dim l_property As Reflection.PropertyInfo
            Dim l_counter As Integer

            ' define an array of property information to hold all the properties
            ' of the hd_lc_history class
            Dim l_propertyInfo() As Reflection.PropertyInfo = hd_lc_history.GetType().GetProperties()

            ' iterate through the rows of the datatable and retrieve each row
            For l_counter = 0 To dt.Rows.Count - 1
                ' Rows are read by index, from 0 to Rows.Count - 1, so the list keeps the table's
                ' row order.
                l_dataRow = dt.Rows(l_counter)
                ' A new entity is created for each row. The instance created before the loop
                ' serves only to obtain the property list.
                hd_lc_history = New hd_lc_history
                For Each l_property In l_propertyInfo
                    ' The DataRow indexer throws ArgumentException when the table has no column
                    ' for a property. Every public property of the entity type must therefore
                    ' exist as a column.
                    If l_dataRow(l_property.Name) Is DBNull.Value Then
                        ' DBNull becomes Nothing. For a value-type property that is not Nullable,
                        ' reflection stores the type's default, such as 0 or False.
                        l_property.SetValue(hd_lc_history, Nothing, Nothing)
                    Else
                        ' The column value is assigned as is. Its runtime type must suit the
                        ' property, for example a boxed Int32 into a Nullable(Of Integer)
                        ' property, or SetValue throws.
                        l_property.SetValue(hd_lc_history, l_dataRow(l_property.Name), Nothing)
                    End If
                Next ' for each property in class

                hd_lc_historyList.Add(hd_lc_history)

            Next ' for counter = 0 to number of rows
            ' The locals are cleared before returning. The returned list still holds all the
            ' entities built above.
            hd_lc_history = Nothing
            l_propertyInfo = Nothing
            Return hd_lc_historyList
        End If

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column for each public property of the first element's type,
    ''' then copies every list item into a row of that table. It is the reverse of ToListOfObjects.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal hd_lc_historyList As List(Of hd_lc_history)) As DataTable
        ' An empty list returns Nothing rather than an empty table, and a Nothing list throws on
        ' Count.
        If hd_lc_historyList.Count = 0 Then
            Return Nothing
        Else

            ' The column set comes from the first element only. Items of the same type give the
            ' same columns in the same order.
            Dim l_tempHd_lc_history As hd_lc_history = hd_lc_historyList(0)
            Dim l_propertyInfo() As Reflection.PropertyInfo = l_tempHd_lc_history.GetType().GetProperties()
            Dim l_property As Reflection.PropertyInfo

            Dim l_dataTable As New DataTable
            Dim l_dataRow As DataRow

            Dim l_counterRecords As Integer = 0

            For Each l_property In l_propertyInfo
                ' build the datatable structure based on the properties in the hd_lc_history class
                If l_property.PropertyType.IsGenericType Then
                    ' DataColumn does not accept Nullable(Of T), so the inner type is taken from
                    ' the type's name. For example, "System.Nullable`1[System.Int32]" is cut from
                    ' the "[" to "[System.Int32]", and removing the brackets leaves
                    ' "System.Int32". Type.GetType is called with throwOnError False and
                    ' ignoreCase True.
                    l_dataTable.Columns.Add(New DataColumn(l_property.Name, System.Type.GetType(l_property.PropertyType.ToString().Substring(l_property.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Other property types, such as String, are used directly as the column type.
                    l_dataTable.Columns.Add(New DataColumn(l_property.Name, l_property.PropertyType))
                End If
            Next

            ' iterate each hd_lc_history in the list and set the value in datatable

            While l_counterRecords < hd_lc_historyList.Count
                ' Items are copied in list order, so row i of the table matches item i of the
                ' list.
                l_tempHd_lc_history = hd_lc_historyList(l_counterRecords)
                l_dataRow = l_dataTable.NewRow()
                For Each l_property In l_propertyInfo
                    ' A property that is Nothing is stored as DBNull.Value, which a DataRow needs
                    ' in order to hold a missing value.
                    If l_property.GetValue(l_tempHd_lc_history, Nothing) Is Nothing Then
                        l_dataRow(l_property.Name) = DBNull.Value
                    Else
                        l_dataRow(l_property.Name) = l_property.GetValue(l_tempHd_lc_history, Nothing)
                    End If
                Next
                ' The row is added only after every column is filled.
                l_dataTable.Rows.Add(l_dataRow)
                l_counterRecords = l_counterRecords + 1
            End While
            ' The locals are cleared before returning. The table keeps its columns and rows.
            l_dataRow = Nothing
            l_propertyInfo = Nothing
            Return l_dataTable
        End If

    End Function

#End Region

End Class
End Namespace
