Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

''' <summary>
''' This class is used to perform database specific operation for x_FDTransferTransaction
''' </summary>
Public Class x_FDTransferTransactionDalc

  ''' <summary>
  ''' Shortest Insert overload: it uses the configured default connection and runs outside any
  ''' transaction. It passes the literal 0 where the full overload expects a ByRef id, so the
  ''' generated key is thrown away.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction)
    Insert(x_fdtransfertransaction, Nothing, String.Empty, 0)
  End Sub

  ''' <summary>
  ''' Inserts through the named connection string. An empty or Nothing name still falls back to
  ''' ConfigManager.ConnectionStringName in the full overload, and the generated key is discarded.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal connectionStringName As String)
    Insert(x_fdtransfertransaction, Nothing, connectionStringName, 0)
  End Sub

  ''' <summary>
  ''' The caller's variable is passed ByRef down to the full overload. After the call it holds the
  ''' identity value that the database produced for the new row.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByRef FDTransferTransactionId As Integer)
    Insert(x_fdtransfertransaction, Nothing, String.Empty, FDTransferTransactionId)
  End Sub

  ''' <summary>
  ''' Combines a named connection with returning the new key through the caller's ByRef variable.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal connectionStringName As String, ByRef FDTransferTransactionId As Integer)
    Insert(x_fdtransfertransaction, Nothing, connectionStringName, FDTransferTransactionId)
  End Sub

  ''' <summary>
  ''' Runs inside the caller's transaction and hands back the new key. The transaction's connection
  ''' stays open for the caller to commit or roll back.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction, ByRef FDTransferTransactionId As Integer)
    Insert(x_fdtransfertransaction, transaction, String.Empty, FDTransferTransactionId)
  End Sub

  ''' <summary>
  ''' Runs inside the caller's transaction but discards the new key. When a transaction is given,
  ''' the connection name still decides which Database object builds the parameter names.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
    Insert(x_fdtransfertransaction, transaction, connectionStringName, 0)
  End Sub

  ''' <summary>
  ''' Runs inside the caller's transaction with the default connection name and discards the new
  ''' key.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction)
    Insert(x_fdtransfertransaction, transaction, String.Empty, 0)
  End Sub

  ''' <summary>
  ''' Writes one row with all nineteen data columns, always including columns whose model field is
  ''' empty. The key column FDTransferTransactionId is left out, so the database assigns it. The new
  ''' key is then read back through the same command. Each value goes in as a bound parameter, so no
  ''' model value is spliced into the SQL text.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef FDTransferTransactionId As Integer)
    Dim db As Database

    ' An empty or Nothing name selects the application's configured connection string. The other
    ' full methods in this class follow the same rule.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim sqlCommand As DbCommand
    Dim parameterValue As Object
    Dim sbSqlQuery As New StringBuilder()

    sbSqlQuery.Append("insert into x_FDTransferTransaction(")

    ' The values list below is matched to these columns by position. Adding, removing or
    ' reordering a column here needs the same change in the placeholder list and in the parameter
    ' bindings.
    sbSqlQuery.Append("[FDTransferId], [AccountId], [TransactionType], [TransactionAmount], [ModeOfTransactionCode], [TransactionDescriptionId], [Remarks], [EnteredBy], [PassFlag], [OrgElementId], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [TokenNumber], [IsHostAccount], [EntryGroup], [BaseAccountHeadId]")

    sbSqlQuery.Append(") values( ")
    ' BuildParameterName adds the provider's parameter prefix, for example "@FDTransferId" on SQL
    ' Server. The same call is used again when binding, so the placeholder and the bound name
    ' always match.
    sbSqlQuery.AppendFormat("{0}", db.BuildParameterName("FDTransferId"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("ModeOfTransactionCode"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("TransactionDescriptionId"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("PassFlag"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("TokenNumber"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("IsHostAccount"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("EntryGroup"))
    sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("BaseAccountHeadId"))
    sbSqlQuery.Append(")")
    ' The SELECT runs in the same batch as the INSERT. This lets ExecuteScalar return the identity
    ' generated by this statement's scope, not one made by other sessions.
    sbSqlQuery.Append(" select scope_identity()")

    ' The command carries only placeholders. Every value is attached by the AddInParameter calls
    ' that follow.
    sqlCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())

    ' A Nullable field with no value is sent as DBNull. Because every column is always listed, an
    ' unset field stores NULL and does not fall back to a column default.
    If x_fdtransfertransaction.FDTransferId.HasValue Then
      parameterValue = x_fdtransfertransaction.FDTransferId
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("FDTransferId"), DbType.Int32, parameterValue)

    If x_fdtransfertransaction.AccountId.HasValue Then
      parameterValue = x_fdtransfertransaction.AccountId
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, parameterValue)

    If x_fdtransfertransaction.TransactionType.HasValue Then
      parameterValue = x_fdtransfertransaction.TransactionType
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionType"), DbType.Int32, parameterValue)

    ' TransactionAmount is bound as DbType.Decimal. Unlike Update, Insert does not treat
    ' Decimal.MinValue as NULL; that value is written as it is.
    If x_fdtransfertransaction.TransactionAmount.HasValue Then
      parameterValue = x_fdtransfertransaction.TransactionAmount
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, parameterValue)

    If x_fdtransfertransaction.ModeOfTransactionCode.HasValue Then
      parameterValue = x_fdtransfertransaction.ModeOfTransactionCode
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, parameterValue)

    If x_fdtransfertransaction.TransactionDescriptionId.HasValue Then
      parameterValue = x_fdtransfertransaction.TransactionDescriptionId
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, parameterValue)

    ' Remarks is a reference type, so the test is for Nothing instead of HasValue. An empty string
    ' is stored as an empty string, not as NULL.
    If x_fdtransfertransaction.Remarks IsNot Nothing Then
      parameterValue = x_fdtransfertransaction.Remarks
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, parameterValue)

    If x_fdtransfertransaction.EnteredBy.HasValue Then
      parameterValue = x_fdtransfertransaction.EnteredBy
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, parameterValue)

    ' Booleans have no sentinel. Only an unset PassFlag becomes NULL.
    If x_fdtransfertransaction.PassFlag.HasValue Then
      parameterValue = x_fdtransfertransaction.PassFlag
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, parameterValue)

    If x_fdtransfertransaction.OrgElementId.HasValue Then
      parameterValue = x_fdtransfertransaction.OrgElementId
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, parameterValue)

    If x_fdtransfertransaction.AccountHeadId.HasValue Then
      parameterValue = x_fdtransfertransaction.AccountHeadId
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, parameterValue)

    If x_fdtransfertransaction.CreatedBy.HasValue Then
      parameterValue = x_fdtransfertransaction.CreatedBy
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

    ' A date of DateTime.MinValue is treated as unset and written as NULL. For example, a
    ' CreatedOn holding New DateTime() inserts NULL. Integer fields have no such sentinel in
    ' Insert, so Integer.MinValue is stored as an ordinary number.
    If x_fdtransfertransaction.CreatedOn.HasValue AndAlso x_fdtransfertransaction.CreatedOn.Value <> DateTime.MinValue Then
      parameterValue = x_fdtransfertransaction.CreatedOn
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

    If x_fdtransfertransaction.LastModifiedBy.HasValue Then
      parameterValue = x_fdtransfertransaction.LastModifiedBy
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

    ' Uses the same MinValue-to-NULL rule as CreatedOn.
    If x_fdtransfertransaction.LastModifiedOn.HasValue AndAlso x_fdtransfertransaction.LastModifiedOn.Value <> DateTime.MinValue Then
      parameterValue = x_fdtransfertransaction.LastModifiedOn
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

    If x_fdtransfertransaction.TokenNumber.HasValue Then
      parameterValue = x_fdtransfertransaction.TokenNumber
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("TokenNumber"), DbType.Int32, parameterValue)

    If x_fdtransfertransaction.IsHostAccount.HasValue Then
      parameterValue = x_fdtransfertransaction.IsHostAccount
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("IsHostAccount"), DbType.Boolean, parameterValue)

    If x_fdtransfertransaction.EntryGroup.HasValue Then
      parameterValue = x_fdtransfertransaction.EntryGroup
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("EntryGroup"), DbType.Int32, parameterValue)

    If x_fdtransfertransaction.BaseAccountHeadId.HasValue Then
      parameterValue = x_fdtransfertransaction.BaseAccountHeadId
    Else
      parameterValue = DBNull.Value
    End If

    db.AddInParameter(sqlCommand, db.BuildParameterName("BaseAccountHeadId"), DbType.Int32, parameterValue)

    Try

      ' With no transaction, Enterprise Library opens its own connection for this call. Otherwise
      ' the command runs on the connection that the caller's transaction owns.
      If transaction Is Nothing Then
        ' scope_identity comes back as a numeric object. CInt converts it to the Integer written
        ' into the ByRef argument.
        FDTransferTransactionId = CInt(db.ExecuteScalar(sqlCommand))
      Else
        FDTransferTransactionId = CInt(db.ExecuteScalar(sqlCommand, transaction))
      End If

    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when this method owns it. With a caller's transaction,
      ' closing it here would end the transaction's connection before the caller commits.
      If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
        sqlCommand.Connection.Close()
      End If
    End Try

  End Sub

  ''' <summary>
  ''' Updates by the model's key with the default connection and no transaction. It returns the
  ''' number of affected rows from the full overload.
  ''' </summary>
  Public Shared Function Update(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction) As Integer
    Return Update(x_fdtransfertransaction, Nothing, Nothing, String.Empty)
  End Function

  ''' <summary>
  ''' Updates by key inside the caller's transaction.
  ''' </summary>
  Public Shared Function Update(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction) As Integer
    Return Update(x_fdtransfertransaction, Nothing, transaction, String.Empty)
  End Function

  ''' <summary>
  ''' Updates by key inside the caller's transaction through a named connection string.
  ''' </summary>
  Public Shared Function Update(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Return Update(x_fdtransfertransaction, Nothing, transaction, connectionStringName)
  End Function

  ''' <summary>
  ''' The criteria text replaces the key filter. The set fields of the model are applied to every
  ''' row that the criteria matches, and FDTransferTransactionId on the model is ignored.
  ''' </summary>
  Public Shared Function Update(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal criteria As String) As Integer
    Return Update(x_fdtransfertransaction, criteria, Nothing, String.Empty)
  End Function

  ''' <summary>
  ''' Updates by criteria through a named connection string, outside any transaction.
  ''' </summary>
  Public Shared Function Update(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
    Return Update(x_fdtransfertransaction, criteria, Nothing, connectionStringName)
  End Function

  ''' <summary>
  ''' Updates by criteria inside the caller's transaction.
  ''' </summary>
  Public Shared Function Update(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
    Return Update(x_fdtransfertransaction, criteria, transaction, String.Empty)
  End Function

  ''' <summary>
  ''' Partial update. Only model fields that hold a value appear in the SET list, so fields left as
  ''' Nothing keep their current column values. The statement body is built first, checked for
  ''' emptiness, then prefixed and bound. The method returns ExecuteNonQuery's row count.
  ''' </summary>
  Public Shared Function Update(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim sqlCommand As DbCommand
    Dim sbSqlQuery As New StringBuilder()

    ' The comma is added only when something is already in the builder. For example, with only
    ' AccountId and Remarks set, this produces "AccountId = @AccountId, Remarks = @Remarks" on SQL
    ' Server.
    If x_fdtransfertransaction.FDTransferId.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("FDTransferId = {0}", db.BuildParameterName("FDTransferId"))

    End If

    If x_fdtransfertransaction.AccountId.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))

    End If

    If x_fdtransfertransaction.TransactionType.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))

    End If

    If x_fdtransfertransaction.TransactionAmount.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))

    End If

    If x_fdtransfertransaction.ModeOfTransactionCode.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("ModeOfTransactionCode = {0}", db.BuildParameterName("ModeOfTransactionCode"))

    End If

    If x_fdtransfertransaction.TransactionDescriptionId.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))

    End If

    ' Remarks is included whenever it is not Nothing, so an empty string overwrites the column
    ' with an empty string.
    If x_fdtransfertransaction.Remarks IsNot Nothing Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))

    End If

    If x_fdtransfertransaction.EnteredBy.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))

    End If

    If x_fdtransfertransaction.PassFlag.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))

    End If

    If x_fdtransfertransaction.OrgElementId.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))

    End If

    If x_fdtransfertransaction.AccountHeadId.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))

    End If

    If x_fdtransfertransaction.CreatedBy.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

    End If

    ' Unlike Insert, any CreatedOn value adds the clause, including DateTime.MinValue. That value
    ' is then bound as NULL further down.
    If x_fdtransfertransaction.CreatedOn.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

    End If

    If x_fdtransfertransaction.LastModifiedBy.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

    End If

    If x_fdtransfertransaction.LastModifiedOn.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

    End If

    If x_fdtransfertransaction.TokenNumber.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("TokenNumber = {0}", db.BuildParameterName("TokenNumber"))

    End If

    If x_fdtransfertransaction.IsHostAccount.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("IsHostAccount = {0}", db.BuildParameterName("IsHostAccount"))

    End If

    If x_fdtransfertransaction.EntryGroup.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("EntryGroup = {0}", db.BuildParameterName("EntryGroup"))

    End If

    If x_fdtransfertransaction.BaseAccountHeadId.HasValue Then

      If (Not String.IsNullOrEmpty(sbSqlQuery.ToString())) Then
        sbSqlQuery.Append(", ")
      End If

      sbSqlQuery.AppendFormat("BaseAccountHeadId = {0}", db.BuildParameterName("BaseAccountHeadId"))

    End If

    ' If no field was set there is nothing to update. The method returns 0 without building a
    ' command or contacting the database, which callers cannot tell apart from "no row matched".
    If sbSqlQuery.Length = 0 Then
        Return 0
    End If

    ' With no criteria the row is picked by the model's key through a bound parameter. Otherwise
    ' the criteria string is appended verbatim as SQL, so it must be a complete condition with its
    ' literals already inside it.
    If String.IsNullOrEmpty(criteria) Then
      sbSqlQuery.AppendFormat("  where  FDTransferTransactionId = {0}", db.BuildParameterName("FDTransferTransactionId"))
    Else
      sbSqlQuery.AppendFormat(" where {0}", criteria)
    End If

    ' The "update ... set" prefix is inserted only now, because the emptiness test above had to
    ' see the SET list alone.
    sbSqlQuery.Insert(0, "update x_FDTransferTransaction set ")

    ' Each parameter below is added under the same condition that added its SET clause. This keeps
    ' placeholders and bound parameters one-to-one, and any new column needs both halves.
    sqlCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())

    If x_fdtransfertransaction.FDTransferId.HasValue Then

      ' Integer.MinValue is the sentinel for "clear this column". A field that is simply unset
      ' leaves the column untouched. For example, AccountId = Integer.MinValue yields "AccountId =
      ' @AccountId" bound to DBNull, and the column becomes NULL.
      If (x_fdtransfertransaction.FDTransferId.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("FDTransferId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("FDTransferId"), DbType.Int32, x_fdtransfertransaction.FDTransferId)
      End If

    End If

    If x_fdtransfertransaction.AccountId.HasValue Then

      If (x_fdtransfertransaction.AccountId.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_fdtransfertransaction.AccountId)
      End If

    End If

    If x_fdtransfertransaction.TransactionType.HasValue Then

      If (x_fdtransfertransaction.TransactionType.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_fdtransfertransaction.TransactionType)
      End If

    End If

    If x_fdtransfertransaction.TransactionAmount.HasValue Then

      ' Decimal.MinValue is the sentinel that writes NULL into TransactionAmount.
      If (x_fdtransfertransaction.TransactionAmount.Value = Decimal.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_fdtransfertransaction.TransactionAmount)
      End If

    End If

    If x_fdtransfertransaction.ModeOfTransactionCode.HasValue Then

      If (x_fdtransfertransaction.ModeOfTransactionCode.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_fdtransfertransaction.ModeOfTransactionCode)
      End If

    End If

    If x_fdtransfertransaction.TransactionDescriptionId.HasValue Then

      If (x_fdtransfertransaction.TransactionDescriptionId.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_fdtransfertransaction.TransactionDescriptionId)
      End If

    End If

    ' Remarks has no sentinel. Through this method it can be overwritten with text, including an
    ' empty string, but never set back to NULL.
    If x_fdtransfertransaction.Remarks IsNot Nothing Then
      db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, x_fdtransfertransaction.Remarks)
    End If

    If x_fdtransfertransaction.EnteredBy.HasValue Then

      If (x_fdtransfertransaction.EnteredBy.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_fdtransfertransaction.EnteredBy)
      End If

    End If

    ' Booleans have no sentinel, so PassFlag can be changed between True and False but not cleared
    ' to NULL here.
    If x_fdtransfertransaction.PassFlag.HasValue Then
      db.AddInParameter(sqlCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, x_fdtransfertransaction.PassFlag)
    End If

    If x_fdtransfertransaction.OrgElementId.HasValue Then

      If (x_fdtransfertransaction.OrgElementId.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_fdtransfertransaction.OrgElementId)
      End If

    End If

    If x_fdtransfertransaction.AccountHeadId.HasValue Then

      If (x_fdtransfertransaction.AccountHeadId.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_fdtransfertransaction.AccountHeadId)
      End If

    End If

    If x_fdtransfertransaction.CreatedBy.HasValue Then

      If (x_fdtransfertransaction.CreatedBy.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_fdtransfertransaction.CreatedBy)
      End If

    End If

    If x_fdtransfertransaction.CreatedOn.HasValue Then

      If (x_fdtransfertransaction.CreatedOn.Value = DateTime.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_fdtransfertransaction.CreatedOn)
      End If

    End If

    If x_fdtransfertransaction.LastModifiedBy.HasValue Then

      If (x_fdtransfertransaction.LastModifiedBy.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_fdtransfertransaction.LastModifiedBy)
      End If

    End If

    If x_fdtransfertransaction.LastModifiedOn.HasValue Then

      If (x_fdtransfertransaction.LastModifiedOn.Value = DateTime.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_fdtransfertransaction.LastModifiedOn)
      End If

    End If

    If x_fdtransfertransaction.TokenNumber.HasValue Then

      If (x_fdtransfertransaction.TokenNumber.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("TokenNumber"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("TokenNumber"), DbType.Int32, x_fdtransfertransaction.TokenNumber)
      End If

    End If

    ' Uses the same rule as PassFlag: the value is written as given and there is no NULL sentinel.
    If x_fdtransfertransaction.IsHostAccount.HasValue Then
      db.AddInParameter(sqlCommand, db.BuildParameterName("IsHostAccount"), DbType.Boolean, x_fdtransfertransaction.IsHostAccount)
    End If

    If x_fdtransfertransaction.EntryGroup.HasValue Then

      If (x_fdtransfertransaction.EntryGroup.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("EntryGroup"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("EntryGroup"), DbType.Int32, x_fdtransfertransaction.EntryGroup)
      End If

    End If

    If x_fdtransfertransaction.BaseAccountHeadId.HasValue Then

      If (x_fdtransfertransaction.BaseAccountHeadId.Value = Integer.MinValue) Then
        db.AddInParameter(sqlCommand, db.BuildParameterName("BaseAccountHeadId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(sqlCommand, db.BuildParameterName("BaseAccountHeadId"), DbType.Int32, x_fdtransfertransaction.BaseAccountHeadId)
      End If

    End If

    ' The key parameter is bound only when the default key filter was used. A caller-supplied
    ' criteria string has no placeholder for it.
    If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(sqlCommand, db.BuildParameterName("FDTransferTransactionId"), DbType.Int32, x_fdtransfertransaction.FDTransferTransactionId)
    End If

    Try

      If transaction Is Nothing Then
        ' Returns the affected-row count reported by the provider. It is 0 when the key or
        ' criteria matched nothing.
        Return db.ExecuteNonQuery(sqlCommand)
      Else
        Return db.ExecuteNonQuery(sqlCommand, transaction)
      End If

    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when no caller transaction supplied it. This is the same
      ' ownership rule as in Insert.
      If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
        sqlCommand.Connection.Close()
      End If
    End Try

  End Function

  ''' <summary>
  ''' Deletes the row whose key is on the model, using the default connection and no transaction.
  ''' </summary>
  Public Shared Function Delete(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction) As Integer
    Return Delete(x_fdtransfertransaction, Nothing, Nothing, String.Empty)
  End Function

  ''' <summary>
  ''' Deletes by the model's key inside the caller's transaction.
  ''' </summary>
  Public Shared Function Delete(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction) As Integer
    Return Delete(x_fdtransfertransaction, Nothing, transaction, String.Empty)
  End Function

  ''' <summary>
  ''' Deletes by the model's key inside the caller's transaction through a named connection string.
  ''' </summary>
  Public Shared Function Delete(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Return Delete(x_fdtransfertransaction, Nothing, transaction, connectionStringName)
  End Function

  ''' <summary>
  ''' Criteria-only overloads pass Nothing for the model. The criteria must therefore be non-empty,
  ''' because an empty criteria makes the full overload read the key from the model.
  ''' </summary>
  Public Shared Function Delete(ByVal criteria As String) As Integer
    Return Delete(Nothing, criteria, Nothing, String.Empty)
  End Function

  ''' <summary>
  ''' Deletes every row matching the criteria through a named connection string.
  ''' </summary>
  Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
    Return Delete(Nothing, criteria, Nothing, connectionStringName)
  End Function

  ''' <summary>
  ''' Deletes every row matching the criteria inside the caller's transaction.
  ''' </summary>
  Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
    Return Delete(Nothing, criteria, transaction, String.Empty)
  End Function

  ''' <summary>
  ''' Deletes either one row by the model's key or every row matching a raw SQL condition. It
  ''' returns the number of rows removed.
  ''' </summary>
  Public Shared Function Delete(ByVal x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim sqlCommand As DbCommand

    Dim sbSqlQuery As New StringBuilder()
    ' The format string has no placeholders, so this call only appends the text.
    sbSqlQuery.AppendFormat("delete from x_FDTransferTransaction")

    ' For example, criteria "FDTransferId = 12" removes every row for that value, not just one. An
    ' empty criteria narrows the delete to the single key.
    If (String.IsNullOrEmpty(criteria)) Then
      sbSqlQuery.AppendFormat(" where FDTransferTransactionId =  {0}", db.BuildParameterName("FDTransferTransactionId"))
    Else
      sbSqlQuery.AppendFormat(" where {0}", criteria)
    End If

    sqlCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())

    ' The key parameter is bound only in key mode, matching the placeholder that was appended only
    ' in that mode.
    If (String.IsNullOrEmpty(criteria)) Then
      db.AddInParameter(sqlCommand, db.BuildParameterName("FDTransferTransactionId"), DbType.Int32, x_fdtransfertransaction.FDTransferTransactionId)
    End If

    Try

      If transaction Is Nothing Then
        Return db.ExecuteNonQuery(sqlCommand)
      Else
        Return db.ExecuteNonQuery(sqlCommand, transaction)
      End If

    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when this method opened it. A caller's transaction keeps its
      ' connection.
      If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
        sqlCommand.Connection.Close()
      End If
    End Try

  End Function

  ''' <summary>
  ''' Builds "select *" over the whole table and appends the criteria verbatim when it is given. An
  ''' empty criteria returns every row. The query runs as plain text with no parameters and is
  ''' mapped to model objects by BuildList.
  ''' </summary>
  Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_FDTransferTransaction)

    Dim sqlQuery As String = "select * from x_FDTransferTransaction"

    If Not String.IsNullOrEmpty(criteria) Then
      sqlQuery += " where " + criteria
    End If

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dataReader As DbDataReader = Nothing
    Try
      ' The reader is consumed completely by BuildList before this method returns. The caller
      ' therefore gets a finished list and never handles the reader.
      dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
      Return x_FDTransferTransactionDalc.BuildList(dataReader)

    Catch ex As Exception
      Throw ex

    Finally
      ' The reader is closed even when mapping throws. The IsClosed check avoids closing it twice.
      If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
        dataReader.Close()
      End If
    End Try

  End Function

  ''' <summary>
  ''' Returns every row through the default connection.
  ''' </summary>
  Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_FDTransferTransaction)
    Return Retrieve(String.Empty, String.Empty)
  End Function

  ''' <summary>
  ''' Filters with the raw criteria through the default connection.
  ''' </summary>
  Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_FDTransferTransaction)
    Return Retrieve(criteria, String.Empty)
  End Function

  ''' <summary>
  ''' The Int32 key is formatted straight into a criteria string; for example, 42 becomes
  ''' "FDTransferTransactionId = 42". It returns Nothing when no row matches and the first row
  ''' otherwise.
  ''' </summary>
  Public Shared Function RetrieveByKey(ByVal fdtransfertransactionid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_FDTransferTransaction

    Dim x_fdtransfertransactionList As List(Of Pelravia.Bank.Model.x_FDTransferTransaction) = Retrieve(String.Format("FDTransferTransactionId = {0}", fdtransfertransactionid), connectionStringName)

    If (x_fdtransfertransactionList.Count = 0) Then
      Return Nothing
    End If

    Return x_fdtransfertransactionList(0)

  End Function

  ''' <summary>
  ''' Looks up by key through the default connection string.
  ''' </summary>
  Public Shared Function RetrieveByKey(ByVal fdtransfertransactionid As Int32) As Pelravia.Bank.Model.x_FDTransferTransaction
    Return RetrieveByKey(fdtransfertransactionid, String.Empty)
  End Function

  ''' <summary>
  ''' Maps each reader row to a new model object by column name. It relies on the query returning
  ''' every column it reads, which "select *" on this table provides.
  ''' </summary>
  Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_FDTransferTransaction)

    Dim x_fdtransfertransactionList As New List(Of Pelravia.Bank.Model.x_FDTransferTransaction)

    While dataReader.Read()
      Dim x_fdtransfertransaction As New Pelravia.Bank.Model.x_FDTransferTransaction()

      ' A DBNull column is skipped and its property keeps the new object's default. For Nullable
      ' properties that means "no value", so passing a fetched object back to Update leaves those
      ' columns untouched.
      If Not IsDBNull(dataReader("FDTransferTransactionId")) Then
        x_fdtransfertransaction.FDTransferTransactionId = Convert.ToInt32(dataReader("FDTransferTransactionId"))
      End If

      If Not IsDBNull(dataReader("FDTransferId")) Then
        x_fdtransfertransaction.FDTransferId = Convert.ToInt32(dataReader("FDTransferId"))
      End If

      If Not IsDBNull(dataReader("AccountId")) Then
        x_fdtransfertransaction.AccountId = Convert.ToInt32(dataReader("AccountId"))
      End If

      If Not IsDBNull(dataReader("TransactionType")) Then
        x_fdtransfertransaction.TransactionType = Convert.ToInt32(dataReader("TransactionType"))
      End If

      ' Convert.ToDecimal keeps the amount's scale as returned by the provider.
      If Not IsDBNull(dataReader("TransactionAmount")) Then
        x_fdtransfertransaction.TransactionAmount = Convert.ToDecimal(dataReader("TransactionAmount"))
      End If

      If Not IsDBNull(dataReader("ModeOfTransactionCode")) Then
        x_fdtransfertransaction.ModeOfTransactionCode = Convert.ToInt32(dataReader("ModeOfTransactionCode"))
      End If

      If Not IsDBNull(dataReader("TransactionDescriptionId")) Then
        x_fdtransfertransaction.TransactionDescriptionId = Convert.ToInt32(dataReader("TransactionDescriptionId"))
      End If

      ' A NULL Remarks leaves the property at its default instead of writing an empty string into
      ' it.
      If Not IsDBNull(dataReader("Remarks")) Then
        x_fdtransfertransaction.Remarks = Convert.ToString(dataReader("Remarks"))
      End If

      If Not IsDBNull(dataReader("EnteredBy")) Then
        x_fdtransfertransaction.EnteredBy = Convert.ToInt32(dataReader("EnteredBy"))
      End If

      ' Convert.ToBoolean accepts the provider's bit value.
      If Not IsDBNull(dataReader("PassFlag")) Then
        x_fdtransfertransaction.PassFlag = Convert.ToBoolean(dataReader("PassFlag"))
      End If

      If Not IsDBNull(dataReader("OrgElementId")) Then
        x_fdtransfertransaction.OrgElementId = Convert.ToInt32(dataReader("OrgElementId"))
      End If

      If Not IsDBNull(dataReader("AccountHeadId")) Then
        x_fdtransfertransaction.AccountHeadId = Convert.ToInt32(dataReader("AccountHeadId"))
      End If

      If Not IsDBNull(dataReader("CreatedBy")) Then
        x_fdtransfertransaction.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
      End If

      ' NULL dates stay unset, so they are never turned into DateTime.MinValue here.
      If Not IsDBNull(dataReader("CreatedOn")) Then
        x_fdtransfertransaction.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
      End If

      If Not IsDBNull(dataReader("LastModifiedBy")) Then
        x_fdtransfertransaction.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
      End If

      If Not IsDBNull(dataReader("LastModifiedOn")) Then
        x_fdtransfertransaction.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
      End If

      If Not IsDBNull(dataReader("TokenNumber")) Then
        x_fdtransfertransaction.TokenNumber = Convert.ToInt32(dataReader("TokenNumber"))
      End If

      If Not IsDBNull(dataReader("IsHostAccount")) Then
        x_fdtransfertransaction.IsHostAccount = Convert.ToBoolean(dataReader("IsHostAccount"))
      End If

      If Not IsDBNull(dataReader("EntryGroup")) Then
        x_fdtransfertransaction.EntryGroup = Convert.ToInt32(dataReader("EntryGroup"))
      End If

      If Not IsDBNull(dataReader("BaseAccountHeadId")) Then
        x_fdtransfertransaction.BaseAccountHeadId = Convert.ToInt32(dataReader("BaseAccountHeadId"))
      End If

      ' Rows are added in reader order. An empty result gives an empty list, not Nothing.
      x_fdtransfertransactionList.Add(x_fdtransfertransaction)
    End While

    Return x_fdtransfertransactionList
  End Function

  ''' <summary>
  ''' Copies DataTable rows into model objects by reflection, matching each public property to the
  ''' column of the same name. It returns Nothing, not an empty list, when the table has no rows.
  ''' Every property must have a column of that name, and each value must be assignable to the
  ''' property's type, or the loop throws.
  ''' </summary>
  Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_FDTransferTransaction)
    If dt.Rows.Count = 0 Then
      Return Nothing
    End If
    Dim x_fdtransfertransactionList As New List(Of Pelravia.Bank.Model.x_FDTransferTransaction)
    Dim row As DataRow
    Dim fields() As PropertyInfo
    ' This first instance exists only to read the property list. A fresh instance is created for
    ' each row below.
    Dim x_fdtransfertransaction = New Pelravia.Bank.Model.x_FDTransferTransaction()
    ' The property list is read once and reused for every row.
    fields = x_fdtransfertransaction.GetType().GetProperties()
    Dim i As Integer = 0
    While i < dt.Rows.Count
      row = dt.Rows(i)
      x_fdtransfertransaction = New Pelravia.Bank.Model.x_FDTransferTransaction()
      Dim j As Integer = 0
      While j < fields.Length
        Dim pi As PropertyInfo = fields(j)
        ' DBNull becomes Nothing, which leaves a Nullable property with no value.
        If row(pi.Name) Is DBNull.Value Then
          pi.SetValue(x_fdtransfertransaction, Nothing, Nothing)
        Else
          ' The cell value is assigned as it is, with no conversion. For example, an Int32 cell
          ' fits a Nullable(Of Integer) property, but an Int64 cell would not.
          pi.SetValue(x_fdtransfertransaction, row(pi.Name), Nothing)
        End If
        j += 1
      End While
      x_fdtransfertransactionList.Add(x_fdtransfertransaction)
      i += 1
    End While
    x_fdtransfertransaction = Nothing
    fields = Nothing
    Return x_fdtransfertransactionList
  End Function

  ''' <summary>
  ''' Builds a DataTable with one column per public property and one row per list item. It returns
  ''' Nothing for an empty list.
  ''' </summary>
  Public Shared Function ToDataTable(ByVal x_fdtransfertransactionList As List(Of Pelravia.Bank.Model.x_FDTransferTransaction)) As DataTable
    If x_fdtransfertransactionList.Count = 0 Then
      Return Nothing
    End If
    Dim NewRow As DataRow
    Dim fields() As PropertyInfo
    ' The column set comes from the first item's runtime type and is reused for every item in the
    ' list.
    fields = x_fdtransfertransactionList(0).GetType().GetProperties()
    Dim RetTable As New DataTable
    Dim i As Integer = 0
    While i < fields.Length
      Dim pi As PropertyInfo = fields(i)
      ' A generic property type is reduced to its type argument so the column gets a plain type.
      ' For example, "System.Nullable`1[System.Int32]" is cut at "[" to give "[System.Int32]", and
      ' the brackets are removed to leave "System.Int32". This is resolved with throwOnError False
      ' and ignoreCase True.
      If pi.PropertyType.IsGenericType = True Then
        RetTable.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
      Else
        RetTable.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
      End If
      i += 1
    End While
    i = 0
    While i < x_fdtransfertransactionList.Count
      Dim x_fdtransfertransaction As Pelravia.Bank.Model.x_FDTransferTransaction = x_fdtransfertransactionList(i)
      NewRow = RetTable.NewRow()
      Dim j As Integer = 0
      While j < fields.Length
        Dim pi As PropertyInfo = fields(j)
        ' A Nothing property value is stored as DBNull. ToListOfObjects turns that back into
        ' Nothing, so the two methods round-trip unset fields.
        If pi.GetValue(x_fdtransfertransaction, Nothing) Is Nothing Then
          NewRow(pi.Name) = DBNull.Value
        Else
          NewRow(pi.Name) = pi.GetValue(x_fdtransfertransaction, Nothing)
        End If
        j += 1
      End While
      ' Rows are added in list order, so row i of the table corresponds to item i of the list.
      RetTable.Rows.Add(NewRow)
      i += 1
    End While
    NewRow = Nothing
    fields = Nothing
    Return RetTable
  End Function

End Class

End Namespace
