' Persists and reads rows of the x_GlobalEcsTransaction table for the x_GlobalEcsTransaction model
' through Enterprise Library's Database abstraction, and converts lists of that model to and from
' DataTable. Insert, Update and Delete each have thin overloads that fill in defaults and pass
' control to one full method. That method takes the entity, an optional SQL criteria string, an
' optional DbTransaction and an optional connection string name. Each full method resolves the
' Database the same way, builds parameterised SQL text with matching parameters, and runs it
' either on a connection of its own or inside the caller's transaction. Reads go through Retrieve,
' which hands the open reader to BuildList to map each row onto a new model object.
#Region "Generated Code"
#Region "X_GLOBALECSTRANSACTION"
 
#Region "Imports"
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' All members are Shared and the class declares no fields, so calls share no state in this class;
''' each call creates its own Database object, command text and command.
''' </summary>
Public Class x_GlobalEcsTransactionDalc
#Region "Insert"

    ''' <summary>
    ''' The short Insert overloads only supply defaults and all end in the four-argument Insert
    ''' below. They pass Nothing for the transaction and String.Empty for the connection name, which
    ''' selects the configured default. When the caller does not ask for the new key, they pass a
    ''' local Integer that is then thrown away.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction)
        Dim GlobalEcsTransactionId As Integer = 0
        Insert(x_globalecstransaction, Nothing, String.Empty, GlobalEcsTransactionId)
    End Sub
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal connectionStringName As String)
        Dim GlobalEcsTransactionId As Integer = 0
        Insert(x_globalecstransaction, Nothing, connectionStringName, GlobalEcsTransactionId)
    End Sub
    ''' <summary>
    ''' Overloads that take GlobalEcsTransactionId ByRef hand the caller the identity of the
    ''' inserted row; the remaining overloads receive it into a local and discard it.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByRef GlobalEcsTransactionId As Integer)
        Insert(x_globalecstransaction, Nothing, String.Empty, GlobalEcsTransactionId)
    End Sub
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal connectionStringName As String, ByRef GlobalEcsTransactionId As Integer)
        Insert(x_globalecstransaction, Nothing, connectionStringName, GlobalEcsTransactionId)
    End Sub
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction, ByRef GlobalEcsTransactionId As Integer)
        Insert(x_globalecstransaction, transaction, String.Empty, GlobalEcsTransactionId)
    End Sub
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim GlobalEcsTransactionId As Integer = 0
        Insert(x_globalecstransaction, transaction, connectionStringName, GlobalEcsTransactionId)
    End Sub
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction)
        Dim GlobalEcsTransactionId As Integer = 0
        Insert(x_globalecstransaction, transaction, String.Empty, GlobalEcsTransactionId)
    End Sub

    ''' <summary>
    ''' Builds a parameterised insert of nineteen columns and runs it in one batch with a
    ''' scope_identity query, writing the returned value into GlobalEcsTransactionId.
    ''' GlobalEcsTransactionId is not in the column list, so its value comes from the database. If
    ''' execution throws, the exception propagates and the ByRef argument keeps whatever value it
    ''' had before the call.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction,
                ByVal connectionStringName As String, ByRef GlobalEcsTransactionId As Integer)

        ' An empty or Nothing connection name falls back to ConfigManager.ConnectionStringName;
        ' any other value must name a connection string that DatabaseFactory can resolve. Update,
        ' Delete and Retrieve repeat this same selection.
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        ' The column list and the values list are written separately, so their order must stay
        ' aligned: the nth column receives the nth placeholder. Each placeholder comes from the
        ' same BuildParameterName call used later when its parameter is added, so the provider's
        ' prefix is applied the same way on both sides.
        Dim commandText As New StringBuilder
        commandText.Append("insert into x_GlobalEcsTransaction(")
        commandText.Append("[EcsLotNumber], [GlobalEcsMandateId], [GlobalEcsScheduleId], [OrgElementId], [SourceOrgElementId], [EcsTransactionDate], [PassFlag], [TransactionType], [EcsFlag], [ChequeReturnReasonId], [Remarks], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsVerify], [Amount], [ReturnCharges]")
        commandText.Append(") values( ")
        commandText.AppendFormat("{0}", database.BuildParameterName("EcsLotNumber"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("GlobalEcsMandateId"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("GlobalEcsScheduleId"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("OrgElementId"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("SourceOrgElementId"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("EcsTransactionDate"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("PassFlag"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("TransactionType"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("EcsFlag"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("ChequeReturnReasonId"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("Remarks"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("EnteredBy"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("IsVerify"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("Amount"))
        commandText.AppendFormat(",{0}", database.BuildParameterName("ReturnCharges"))
        commandText.Append(")")
        ' Appending select scope_identity() to the same command text makes the batch return the
        ' identity generated by this insert in the same scope, which ExecuteScalar reads as its
        ' single result. CInt then converts that numeric result to Integer.
        commandText.Append(" select scope_identity()")
        command = database.GetSqlStringCommand(commandText.ToString())

        ' One Object variable is reused for every parameter. Each If/Else below overwrites it
        ' before the AddInParameter call that follows, so no value carries over from one column
        ' into the next.
        Dim parametervalue As Object
        ' Insert maps Nothing and DateTime.MinValue to NULL. The other MinValue sentinels that
        ' Update treats as NULL are stored here as ordinary values.
        If x_globalecstransaction.EcsLotNumber IsNot Nothing Then
            parametervalue = x_globalecstransaction.EcsLotNumber
        Else
            parametervalue = DBNull.Value
        End If
        ' The parameter name here is built by the same BuildParameterName text as the matching
        ' placeholder in the values list, so renaming a column means changing the column list, the
        ' placeholder and this call together.
        database.AddInParameter(command, database.BuildParameterName("EcsLotNumber"), DbType.Int32, parametervalue)
        If x_globalecstransaction.GlobalEcsMandateId IsNot Nothing Then
            parametervalue = x_globalecstransaction.GlobalEcsMandateId
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("GlobalEcsMandateId"), DbType.Int32, parametervalue)
        If x_globalecstransaction.GlobalEcsScheduleId IsNot Nothing Then
            parametervalue = x_globalecstransaction.GlobalEcsScheduleId
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("GlobalEcsScheduleId"), DbType.Int32, parametervalue)
        If x_globalecstransaction.OrgElementId IsNot Nothing Then
            parametervalue = x_globalecstransaction.OrgElementId
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("OrgElementId"), DbType.Int32, parametervalue)
        If x_globalecstransaction.SourceOrgElementId IsNot Nothing Then
            parametervalue = x_globalecstransaction.SourceOrgElementId
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("SourceOrgElementId"), DbType.Int32, parametervalue)
        ' For the three date columns a property holding DateTime.MinValue is stored as NULL rather
        ' than as that date. AndAlso keeps .Value from being read when the property is Nothing.
        If x_globalecstransaction.EcsTransactionDate IsNot Nothing AndAlso x_globalecstransaction.EcsTransactionDate.Value <> DateTime.MinValue Then
            parametervalue = x_globalecstransaction.EcsTransactionDate
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("EcsTransactionDate"), DbType.DateTime, parametervalue)
        If x_globalecstransaction.PassFlag IsNot Nothing Then
            parametervalue = x_globalecstransaction.PassFlag
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("PassFlag"), DbType.Int32, parametervalue)
        If x_globalecstransaction.TransactionType IsNot Nothing Then
            parametervalue = x_globalecstransaction.TransactionType
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("TransactionType"), DbType.Int32, parametervalue)
        If x_globalecstransaction.EcsFlag IsNot Nothing Then
            parametervalue = x_globalecstransaction.EcsFlag
        Else
            parametervalue = DBNull.Value
        End If
        ' EcsFlag and Remarks are the two string columns and go out as DbType.String, mirrored by
        ' the CStr reads in BuildList. The other columns use Int32, DateTime, Boolean or Decimal,
        ' matching the CInt, CDate, CBool and CDec reads there.
        database.AddInParameter(command, database.BuildParameterName("EcsFlag"), DbType.String, parametervalue)
        If x_globalecstransaction.ChequeReturnReasonId IsNot Nothing Then
            parametervalue = x_globalecstransaction.ChequeReturnReasonId
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, parametervalue)
        If x_globalecstransaction.Remarks IsNot Nothing Then
            parametervalue = x_globalecstransaction.Remarks
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("Remarks"), DbType.String, parametervalue)
        If x_globalecstransaction.EnteredBy IsNot Nothing Then
            parametervalue = x_globalecstransaction.EnteredBy
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("EnteredBy"), DbType.Int32, parametervalue)
        If x_globalecstransaction.CreatedBy IsNot Nothing Then
            parametervalue = x_globalecstransaction.CreatedBy
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, parametervalue)
        If x_globalecstransaction.CreatedOn IsNot Nothing AndAlso x_globalecstransaction.CreatedOn.Value <> DateTime.MinValue Then
            parametervalue = x_globalecstransaction.CreatedOn
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, parametervalue)
        If x_globalecstransaction.LastModifiedBy IsNot Nothing Then
            parametervalue = x_globalecstransaction.LastModifiedBy
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, parametervalue)
        If x_globalecstransaction.LastModifiedOn IsNot Nothing AndAlso x_globalecstransaction.LastModifiedOn.Value <> DateTime.MinValue Then
            parametervalue = x_globalecstransaction.LastModifiedOn
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, parametervalue)
        If x_globalecstransaction.IsVerify IsNot Nothing Then
            parametervalue = x_globalecstransaction.IsVerify
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("IsVerify"), DbType.Boolean, parametervalue)
        If x_globalecstransaction.Amount IsNot Nothing Then
            parametervalue = x_globalecstransaction.Amount
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("Amount"), DbType.Decimal, parametervalue)
        If x_globalecstransaction.ReturnCharges IsNot Nothing Then
            parametervalue = x_globalecstransaction.ReturnCharges
        Else
            parametervalue = DBNull.Value
        End If
        database.AddInParameter(command, database.BuildParameterName("ReturnCharges"), DbType.Decimal, parametervalue)
        ' Without a transaction, ExecuteScalar runs the command on a connection the Database opens
        ' for this call. With one, the command joins the caller's transaction and its connection,
        ' so the insert commits or rolls back together with the rest of that transaction.
        Try
            If transaction Is Nothing Then
                ' The Return inside Try still runs the Finally block before the method exits, so
                ' the connection check below happens on this path too.
                GlobalEcsTransactionId = CInt(database.ExecuteScalar(command))
                Return
            End If
            GlobalEcsTransactionId = CInt(database.ExecuteScalar(command, transaction))
        Catch exp As Exception
            Throw exp
        Finally
            ' The connection is closed here only when this call owned it. With a transaction it
            ' stays open, so the caller can keep using it and then commit or roll back.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then command.Connection.Close()
            End If
        End Try

    End Sub
#End Region

#Region "Update"

    ''' <summary>
    ''' The Update overloads fill in Nothing for criteria or transaction and String.Empty for the
    ''' connection name, then call the four-argument Update. When criteria is left empty, the row is
    ''' found by the entity's GlobalEcsTransactionId.
    ''' </summary>
    Public Shared Function Update(ByVal x_globalecstransaction As x_GlobalEcsTransaction) As Integer

        Return Update(x_globalecstransaction, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction) As Integer

        Return Update(x_globalecstransaction, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(x_globalecstransaction, Nothing, transaction, connectionStringName)
    End Function
    Public Shared Function Update(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal criteria As String) As Integer

        Return Update(x_globalecstransaction, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(x_globalecstransaction, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(x_globalecstransaction, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Builds an update whose set list holds only the properties that are not Nothing, so Nothing
    ''' means leave the column unchanged. For the integer, date and decimal columns, the type's
    ''' MinValue means set the column to NULL, and any other value is written as given. Returns the
    ''' row count from ExecuteNonQuery, which is 0 both when no row matches and when nothing was
    ''' set.
    ''' </summary>
    Public Shared Function Update(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim commandText As New StringBuilder
        ' Only fields that are not Nothing get an assignment. If none is set, no
        ' statement is sent and 0 is returned.
        If x_globalecstransaction.EcsLotNumber IsNot Nothing Then
            ' A comma is added only when the builder already holds an assignment, which yields a
            ' plain comma-separated list whichever properties are set. This works because, at this
            ' point, the builder holds nothing but the set list.
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("EcsLotNumber = {0}", database.BuildParameterName("EcsLotNumber"))
        End If
        If x_globalecstransaction.GlobalEcsMandateId IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("GlobalEcsMandateId = {0}", database.BuildParameterName("GlobalEcsMandateId"))
        End If
        If x_globalecstransaction.GlobalEcsScheduleId IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("GlobalEcsScheduleId = {0}", database.BuildParameterName("GlobalEcsScheduleId"))
        End If
        If x_globalecstransaction.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("OrgElementId = {0}", database.BuildParameterName("OrgElementId"))
        End If
        If x_globalecstransaction.SourceOrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("SourceOrgElementId = {0}", database.BuildParameterName("SourceOrgElementId"))
        End If
        If x_globalecstransaction.EcsTransactionDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("EcsTransactionDate = {0}", database.BuildParameterName("EcsTransactionDate"))
        End If
        If x_globalecstransaction.PassFlag IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("PassFlag = {0}", database.BuildParameterName("PassFlag"))
        End If
        If x_globalecstransaction.TransactionType IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("TransactionType = {0}", database.BuildParameterName("TransactionType"))
        End If
        If x_globalecstransaction.EcsFlag IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("EcsFlag = {0}", database.BuildParameterName("EcsFlag"))
        End If
        If x_globalecstransaction.ChequeReturnReasonId IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("ChequeReturnReasonId = {0}", database.BuildParameterName("ChequeReturnReasonId"))
        End If
        If x_globalecstransaction.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
        End If
        If x_globalecstransaction.EnteredBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("EnteredBy = {0}", database.BuildParameterName("EnteredBy"))
        End If

        If x_globalecstransaction.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If
        If x_globalecstransaction.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If
        If x_globalecstransaction.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If
        If x_globalecstransaction.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If
        If x_globalecstransaction.IsVerify IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("IsVerify = {0}", database.BuildParameterName("IsVerify"))
        End If
        If x_globalecstransaction.Amount IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("Amount = {0}", database.BuildParameterName("Amount"))
        End If
        If x_globalecstransaction.ReturnCharges IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("ReturnCharges = {0}", database.BuildParameterName("ReturnCharges"))
        End If
        ' The emptiness test is valid because "update x_GlobalEcsTransaction set " has not been
        ' added yet. That prefix is inserted at position 0 only after the where clause, so the
        ' builder's length here counts assignments alone.
        If commandText.Length = 0 Then
            Return 0
        End If

        ' An empty criteria targets the single row keyed by the entity's GlobalEcsTransactionId,
        ' whose parameter is added at the end. A non-empty criteria is placed verbatim as SQL
        ' after " where " and may match any number of rows; no key parameter is added then, so
        ' criteria cannot rely on it. For example, with only Amount set, empty criteria and an @
        ' parameter prefix, the text becomes "update x_GlobalEcsTransaction set Amount = @Amount
        ' where  GlobalEcsTransactionId = @GlobalEcsTransactionId".
        If String.IsNullOrEmpty(criteria) Then
            commandText.AppendFormat("  where  GlobalEcsTransactionId = {0}", database.BuildParameterName("GlobalEcsTransactionId"))
        Else
            commandText.AppendFormat(" where {0}", criteria)
        End If

        commandText.Insert(0, "update x_GlobalEcsTransaction set ")
        command = database.GetSqlStringCommand(commandText.ToString())



        ' Parameters are added under exactly the same Nothing tests as the set list above, so each
        ' placeholder in the text gets one parameter and none is left over. A condition changed in
        ' one block must be changed in the other.
        If x_globalecstransaction.EcsLotNumber IsNot Nothing Then
            ' Example: EcsLotNumber = Integer.MinValue adds the parameter with DBNull.Value, so
            ' the column becomes NULL. EcsLotNumber = 7 writes 7. EcsLotNumber = Nothing is
            ' skipped both here and in the set list, leaving the stored value untouched.
            If x_globalecstransaction.EcsLotNumber = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("EcsLotNumber"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("EcsLotNumber"), DbType.Int32, x_globalecstransaction.EcsLotNumber)
            End If
        End If
        If x_globalecstransaction.GlobalEcsMandateId IsNot Nothing Then
            If x_globalecstransaction.GlobalEcsMandateId = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("GlobalEcsMandateId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("GlobalEcsMandateId"), DbType.Int32, x_globalecstransaction.GlobalEcsMandateId)
            End If
        End If
        If x_globalecstransaction.GlobalEcsScheduleId IsNot Nothing Then
            If x_globalecstransaction.GlobalEcsScheduleId = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("GlobalEcsScheduleId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("GlobalEcsScheduleId"), DbType.Int32, x_globalecstransaction.GlobalEcsScheduleId)
            End If
        End If
        If x_globalecstransaction.OrgElementId IsNot Nothing Then
            If x_globalecstransaction.OrgElementId = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("OrgElementId"), DbType.Int32, x_globalecstransaction.OrgElementId)
            End If
        End If
        If x_globalecstransaction.SourceOrgElementId IsNot Nothing Then
            If x_globalecstransaction.SourceOrgElementId = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("SourceOrgElementId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("SourceOrgElementId"), DbType.Int32, x_globalecstransaction.SourceOrgElementId)
            End If
        End If
        ' Here DateTime.MinValue is the NULL marker for the date columns, the same role
        ' Integer.MinValue plays for the integer columns.
        If x_globalecstransaction.EcsTransactionDate IsNot Nothing Then
            If x_globalecstransaction.EcsTransactionDate = DateTime.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("EcsTransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("EcsTransactionDate"), DbType.DateTime, x_globalecstransaction.EcsTransactionDate)
            End If
        End If
        If x_globalecstransaction.PassFlag IsNot Nothing Then
            If x_globalecstransaction.PassFlag = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("PassFlag"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("PassFlag"), DbType.Int32, x_globalecstransaction.PassFlag)
            End If
        End If
        If x_globalecstransaction.TransactionType IsNot Nothing Then
            If x_globalecstransaction.TransactionType = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("TransactionType"), DbType.Int32, x_globalecstransaction.TransactionType)
            End If
        End If
        ' EcsFlag, Remarks and IsVerify have no sentinel check, so through Update they can only be
        ' given a value, never set back to NULL.
        If x_globalecstransaction.EcsFlag IsNot Nothing Then
                database.AddInParameter(command, database.BuildParameterName("EcsFlag"), DbType.String, x_globalecstransaction.EcsFlag)
        End If
        If x_globalecstransaction.ChequeReturnReasonId IsNot Nothing Then
            If x_globalecstransaction.ChequeReturnReasonId = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, x_globalecstransaction.ChequeReturnReasonId)
            End If
        End If
        If x_globalecstransaction.Remarks IsNot Nothing Then
                database.AddInParameter(command, database.BuildParameterName("Remarks"), DbType.String, x_globalecstransaction.Remarks)
        End If
        If x_globalecstransaction.EnteredBy IsNot Nothing Then
            If x_globalecstransaction.EnteredBy = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("EnteredBy"), DbType.Int32, x_globalecstransaction.EnteredBy)
            End If
        End If

        If x_globalecstransaction.CreatedBy IsNot Nothing Then
            If x_globalecstransaction.CreatedBy = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, x_globalecstransaction.CreatedBy)
            End If
        End If
        If x_globalecstransaction.CreatedOn IsNot Nothing Then
            If x_globalecstransaction.CreatedOn = DateTime.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_globalecstransaction.CreatedOn)
            End If
        End If
        If x_globalecstransaction.LastModifiedBy IsNot Nothing Then
            If x_globalecstransaction.LastModifiedBy = Integer.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_globalecstransaction.LastModifiedBy)
            End If
        End If
        If x_globalecstransaction.LastModifiedOn IsNot Nothing Then
            If x_globalecstransaction.LastModifiedOn = DateTime.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_globalecstransaction.LastModifiedOn)
            End If
        End If
        If x_globalecstransaction.IsVerify IsNot Nothing Then
                database.AddInParameter(command, database.BuildParameterName("IsVerify"), DbType.Boolean, x_globalecstransaction.IsVerify)

        End If
        ' Decimal.MinValue plays the same NULL-marker role for Amount and ReturnCharges as
        ' Integer.MinValue does for the integer columns.
        If x_globalecstransaction.Amount IsNot Nothing Then
            If x_globalecstransaction.Amount = Decimal.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("Amount"), DbType.Decimal, x_globalecstransaction.Amount)
            End If
        End If
        If x_globalecstransaction.ReturnCharges IsNot Nothing Then
            If x_globalecstransaction.ReturnCharges = Decimal.MinValue Then
                database.AddInParameter(command, database.BuildParameterName("ReturnCharges"), DbType.Decimal, DBNull.Value)
            Else
                database.AddInParameter(command, database.BuildParameterName("ReturnCharges"), DbType.Decimal, x_globalecstransaction.ReturnCharges)
            End If
        End If
        ' This parameter exists only for the key-based where clause built above, under the same
        ' String.IsNullOrEmpty(criteria) test. The two tests must stay identical, or the text and
        ' the parameters will disagree.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(command, database.BuildParameterName("GlobalEcsTransactionId"), DbType.Int32, x_globalecstransaction.GlobalEcsTransactionId)
        End If
        ' This follows the same execution pattern as Insert. Without a transaction, the Database
        ' supplies a connection for this call. Otherwise the command runs inside the caller's
        ' transaction, and its connection is left for the caller to manage.
        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(command)
            Else
                Return database.ExecuteNonQuery(command, transaction)
            End If
        Catch exp As Exception
            Throw exp
        Finally
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Each Delete overload either passes an entity, whose GlobalEcsTransactionId selects one row,
    ''' or passes criteria with Nothing for the entity, deleting every row the criteria matches.
    ''' </summary>
    Public Shared Function Delete(ByVal x_globalecstransaction As x_GlobalEcsTransaction) As Integer

        Return Delete(x_globalecstransaction, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction) As Integer

        Return Delete(x_globalecstransaction, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(x_globalecstransaction, Nothing, transaction, connectionStringName)
    End Function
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
    ''' Deletes either by key or by a raw where condition and returns the number of rows removed.
    ''' When criteria is empty, the entity is read for its key, so it must not be Nothing then. When
    ''' criteria is given, the entity is never touched and may be Nothing. An empty criteria always
    ''' produces the key condition, so no path deletes without a where clause.
    ''' </summary>
    Public Shared Function Delete(ByVal x_globalecstransaction As x_GlobalEcsTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim commandText As New StringBuilder()
        commandText.AppendFormat("delete from x_GlobalEcsTransaction")
        ' Example: Delete("EcsLotNumber = 5") produces "delete from x_GlobalEcsTransaction where
        ' EcsLotNumber = 5" with no parameters. Delete(entity) with GlobalEcsTransactionId 42
        ' produces the key condition plus one parameter holding 42.
        If String.IsNullOrEmpty(criteria) Then
            commandText.AppendFormat(" where GlobalEcsTransactionId =  {0}", database.BuildParameterName("GlobalEcsTransactionId"))
        Else
            commandText.AppendFormat(" where {0}", criteria)

        End If

        command = database.GetSqlStringCommand(commandText.ToString())


        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(command, database.BuildParameterName("GlobalEcsTransactionId"), DbType.Int32, x_globalecstransaction.GlobalEcsTransactionId)

        End If
        ' Transaction handling matches Insert and Update: the command's connection is closed in
        ' Finally only when no transaction was supplied.
        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(command)
            Else
                Return database.ExecuteNonQuery(command, transaction)
            End If
        Catch exp As Exception
            Throw exp
        Finally
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then command.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Retrieve"

    ''' <summary>
    ''' Reads every column of each matching row with select *, appending criteria verbatim after "
    ''' where "; an empty criteria returns the whole table. The reader is handed to BuildList before
    ''' it is closed in Finally, so the list is complete by the time the reader goes away. An empty
    ''' result gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_GlobalEcsTransaction)
        Dim x_globalecstransactionList As List(Of x_GlobalEcsTransaction)

        Dim retrieveClause As String = "select * from x_GlobalEcsTransaction"
        If Not String.IsNullOrEmpty(criteria) Then
            retrieveClause = retrieveClause & " where " & criteria
        End If

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try
            ' This ExecuteReader overload takes the SQL text directly, so the query carries no
            ' parameters and any values inside criteria must already be literal SQL.
            dataReader = database.ExecuteReader(CommandType.Text, retrieveClause)

            x_globalecstransactionList = BuildList(dataReader)
        Catch exp As Exception
            Throw exp
        Finally
            ' The reader is closed on both success and failure. The Nothing test covers the case
            ' where ExecuteReader itself threw before a reader existed.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try

        Return x_globalecstransactionList

    End Function
    ''' <summary>
    ''' Retrieve() and Retrieve(criteria) default the missing arguments to String.Empty, meaning no
    ''' filter and the configured default connection respectively.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_GlobalEcsTransaction)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_GlobalEcsTransaction)
        Return Retrieve(criteria, String.Empty)
    End Function
    ''' <summary>
    ''' Formats the key straight into the criteria, so 42 becomes "GlobalEcsTransactionId = 42".
    ''' Returns the first row found, or Nothing when none matches; if the criteria matches more than
    ''' one row, the rest are ignored.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal globalecstransactionid As Integer, ByVal connectionStringName As String) As x_GlobalEcsTransaction
        Dim GlobalEcsTransactionList As List(Of x_GlobalEcsTransaction) = Retrieve(String.Format("GlobalEcsTransactionId = {0}", globalecstransactionid), connectionStringName)

        If GlobalEcsTransactionList.Count = 0 Then
            Return Nothing
        Else
            Return GlobalEcsTransactionList(0)
        End If

    End Function
    Public Shared Function RetrieveByKey(ByVal globalecstransactionid As Integer) As x_GlobalEcsTransaction
        Return RetrieveByKey(globalecstransactionid, String.Empty)
    End Function
#End Region

#Region "Build From DataReader"

    ''' <summary>
    ''' Maps each row of the open reader onto a new x_GlobalEcsTransaction, reading columns by name.
    ''' The reader must therefore expose all twenty columns read below, which select * in Retrieve
    ''' supplies. The reader is advanced to its end but not closed here; closing is left to
    ''' Retrieve.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_GlobalEcsTransaction)

        Dim x_globalecstransactionList As New List(Of x_GlobalEcsTransaction)
        Dim x_globalecstransaction As x_GlobalEcsTransaction

        While (dataReader.Read())
            x_globalecstransaction = New x_GlobalEcsTransaction()

            ' Each column is copied only when it is not DBNull, so a NULL column leaves the
            ' property at the value the new object was constructed with. The CInt, CDate, CStr,
            ' CBool and CDec conversions mirror the DbType used for each column on the write side.
            If Not IsDBNull(dataReader("GlobalEcsTransactionId")) Then
                x_globalecstransaction.GlobalEcsTransactionId = CInt(dataReader("GlobalEcsTransactionId"))
            End If
            If Not IsDBNull(dataReader("EcsLotNumber")) Then
                x_globalecstransaction.EcsLotNumber = CInt(dataReader("EcsLotNumber"))
            End If
            If Not IsDBNull(dataReader("GlobalEcsMandateId")) Then
                x_globalecstransaction.GlobalEcsMandateId = CInt(dataReader("GlobalEcsMandateId"))
            End If
            If Not IsDBNull(dataReader("GlobalEcsScheduleId")) Then
                x_globalecstransaction.GlobalEcsScheduleId = CInt(dataReader("GlobalEcsScheduleId"))
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                x_globalecstransaction.OrgElementId = CInt(dataReader("OrgElementId"))
            End If
            If Not IsDBNull(dataReader("SourceOrgElementId")) Then
                x_globalecstransaction.SourceOrgElementId = CInt(dataReader("SourceOrgElementId"))
            End If
            If Not IsDBNull(dataReader("EcsTransactionDate")) Then
                x_globalecstransaction.EcsTransactionDate = CDate(dataReader("EcsTransactionDate"))
            End If
            If Not IsDBNull(dataReader("PassFlag")) Then
                x_globalecstransaction.PassFlag = CInt(dataReader("PassFlag"))
            End If
            If Not IsDBNull(dataReader("TransactionType")) Then
                x_globalecstransaction.TransactionType = CInt(dataReader("TransactionType"))
            End If
            If Not IsDBNull(dataReader("EcsFlag")) Then
                x_globalecstransaction.EcsFlag = CStr(dataReader("EcsFlag"))
            End If
            If Not IsDBNull(dataReader("ChequeReturnReasonId")) Then
                x_globalecstransaction.ChequeReturnReasonId = CInt(dataReader("ChequeReturnReasonId"))
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                x_globalecstransaction.Remarks = CStr(dataReader("Remarks"))
            End If
            If Not IsDBNull(dataReader("EnteredBy")) Then
                x_globalecstransaction.EnteredBy = CInt(dataReader("EnteredBy"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_globalecstransaction.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_globalecstransaction.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_globalecstransaction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_globalecstransaction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            If Not IsDBNull(dataReader("IsVerify")) Then
                x_globalecstransaction.IsVerify = CBool(dataReader("IsVerify"))
            End If
            If Not IsDBNull(dataReader("Amount")) Then
                x_globalecstransaction.Amount = CDec(dataReader("Amount"))
            End If
            If Not IsDBNull(dataReader("ReturnCharges")) Then
                x_globalecstransaction.ReturnCharges = CDec(dataReader("ReturnCharges"))
            End If

            x_globalecstransactionList.Add(x_globalecstransaction)
        End While

        Return x_globalecstransactionList

    End Function
#End Region

#Region "Build From DataTable"

    ''' <summary>
    ''' Copies each DataRow into a new x_GlobalEcsTransaction by reflection, matching every public
    ''' property of the type to a column of the same name. A table with zero rows returns Nothing
    ''' rather than an empty list, so callers must test for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_GlobalEcsTransaction)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim x_globalecstransactionList As New List(Of x_GlobalEcsTransaction)
        ' This first instance only supplies the runtime type for GetProperties; each row gets its
        ' own new object inside the loop.
        Dim x_globalecstransaction As New x_GlobalEcsTransaction
        Dim dr As DataRow
        Dim i As Integer
        Dim properties As PropertyInfo() = x_globalecstransaction.[GetType]().GetProperties()
        ' Row i of dt becomes element i of the list, so the list keeps the table's row order.
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            x_globalecstransaction = New x_GlobalEcsTransaction()
            ' Every property needs a same-named column in dt, because dr(name) is read for each
            ' one. Column values go to SetValue unconverted, so each column's type must be
            ' assignable to its property's type; DBNull becomes Nothing.
            For Each [property] As PropertyInfo In properties
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(x_globalecstransaction, Nothing, Nothing)
                Else
                    [property].SetValue(x_globalecstransaction, dr([property].Name), Nothing)
                End If
            Next
            x_globalecstransactionList.Add(x_globalecstransaction)
        Next
        x_globalecstransaction = Nothing
        properties = Nothing
        Return x_globalecstransactionList
    End Function

#End Region
    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first element's runtime type
    ''' and one row per element. An empty list returns Nothing, mirroring ToListOfObjects, and the
    ''' list itself must not be Nothing because Count is read first.
    ''' </summary>
    Public Shared Function ToDataTable(x_globalecstransactionList As List(Of x_GlobalEcsTransaction)) As DataTable
        If x_globalecstransactionList.Count = 0 Then
            Return Nothing
        End If
        Dim dr As DataRow
        Dim properties As PropertyInfo() = x_globalecstransactionList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim rowcount As Integer = 0
        While rowcount < properties.Length
            Dim [property] As PropertyInfo = properties(rowcount)
            ' For a generic property type such as Nullable(Of Integer), ToString gives
            ' "System.Nullable`1[System.Int32]". Taking the text from the first "[" and stripping
            ' both brackets leaves "System.Int32", which Type.GetType resolves without throwing
            ' and ignoring case. The column therefore holds the underlying type, because a
            ' DataColumn does not accept a Nullable type.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            rowcount = rowcount + 1
        End While
        rowcount = 0
        ' Each element's property values are written into the matching columns, with Nothing
        ' turned into DBNull.Value because a DataRow stores missing values as DBNull.
        While rowcount < x_globalecstransactionList.Count
            Dim x_globalecstransaction As x_GlobalEcsTransaction = x_globalecstransactionList(rowcount)
            dr = dt.NewRow()
            Dim i As Integer = 0
            While i < properties.Length
                Dim [property] As PropertyInfo = properties(i)
                ' GetValue is called twice for a non-null value; the first call only decides
                ' between DBNull and the value itself.
                If [property].GetValue(x_globalecstransaction, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(x_globalecstransaction, Nothing)
                End If
                i = i + 1
            End While
            dt.Rows.Add(dr)
            rowcount = rowcount + 1
        End While
        dr = Nothing
        properties = Nothing
        Return dt
    End Function
End Class
End Namespace
#End Region
#End Region
