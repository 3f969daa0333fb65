Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer

  ''' <summary>
  ''' Shared data-access methods for the x_LedgerAgentClient table. They insert, partially update,
  ''' delete and read rows as parameterised SQL text through an Enterprise Library Database, and use
  ''' reflection to convert between model lists and DataTables. Every core method resolves its
  ''' Database on each call, so no connection or other state is shared between calls.
  ''' </summary>
  Public Class x_LedgerAgentClientDalc

#Region "Insert Overloads"

    ''' <summary>
    ''' Inserts using the default connection string and no transaction. The literal 0 is bound to
    ''' the ByRef id, so the key the database generates is not returned to the caller. To receive
    ''' the key, use an overload that takes LedgerAgentClientId ByRef.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient)

      Insert(x_ledgeragentclient, Nothing, String.Empty, 0)

    End Sub

    ''' <summary>
    ''' Inserts against the named connection string. As in the overload above, the generated key is
    ''' discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal connectionStringName As String)

      Insert(x_ledgeragentclient, Nothing, connectionStringName, 0)

    End Sub

    ''' <summary>
    ''' Passes the caller's variable through ByRef, so after the call LedgerAgentClientId holds the
    ''' key the database generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByRef LedgerAgentClientId As Integer)

      Insert(x_ledgeragentclient, Nothing, String.Empty, LedgerAgentClientId)

    End Sub

    ''' <summary>
    ''' Named connection string and returned key combined. The id variable is overwritten only when
    ''' the insert succeeds.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal connectionStringName As String, ByRef LedgerAgentClientId As Integer)

      Insert(x_ledgeragentclient, Nothing, connectionStringName, LedgerAgentClientId)

    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction and returns the new key. The connection is left open so
    ''' the caller can commit or roll back afterwards.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction, ByRef LedgerAgentClientId As Integer)

      Insert(x_ledgeragentclient, transaction, String.Empty, LedgerAgentClientId)

    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, with connectionStringName choosing the Database object
    ''' that builds and runs the command. The new key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

      Insert(x_ledgeragentclient, transaction, connectionStringName, 0)

    End Sub

    ''' <summary>
    ''' Transactional insert on the default connection string. The generated key is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction)

      Insert(x_ledgeragentclient, transaction, String.Empty, 0)

    End Sub


    ''' <summary>
    ''' Core insert that every other Insert overload delegates to. It writes one row with all
    ''' seventeen non-key columns and then sets LedgerAgentClientId ByRef to the identity value read
    ''' back in the same batch.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LedgerAgentClientId As Integer)

      Dim db As Database

      ' Both Nothing and an empty string mean that the default name held by ConfigManager is used,
      ' which is why the overloads pass String.Empty.
      If String.IsNullOrEmpty(connectionStringName) Then

        db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)

      Else

        db = DatabaseFactory.CreateDatabase(connectionStringName)

      End If

      Dim dbCommand As DbCommand

      Dim insertCommand As New StringBuilder()

      ' LedgerAgentClientId is not in the column list; its value is read back through
      ' scope_identity(). The column list and the placeholder list below must keep the same order
      ' and count (seventeen each), or values land in the wrong columns.
      insertCommand.Append("insert into x_LedgerAgentClient(")
      insertCommand.Append("[AgentClientId], [TransactionDate], [TransactionAmount], [TransactionType], [Balance], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [contraDailyTransferClientNumber], [ModeOfTransactionCode], [TransactionDescriptionId], [Remarks], [TransactionNumber], [LedgerGroupId]")
      insertCommand.Append(") values( ")
      ' BuildParameterName adds the provider's prefix, so on SQL Server "AgentClientId" becomes
      ' "@AgentClientId". The same call is used when the parameters are added, which keeps each
      ' placeholder and its parameter name identical.
      insertCommand.AppendFormat("{0}", db.BuildParameterName("AgentClientId"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("TransactionAmount"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("TransactionType"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("Balance"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("contraDailyTransferClientNumber"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("ModeOfTransactionCode"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("TransactionDescriptionId"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("TransactionNumber"))
      insertCommand.AppendFormat(",{0}", db.BuildParameterName("LedgerGroupId"))
      insertCommand.Append(")")

      ' The select runs in the same batch and scope as the insert, so scope_identity() returns the
      ' key of this row. ExecuteScalar then reads it as the first column of the first result.
      insertCommand.Append(" select scope_identity()")

      dbCommand = db.GetSqlStringCommand(insertCommand.ToString())

      ' objectValue is reused by every block below. Each block sets it before its AddInParameter
      ' call, and a nullable field with no value becomes DBNull, so that column is stored as NULL.
      Dim objectValue As Object

      ' The integer and decimal fields have no sentinel here: Integer.MinValue is inserted as an
      ' ordinary number. Only the three date fields treat MinValue as NULL.
      If (x_ledgeragentclient.AgentClientId.HasValue) Then

        objectValue = x_ledgeragentclient.AgentClientId

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), System.Data.DbType.Int32, objectValue)

      ' A TransactionDate equal to DateTime.MinValue is written as NULL, just like an empty one.
      ' DateTime.MinValue (year 1) lies outside the SQL Server datetime range, which starts in
      ' 1753.
      If (x_ledgeragentclient.TransactionDate.HasValue AndAlso x_ledgeragentclient.TransactionDate.Value <> DateTime.MinValue) Then

        objectValue = x_ledgeragentclient.TransactionDate

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, objectValue)

      If (x_ledgeragentclient.TransactionAmount.HasValue) Then

        objectValue = x_ledgeragentclient.TransactionAmount

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), System.Data.DbType.Decimal, objectValue)

      If (x_ledgeragentclient.TransactionType.HasValue) Then

        objectValue = x_ledgeragentclient.TransactionType

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), System.Data.DbType.Int32, objectValue)

      If (x_ledgeragentclient.Balance.HasValue) Then

        objectValue = x_ledgeragentclient.Balance

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), System.Data.DbType.Decimal, objectValue)

      If (x_ledgeragentclient.EnteredBy.HasValue) Then

        objectValue = x_ledgeragentclient.EnteredBy

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), System.Data.DbType.Int32, objectValue)

      If (x_ledgeragentclient.PassedBy.HasValue) Then

        objectValue = x_ledgeragentclient.PassedBy

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), System.Data.DbType.Int32, objectValue)

      If (x_ledgeragentclient.CreatedBy.HasValue) Then

        objectValue = x_ledgeragentclient.CreatedBy

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, objectValue)

      ' CreatedOn follows the same rule: both DateTime.MinValue and no value are stored as NULL.
      If (x_ledgeragentclient.CreatedOn.HasValue AndAlso x_ledgeragentclient.CreatedOn.Value <> DateTime.MinValue) Then

        objectValue = x_ledgeragentclient.CreatedOn

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, objectValue)

      If (x_ledgeragentclient.LastModifiedBy.HasValue) Then

        objectValue = x_ledgeragentclient.LastModifiedBy

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, objectValue)

      ' LastModifiedOn follows the same MinValue-to-NULL rule as the other two date fields.
      If (x_ledgeragentclient.LastModifiedOn.HasValue AndAlso x_ledgeragentclient.LastModifiedOn.Value <> DateTime.MinValue) Then

        objectValue = x_ledgeragentclient.LastModifiedOn

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, objectValue)

      If (x_ledgeragentclient.contraDailyTransferClientNumber.HasValue) Then

        objectValue = x_ledgeragentclient.contraDailyTransferClientNumber

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("contraDailyTransferClientNumber"), System.Data.DbType.Int32, objectValue)

      If (x_ledgeragentclient.ModeOfTransactionCode.HasValue) Then

        objectValue = x_ledgeragentclient.ModeOfTransactionCode

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), System.Data.DbType.Int32, objectValue)

      If (x_ledgeragentclient.TransactionDescriptionId.HasValue) Then

        objectValue = x_ledgeragentclient.TransactionDescriptionId

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), System.Data.DbType.Int32, objectValue)

      ' Remarks is a reference type, so only Nothing becomes NULL. An empty string is stored as an
      ' empty string.
      If Not (x_ledgeragentclient.Remarks Is Nothing) Then

        objectValue = x_ledgeragentclient.Remarks

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), System.Data.DbType.String, objectValue)

      If (x_ledgeragentclient.TransactionNumber.HasValue) Then

        objectValue = x_ledgeragentclient.TransactionNumber

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), System.Data.DbType.Int32, objectValue)

      If (x_ledgeragentclient.LedgerGroupId.HasValue) Then

        objectValue = x_ledgeragentclient.LedgerGroupId

      Else

        objectValue = DBNull.Value

      End If

      db.AddInParameter(dbCommand, db.BuildParameterName("LedgerGroupId"), System.Data.DbType.Int32, objectValue)

      Try

        ' With no transaction the Database object supplies its own connection. With a transaction,
        ' the statement runs on that transaction's connection.
        If (transaction Is Nothing) Then

          ' scope_identity() returns a decimal, for example 1057D, which CType narrows to 1057. If
          ' the select yields NULL, the conversion throws and the caller's id variable is left
          ' unassigned.
          LedgerAgentClientId = CType(db.ExecuteScalar(dbCommand), Integer)

        Else

          LedgerAgentClientId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)

        End If

      Catch ex As Exception

        ' Passes the exception back to the caller; nothing is handled here.
        Throw ex

      Finally

        ' The connection is closed only when this method owns it. A caller's transaction needs its
        ' connection to stay open until commit or rollback. The Nothing check covers a command
        ' that never had a connection assigned.
        If transaction Is Nothing Then

          If Not (dbCommand.Connection Is Nothing) Then

            If dbCommand.Connection.State = ConnectionState.Open Then

              dbCommand.Connection.Close()

            End If

          End If

        End If

      End Try

    End Sub

#End Region


#Region "Update Overloads"

    ''' <summary>
    ''' updates a record into the x_LedgerAgentClient table.
    ''' </summary>
    Public Shared Function Update(ByVal x_ledgeragentclient As x_LedgerAgentClient) As Integer

      ' Passing Nothing as criteria makes the core method match the row by the entity's
      ' LedgerAgentClientId.
      Dim returnValue As Integer = Update(x_ledgeragentclient, Nothing, Nothing, String.Empty)

      Return returnValue

    End Function


    ''' <summary>
    ''' updates a record into the x_LedgerAgentClient table. A transaction can be passed for use in transactional scope.
    ''' </summary>
    Public Shared Function Update(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction) As Integer

      ' Key-based update that runs on the caller's transaction and leaves its connection open.
      Dim returnValue As Integer = Update(x_ledgeragentclient, Nothing, transaction, String.Empty)

      Return returnValue

    End Function

    ''' <summary>
    ''' updates a record into the x_LedgerAgentClient table. A transaction can be passed for use in transactional scope.
    ''' </summary>
    Public Shared Function Update(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      ' Key-based update in the caller's transaction, using the named connection string's Database
      ' object to run it.
      Dim returnValue As Integer = Update(x_ledgeragentclient, Nothing, transaction, connectionStringName)

      Return returnValue

    End Function

    ''' <summary>
    ''' updates a record into the x_LedgerAgentClient table. 
    ''' </summary>
    Public Shared Function Update(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal criteria As String) As Integer

      ' The criteria text replaces the key match and is placed verbatim after "where". It can
      ' therefore update many rows with the same values, and the returned count shows how many.
      Dim returnValue As Integer = Update(x_ledgeragentclient, criteria, Nothing, String.Empty)

      Return returnValue

    End Function

    ''' <summary>
    ''' updates a record into the x_LedgerAgentClient table. 
    ''' </summary>
    Public Shared Function Update(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal criteria As String, ByVal connectionStringName As String) As Integer

      ' Criteria-based update on the named connection string, outside any transaction.
      Dim returnValue As Integer = Update(x_ledgeragentclient, criteria, Nothing, connectionStringName)

      Return returnValue

    End Function

    ''' <summary>
    ''' updates a record into the x_LedgerAgentClient table. a tranaction can be passed for transactioal scope. apart from passing the transaction a criteria needs to be specified. 
    ''' </summary>
    Public Shared Function Update(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

      ' Criteria-based update that runs on the caller's transaction.
      Dim returnValue As Integer = Update(x_ledgeragentclient, criteria, transaction, String.Empty)

      Return returnValue

    End Function

    ''' <summary>
    ''' updates a record into the x_LedgerAgentClient table. A transaction can be passed for transactional scope.
    ''' </summary>
    Public Shared Function Update(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      ' Core update. The SET clause lists only fields that have a value, so a field left empty in
      ' the entity keeps its stored value. To write NULL, set the field to its type's MinValue
      ' sentinel. Returns the number of rows affected, or 0 without touching the database when no
      ' field has a value.
      Dim db As Database

      If String.IsNullOrEmpty(connectionStringName) Then

        db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)

      Else

        db = DatabaseFactory.CreateDatabase(connectionStringName)

      End If

      Dim dbCommand As DbCommand

      Dim updateCommand As New StringBuilder()

      ' A ", " is added only once the builder already holds text, so the first assigned field
      ' opens the list. Example: with only TransactionDate and Balance set, the list is
      ' "TransactionDate = @TransactionDate, Balance = @Balance".
      If (x_ledgeragentclient.AgentClientId.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))

      End If

      ' Unlike Insert, a date equal to DateTime.MinValue still enters the SET clause. It is turned
      ' into NULL when the parameters are added below.
      If (x_ledgeragentclient.TransactionDate.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))

      End If

      If (x_ledgeragentclient.TransactionAmount.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))

      End If

      If (x_ledgeragentclient.TransactionType.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))

      End If

      If (x_ledgeragentclient.Balance.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))

      End If

      If (x_ledgeragentclient.EnteredBy.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))

      End If

      If (x_ledgeragentclient.PassedBy.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))

      End If

      If (x_ledgeragentclient.CreatedBy.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

      End If

      If (x_ledgeragentclient.CreatedOn.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

      End If

      If (x_ledgeragentclient.LastModifiedBy.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

      End If

      If (x_ledgeragentclient.LastModifiedOn.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

      End If

      If (x_ledgeragentclient.contraDailyTransferClientNumber.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("contraDailyTransferClientNumber = {0}", db.BuildParameterName("contraDailyTransferClientNumber"))

      End If

      If (x_ledgeragentclient.ModeOfTransactionCode.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("ModeOfTransactionCode = {0}", db.BuildParameterName("ModeOfTransactionCode"))

      End If

      If (x_ledgeragentclient.TransactionDescriptionId.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))

      End If

      ' Remarks has no sentinel. Nothing leaves the column untouched and any other string,
      ' including an empty one, is written as given, so Update cannot set Remarks to NULL.
      If Not (x_ledgeragentclient.Remarks Is Nothing) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))

      End If

      If (x_ledgeragentclient.TransactionNumber.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("TransactionNumber = {0}", db.BuildParameterName("TransactionNumber"))

      End If

      If (x_ledgeragentclient.LedgerGroupId.HasValue) Then

        If Not String.IsNullOrEmpty(updateCommand.ToString()) Then

          updateCommand.Append(", ")

        End If

        updateCommand.AppendFormat("LedgerGroupId = {0}", db.BuildParameterName("LedgerGroupId"))

      End If

      ' With nothing to set the method returns 0 before any database work, so the caller sees the
      ' same result as for an update that matched no rows.
      If updateCommand.Length = 0 Then
          Return 0
      End If

      ' Without criteria the row is chosen by key, and the matching parameter is added further
      ' down. With criteria, the text is inserted verbatim and no key parameter is added.
      If String.IsNullOrEmpty(criteria) Then

        updateCommand.AppendFormat("  where  LedgerAgentClientId = {0}", db.BuildParameterName("LedgerAgentClientId"))

      Else

        updateCommand.AppendFormat(" where {0}", criteria)

      End If

      ' The "update ... set" prefix is added only now because the emptiness checks above need the
      ' builder to hold nothing but the SET list. Example result: "update x_LedgerAgentClient set
      ' Balance = @Balance  where  LedgerAgentClientId = @LedgerAgentClientId".
      updateCommand.Insert(0, "update x_LedgerAgentClient set ")

      dbCommand = db.GetSqlStringCommand(updateCommand.ToString())

      ' Parameters are added under the same HasValue tests used for the SET list, so each
      ' placeholder gets exactly one parameter. Integer.MinValue is sent as NULL. For example,
      ' AgentClientId = Integer.MinValue produces "AgentClientId = @AgentClientId" bound to
      ' DBNull.
      If (x_ledgeragentclient.AgentClientId.HasValue) Then

        If (x_ledgeragentclient.AgentClientId.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), System.Data.DbType.Int32, x_ledgeragentclient.AgentClientId)

        End If


      End If
      ' DateTime.MinValue is the NULL sentinel for the date columns in updates.
      If (x_ledgeragentclient.TransactionDate.HasValue) Then

        If (x_ledgeragentclient.TransactionDate.Value = DateTime.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, x_ledgeragentclient.TransactionDate)

        End If


      End If
      ' Decimal.MinValue is the NULL sentinel for TransactionAmount and Balance.
      If (x_ledgeragentclient.TransactionAmount.HasValue) Then

        If (x_ledgeragentclient.TransactionAmount.Value = Decimal.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), System.Data.DbType.Decimal, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), System.Data.DbType.Decimal, x_ledgeragentclient.TransactionAmount)

        End If


      End If
      If (x_ledgeragentclient.TransactionType.HasValue) Then

        If (x_ledgeragentclient.TransactionType.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), System.Data.DbType.Int32, x_ledgeragentclient.TransactionType)

        End If


      End If
      If (x_ledgeragentclient.Balance.HasValue) Then

        If (x_ledgeragentclient.Balance.Value = Decimal.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), System.Data.DbType.Decimal, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), System.Data.DbType.Decimal, x_ledgeragentclient.Balance)

        End If


      End If
      If (x_ledgeragentclient.EnteredBy.HasValue) Then

        If (x_ledgeragentclient.EnteredBy.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), System.Data.DbType.Int32, x_ledgeragentclient.EnteredBy)

        End If


      End If
      If (x_ledgeragentclient.PassedBy.HasValue) Then

        If (x_ledgeragentclient.PassedBy.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), System.Data.DbType.Int32, x_ledgeragentclient.PassedBy)

        End If


      End If
      If (x_ledgeragentclient.CreatedBy.HasValue) Then

        If (x_ledgeragentclient.CreatedBy.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, x_ledgeragentclient.CreatedBy)

        End If


      End If
      If (x_ledgeragentclient.CreatedOn.HasValue) Then

        If (x_ledgeragentclient.CreatedOn.Value = DateTime.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, x_ledgeragentclient.CreatedOn)

        End If


      End If
      If (x_ledgeragentclient.LastModifiedBy.HasValue) Then

        If (x_ledgeragentclient.LastModifiedBy.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, x_ledgeragentclient.LastModifiedBy)

        End If


      End If
      If (x_ledgeragentclient.LastModifiedOn.HasValue) Then

        If (x_ledgeragentclient.LastModifiedOn.Value = DateTime.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, x_ledgeragentclient.LastModifiedOn)

        End If


      End If
      If (x_ledgeragentclient.contraDailyTransferClientNumber.HasValue) Then

        If (x_ledgeragentclient.contraDailyTransferClientNumber.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("contraDailyTransferClientNumber"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("contraDailyTransferClientNumber"), System.Data.DbType.Int32, x_ledgeragentclient.contraDailyTransferClientNumber)

        End If


      End If
      If (x_ledgeragentclient.ModeOfTransactionCode.HasValue) Then

        If (x_ledgeragentclient.ModeOfTransactionCode.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), System.Data.DbType.Int32, x_ledgeragentclient.ModeOfTransactionCode)

        End If


      End If
      If (x_ledgeragentclient.TransactionDescriptionId.HasValue) Then

        If (x_ledgeragentclient.TransactionDescriptionId.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), System.Data.DbType.Int32, x_ledgeragentclient.TransactionDescriptionId)

        End If


      End If
      ' Remarks is bound as given; its SET entry exists only when it is not Nothing.
      If Not (x_ledgeragentclient.Remarks Is Nothing) Then

        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), System.Data.DbType.String, x_ledgeragentclient.Remarks)

      End If
      If (x_ledgeragentclient.TransactionNumber.HasValue) Then

        If (x_ledgeragentclient.TransactionNumber.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), System.Data.DbType.Int32, x_ledgeragentclient.TransactionNumber)

        End If


      End If
      If (x_ledgeragentclient.LedgerGroupId.HasValue) Then

        If (x_ledgeragentclient.LedgerGroupId.Value = Integer.MinValue) Then

          db.AddInParameter(dbCommand, db.BuildParameterName("LedgerGroupId"), System.Data.DbType.Int32, DBNull.Value)

        Else

          db.AddInParameter(dbCommand, db.BuildParameterName("LedgerGroupId"), System.Data.DbType.Int32, x_ledgeragentclient.LedgerGroupId)

        End If


      End If

      ' The key placeholder appears in the statement only on this path, so the key parameter is
      ' added only here. It reads LedgerAgentClientId straight from the entity.
      If String.IsNullOrEmpty(criteria) Then

        db.AddInParameter(dbCommand, db.BuildParameterName("LedgerAgentClientId"), System.Data.DbType.Int32, x_ledgeragentclient.LedgerAgentClientId)

      End If

      Try

        Dim returnValue As Integer

        If (transaction Is Nothing) Then

          ' ExecuteNonQuery returns the number of rows affected, for example 1 when the key exists
          ' and 0 when it does not.
          returnValue = db.ExecuteNonQuery(dbCommand)

        Else

          returnValue = db.ExecuteNonQuery(dbCommand, transaction)

        End If

        Return returnValue

      Catch ex As Exception

        Throw ex

      Finally

        ' As in Insert, the connection is closed only when no caller transaction owns it.
        If transaction Is Nothing Then

          If Not (dbCommand.Connection Is Nothing) Then

            If dbCommand.Connection.State = ConnectionState.Open Then

              dbCommand.Connection.Close()

            End If

          End If

        End If

      End Try

    End Function

#End Region

#Region " Delete Overloads "

    ''' <summary>
    ''' deletes a record from the x_LedgerAgentClient table. 
    ''' </summary>
    Public Shared Function Delete(ByVal x_ledgeragentclient As x_LedgerAgentClient) As Integer

      ' Deletes the row whose key equals the entity's LedgerAgentClientId, using the default
      ' connection.
      Dim returnValue As Integer = Delete(x_ledgeragentclient, Nothing, Nothing, String.Empty)

      Return returnValue

    End Function

    ''' <summary>
    ''' deletes a record from the x_LedgerAgentClient table. A transaction can be passed for transactional scope.
    ''' </summary>
    Public Shared Function Delete(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction) As Integer

      ' Key-based delete inside the caller's transaction.
      Dim returnValue As Integer = Delete(x_ledgeragentclient, Nothing, transaction, String.Empty)

      Return returnValue

    End Function

    ''' <summary>
    ''' deletes a record from the x_LedgerAgentClient table. A transaction can be passed for transactional scope.
    ''' </summary>
    Public Shared Function Delete(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      ' Key-based delete in the caller's transaction, using the named connection string's Database
      ' object.
      Dim returnValue As Integer = Delete(x_ledgeragentclient, Nothing, transaction, connectionStringName)

      Return returnValue

    End Function

    ''' <summary>
    ''' deletes a record from the x_LedgerAgentClient table.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

      ' The entity passed on is Nothing, so criteria must not be empty. If it is empty, the key
      ' path reads LedgerAgentClientId from Nothing and throws NullReferenceException before any
      ' SQL runs.
      Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

      Return returnValue

    End Function

    ''' <summary>
    ''' deletes a record from the x_LedgerAgentClient table.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

      ' Criteria-based delete on the named connection string. The same non-empty requirement
      ' applies.
      Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

      Return returnValue

    End Function

    ''' <summary>
    ''' deletes a record from the x_LedgerAgentClient table. A transaction can be passed for transactional scope.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

      ' Criteria-based delete inside the caller's transaction. Criteria must not be empty, because
      ' the entity is Nothing.
      Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)

      Return returnValue

    End Function

    ''' <summary>
    ''' deletes a record from the x_LedgerAgentClient table. A transaction can be passed for transactional scope.
    ''' </summary>
    Public Shared Function Delete(ByVal x_ledgeragentclient As x_LedgerAgentClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      ' Core delete. Non-empty criteria takes priority and the entity is then ignored and may be
      ' Nothing. Otherwise the entity is required and its key selects the row.
      Dim db As Database

      If String.IsNullOrEmpty(connectionStringName) Then

        db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)

      Else

        db = DatabaseFactory.CreateDatabase(connectionStringName)

      End If

      Dim dbCommand As DbCommand

      Dim updateCommand As New StringBuilder()

      updateCommand.AppendFormat("delete from x_LedgerAgentClient")

      If String.IsNullOrEmpty(criteria) Then

        ' Key path, for example "delete from x_LedgerAgentClient where LedgerAgentClientId =
        ' @LedgerAgentClientId".
        updateCommand.AppendFormat(" where LedgerAgentClientId =  {0}", db.BuildParameterName("LedgerAgentClientId"))

      Else

        ' The criteria text is used verbatim, so it decides how many rows are removed.
        updateCommand.AppendFormat(" where {0}", criteria)

      End If

      dbCommand = db.GetSqlStringCommand(updateCommand.ToString())

      If String.IsNullOrEmpty(criteria) Then

        ' This is the only place the entity is read, and only when criteria is empty.
        db.AddInParameter(dbCommand, db.BuildParameterName("LedgerAgentClientId"), System.Data.DbType.Int32, x_ledgeragentclient.LedgerAgentClientId)

      End If

      Try

        Dim returnValue As Integer

        If (transaction Is Nothing) Then

          ' Returns the number of rows removed: 0 when nothing matched.
          returnValue = db.ExecuteNonQuery(dbCommand)

        Else

          returnValue = db.ExecuteNonQuery(dbCommand, transaction)

        End If

        Return returnValue

      Catch ex As Exception

        Throw ex

      Finally

        ' The connection is closed only when this method owns it. A caller's transaction keeps its
        ' connection open.
        If transaction Is Nothing Then

          If Not (dbCommand.Connection Is Nothing) Then

            If dbCommand.Connection.State = ConnectionState.Open Then

              dbCommand.Connection.Close()

            End If

          End If

        End If

      End Try

    End Function

#End Region

#Region " Retrieval methods - retrieve records from the x_LedgerAgentClient depending on the query. "

    ''' <summary>
    ''' Internal call for Retrieve() methods. 
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_LedgerAgentClient)

      ' Every column is returned. BuildList reads columns by name, so column order does not
      ' matter, but each name it reads must be present.
      Dim commandText As String = "select * from x_LedgerAgentClient"

      If Not String.IsNullOrEmpty(criteria) Then

        ' Example: criteria "AgentClientId = 7" gives "select * from x_LedgerAgentClient where
        ' AgentClientId = 7". Empty criteria returns the whole table.
        commandText = commandText + " where " + criteria

      End If

      Dim db As Database

      If String.IsNullOrEmpty(connectionStringName) Then

        db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)

      Else

        db = DatabaseFactory.CreateDatabase(connectionStringName)

      End If

      Dim dataReader As IDataReader = Nothing

      Try

        ' The command is plain text with no parameters, so any values must already be written into
        ' criteria.
        dataReader = db.ExecuteReader(System.Data.CommandType.Text, commandText)

        ' The Return is inside Try, so Finally runs only after BuildList has read every row. The
        ' reader is therefore closed once the list is complete or after an error.
        Return BuildList(dataReader)

      Catch ex As Exception

        Throw ex

      Finally

        ' The Nothing check covers the case where ExecuteReader failed before dataReader was
        ' assigned.
        If (Not (dataReader) Is Nothing) AndAlso Not (dataReader.IsClosed) Then

          dataReader.Close()

        End If

      End Try

    End Function

    ''' <summary>
    ''' retrieves all the records from the x_LedgerAgentClient table. 
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_LedgerAgentClient)

      ' Empty criteria and connection name mean the whole table is read from the default
      ' connection.
      Dim returnValue As List(Of x_LedgerAgentClient) = Retrieve(String.Empty, String.Empty)

      Return returnValue

    End Function


    ''' <summary>
    ''' retrieves records from the x_LedgerAgentClient table depending on the criteria. 
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_LedgerAgentClient)

      ' Filtered read on the default connection string.
      Dim returnValue As List(Of x_LedgerAgentClient) = Retrieve(criteria, String.Empty)

      Return returnValue

    End Function

#End Region

#Region " Retrieval methods - retrieve a single record from the x_LedgerAgentClient depending on the query. "

    ''' <summary>
    ''' retrieves a single record from the x_LedgerAgentClient depending on the query. 
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ledgeragentclientid As Integer, ByVal connectionStringName As String) As x_LedgerAgentClient

      ' Builds the key filter as text, for example 42 gives "LedgerAgentClientId = 42", and reuses
      ' the general Retrieve.
      Dim x_ledgeragentclientList As List(Of x_LedgerAgentClient) = Retrieve(String.Format("LedgerAgentClientId = {0}", ledgeragentclientid), connectionStringName)

      ' No match returns Nothing rather than throwing. If several rows matched, only the first one
      ' read is returned.
      If x_ledgeragentclientList.Count = 0 Then

        Return Nothing

      Else

        Return x_ledgeragentclientList(0)

      End If

    End Function


    ''' <summary>
    ''' retrieves a single record from the x_LedgerAgentClient table depending on the query. 
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ledgeragentclientid As Integer) As x_LedgerAgentClient

      ' Key lookup on the default connection string.
      Dim returnValue As x_LedgerAgentClient = RetrieveByKey(ledgeragentclientid, String.Empty)

      Return returnValue

    End Function


#End Region

#Region " Private procedure to build data into the Model objects. "

    ''' <summary>
    '''  Builds collection of x_LedgerAgentClient from the datareader.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_LedgerAgentClient)

      ' Walks the reader forward once and creates one model object per row; the caller closes the
      ' reader. Every column read below must exist in the result set, or reading it fails.
      Dim returnValue As New List(Of x_LedgerAgentClient)

      While dataReader.Read

        Dim x_ledgeragentclient As New x_LedgerAgentClient

        ' A NULL column is skipped, so the property keeps its default, which is no value for the
        ' nullable fields.
        If Not IsDBNull(dataReader("LedgerAgentClientId")) Then

          ' CInt, CDec, CDate and CStr convert the boxed provider value. A column whose type does
          ' not convert raises InvalidCastException.
          x_ledgeragentclient.LedgerAgentClientId = CInt(dataReader("LedgerAgentClientId"))

        End If

        If Not IsDBNull(dataReader("AgentClientId")) Then

          x_ledgeragentclient.AgentClientId = CInt(dataReader("AgentClientId"))

        End If

        If Not IsDBNull(dataReader("TransactionDate")) Then

          x_ledgeragentclient.TransactionDate = CDate(dataReader("TransactionDate"))

        End If

        If Not IsDBNull(dataReader("TransactionAmount")) Then

          x_ledgeragentclient.TransactionAmount = CDec(dataReader("TransactionAmount"))

        End If

        If Not IsDBNull(dataReader("TransactionType")) Then

          x_ledgeragentclient.TransactionType = CInt(dataReader("TransactionType"))

        End If

        If Not IsDBNull(dataReader("Balance")) Then

          x_ledgeragentclient.Balance = CDec(dataReader("Balance"))

        End If

        If Not IsDBNull(dataReader("EnteredBy")) Then

          x_ledgeragentclient.EnteredBy = CInt(dataReader("EnteredBy"))

        End If

        If Not IsDBNull(dataReader("PassedBy")) Then

          x_ledgeragentclient.PassedBy = CInt(dataReader("PassedBy"))

        End If

        If Not IsDBNull(dataReader("CreatedBy")) Then

          x_ledgeragentclient.CreatedBy = CInt(dataReader("CreatedBy"))

        End If

        If Not IsDBNull(dataReader("CreatedOn")) Then

          x_ledgeragentclient.CreatedOn = CDate(dataReader("CreatedOn"))

        End If

        If Not IsDBNull(dataReader("LastModifiedBy")) Then

          x_ledgeragentclient.LastModifiedBy = CInt(dataReader("LastModifiedBy"))

        End If

        If Not IsDBNull(dataReader("LastModifiedOn")) Then

          x_ledgeragentclient.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

        End If

        If Not IsDBNull(dataReader("contraDailyTransferClientNumber")) Then

          x_ledgeragentclient.contraDailyTransferClientNumber = CInt(dataReader("contraDailyTransferClientNumber"))

        End If

        If Not IsDBNull(dataReader("ModeOfTransactionCode")) Then

          x_ledgeragentclient.ModeOfTransactionCode = CInt(dataReader("ModeOfTransactionCode"))

        End If

        If Not IsDBNull(dataReader("TransactionDescriptionId")) Then

          x_ledgeragentclient.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))

        End If

        If Not IsDBNull(dataReader("Remarks")) Then

          x_ledgeragentclient.Remarks = CStr(dataReader("Remarks"))

        End If

        If Not IsDBNull(dataReader("TransactionNumber")) Then

          x_ledgeragentclient.TransactionNumber = CInt(dataReader("TransactionNumber"))

        End If

        If Not IsDBNull(dataReader("LedgerGroupId")) Then

          x_ledgeragentclient.LedgerGroupId = CInt(dataReader("LedgerGroupId"))

        End If


        ' Objects are added in the order the reader returns rows. The query has no ORDER BY, so
        ' the database decides that order.
        returnValue.Add(x_ledgeragentclient)

      End While

      Return returnValue

    End Function

#End Region

#Region " Conversion methods. "

    ''' <summary>
    ''' converts a dataset to a list of x_LedgerAgentClient Model objects. 
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_LedgerAgentClient)

      ' An empty table returns Nothing, not an empty list, so callers must check for Nothing.
      If dt.Rows.Count = 0 Then

        Return Nothing

      End If

      Dim x_ledgeragentclientList As New List(Of x_LedgerAgentClient)
      Dim dataRow As DataRow
      Dim iCount As Integer
      Dim x_ledgeragentclient As New x_LedgerAgentClient
      ' The property list is fetched once from a throwaway instance and reused for every row.
      Dim propertyInfoList As PropertyInfo() = (CObj(x_ledgeragentclient)).GetType().GetProperties()
      Dim propertyInfo As PropertyInfo

      For iCount = 0 To dt.Rows.Count - 1

        dataRow = dt.Rows(iCount)
        ' A fresh instance is created for each row. Reusing one would add the same object to the
        ' list repeatedly.
        x_ledgeragentclient = New x_LedgerAgentClient

        ' Every public property needs a column of the same name. A missing column makes
        ' dataRow(name) throw ArgumentException.
        For Each propertyInfo In propertyInfoList

          If dataRow(propertyInfo.Name) Is DBNull.Value Then

            ' Assigning Nothing leaves a nullable property with no value and a String property as
            ' Nothing.
            propertyInfo.SetValue(x_ledgeragentclient, Nothing, Nothing)

          Else

            ' The boxed cell value is assigned without conversion. An Int32 cell can fill an
            ' Integer? property, but a cell of another type, such as Int64, makes SetValue throw
            ' ArgumentException.
            propertyInfo.SetValue(x_ledgeragentclient, dataRow(propertyInfo.Name), Nothing)

          End If

        Next

        x_ledgeragentclientList.Add(x_ledgeragentclient)

      Next

      x_ledgeragentclient = Nothing
      propertyInfoList = Nothing

      Return x_ledgeragentclientList

    End Function

    ''' <summary>
    ''' converts a List of x_LedgerAgentClient Model objects to a DataTable. 
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_ledgeragentclientList As List(Of x_LedgerAgentClient)) As DataTable

      ' An empty list returns Nothing rather than an empty table.
      If x_ledgeragentclientList.Count = 0 Then

        Return Nothing

      End If

      ' The columns are derived from the runtime type of the first item and applied to every item.
      Dim propertyInfoList As PropertyInfo() = (CObj(x_ledgeragentclientList.Item(0))).GetType().GetProperties()

      Dim dt As New DataTable

      Dim iCount As Integer = 0

      ' Prepare a table structure to insert values into it from the propertyInfoList.

      While iCount < propertyInfoList.Length

        Dim propertyInfo As PropertyInfo = propertyInfoList(iCount)

        ' DataColumn does not accept Nullable(Of T) as its type, so the inner type is recovered
        ' from the type name. For example, "System.Nullable`1[System.Int32]" becomes
        ' "[System.Int32]" after the substring, then "System.Int32" once the brackets are removed.
        ' Type.GetType then resolves that name case-insensitively without throwing.
        If propertyInfo.PropertyType.IsGenericType Then

          dt.Columns.Add(New DataColumn(propertyInfo.Name, System.Type.GetType(propertyInfo.PropertyType().ToString().Substring(propertyInfo.PropertyType().ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

        Else

          ' Non-generic property types, such as String, are used as the column type directly.
          dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))

        End If

        iCount = iCount + 1

      End While

      Dim dr As DataRow

      iCount = 0
      ' Builds one row per item; cells are filled by property name, so column order does not
      ' matter here.
      While iCount < x_ledgeragentclientList.Count

        dr = dt.NewRow
        Dim x_ledgeragentclient As x_LedgerAgentClient = x_ledgeragentclientList.Item(iCount)

        Dim propertyInfo As PropertyInfo
        Dim iInnerCount As Integer = 0

        While iInnerCount < propertyInfoList.Length

          propertyInfo = propertyInfoList(iInnerCount)

          ' A Nothing value (an empty nullable or a null string) is stored as DBNull, the marker
          ' DataRow uses for missing values.
          If propertyInfo.GetValue(x_ledgeragentclient, Nothing) Is Nothing Then

            dr(propertyInfo.Name) = DBNull.Value

          Else

            ' A nullable with a value boxes as its underlying type, which matches the unwrapped
            ' column type chosen above.
            dr(propertyInfo.Name) = propertyInfo.GetValue(x_ledgeragentclient, Nothing)

          End If

          iInnerCount = iInnerCount + 1

        End While

        ' Incrementing before Rows.Add has no effect on the result, because dr already holds this
        ' item's values.
        iCount = iCount + 1

        dt.Rows.Add(dr)

      End While

      dr = Nothing
      propertyInfoList = Nothing

      Return dt

    End Function

#End Region

  End Class

End Namespace
