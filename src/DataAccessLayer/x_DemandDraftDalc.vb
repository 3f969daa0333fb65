#Region " Namespace Reference "

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Bank.Model


Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Static data-access helpers that map x_DemandDraft objects to rows of the x_DemandDraft table
    ''' through Enterprise Library Database objects. Insert, Update and Delete each have one full
    ''' overload that does the work. The shorter overloads only fill in defaults: no transaction,
    ''' the configured connection name, or key-based matching. Retrieve builds objects from a data
    ''' reader, and the ToList helpers convert between lists and DataTables by reflection over the
    ''' entity's public properties.
    ''' </summary>
    Public Class x_DemandDraftDalc


#Region " Insert Method(s) "

        ''' <summary>
        ''' Uses the default connection and no transaction. The generated key is written into a
        ''' local and then discarded, so callers that need the new id must use an overload with a
        ''' ByRef DemandDraftId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft)
            Dim demanddraftid As Integer = 0
            Insert(x_demanddraft, Nothing, String.Empty, demanddraftid)
        End Sub

        ''' <summary>
        ''' Same as the simplest overload, but runs against the named connection string; the new key
        ''' is still discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft, ByVal connectionStringName As String)
            Dim demanddraftid As Integer = 0
            Insert(x_demanddraft, Nothing, connectionStringName, demanddraftid)
        End Sub

        ''' <summary>
        ''' Returns the identity value produced by the insert through the ByRef argument, using the
        ''' default connection and no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft, ByRef DemandDraftId As Integer)
            Insert(x_demanddraft, Nothing, String.Empty, DemandDraftId)
        End Sub

        ''' <summary>
        ''' Combines a named connection with the ByRef key output; no transaction, so the insert
        ''' commits on its own.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft, ByVal connectionStringName As String, ByRef DemandDraftId As Integer)
            Insert(x_demanddraft, Nothing, connectionStringName, DemandDraftId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction and reports the new key. The connection string name
        ''' is empty, so the Database comes from the default configured name while the transaction
        ''' supplies the open connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction, ByRef DemandDraftId As Integer)
            Insert(x_demanddraft, transaction, String.Empty, DemandDraftId)
        End Sub

        ''' <summary>
        ''' Transactional insert against a named connection that drops the generated key.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim demanddraftid As Integer = 0
            Insert(x_demanddraft, transaction, connectionStringName, demanddraftid)
        End Sub

        ''' <summary>
        ''' Transactional insert on the default connection name that drops the generated key.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction)
            Dim demanddraftid As Integer = 0
            Insert(x_demanddraft, transaction, String.Empty, demanddraftid)
        End Sub

        ''' <summary>
        ''' Builds one parameterised INSERT that also returns the new identity. Each nullable
        ''' property becomes either its value or DBNull, and the scalar result is stored in
        ''' DemandDraftId. The x_demanddraft argument must not be Nothing, because every property is
        ''' read unconditionally.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DemandDraftId As Integer)

            ' An empty or Nothing name falls back to the name held by ConfigManager, so every
            ' overload that passes String.Empty shares one default database.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            ' The SQL text is assembled with a StringBuilder, and only provider-built parameter
            ' names go into it, so no property value is ever placed in the text.
            Dim insertCommand As New StringBuilder()
            insertCommand.Append("insert into x_DemandDraft(")
            ' DemandDraftId is not in this column list, because its value comes back from
            ' scope_identity() below. The VALUES list that follows must name the parameters in
            ' exactly this column order, since an INSERT matches columns to values by position.
            insertCommand.Append("[TransactionDate], [ModeOfTransaction], [BranchName], [DDNumber], [DDAmount], [OurCommission], [TheirCommission], [ServiceCharges], [Postage], [OtherCharges], [MadeBy], [InFavourOf], [EnteredBy], [PassedBy], [RealisedFlag], [AccountId], [AccountHeadId], [DebitAccountHeadId], [DebitAccountId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [DemandDraftPayOrderInstrumentId], [BankListId], [IsDiscarded], [IsPrinted], [ChequeBookDetailId]")
            insertCommand.Append(") values( ")
            ' The first value has no leading comma and every later one starts with one, which
            ' yields a well-formed comma-separated list of 28 placeholders.
            insertCommand.AppendFormat("{0}", db.BuildParameterName("TransactionDate"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("ModeOfTransaction"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("BranchName"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("DDNumber"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("DDAmount"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("OurCommission"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("TheirCommission"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("ServiceCharges"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("Postage"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("OtherCharges"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("MadeBy"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("InFavourOf"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("RealisedFlag"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("DebitAccountHeadId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("DebitAccountId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("DemandDraftPayOrderInstrumentId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("BankListId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("IsDiscarded"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("IsPrinted"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("ChequeBookDetailId"))
            insertCommand.Append(")")
            ' Batching SELECT scope_identity() into the same command makes the scalar result the
            ' identity created by this INSERT in this scope, rather than one created by another
            ' session.
            insertCommand.Append(" select scope_identity()")

            ' The same db instance that built the parameter names creates the command, so the
            ' placeholders in the text and the parameters added below use the same naming
            ' convention.
            dbCommand = db.GetSqlStringCommand(insertCommand.ToString())

            ' One Object variable is reused for every column; each If/Else block overwrites it
            ' before the matching AddInParameter call, so no value leaks from one column to the
            ' next.
            Dim objectValue As Object

            ' For the date columns, both Nothing and DateTime.MinValue are stored as NULL. For
            ' example, a TransactionDate left at MinValue inserts NULL rather than the year-one
            ' date.
            If x_demanddraft.TransactionDate IsNot Nothing AndAlso x_demanddraft.TransactionDate.Value <> DateTime.MinValue Then
                objectValue = x_demanddraft.TransactionDate
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, objectValue)

            ' Numeric and integer columns map only Nothing to NULL on insert. A value such as
            ' Int32.MinValue is written as-is, unlike Update, which treats that value as a request
            ' for NULL.
            If x_demanddraft.ModeOfTransaction IsNot Nothing Then
                objectValue = x_demanddraft.ModeOfTransaction
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, objectValue)

            ' Strings map only Nothing to NULL; an empty string is inserted as an empty string.
            If x_demanddraft.BranchName IsNot Nothing Then
                objectValue = x_demanddraft.BranchName
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BranchName"), DbType.String, objectValue)

            If x_demanddraft.DDNumber IsNot Nothing Then
                objectValue = x_demanddraft.DDNumber
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DDNumber"), DbType.Int32, objectValue)

            If x_demanddraft.DDAmount IsNot Nothing Then
                objectValue = x_demanddraft.DDAmount
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DDAmount"), DbType.Decimal, objectValue)

            If x_demanddraft.OurCommission IsNot Nothing Then
                objectValue = x_demanddraft.OurCommission
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OurCommission"), DbType.Decimal, objectValue)

            If x_demanddraft.TheirCommission IsNot Nothing Then
                objectValue = x_demanddraft.TheirCommission
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TheirCommission"), DbType.Decimal, objectValue)

            If x_demanddraft.ServiceCharges IsNot Nothing Then
                objectValue = x_demanddraft.ServiceCharges
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ServiceCharges"), DbType.Decimal, objectValue)

            If x_demanddraft.Postage IsNot Nothing Then
                objectValue = x_demanddraft.Postage
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Postage"), DbType.Decimal, objectValue)

            If x_demanddraft.OtherCharges IsNot Nothing Then
                objectValue = x_demanddraft.OtherCharges
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OtherCharges"), DbType.Decimal, objectValue)

            If x_demanddraft.MadeBy IsNot Nothing Then
                objectValue = x_demanddraft.MadeBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MadeBy"), DbType.String, objectValue)

            If x_demanddraft.InFavourOf IsNot Nothing Then
                objectValue = x_demanddraft.InFavourOf
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InFavourOf"), DbType.String, objectValue)

            If x_demanddraft.EnteredBy IsNot Nothing Then
                objectValue = x_demanddraft.EnteredBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, objectValue)

            If x_demanddraft.PassedBy IsNot Nothing Then
                objectValue = x_demanddraft.PassedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, objectValue)

            ' Boolean flags have no sentinel value: Nothing inserts NULL, and True or False is
            ' stored as given.
            If x_demanddraft.RealisedFlag IsNot Nothing Then
                objectValue = x_demanddraft.RealisedFlag
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RealisedFlag"), DbType.Boolean, objectValue)

            If x_demanddraft.AccountId IsNot Nothing Then
                objectValue = x_demanddraft.AccountId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, objectValue)

            If x_demanddraft.AccountHeadId IsNot Nothing Then
                objectValue = x_demanddraft.AccountHeadId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, objectValue)

            If x_demanddraft.DebitAccountHeadId IsNot Nothing Then
                objectValue = x_demanddraft.DebitAccountHeadId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountHeadId"), DbType.Int32, objectValue)

            If x_demanddraft.DebitAccountId IsNot Nothing Then
                objectValue = x_demanddraft.DebitAccountId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, objectValue)

            If x_demanddraft.CreatedBy IsNot Nothing Then
                objectValue = x_demanddraft.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

            ' CreatedOn follows the same rule as TransactionDate, so a default DateTime value does
            ' not reach the database as a real timestamp.
            If x_demanddraft.CreatedOn IsNot Nothing AndAlso x_demanddraft.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = x_demanddraft.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

            If x_demanddraft.LastModifiedBy IsNot Nothing Then
                objectValue = x_demanddraft.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

            ' LastModifiedOn also maps MinValue to NULL, so a newly inserted row can carry no
            ' modification time.
            If x_demanddraft.LastModifiedOn IsNot Nothing AndAlso x_demanddraft.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = x_demanddraft.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

            If x_demanddraft.DemandDraftPayOrderInstrumentId IsNot Nothing Then
                objectValue = x_demanddraft.DemandDraftPayOrderInstrumentId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, objectValue)

            If x_demanddraft.BankListId IsNot Nothing Then
                objectValue = x_demanddraft.BankListId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, objectValue)

            If x_demanddraft.IsDiscarded IsNot Nothing Then
                objectValue = x_demanddraft.IsDiscarded
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsDiscarded"), DbType.Boolean, objectValue)

            If x_demanddraft.IsPrinted IsNot Nothing Then
                objectValue = x_demanddraft.IsPrinted
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsPrinted"), DbType.Boolean, objectValue)

            If x_demanddraft.ChequeBookDetailId IsNot Nothing Then
                objectValue = x_demanddraft.ChequeBookDetailId
            Else
                objectValue = DBNull.Value
            End If
            ' This is the last of the 28 parameters, one for each placeholder in the VALUES list.
            ' A placeholder with no matching parameter would fail at execution time.
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, objectValue)

            ' Any exception from execution, such as a constraint violation or a conversion
            ' failure, is rethrown to the caller. In that case DemandDraftId keeps whatever value
            ' the caller passed in.
            Try
                ' Without a transaction, the Database object uses a connection of its own. With a
                ' transaction, the command runs on that transaction's connection, so it sees, and
                ' is rolled back with, the caller's other work.
                If transaction Is Nothing Then
                    DemandDraftId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' CInt converts the scalar from scope_identity(), which is a numeric value,
                    ' into the Integer key written to the ByRef argument.
                    DemandDraftId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is left alone when a transaction is supplied, because the caller
                ' owns that connection and may still need it for further commands before commit or
                ' rollback.
                If transaction Is Nothing Then
                    ' Close the connection if it was explicitlly opened in this function 
                    If Not (dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try


        End Sub

#End Region

#Region " Update Method(s) "

        ''' <summary>
        ''' Key-based update: no criteria, no transaction, default connection. The WHERE clause uses
        ''' the object's DemandDraftId. Returns the number of rows affected, or 0 when the object
        ''' has no properties set.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraft As x_DemandDraft) As Integer
            Dim nonQueryResult As Integer = Update(x_demanddraft, Nothing, Nothing, String.Empty)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction) As Integer
            Dim nonQueryResult As Integer = Update(x_demanddraft, Nothing, transaction, String.Empty)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction, against a named connection.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim nonQueryResult As Integer = Update(x_demanddraft, Nothing, transaction, connectionStringName)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Updates every row matching the raw criteria text with the object's non-Nothing
        ''' properties, so one call can change many rows. An empty criteria string falls back to
        ''' matching on DemandDraftId.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraft As x_DemandDraft, ByVal criteria As String) As Integer
            Dim nonQueryResult As Integer = Update(x_demanddraft, criteria, Nothing, String.Empty)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Criteria-based update against a named connection, without a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraft As x_DemandDraft, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim nonQueryResult As Integer = Update(x_demanddraft, criteria, Nothing, connectionStringName)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraft As x_DemandDraft, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim nonQueryResult As Integer = Update(x_demanddraft, criteria, transaction, String.Empty)
            Return nonQueryResult
        End Function

        Public Shared Function Update(ByVal x_demanddraft As x_DemandDraft, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim updateCommand As New StringBuilder()
            ' The SET list is built first, without the "update ... set" prefix, so that an empty
            ' builder can later show that no column was requested.
            If x_demanddraft.TransactionDate IsNot Nothing Then
                ' A separator is added only when something is already in the builder, so the first
                ' assignment has no leading comma and each later one gets exactly one.
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If

            If x_demanddraft.ModeOfTransaction IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("ModeOfTransaction = {0}", db.BuildParameterName("ModeOfTransaction"))
            End If

            If x_demanddraft.BranchName IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("BranchName = {0}", db.BuildParameterName("BranchName"))
            End If

            If x_demanddraft.DDNumber IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("DDNumber = {0}", db.BuildParameterName("DDNumber"))
            End If

            If x_demanddraft.DDAmount IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("DDAmount = {0}", db.BuildParameterName("DDAmount"))
            End If

            If x_demanddraft.OurCommission IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("OurCommission = {0}", db.BuildParameterName("OurCommission"))
            End If

            If x_demanddraft.TheirCommission IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("TheirCommission = {0}", db.BuildParameterName("TheirCommission"))
            End If

            If x_demanddraft.ServiceCharges IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("ServiceCharges = {0}", db.BuildParameterName("ServiceCharges"))
            End If

            If x_demanddraft.Postage IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("Postage = {0}", db.BuildParameterName("Postage"))
            End If

            If x_demanddraft.OtherCharges IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("OtherCharges = {0}", db.BuildParameterName("OtherCharges"))
            End If

            If x_demanddraft.MadeBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("MadeBy = {0}", db.BuildParameterName("MadeBy"))
            End If

            If x_demanddraft.InFavourOf IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("InFavourOf = {0}", db.BuildParameterName("InFavourOf"))
            End If

            If x_demanddraft.EnteredBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If

            If x_demanddraft.PassedBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If

            If x_demanddraft.RealisedFlag IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("RealisedFlag = {0}", db.BuildParameterName("RealisedFlag"))
            End If

            If x_demanddraft.AccountId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If x_demanddraft.AccountHeadId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If x_demanddraft.DebitAccountHeadId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("DebitAccountHeadId = {0}", db.BuildParameterName("DebitAccountHeadId"))
            End If

            If x_demanddraft.DebitAccountId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("DebitAccountId = {0}", db.BuildParameterName("DebitAccountId"))
            End If

            If x_demanddraft.CreatedBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            ' The SET clause includes CreatedOn whenever it is not Nothing, even when it holds
            ' MinValue. That value is turned into NULL only when the parameter is bound below.
            If x_demanddraft.CreatedOn IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_demanddraft.LastModifiedBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_demanddraft.LastModifiedOn IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If x_demanddraft.DemandDraftPayOrderInstrumentId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("DemandDraftPayOrderInstrumentId = {0}", db.BuildParameterName("DemandDraftPayOrderInstrumentId"))
            End If

            If x_demanddraft.BankListId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))
            End If

            If x_demanddraft.IsDiscarded IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("IsDiscarded = {0}", db.BuildParameterName("IsDiscarded"))
            End If

            If x_demanddraft.IsPrinted IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("IsPrinted = {0}", db.BuildParameterName("IsPrinted"))
            End If

            If x_demanddraft.ChequeBookDetailId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("ChequeBookDetailId = {0}", db.BuildParameterName("ChequeBookDetailId"))
            End If

            ' When every property is Nothing there is nothing to set, so the method returns 0
            ' without opening a connection. Callers cannot tell this apart from an update that
            ' matched no rows.
            If updateCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria the row is found by the object's DemandDraftId. Otherwise the
            ' criteria text is appended verbatim after WHERE and may match any number of rows.
            If String.IsNullOrEmpty(criteria) Then
                updateCommand.AppendFormat("  where  DemandDraftId = {0}", db.BuildParameterName("DemandDraftId"))
            Else
                ' The criteria string becomes part of the SQL text itself, so it must be valid SQL
                ' for this table and cannot reference the command's parameters, because none are
                ' added for it.
                updateCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only now, after the emptiness check, so that
            ' check looked at the SET list alone.
            updateCommand.Insert(0, "update x_DemandDraft set ")

            ' The parameters below must be added under exactly the same conditions that put their
            ' placeholders into the SET list. A placeholder without a parameter, or a mismatch
            ' between the two, fails at execution.
            dbCommand = db.GetSqlStringCommand(updateCommand.ToString())

            ' The same IsNot Nothing test used for the SET clause decides whether the parameter
            ' exists, which keeps text and parameters in step.
            If x_demanddraft.TransactionDate IsNot Nothing Then

                ' DateTime.MinValue acts as an explicit "clear this column" marker. For example,
                ' TransactionDate = MinValue produces "TransactionDate = @TransactionDate" bound
                ' to DBNull, which sets the column to NULL.
                If x_demanddraft.TransactionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_demanddraft.TransactionDate)
                End If

            End If

            If x_demanddraft.ModeOfTransaction IsNot Nothing Then

                ' For Integer columns, Int32.MinValue is the NULL marker. Any other value,
                ' including 0 or a negative number, is written as given.
                If x_demanddraft.ModeOfTransaction.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, x_demanddraft.ModeOfTransaction)
                End If

            End If

            ' String columns have no NULL marker in Update. Nothing leaves the column unchanged,
            ' and any other string, including an empty one, is written as given, so Update cannot
            ' set a string column to NULL.
            If x_demanddraft.BranchName IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("BranchName"), DbType.String, x_demanddraft.BranchName)

            End If

            If x_demanddraft.DDNumber IsNot Nothing Then

                If x_demanddraft.DDNumber.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DDNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DDNumber"), DbType.Int32, x_demanddraft.DDNumber)
                End If

            End If

            If x_demanddraft.DDAmount IsNot Nothing Then

                ' Decimal columns use Decimal.MinValue as the NULL marker. For example, DDAmount =
                ' 0 writes 0, while DDAmount = Decimal.MinValue writes NULL.
                If x_demanddraft.DDAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DDAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DDAmount"), DbType.Decimal, x_demanddraft.DDAmount)
                End If

            End If

            If x_demanddraft.OurCommission IsNot Nothing Then

                If x_demanddraft.OurCommission.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OurCommission"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OurCommission"), DbType.Decimal, x_demanddraft.OurCommission)
                End If

            End If

            If x_demanddraft.TheirCommission IsNot Nothing Then

                If x_demanddraft.TheirCommission.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TheirCommission"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TheirCommission"), DbType.Decimal, x_demanddraft.TheirCommission)
                End If

            End If

            If x_demanddraft.ServiceCharges IsNot Nothing Then

                If x_demanddraft.ServiceCharges.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ServiceCharges"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ServiceCharges"), DbType.Decimal, x_demanddraft.ServiceCharges)
                End If

            End If

            If x_demanddraft.Postage IsNot Nothing Then

                If x_demanddraft.Postage.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Postage"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Postage"), DbType.Decimal, x_demanddraft.Postage)
                End If

            End If

            If x_demanddraft.OtherCharges IsNot Nothing Then

                If x_demanddraft.OtherCharges.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OtherCharges"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OtherCharges"), DbType.Decimal, x_demanddraft.OtherCharges)
                End If

            End If

            If x_demanddraft.MadeBy IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("MadeBy"), DbType.String, x_demanddraft.MadeBy)

            End If

            If x_demanddraft.InFavourOf IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("InFavourOf"), DbType.String, x_demanddraft.InFavourOf)

            End If

            If x_demanddraft.EnteredBy IsNot Nothing Then

                If x_demanddraft.EnteredBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_demanddraft.EnteredBy)
                End If

            End If

            If x_demanddraft.PassedBy IsNot Nothing Then

                If x_demanddraft.PassedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_demanddraft.PassedBy)
                End If

            End If

            ' Boolean flags have no NULL marker either. Nothing skips the column, and True or
            ' False is always written, so Update cannot clear a flag to NULL.
            If x_demanddraft.RealisedFlag IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("RealisedFlag"), DbType.Boolean, x_demanddraft.RealisedFlag)

            End If

            If x_demanddraft.AccountId IsNot Nothing Then

                If x_demanddraft.AccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_demanddraft.AccountId)
                End If

            End If

            If x_demanddraft.AccountHeadId IsNot Nothing Then

                If x_demanddraft.AccountHeadId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_demanddraft.AccountHeadId)
                End If

            End If

            If x_demanddraft.DebitAccountHeadId IsNot Nothing Then

                If x_demanddraft.DebitAccountHeadId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountHeadId"), DbType.Int32, x_demanddraft.DebitAccountHeadId)
                End If

            End If

            If x_demanddraft.DebitAccountId IsNot Nothing Then

                If x_demanddraft.DebitAccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, x_demanddraft.DebitAccountId)
                End If

            End If

            If x_demanddraft.CreatedBy IsNot Nothing Then

                If x_demanddraft.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_demanddraft.CreatedBy)
                End If

            End If

            If x_demanddraft.CreatedOn IsNot Nothing Then

                If x_demanddraft.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_demanddraft.CreatedOn)
                End If

            End If

            If x_demanddraft.LastModifiedBy IsNot Nothing Then

                If x_demanddraft.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_demanddraft.LastModifiedBy)
                End If

            End If

            If x_demanddraft.LastModifiedOn IsNot Nothing Then

                If x_demanddraft.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_demanddraft.LastModifiedOn)
                End If

            End If

            If x_demanddraft.DemandDraftPayOrderInstrumentId IsNot Nothing Then

                If x_demanddraft.DemandDraftPayOrderInstrumentId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, x_demanddraft.DemandDraftPayOrderInstrumentId)
                End If

            End If

            If x_demanddraft.BankListId IsNot Nothing Then

                If x_demanddraft.BankListId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, x_demanddraft.BankListId)
                End If

            End If

            ' IsDiscarded follows the same Boolean rule: only a non-Nothing value is written, and
            ' it cannot be reset to NULL here.
            If x_demanddraft.IsDiscarded IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("IsDiscarded"), DbType.Boolean, x_demanddraft.IsDiscarded)

            End If

            If x_demanddraft.IsPrinted IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("IsPrinted"), DbType.Boolean, x_demanddraft.IsPrinted)

            End If

            If x_demanddraft.ChequeBookDetailId IsNot Nothing Then

                If x_demanddraft.ChequeBookDetailId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, x_demanddraft.ChequeBookDetailId)
                End If

            End If

            ' The key parameter is added only in the case where the WHERE clause above used the
            ' DemandDraftId placeholder. With criteria supplied, the object's DemandDraftId is
            ' ignored entirely.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DemandDraftId"), DbType.Int32, x_demanddraft.DemandDraftId)
            End If

            ' The result is the driver's affected-row count. For a key-based update it is normally
            ' 1 when the row exists and 0 when it does not.
            Dim nonQueryResult As Integer
            Try
                ' Without a transaction, each update commits on its own. With one, it becomes
                ' visible to others only when the caller commits.
                If transaction Is Nothing Then
                    nonQueryResult = db.ExecuteNonQuery(dbCommand)
                Else
                    nonQueryResult = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    ' Close the connection if it was explicitlly opened in this function 
                    If Not (dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            ' The row count is returned only after the Finally block has run, so any connection
            ' this method is responsible for is already closed by the time the caller sees the
            ' result.
            Return nonQueryResult

        End Function

#End Region

#Region " Delete Method(s) "

        ''' <summary>
        ''' Deletes the single row whose DemandDraftId matches the object's key, using the default
        ''' connection and no transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraft As x_DemandDraft) As Integer
            Dim nonQueryResult As Integer = Delete(x_demanddraft, Nothing, Nothing, String.Empty)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction) As Integer
            Dim nonQueryResult As Integer = Delete(x_demanddraft, Nothing, transaction, String.Empty)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction, against a named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraft As x_DemandDraft, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim nonQueryResult As Integer = Delete(x_demanddraft, Nothing, transaction, connectionStringName)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Deletes every row matching the raw criteria text. No entity is passed, so the criteria
        ''' must be non-empty; with an empty string the key path would read DemandDraftId from
        ''' Nothing and throw.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim nonQueryResult As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Criteria-based delete against a named connection, without a transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim nonQueryResult As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Criteria-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim nonQueryResult As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return nonQueryResult
        End Function

        ''' <summary>
        ''' Builds a DELETE whose WHERE clause is either the entity's key or the given criteria,
        ''' then returns the affected-row count. x_demanddraft may be Nothing only when criteria is
        ''' non-empty.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraft As x_DemandDraft, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim deleteCommand As New StringBuilder()
            ' There is no code path that emits a DELETE without a WHERE clause: one of the two
            ' branches below always appends a condition.
            deleteCommand.AppendFormat("delete from x_DemandDraft")

            ' The choice made here must match the parameter decision at the later
            ' IsNullOrEmpty(criteria) check. The key placeholder is emitted and bound only when
            ' criteria is empty.
            If String.IsNullOrEmpty(criteria) Then
                deleteCommand.AppendFormat(" where DemandDraftId =  {0}", db.BuildParameterName("DemandDraftId"))
            Else
                deleteCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The command is created only after the full text is known, because
            ' GetSqlStringCommand fixes the command text.
            dbCommand = db.GetSqlStringCommand(deleteCommand.ToString())

            ' This check repeats the earlier criteria test. It is the point where a Nothing entity
            ' fails when no criteria was given.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DemandDraftId"), DbType.Int32, x_demanddraft.DemandDraftId)
            End If

            ' For a key delete, the count is 1 when the row existed and 0 otherwise. For a
            ' criteria delete, it can be any number, including every row in the table.
            Dim nonQueryResult As Integer
            Try
                If transaction Is Nothing Then
                    nonQueryResult = db.ExecuteNonQuery(dbCommand)
                Else
                    nonQueryResult = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    ' Close the connection if it was explicitlly opened in this function 
                    If Not (dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            ' The count is returned after the Finally block, so when no transaction was used the
            ' connection has already been released.
            Return nonQueryResult

        End Function

#End Region

#Region " Retrieve Method(s) "

        ''' <summary>
        ''' Returns every row of x_DemandDraft, optionally filtered by raw criteria text, as a new
        ''' list. The result is never Nothing; when no rows match, the list is empty.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DemandDraft)


            ' SELECT * ties the result to the table's current columns. BuildList reads columns by
            ' name, so every column it reads must still exist in the table.
            Dim retrieveCommand As String = "select * from x_DemandDraft"
            ' An empty or Nothing criteria string returns the whole table; otherwise the text is
            ' appended verbatim after WHERE.
            If Not String.IsNullOrEmpty(criteria) Then
                retrieveCommand &= " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The reader starts as Nothing so the Finally block can tell whether ExecuteReader
            ' ever succeeded before it tries to close anything.
            Dim dataReader As IDataReader = Nothing


            Try
                ' This overload of ExecuteReader opens its own connection. Closing the reader
                ' releases that connection, which is why the Finally block closes the reader.
                dataReader = db.ExecuteReader(CommandType.Text, retrieveCommand)
                ' The whole result is read into memory before the method returns, so the reader
                ' can be closed right away in Finally.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed on both success and failure. Without this, an exception
                ' thrown while BuildList is reading would leave the reader and its connection
                ' open.
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try


        End Function

        ''' <summary>
        ''' Loads every row of the table from the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_DemandDraft)
            Dim ReturnList As List(Of x_DemandDraft) = Retrieve(String.Empty, String.Empty)
            Return ReturnList
        End Function

        ''' <summary>
        ''' Loads rows matching the criteria from the default connection; an empty string loads
        ''' everything.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_DemandDraft)
            Dim ReturnList As List(Of x_DemandDraft) = Retrieve(criteria, String.Empty)
            Return ReturnList
        End Function


        ''' <summary>
        ''' Looks up one draft by key. For example, id 42 becomes the criteria "DemandDraftId = 42".
        ''' The method returns that row, or Nothing when no row has this key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal demanddraftid As Integer, ByVal connectionStringName As String) As x_DemandDraft


            ' The id is an Integer, so formatting it into the criteria can only produce a plain
            ' number in the SQL text.
            Dim values As List(Of x_DemandDraft) = Retrieve(String.Format("DemandDraftId = {0}", demanddraftid), connectionStringName)
            ' An empty list means no row has this key, and the caller gets Nothing rather than an
            ' exception. If more than one row matched, only the first one read would be returned.
            If values.Count = 0 Then
                Return Nothing
            Else
                Return values(0)
            End If
        End Function

        ''' <summary>
        ''' Key lookup against the default connection; returns Nothing when the row is absent.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal demanddraftid As Integer) As x_DemandDraft
            Dim ReturnItem As x_DemandDraft = RetrieveByKey(demanddraftid, String.Empty)
            Return ReturnItem
        End Function

        ''' <summary>
        ''' Turns each row of an open reader into a new x_DemandDraft, reading columns by name. It
        ''' consumes the reader to the end but does not close it; the caller closes it.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_DemandDraft)
            Dim ReturnList As New List(Of x_DemandDraft)
            Dim x_demanddraft As x_DemandDraft
            ' Read() advances one row at a time and returns False after the last row. A result
            ' with no rows therefore yields an empty list, not Nothing.
            While dataReader.Read()
                ' A fresh object is created for every row, so each list entry is independent and
                ' no values carry over from the previous row.
                x_demanddraft = New x_DemandDraft()
                ' A NULL column is skipped, so the property keeps the value it had when the object
                ' was created. Non-null values are converted with CInt, CDate, CDec, CStr or CBool
                ' to match the property's type.
                If Not IsDBNull(dataReader("DemandDraftId")) Then x_demanddraft.DemandDraftId = CInt(dataReader("DemandDraftId"))
                ' Because NULL dates are skipped rather than set to MinValue, a date read from the
                ' database never looks like the MinValue marker that Insert and Update turn back
                ' into NULL.
                If Not IsDBNull(dataReader("TransactionDate")) Then x_demanddraft.TransactionDate = CDate(dataReader("TransactionDate"))
                If Not IsDBNull(dataReader("ModeOfTransaction")) Then x_demanddraft.ModeOfTransaction = CInt(dataReader("ModeOfTransaction"))
                If Not IsDBNull(dataReader("BranchName")) Then x_demanddraft.BranchName = CStr(dataReader("BranchName"))
                If Not IsDBNull(dataReader("DDNumber")) Then x_demanddraft.DDNumber = CInt(dataReader("DDNumber"))
                If Not IsDBNull(dataReader("DDAmount")) Then x_demanddraft.DDAmount = CDec(dataReader("DDAmount"))
                If Not IsDBNull(dataReader("OurCommission")) Then x_demanddraft.OurCommission = CDec(dataReader("OurCommission"))
                If Not IsDBNull(dataReader("TheirCommission")) Then x_demanddraft.TheirCommission = CDec(dataReader("TheirCommission"))
                If Not IsDBNull(dataReader("ServiceCharges")) Then x_demanddraft.ServiceCharges = CDec(dataReader("ServiceCharges"))
                If Not IsDBNull(dataReader("Postage")) Then x_demanddraft.Postage = CDec(dataReader("Postage"))
                If Not IsDBNull(dataReader("OtherCharges")) Then x_demanddraft.OtherCharges = CDec(dataReader("OtherCharges"))
                If Not IsDBNull(dataReader("MadeBy")) Then x_demanddraft.MadeBy = CStr(dataReader("MadeBy"))
                If Not IsDBNull(dataReader("InFavourOf")) Then x_demanddraft.InFavourOf = CStr(dataReader("InFavourOf"))
                If Not IsDBNull(dataReader("EnteredBy")) Then x_demanddraft.EnteredBy = CInt(dataReader("EnteredBy"))
                If Not IsDBNull(dataReader("PassedBy")) Then x_demanddraft.PassedBy = CInt(dataReader("PassedBy"))
                If Not IsDBNull(dataReader("RealisedFlag")) Then x_demanddraft.RealisedFlag = CBool(dataReader("RealisedFlag"))
                If Not IsDBNull(dataReader("AccountId")) Then x_demanddraft.AccountId = CInt(dataReader("AccountId"))
                If Not IsDBNull(dataReader("AccountHeadId")) Then x_demanddraft.AccountHeadId = CInt(dataReader("AccountHeadId"))
                If Not IsDBNull(dataReader("DebitAccountHeadId")) Then x_demanddraft.DebitAccountHeadId = CInt(dataReader("DebitAccountHeadId"))
                If Not IsDBNull(dataReader("DebitAccountId")) Then x_demanddraft.DebitAccountId = CInt(dataReader("DebitAccountId"))
                If Not IsDBNull(dataReader("CreatedBy")) Then x_demanddraft.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then x_demanddraft.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_demanddraft.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_demanddraft.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                If Not IsDBNull(dataReader("DemandDraftPayOrderInstrumentId")) Then x_demanddraft.DemandDraftPayOrderInstrumentId = CInt(dataReader("DemandDraftPayOrderInstrumentId"))
                If Not IsDBNull(dataReader("BankListId")) Then x_demanddraft.BankListId = CInt(dataReader("BankListId"))
                If Not IsDBNull(dataReader("IsDiscarded")) Then x_demanddraft.IsDiscarded = CBool(dataReader("IsDiscarded"))
                If Not IsDBNull(dataReader("IsPrinted")) Then x_demanddraft.IsPrinted = CBool(dataReader("IsPrinted"))
                If Not IsDBNull(dataReader("ChequeBookDetailId")) Then x_demanddraft.ChequeBookDetailId = CInt(dataReader("ChequeBookDetailId"))
                ' The object is added only after all columns are copied, so the list never holds a
                ' partly filled entry.
                ReturnList.Add(x_demanddraft)
            End While
            Return ReturnList
        End Function


#End Region

#Region " ToList Method(s) "
        ''' <summary>
        ''' Converts a DataTable into x_DemandDraft objects by matching each public property to a
        ''' column with the same name. Returns Nothing, not an empty list, when the table has no
        ''' rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DemandDraft)
            ' An empty table returns Nothing. Callers must check for Nothing before using the
            ' result, unlike Retrieve, which returns an empty list.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim myList As New List(Of x_DemandDraft)
            Dim new1 As New x_DemandDraft
            ' The property list is read once from a sample instance and reused for every row,
            ' instead of being looked up again for each row.
            Dim k As Type = (new1).GetType()
            Dim pInfo As System.Reflection.PropertyInfo() = k.GetProperties()
            Dim row As DataRow
            ' Rows are processed in table order, so the list order matches the DataTable's row
            ' order.
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                new1 = New x_DemandDraft()
                For Each pInf As System.Reflection.PropertyInfo In pInfo
                    ' Every public property must have a matching column in the table, because the
                    ' row is indexed by property name. A property with no column makes the indexer
                    ' throw.
                    If (row(pInf.Name) Is DBNull.Value) Then
                        ' DBNull is converted to Nothing so the value can be assigned to the
                        ' property; a DBNull object cannot be stored in a nullable or string
                        ' property.
                        pInf.SetValue(new1, Nothing, Nothing)
                        Continue For
                    End If
                    ' The raw cell value is assigned without conversion, so each column's data
                    ' type must be assignable to the property's type. For example, an Int32 column
                    ' can feed an Integer? property.
                    pInf.SetValue(new1, row(pInf.Name), Nothing)
                Next
                myList.Add(new1)
            Next
            ' These references are released before returning. The objects already added to the
            ' list are unaffected.
            new1 = Nothing
            pInfo = Nothing
            Return myList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column for each public property of the first item, and one
        ''' row for each item. Returns Nothing when the list is empty.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_demanddraftList As List(Of x_DemandDraft)) As DataTable
            ' An empty list returns Nothing because no item is available to supply the property
            ' list; the column set comes from the first element's runtime type.
            If x_demanddraftList.Count = 0 Then Return Nothing
            ' The column set is taken from the first item's runtime type, so every item in the
            ' list must expose the same properties for the row-filling loop to work.
            Dim pInfoArr As System.Reflection.PropertyInfo() = (x_demanddraftList.Item(0)).GetType().GetProperties()
            Dim dtReturn As New DataTable
            Dim i As Integer
            Dim dr As DataRow
            Dim x_demanddraft As x_DemandDraft
            ' This first loop defines the columns only; the counter i is then reset and reused to
            ' walk the list items.
            While (i < pInfoArr.Length)
                Dim pInfo As System.Reflection.PropertyInfo = pInfoArr(i)
                ' Generic property types, such as Nullable(Of Integer), cannot be DataColumn types
                ' directly, so the underlying type name is extracted from the generic type's text.
                If (pInfo.PropertyType.IsGenericType) Then
                    ' For example, a property of type Nullable(Of Integer) has the type text
                    ' "System.Nullable`1[System.Int32]". The substring starting at "[" is
                    ' "[System.Int32]", and removing the brackets leaves "System.Int32".
                    ' Type.GetType then resolves that name without throwing on failure and
                    ' ignoring case.
                    dtReturn.Columns.Add(New DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString.Substring(pInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types, such as String, are used as the column type
                    ' unchanged.
                    dtReturn.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
                End If
                i += 1
            End While
            ' The counter is reset so the same variable can index the items in the list.
            i = 0
            While (i < x_demanddraftList.Count)
                x_demanddraft = x_demanddraftList.Item(i)
                dr = dtReturn.NewRow()
                ' Cells are filled in property order, using the same property array that created
                ' the columns, so every property has a matching column.
                For p As Integer = 0 To pInfoArr.Length - 1
                    Dim pInfo As System.Reflection.PropertyInfo = pInfoArr(p)
                    ' A Nothing value becomes DBNull because DataRow cells represent missing
                    ' values with DBNull rather than Nothing. A nullable property with no value
                    ' also lands here.
                    If pInfo.GetValue(x_demanddraft, Nothing) Is Nothing Then
                        dr(pInfo.Name) = DBNull.Value
                    Else
                        dr(pInfo.Name) = pInfo.GetValue(x_demanddraft, Nothing)
                    End If
                Next
                ' NewRow only creates a row with the table's schema; the row becomes part of the
                ' table only when Rows.Add is called here.
                dtReturn.Rows.Add(dr)
                i += 1
            End While
            ' These references are released before returning. The returned table keeps its own
            ' columns and rows.
            dr = Nothing
            pInfoArr = Nothing
            Return dtReturn
        End Function
#End Region

    End Class
End Namespace
