Imports System.Text

Imports System.Collections.Generic
Imports System.Reflection

Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Shared, stateless data access for the LCApplication table. Every public call resolves a Database
''' through DatabaseFactory, builds SQL text with named parameters, and runs it either on its own or
''' inside a DbTransaction the caller supplies. Reads map result rows back into LCApplication
''' objects. No field survives between calls, so the overloads differ only in which of entity,
''' criteria, transaction and connection name they hand on to the full method of their group.
''' </summary>
Public Class LCApplicationDalc

#Region "Insert Methods"
    ''' <summary>
    ''' Inserts on the default connection without a transaction. The literal 0 is passed where the
    ''' ByRef id goes, so the generated key is discarded. Call an overload that takes
    ''' LCApplicationId to get the key back.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication)
        'First Overload
        Insert(lcapplication, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts on the named connection string without a transaction. As with the first overload, a
    ''' literal 0 takes the id slot, so the new key is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication, ByVal connectionStringName As String)
        'Second Overload
        Insert(lcapplication, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Passes the caller's variable ByRef down to the full overload. After return, LCApplicationId
    ''' holds the key that scope_identity() produced, and whatever it held before is overwritten.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication, ByRef LCApplicationId As Integer)
        'Third Overload
        Insert(lcapplication, Nothing, String.Empty, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Named connection plus ByRef id. The caller's variable receives the generated key.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication, ByVal connectionStringName As String, ByRef LCApplicationId As Integer)
        'Fourth Overload
        Insert(lcapplication, Nothing, connectionStringName, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction and returns the new key through LCApplicationId. The
    ''' empty connection name makes the full overload build a Database from the default name, but
    ''' the statement itself executes under the given transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction, ByRef LCApplicationId As Integer)
        'Fifth Overload
        Insert(lcapplication, transaction, String.Empty, LCApplicationId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction with an explicit connection name. The new key is
    ''' discarded because a literal 0 fills the id slot.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        'Sixth Overload
        Insert(lcapplication, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name. The new key is
    ''' discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction)
        'Seventh Overload
        Insert(lcapplication, transaction, String.Empty, 0)
    End Sub


    ''' <summary>
    ''' Full overload that the other six funnel into. It picks the Database, builds a fixed
    ''' 32-column insert with one named parameter per column, and binds each property, turning
    ''' Nothing into DBNull. It then executes the batch as a scalar to read back the new key and
    ''' closes any connection this call left open. LCApplicationId is never inserted; the database
    ''' generates it and this method writes it into the ByRef argument. A Nothing lcapplication
    ''' fails at the first property read, before any database work.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCApplicationId As Integer)
        Dim dbLCApp As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so "" and
        ' Nothing behave the same in every method of this class.
        If String.IsNullOrEmpty(connectionStringName) Then
            dbLCApp = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbLCApp = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        ' Shared holder for each parameter value. It is reassigned in both branches before every
        ' AddInParameter, so a value from one column can never carry over into the next.
        Dim defaultValue As Object
        Dim sqlQuery As New StringBuilder()

        sqlQuery.Append("insert into LCApplication(")
        ' The VALUES list below is positional against this column list, so the two orders must
        ' match exactly. Adding a column means changing three places: this list, the appended
        ' placeholders, and a matching AddInParameter call.
        sqlQuery.Append("[LCReferenceNo], [ApplicantName], [ApplicantAddrLine1], [ApplicantAddrLine2], [ApplicantAddrLine3], [BeneficiaryName], [BeneficiaryAddrLine1], [BeneficiaryAddrLine2], [BeneficiaryAddrLine3], [Amount], [Specification], [UnitPrice], [Quantity], [LCExpiryDate], [LCPeriod], [DeliveryDate], [DispatchFor], [DispatchOn], [Consignee], [UltimateConsignee], [ConfirmationCharges], [Remarks], [PassFlag], [AuthorizedBy], [EnteredBy], [LCClose], [LCClosingDate], [LCDate], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")

        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so on SQL Server
        ' "LCReferenceNo" becomes "@LCReferenceNo". The same call is used when binding, which
        ' keeps text and parameter names identical. The first placeholder has no leading comma and
        ' every later one starts with one.
        sqlQuery.AppendFormat("{0}", dbLCApp.BuildParameterName("LCReferenceNo"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("ApplicantName"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("ApplicantAddrLine1"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("ApplicantAddrLine2"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("ApplicantAddrLine3"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("BeneficiaryName"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("BeneficiaryAddrLine1"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("BeneficiaryAddrLine2"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("BeneficiaryAddrLine3"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("Amount"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("Specification"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("UnitPrice"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("Quantity"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("LCExpiryDate"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("LCPeriod"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("DeliveryDate"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("DispatchFor"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("DispatchOn"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("Consignee"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("UltimateConsignee"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("ConfirmationCharges"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("Remarks"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("PassFlag"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("AuthorizedBy"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("EnteredBy"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("LCClose"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("LCClosingDate"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("LCDate"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("LastModifyBy"))
        sqlQuery.AppendFormat(",{0}", dbLCApp.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' The second statement in the same batch returns the identity value this insert generated
        ' in the current scope, and ExecuteScalar reads it as the first column of the first row.
        ' The finished text looks like "insert into LCApplication([LCReferenceNo], ...) values(
        ' @LCReferenceNo,@ApplicantName,...) select scope_identity()".
        sqlQuery.Append(" select scope_identity()")

        ' The command is created from the finished text. Parameters are attached afterwards, and
        ' each one must carry a name that appears in that text.
        dbCommand = dbLCApp.GetSqlStringCommand(sqlQuery.ToString())

        ' For strings only Nothing becomes NULL. An empty string is stored as an empty string.
        If lcapplication.LCReferenceNo IsNot Nothing Then
            defaultValue = lcapplication.LCReferenceNo
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCReferenceNo"), DbType.String, defaultValue)
        If lcapplication.ApplicantName IsNot Nothing Then
            defaultValue = lcapplication.ApplicantName
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantName"), DbType.String, defaultValue)
        If lcapplication.ApplicantAddrLine1 IsNot Nothing Then
            defaultValue = lcapplication.ApplicantAddrLine1
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantAddrLine1"), DbType.String, defaultValue)
        If lcapplication.ApplicantAddrLine2 IsNot Nothing Then
            defaultValue = lcapplication.ApplicantAddrLine2
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantAddrLine2"), DbType.String, defaultValue)
        If lcapplication.ApplicantAddrLine3 IsNot Nothing Then
            defaultValue = lcapplication.ApplicantAddrLine3
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantAddrLine3"), DbType.String, defaultValue)
        If lcapplication.BeneficiaryName IsNot Nothing Then
            defaultValue = lcapplication.BeneficiaryName
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryName"), DbType.String, defaultValue)
        If lcapplication.BeneficiaryAddrLine1 IsNot Nothing Then
            defaultValue = lcapplication.BeneficiaryAddrLine1
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryAddrLine1"), DbType.String, defaultValue)
        If lcapplication.BeneficiaryAddrLine2 IsNot Nothing Then
            defaultValue = lcapplication.BeneficiaryAddrLine2
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryAddrLine2"), DbType.String, defaultValue)
        If lcapplication.BeneficiaryAddrLine3 IsNot Nothing Then
            defaultValue = lcapplication.BeneficiaryAddrLine3
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryAddrLine3"), DbType.String, defaultValue)
        ' For numeric values only Nothing becomes NULL here. Unlike Update, Decimal.MinValue or
        ' Integer.MinValue would be sent as an ordinary value rather than as NULL.
        If lcapplication.Amount IsNot Nothing Then
            defaultValue = lcapplication.Amount
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Amount"), DbType.Decimal, defaultValue)
        If lcapplication.Specification IsNot Nothing Then
            defaultValue = lcapplication.Specification
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Specification"), DbType.String, defaultValue)
        If lcapplication.UnitPrice IsNot Nothing Then
            defaultValue = lcapplication.UnitPrice
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("UnitPrice"), DbType.Decimal, defaultValue)
        If lcapplication.Quantity IsNot Nothing Then
            defaultValue = lcapplication.Quantity
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Quantity"), DbType.Int32, defaultValue)
        ' Dates are tested twice: Nothing and DateTime.MinValue both become NULL. AndAlso stops
        ' before .Value when the Nullable is empty, because reading .Value of an empty Nullable
        ' throws.
        If lcapplication.LCExpiryDate IsNot Nothing AndAlso lcapplication.LCExpiryDate.Value <> DateTime.MinValue Then
            defaultValue = lcapplication.LCExpiryDate
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCExpiryDate"), DbType.DateTime, defaultValue)
        If lcapplication.LCPeriod IsNot Nothing Then
            defaultValue = lcapplication.LCPeriod
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCPeriod"), DbType.Int32, defaultValue)
        If lcapplication.DeliveryDate IsNot Nothing AndAlso lcapplication.DeliveryDate.Value <> DateTime.MinValue Then
            defaultValue = lcapplication.DeliveryDate
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DeliveryDate"), DbType.DateTime, defaultValue)
        If lcapplication.DispatchFor IsNot Nothing Then
            defaultValue = lcapplication.DispatchFor
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DispatchFor"), DbType.String, defaultValue)
        If lcapplication.DispatchOn IsNot Nothing AndAlso lcapplication.DispatchOn.Value <> DateTime.MinValue Then
            defaultValue = lcapplication.DispatchOn
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DispatchOn"), DbType.DateTime, defaultValue)
        If lcapplication.Consignee IsNot Nothing Then
            defaultValue = lcapplication.Consignee
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Consignee"), DbType.String, defaultValue)
        If lcapplication.UltimateConsignee IsNot Nothing Then
            defaultValue = lcapplication.UltimateConsignee
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("UltimateConsignee"), DbType.String, defaultValue)
        If lcapplication.ConfirmationCharges IsNot Nothing Then
            defaultValue = lcapplication.ConfirmationCharges
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ConfirmationCharges"), DbType.Decimal, defaultValue)
        If lcapplication.Remarks IsNot Nothing Then
            defaultValue = lcapplication.Remarks
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Remarks"), DbType.String, defaultValue)
        ' Booleans have no sentinel. Nothing becomes NULL, while True and False are stored as
        ' given.
        If lcapplication.PassFlag IsNot Nothing Then
            defaultValue = lcapplication.PassFlag
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("PassFlag"), DbType.Boolean, defaultValue)
        If lcapplication.AuthorizedBy IsNot Nothing Then
            defaultValue = lcapplication.AuthorizedBy
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("AuthorizedBy"), DbType.Int32, defaultValue)
        If lcapplication.EnteredBy IsNot Nothing Then
            defaultValue = lcapplication.EnteredBy
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("EnteredBy"), DbType.Int32, defaultValue)
        If lcapplication.LCClose IsNot Nothing Then
            defaultValue = lcapplication.LCClose
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCClose"), DbType.Boolean, defaultValue)
        If lcapplication.LCClosingDate IsNot Nothing AndAlso lcapplication.LCClosingDate.Value <> DateTime.MinValue Then
            defaultValue = lcapplication.LCClosingDate
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCClosingDate"), DbType.DateTime, defaultValue)
        If lcapplication.LCDate IsNot Nothing AndAlso lcapplication.LCDate.Value <> DateTime.MinValue Then
            defaultValue = lcapplication.LCDate
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCDate"), DbType.DateTime, defaultValue)
        If lcapplication.CreatedBy IsNot Nothing Then
            defaultValue = lcapplication.CreatedBy
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("CreatedBy"), DbType.Int32, defaultValue)
        If lcapplication.CreatedOn IsNot Nothing AndAlso lcapplication.CreatedOn.Value <> DateTime.MinValue Then
            defaultValue = lcapplication.CreatedOn
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("CreatedOn"), DbType.DateTime, defaultValue)
        If lcapplication.LastModifyBy IsNot Nothing Then
            defaultValue = lcapplication.LastModifyBy
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LastModifyBy"), DbType.Int32, defaultValue)
        If lcapplication.LastModifiedOn IsNot Nothing AndAlso lcapplication.LastModifiedOn.Value <> DateTime.MinValue Then
            defaultValue = lcapplication.LastModifiedOn
        Else
            defaultValue = DBNull.Value
        End If

        dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LastModifiedOn"), DbType.DateTime, defaultValue)
        ' Without a transaction, the Database manages the connection for this single call. With
        ' one, the command runs under the caller's transaction, and the caller owns commit,
        ' rollback and the connection.
        Try
            If transaction Is Nothing Then
                ' CInt converts the numeric value that scope_identity() yields; for example 42.0
                ' becomes 42, which is written back through the ByRef parameter.
                LCApplicationId = CInt(dbLCApp.ExecuteScalar(dbCommand))
            Else
                LCApplicationId = CInt(dbLCApp.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            ' The failure propagates to the caller, and the Finally block below runs on both the
            ' success and failure paths.
            Throw ex
        Finally
            ' Closes the connection only when no transaction was given, because closing a
            ' transaction's connection would end the caller's unit of work. The Nothing and State
            ' checks make this step a no-op when the connection is already released.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Updates the row whose LCApplicationId matches the entity, on the default connection without
    ''' a transaction. Returns the number of rows affected. Nothing for criteria selects the
    ''' key-based WHERE.
    ''' </summary>
    Public Shared Function Update(ByVal lcapplication As LCApplication) As Integer
        'First Overload
        Return Update(lcapplication, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction) As Integer
        'Second Overload
        Return Update(lcapplication, Nothing, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Key-based update inside the caller's transaction, using an explicit connection name.
    ''' </summary>
    Public Shared Function Update(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'Third Overload
        Return Update(lcapplication, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' Applies the same SET values to every row matching criteria. For example, "LCClose = 0" would
    ''' write the entity's non-Nothing fields into all rows where LCClose is 0. The entity's own id
    ''' is ignored.
    ''' </summary>
    Public Shared Function Update(ByVal lcapplication As LCApplication, ByVal criteria As String) As Integer
        'Fourth Overload
        Return Update(lcapplication, criteria, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Criteria-based update on a named connection without a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal lcapplication As LCApplication, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        'Fifth Overload
        Return Update(lcapplication, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    ''' Criteria-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal lcapplication As LCApplication, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        'Sixth Overload
        Return Update(lcapplication, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Full update. It builds a partial SET list in which only properties that are not Nothing are
    ''' written, so Nothing means "leave the column unchanged". For numeric and date fields, a
    ''' MinValue sentinel means "set the column to NULL". The WHERE targets LCApplicationId unless
    ''' criteria is given. It returns ExecuteNonQuery's affected-row count, or 0 without touching
    ''' the database when no property is set.
    ''' </summary>
    Public Shared Function Update(ByVal lcapplication As LCApplication, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim dbLCApp As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbLCApp = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbLCApp = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        ' At first sqlQuery holds only the SET assignments. The "update ... set" prefix is
        ' inserted at position 0 once the list is known to be non-empty.
        Dim sqlQuery As New StringBuilder()

        ' Each block adds a comma only when something is already present, so the first assignment
        ' has none. With only ApplicantName and Amount set, the list becomes "ApplicantName =
        ' @ApplicantName, Amount = @Amount".
        If lcapplication.LCReferenceNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCReferenceNo = {0}", dbLCApp.BuildParameterName("LCReferenceNo"))
        End If

        If lcapplication.ApplicantName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantName = {0}", dbLCApp.BuildParameterName("ApplicantName"))
        End If

        If lcapplication.ApplicantAddrLine1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantAddrLine1 = {0}", dbLCApp.BuildParameterName("ApplicantAddrLine1"))
        End If

        If lcapplication.ApplicantAddrLine2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantAddrLine2 = {0}", dbLCApp.BuildParameterName("ApplicantAddrLine2"))
        End If

        If lcapplication.ApplicantAddrLine3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ApplicantAddrLine3 = {0}", dbLCApp.BuildParameterName("ApplicantAddrLine3"))
        End If

        If lcapplication.BeneficiaryName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryName = {0}", dbLCApp.BuildParameterName("BeneficiaryName"))
        End If

        If lcapplication.BeneficiaryAddrLine1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryAddrLine1 = {0}", dbLCApp.BuildParameterName("BeneficiaryAddrLine1"))
        End If

        If lcapplication.BeneficiaryAddrLine2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryAddrLine2 = {0}", dbLCApp.BuildParameterName("BeneficiaryAddrLine2"))
        End If

        If lcapplication.BeneficiaryAddrLine3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("BeneficiaryAddrLine3 = {0}", dbLCApp.BuildParameterName("BeneficiaryAddrLine3"))
        End If

        If lcapplication.Amount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Amount = {0}", dbLCApp.BuildParameterName("Amount"))
        End If

        If lcapplication.Specification IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Specification = {0}", dbLCApp.BuildParameterName("Specification"))
        End If

        If lcapplication.UnitPrice IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("UnitPrice = {0}", dbLCApp.BuildParameterName("UnitPrice"))
        End If

        If lcapplication.Quantity IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Quantity = {0}", dbLCApp.BuildParameterName("Quantity"))
        End If

        ' A date joins the SET list whenever it is not Nothing, including DateTime.MinValue. That
        ' value is turned into NULL later, when the parameter is bound.
        If lcapplication.LCExpiryDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCExpiryDate = {0}", dbLCApp.BuildParameterName("LCExpiryDate"))
        End If

        If lcapplication.LCPeriod IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCPeriod = {0}", dbLCApp.BuildParameterName("LCPeriod"))
        End If

        If lcapplication.DeliveryDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("DeliveryDate = {0}", dbLCApp.BuildParameterName("DeliveryDate"))
        End If

        If lcapplication.DispatchFor IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("DispatchFor = {0}", dbLCApp.BuildParameterName("DispatchFor"))
        End If

        If lcapplication.DispatchOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("DispatchOn = {0}", dbLCApp.BuildParameterName("DispatchOn"))
        End If

        If lcapplication.Consignee IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Consignee = {0}", dbLCApp.BuildParameterName("Consignee"))
        End If

        If lcapplication.UltimateConsignee IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("UltimateConsignee = {0}", dbLCApp.BuildParameterName("UltimateConsignee"))
        End If

        If lcapplication.ConfirmationCharges IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ConfirmationCharges = {0}", dbLCApp.BuildParameterName("ConfirmationCharges"))
        End If

        If lcapplication.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Remarks = {0}", dbLCApp.BuildParameterName("Remarks"))
        End If

        ' Once PassFlag is in the SET list it can only store True or False. There is no sentinel
        ' for NULL, so this method cannot clear PassFlag or LCClose.
        If lcapplication.PassFlag IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("PassFlag = {0}", dbLCApp.BuildParameterName("PassFlag"))
        End If

        If lcapplication.AuthorizedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("AuthorizedBy = {0}", dbLCApp.BuildParameterName("AuthorizedBy"))
        End If

        If lcapplication.EnteredBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("EnteredBy = {0}", dbLCApp.BuildParameterName("EnteredBy"))
        End If

        If lcapplication.LCClose IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCClose = {0}", dbLCApp.BuildParameterName("LCClose"))
        End If

        If lcapplication.LCClosingDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCClosingDate = {0}", dbLCApp.BuildParameterName("LCClosingDate"))
        End If

        If lcapplication.LCDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LCDate = {0}", dbLCApp.BuildParameterName("LCDate"))
        End If

        If lcapplication.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedBy = {0}", dbLCApp.BuildParameterName("CreatedBy"))
        End If

        If lcapplication.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedOn = {0}", dbLCApp.BuildParameterName("CreatedOn"))
        End If

        If lcapplication.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifyBy = {0}", dbLCApp.BuildParameterName("LastModifyBy"))
        End If

        If lcapplication.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedOn = {0}", dbLCApp.BuildParameterName("LastModifiedOn"))
        End If

        ' When no property is set, no statement is run and 0 is returned. That is the same result
        ' as an update that matched no rows.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' An empty criteria selects the key parameter. Otherwise the criteria text goes verbatim
        ' after "where" and must be a valid SQL condition on LCApplication columns. No parameters
        ' are bound for it, so its values must be literals in the text.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  LCApplicationId = {0}", dbLCApp.BuildParameterName("LCApplicationId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The full text then reads, for example, "update LCApplication set ApplicantName =
        ' @ApplicantName, Amount = @Amount  where  LCApplicationId = @LCApplicationId".
        sqlQuery.Insert(0, "update LCApplication set ")

        ' The command text must be final here, because the parameters added below have to match
        ' placeholders already in it.
        dbCommand = dbLCApp.GetSqlStringCommand(sqlQuery.ToString())

        ' Each binding condition mirrors its SET condition exactly. A placeholder without a
        ' parameter, or a parameter without a placeholder, would break the statement, so change
        ' both together. Strings have no sentinel: an empty string overwrites the column with "".
        If lcapplication.LCReferenceNo IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCReferenceNo"), DbType.String, lcapplication.LCReferenceNo)
        End If

        If lcapplication.ApplicantName IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantName"), DbType.String, lcapplication.ApplicantName)
        End If

        If lcapplication.ApplicantAddrLine1 IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantAddrLine1"), DbType.String, lcapplication.ApplicantAddrLine1)
        End If

        If lcapplication.ApplicantAddrLine2 IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantAddrLine2"), DbType.String, lcapplication.ApplicantAddrLine2)
        End If

        If lcapplication.ApplicantAddrLine3 IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ApplicantAddrLine3"), DbType.String, lcapplication.ApplicantAddrLine3)
        End If

        If lcapplication.BeneficiaryName IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryName"), DbType.String, lcapplication.BeneficiaryName)
        End If

        If lcapplication.BeneficiaryAddrLine1 IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryAddrLine1"), DbType.String, lcapplication.BeneficiaryAddrLine1)
        End If

        If lcapplication.BeneficiaryAddrLine2 IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryAddrLine2"), DbType.String, lcapplication.BeneficiaryAddrLine2)
        End If

        If lcapplication.BeneficiaryAddrLine3 IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("BeneficiaryAddrLine3"), DbType.String, lcapplication.BeneficiaryAddrLine3)
        End If

        ' Decimal.MinValue is the NULL sentinel. Setting Amount to Decimal.MinValue clears the
        ' column, while Amount = 0 stores 0.
        If lcapplication.Amount IsNot Nothing Then
            If lcapplication.Amount.Value = Decimal.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Amount"), DbType.Decimal, lcapplication.Amount)
            End If
        End If

        If lcapplication.Specification IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Specification"), DbType.String, lcapplication.Specification)
        End If

        If lcapplication.UnitPrice IsNot Nothing Then
            If lcapplication.UnitPrice.Value = Decimal.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("UnitPrice"), DbType.Decimal, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("UnitPrice"), DbType.Decimal, lcapplication.UnitPrice)
            End If
        End If

        ' Integer.MinValue is the NULL sentinel for integer columns. For example, Quantity =
        ' Integer.MinValue writes NULL, while Quantity = 0 stores 0.
        If lcapplication.Quantity IsNot Nothing Then
            If lcapplication.Quantity.Value = Integer.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Quantity"), DbType.Int32, lcapplication.Quantity)
            End If
        End If

        ' Date.MinValue is the NULL sentinel for dates. It pairs with the SET entry that was added
        ' because the value was not Nothing.
        If lcapplication.LCExpiryDate IsNot Nothing Then
            If lcapplication.LCExpiryDate.Value = Date.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCExpiryDate"), DbType.DateTime, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCExpiryDate"), DbType.DateTime, lcapplication.LCExpiryDate)
            End If
        End If

        If lcapplication.LCPeriod IsNot Nothing Then
            If lcapplication.LCPeriod.Value = Integer.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCPeriod"), DbType.Int32, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCPeriod"), DbType.Int32, lcapplication.LCPeriod)
            End If
        End If

        If lcapplication.DeliveryDate IsNot Nothing Then
            If lcapplication.DeliveryDate.Value = Date.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DeliveryDate"), DbType.DateTime, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DeliveryDate"), DbType.DateTime, lcapplication.DeliveryDate)
            End If
        End If

        If lcapplication.DispatchFor IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DispatchFor"), DbType.String, lcapplication.DispatchFor)
        End If

        If lcapplication.DispatchOn IsNot Nothing Then
            If lcapplication.DispatchOn.Value = Date.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DispatchOn"), DbType.DateTime, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("DispatchOn"), DbType.DateTime, lcapplication.DispatchOn)
            End If
        End If

        If lcapplication.Consignee IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Consignee"), DbType.String, lcapplication.Consignee)
        End If

        If lcapplication.UltimateConsignee IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("UltimateConsignee"), DbType.String, lcapplication.UltimateConsignee)
        End If

        If lcapplication.ConfirmationCharges IsNot Nothing Then
            If lcapplication.ConfirmationCharges.Value = Decimal.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ConfirmationCharges"), DbType.Decimal, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("ConfirmationCharges"), DbType.Decimal, lcapplication.ConfirmationCharges)
            End If
        End If

        If lcapplication.Remarks IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("Remarks"), DbType.String, lcapplication.Remarks)
        End If

        ' PassFlag is bound exactly as held. Its SET entry exists only because the value is not
        ' Nothing, so the value here is always True or False.
        If lcapplication.PassFlag IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("PassFlag"), DbType.Boolean, lcapplication.PassFlag)
        End If

        If lcapplication.AuthorizedBy IsNot Nothing Then
            If lcapplication.AuthorizedBy.Value = Integer.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("AuthorizedBy"), DbType.Int32, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("AuthorizedBy"), DbType.Int32, lcapplication.AuthorizedBy)
            End If
        End If

        If lcapplication.EnteredBy IsNot Nothing Then
            If lcapplication.EnteredBy.Value = Integer.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("EnteredBy"), DbType.Int32, lcapplication.EnteredBy)
            End If
        End If

        If lcapplication.LCClose IsNot Nothing Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCClose"), DbType.Boolean, lcapplication.LCClose)
        End If

        If lcapplication.LCClosingDate IsNot Nothing Then
            If lcapplication.LCClosingDate.Value = Date.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCClosingDate"), DbType.DateTime, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCClosingDate"), DbType.DateTime, lcapplication.LCClosingDate)
            End If
        End If

        If lcapplication.LCDate IsNot Nothing Then
            If lcapplication.LCDate.Value = Date.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCDate"), DbType.DateTime, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCDate"), DbType.DateTime, lcapplication.LCDate)
            End If
        End If

        If lcapplication.CreatedBy IsNot Nothing Then
            If lcapplication.CreatedBy.Value = Integer.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("CreatedBy"), DbType.Int32, lcapplication.CreatedBy)
            End If
        End If

        If lcapplication.CreatedOn IsNot Nothing Then
            If lcapplication.CreatedOn.Value = Date.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("CreatedOn"), DbType.DateTime, lcapplication.CreatedOn)
            End If
        End If

        If lcapplication.LastModifyBy IsNot Nothing Then
            If lcapplication.LastModifyBy.Value = Integer.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LastModifyBy"), DbType.Int32, lcapplication.LastModifyBy)
            End If
        End If

        If lcapplication.LastModifiedOn IsNot Nothing Then
            If lcapplication.LastModifiedOn.Value = Date.MinValue Then
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LastModifiedOn"), DbType.DateTime, lcapplication.LastModifiedOn)
            End If
        End If

        ' The entity's key is bound only when the WHERE clause uses it. With criteria,
        ' LCApplicationId on the entity plays no part, and rows other than the entity's own can
        ' change.
        If String.IsNullOrEmpty(criteria) Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCApplicationId"), DbType.Int32, lcapplication.LCApplicationId)
        End If

        ' ExecuteNonQuery returns the affected-row count, which becomes the method result. It is 0
        ' when the key or criteria matches no row.
        Try
            If transaction Is Nothing Then
                Return dbLCApp.ExecuteNonQuery(dbCommand)
            Else
                Return dbLCApp.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Same closing rule as Insert: a connection is closed only when this call was not
            ' enlisted in the caller's transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the row whose LCApplicationId matches the entity, on the default connection without
    ''' a transaction. Returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal lcapplication As LCApplication) As Integer
        'First Overload
        Return Delete(lcapplication, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction) As Integer
        'Second Overload
        Return Delete(lcapplication, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction, using an explicit connection name.
    ''' </summary>
    Public Shared Function Delete(ByVal lcapplication As LCApplication, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'Third Overload
        Return Delete(lcapplication, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' These criteria overloads pass Nothing for the entity, so criteria must be non-empty. With
    ''' empty criteria the full overload reads the key from lcapplication.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        'Fourth Overload
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based delete on a named connection. The same non-empty criteria precondition
    ''' applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        'Fifth Overload
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction. The same non-empty criteria
    ''' precondition applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        'Sixth Overload
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Full delete, either by the entity's key or by a raw criteria condition. It returns the
    ''' number of rows removed, which is 0 when nothing matched. The criteria "LCClose = 1", for
    ''' example, removes every row with LCClose set to 1 in a single statement.
    ''' </summary>
    Public Shared Function Delete(ByVal lcapplication As LCApplication, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim dbLCApp As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbLCApp = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbLCApp = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder()

        ' AppendFormat with no placeholders behaves like Append here.
        sqlQuery.AppendFormat("delete from LCApplication")
        If String.IsNullOrEmpty(criteria) Then
            ' Produces "delete from LCApplication where LCApplicationId =  @LCApplicationId". The
            ' doubled space has no effect on the SQL.
            sqlQuery.AppendFormat(" where LCApplicationId =  {0}", dbLCApp.BuildParameterName("LCApplicationId"))
        Else
            ' Criteria is copied verbatim after "where" and must be a valid condition written with
            ' literal values.
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = dbLCApp.GetSqlStringCommand(sqlQuery.ToString())

        ' This check mirrors the WHERE choice above. In key mode lcapplication must not be
        ' Nothing, because its LCApplicationId is read here.
        If String.IsNullOrEmpty(criteria) Then
            dbLCApp.AddInParameter(dbCommand, dbLCApp.BuildParameterName("LCApplicationId"), DbType.Int32, lcapplication.LCApplicationId)
        End If

        ' Same execution and connection-closing pattern as Update. The caller's transaction, when
        ' given, decides whether the delete is committed.
        Try
            If transaction Is Nothing Then
                Return dbLCApp.ExecuteNonQuery(dbCommand)
            Else
                Return dbLCApp.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Select Methods"
    ''' <summary>
    ''' Runs "select * from LCApplication", plus " where " and the criteria when given, as plain
    ''' text with no parameters. BuildList then drains the reader into a list. Empty criteria
    ''' returns every row, and no match gives an empty list rather than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of LCApplication)

        Dim sqlQuery As String = "select * from LCApplication"
        If Not String.IsNullOrEmpty(criteria) Then
            ' The criteria is concatenated verbatim, so it must be valid SQL with literal values,
            ' for example "PassFlag = 1 and LCClose = 0".
            sqlQuery += " where " + criteria
        End If

        Dim dbLCApp As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbLCApp = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbLCApp = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Starts as Nothing so the Finally block can tell whether ExecuteReader ever returned a
        ' reader.
        Dim dataReader As IDataReader = Nothing

        Try
            dataReader = dbLCApp.ExecuteReader(CommandType.Text, sqlQuery)

            ' BuildList reads every row before Return leaves the Try, so closing the reader in
            ' Finally cannot cut the read short.
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the reader on both success and failure. The step is skipped when
            ' ExecuteReader threw before assigning a reader.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Every row, using the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of LCApplication)
        Return Retrieve(String.Empty, String.Empty)
    End Function


    ''' <summary>
    ''' Rows matching criteria, using the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of LCApplication)
        Return Retrieve(criteria, String.Empty)
    End Function

#Region "Select By Key Methods"
    ''' <summary>
    ''' Formats the key into a criteria string; 42, for example, becomes "LCApplicationId = 42".
    ''' Because the argument is an Integer, the text holds only digits and an optional minus sign.
    ''' Returns the first matching object, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lcapplicationid As Integer, ByVal connectionStringName As String) As LCApplication
        Dim lcapplicationList As List(Of LCApplication) = Retrieve(String.Format("LCApplicationId = {0}", lcapplicationid), connectionStringName)

        If lcapplicationList.Count = 0 Then
            Return Nothing
        End If
        ' If more than one row matched, the first one in reader order is returned and the rest are
        ' dropped.
        Return lcapplicationList(0)
    End Function
    ''' <summary>
    ''' Key lookup on the default connection.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lcapplicationid As Integer) As LCApplication
        Return RetrieveByKey(lcapplicationid, String.Empty)
    End Function

#End Region

    ''' <summary>
    ''' Reads forward through the reader once, creating one new LCApplication per row. Columns are
    ''' looked up by name, so every name used here must be present in the result; select * supplies
    ''' them. A DBNull column leaves the property as New LCApplication set it. Closing the reader is
    ''' the caller's job.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of LCApplication)
        Dim lcapplicationList As New List(Of LCApplication)
        Dim lcapplication As LCApplication

        While dataReader.Read
            lcapplication = New LCApplication

            ' CType converts the boxed column value, so the column's type must convert to the
            ' property's type. An int column maps to Integer directly.
            If Not IsDBNull(dataReader("LCApplicationId")) Then
                lcapplication.LCApplicationId = CType(dataReader("LCApplicationId"), Integer)
            End If

            If Not IsDBNull(dataReader("LCReferenceNo")) Then
                lcapplication.LCReferenceNo = CType(dataReader("LCReferenceNo"), String)
            End If

            If Not IsDBNull(dataReader("ApplicantName")) Then
                lcapplication.ApplicantName = CType(dataReader("ApplicantName"), String)
            End If

            If Not IsDBNull(dataReader("ApplicantAddrLine1")) Then
                lcapplication.ApplicantAddrLine1 = CType(dataReader("ApplicantAddrLine1"), String)
            End If

            If Not IsDBNull(dataReader("ApplicantAddrLine2")) Then
                lcapplication.ApplicantAddrLine2 = CType(dataReader("ApplicantAddrLine2"), String)
            End If

            If Not IsDBNull(dataReader("ApplicantAddrLine3")) Then
                lcapplication.ApplicantAddrLine3 = CType(dataReader("ApplicantAddrLine3"), String)
            End If

            If Not IsDBNull(dataReader("BeneficiaryName")) Then
                lcapplication.BeneficiaryName = CType(dataReader("BeneficiaryName"), String)
            End If

            If Not IsDBNull(dataReader("BeneficiaryAddrLine1")) Then
                lcapplication.BeneficiaryAddrLine1 = CType(dataReader("BeneficiaryAddrLine1"), String)
            End If

            If Not IsDBNull(dataReader("BeneficiaryAddrLine2")) Then
                lcapplication.BeneficiaryAddrLine2 = CType(dataReader("BeneficiaryAddrLine2"), String)
            End If

            If Not IsDBNull(dataReader("BeneficiaryAddrLine3")) Then
                lcapplication.BeneficiaryAddrLine3 = CType(dataReader("BeneficiaryAddrLine3"), String)
            End If

            ' Decimal columns such as Amount, UnitPrice and ConfirmationCharges are read as
            ' Decimal, so a value like 1500.25 keeps its scale.
            If Not IsDBNull(dataReader("Amount")) Then
                lcapplication.Amount = CType(dataReader("Amount"), Decimal)
            End If

            If Not IsDBNull(dataReader("Specification")) Then
                lcapplication.Specification = CType(dataReader("Specification"), String)
            End If

            If Not IsDBNull(dataReader("UnitPrice")) Then
                lcapplication.UnitPrice = CType(dataReader("UnitPrice"), Decimal)
            End If

            If Not IsDBNull(dataReader("Quantity")) Then
                lcapplication.Quantity = CType(dataReader("Quantity"), Integer)
            End If

            ' Date columns come back as Date. A stored NULL leaves the property unset instead of
            ' MinValue, so a MinValue that Update wrote as NULL reads back as no value.
            If Not IsDBNull(dataReader("LCExpiryDate")) Then
                lcapplication.LCExpiryDate = CType(dataReader("LCExpiryDate"), Date)
            End If

            If Not IsDBNull(dataReader("LCPeriod")) Then
                lcapplication.LCPeriod = CType(dataReader("LCPeriod"), Integer)
            End If

            If Not IsDBNull(dataReader("DeliveryDate")) Then
                lcapplication.DeliveryDate = CType(dataReader("DeliveryDate"), Date)
            End If

            If Not IsDBNull(dataReader("DispatchFor")) Then
                lcapplication.DispatchFor = CType(dataReader("DispatchFor"), String)
            End If

            If Not IsDBNull(dataReader("DispatchOn")) Then
                lcapplication.DispatchOn = CType(dataReader("DispatchOn"), Date)
            End If

            If Not IsDBNull(dataReader("Consignee")) Then
                lcapplication.Consignee = CType(dataReader("Consignee"), String)
            End If

            If Not IsDBNull(dataReader("UltimateConsignee")) Then
                lcapplication.UltimateConsignee = CType(dataReader("UltimateConsignee"), String)
            End If

            If Not IsDBNull(dataReader("ConfirmationCharges")) Then
                lcapplication.ConfirmationCharges = CType(dataReader("ConfirmationCharges"), Decimal)
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                lcapplication.Remarks = CType(dataReader("Remarks"), String)
            End If

            If Not IsDBNull(dataReader("PassFlag")) Then
                lcapplication.PassFlag = CType(dataReader("PassFlag"), Boolean)
            End If

            If Not IsDBNull(dataReader("AuthorizedBy")) Then
                lcapplication.AuthorizedBy = CType(dataReader("AuthorizedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("EnteredBy")) Then
                lcapplication.EnteredBy = CType(dataReader("EnteredBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LCClose")) Then
                lcapplication.LCClose = CType(dataReader("LCClose"), Boolean)
            End If

            If Not IsDBNull(dataReader("LCClosingDate")) Then
                lcapplication.LCClosingDate = CType(dataReader("LCClosingDate"), Date)
            End If

            If Not IsDBNull(dataReader("LCDate")) Then
                lcapplication.LCDate = CType(dataReader("LCDate"), Date)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                lcapplication.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                lcapplication.CreatedOn = CType(dataReader("CreatedOn"), Date)
            End If

            If Not IsDBNull(dataReader("LastModifyBy")) Then
                lcapplication.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                lcapplication.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            End If

            ' The object is added only after all columns are copied, so each list entry reflects
            ' one complete row.
            lcapplicationList.Add(lcapplication)
        End While

        Return lcapplicationList
    End Function

    ''' <summary>
    ''' Maps a DataTable to objects by reflection instead of by fixed column names. An empty table
    ''' returns Nothing, not an empty list, and dt must not be Nothing. Every public property of
    ''' LCApplication needs a column with the same name, because dr(info.Name) throws for a missing
    ''' column.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of LCApplication)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim lcapplicationList As New List(Of LCApplication)
        ' This first instance only supplies the Type for GetProperties. Each row gets its own
        ' fresh instance inside the loop, so no values are shared between list entries.
        Dim lcapplication As New LCApplication
        Dim objectType As Type = lcapplication.GetType()
        Dim properties As PropertyInfo() = objectType.GetProperties()
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < dt.Rows.Count
            dr = dt.Rows(i)

            lcapplication = New LCApplication

            For Each info As PropertyInfo In properties
                ' DBNull becomes Nothing, which leaves a Nullable property without a value.
                If dr(info.Name) Is DBNull.Value Then
                    info.SetValue(lcapplication, Nothing, Nothing)
                Else
                    ' The stored value is assigned without conversion, so the column's type must
                    ' be assignable to the property's type. An Int32 column fits a Nullable(Of
                    ' Integer) property; an Int64 column for an Integer property would make
                    ' SetValue throw.
                    info.SetValue(lcapplication, (dr(info.Name)), Nothing)
                End If
            Next

            lcapplicationList.Add(lcapplication)
            i += 1
        End While

        ' Clearing these locals does not affect the list being returned.
        lcapplication = Nothing
        properties = Nothing

        Return lcapplicationList
    End Function

    ''' <summary>
    ''' The inverse of ToListOfObjects: one column per public property and one row per list element.
    ''' An empty list returns Nothing, and the list itself must not be Nothing. Column types come
    ''' from the first element's runtime type, so every element should share that type.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal lcapplicationList As List(Of LCApplication)) As DataTable
        If lcapplicationList.Count = 0 Then
            Return Nothing
        End If

        Dim properties As PropertyInfo() = lcapplicationList(0).GetType().GetProperties()

        Dim dt As New DataTable
        Dim i As Integer = 0
        While i < properties.Length
            Dim info As PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable(Of T) as a column type, so a generic property
            ' type is unwrapped to its type argument by string editing. Nullable(Of Decimal), for
            ' example, prints as "System.Nullable`1[System.Decimal]". Substring from "[" gives
            ' "[System.Decimal]", and removing the brackets leaves "System.Decimal", which
            ' Type.GetType resolves with throwOnError False and ignoreCase True.
            If info.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, become the column type as they are.
                dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))

            End If
            i += 1
        End While

        Dim lcapplication As LCApplication
        Dim dr As DataRow
        i = 0
        ' Rows follow list order, so row i of the table corresponds to element i of the list.
        While i < lcapplicationList.Count
            lcapplication = lcapplicationList(i)
            dr = dt.NewRow

            For Each info As PropertyInfo In properties
                ' A property holding Nothing is stored as DBNull, because DataRow marks missing
                ' values with DBNull rather than Nothing.
                If info.GetValue(lcapplication, Nothing) Is Nothing Then
                    dr(info.Name) = DBNull.Value
                Else
                    dr(info.Name) = info.GetValue(lcapplication, Nothing)
                End If
            Next

            ' NewRow only creates a detached row with the table's schema. The row becomes part of
            ' the table only when it is added here.
            dt.Rows.Add(dr)
            i += 1
        End While
        ' Clearing these locals does not affect the table being returned.
        dr = Nothing
        properties = Nothing

        Return dt
    End Function
#End Region

End Class
End Namespace
