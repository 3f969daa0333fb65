Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

  ''' <summary>
  ''' Holds only Shared members and no fields, so each call resolves its own Database and nothing
  ''' carries over between calls. Each operation's overloads funnel into one full worker method. The
  ''' worker builds SQL text for the x_StandingInstructionSchedule table, binds parameters by name
  ''' and runs the command, either on its own connection or inside a DbTransaction the caller
  ''' supplies.
  ''' </summary>
  Public Class x_StandingInstructionScheduleDalc

    #Region "Insert Methods"

    ''' <summary>
    ''' Uses the default connection and no transaction. The new identity value is not returned: a
    ''' plain Nothing passed into the ByRef id slot becomes a temporary that VB discards.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule)
      Insert(x_standinginstructionschedule, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Like the simplest overload but on the named connection; the generated id is likewise
    ''' discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal connectionStringName As String)
      Insert(x_standinginstructionschedule, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Uses the default connection without a transaction, and writes the generated
    ''' StandingInstructionScheduleId back into the caller's variable.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByRef StandingInstructionScheduleId As Integer)
      Insert(x_standinginstructionschedule, Nothing, String.Empty, StandingInstructionScheduleId)
    End Sub

    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal connectionStringName As String, ByRef StandingInstructionScheduleId As Integer)
      Insert(x_standinginstructionschedule, Nothing, connectionStringName, StandingInstructionScheduleId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction and returns the new id. The empty connection name makes
    ''' the worker resolve its Database from ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction, ByRef StandingInstructionScheduleId As Integer)
      Insert(x_standinginstructionschedule, transaction, String.Empty, StandingInstructionScheduleId)
    End Sub

    ''' <summary>
    ''' Runs in the caller's transaction on the named connection; the generated id is discarded
    ''' through the Nothing argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
      Insert(x_standinginstructionschedule, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Runs in the caller's transaction on the default connection; the generated id is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction)
      Insert(x_standinginstructionschedule, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Worker for every Insert overload. It inserts all eleven data columns but leaves
    ''' StandingInstructionScheduleId out, since the database generates it and the value comes back
    ''' through the trailing select. A model property that is Nothing is inserted as NULL.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef StandingInstructionScheduleId As Integer)

      Dim db As Database
      ' An empty or Nothing name falls back to the name held by ConfigManager; any other name goes
      ' straight to DatabaseFactory. The Update, Delete and Retrieve workers repeat this same
      ' choice.
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim cmd As DbCommand

      ' Placeholders come from db.BuildParameterName, so they carry the prefix the resolved
      ' provider expects. The same call names each parameter when it is bound, which keeps text
      ' and parameters matched by name.
      Dim commandText As New StringBuilder
      commandText.Append("insert into x_StandingInstructionSchedule(")
      commandText.Append("[StandingInstructionId], [SerialNumber], [ScheduleExecutionDate], [ExecutedFlag], [DebitTransactionId], [CreditTransactionId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [DoPost]")
      commandText.Append(") values( ")
      commandText.AppendFormat("{0}", db.BuildParameterName("StandingInstructionId"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("SerialNumber"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("ScheduleExecutionDate"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("ExecutedFlag"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("DebitTransactionId"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("CreditTransactionId"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
      commandText.AppendFormat(", {0}", db.BuildParameterName("DoPost"))
      commandText.Append(")")
      ' The select scope_identity() in the same batch makes ExecuteScalar return the identity of
      ' the row just inserted. CInt then turns that value into the ByRef id.
      commandText.Append(" select scope_identity()")
      cmd = db.GetSqlStringCommand(commandText.ToString)

      ' colvalue is reused for every column. A property that is Nothing is sent as DBNull.Value,
      ' so the column is written as NULL rather than the parameter being left without a value.
      Dim colvalue As Object
      If x_standinginstructionschedule.StandingInstructionId IsNot Nothing Then
        colvalue = x_standinginstructionschedule.StandingInstructionId
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("StandingInstructionId"), DbType.Int32, colvalue)

      If x_standinginstructionschedule.SerialNumber IsNot Nothing Then
        colvalue = x_standinginstructionschedule.SerialNumber
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("SerialNumber"), DbType.Int32, colvalue)

      ' Dates get a second test. A value equal to DateTime.MinValue is also sent as NULL, so a
      ' model holding MinValue as its "no date" value inserts NULL. CreatedOn and LastModifiedOn
      ' below follow the same rule.
      If x_standinginstructionschedule.ScheduleExecutionDate IsNot Nothing AndAlso x_standinginstructionschedule.ScheduleExecutionDate.Value <> DateTime.MinValue Then
        colvalue = x_standinginstructionschedule.ScheduleExecutionDate
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("ScheduleExecutionDate"), DbType.DateTime, colvalue)

      If x_standinginstructionschedule.ExecutedFlag IsNot Nothing Then
        colvalue = x_standinginstructionschedule.ExecutedFlag
      Else
        colvalue = DBNull.Value
      End If
      ' ExecutedFlag is the only column bound as Boolean, matching the CBool used when it is read
      ' back in BuildList.
      db.AddInParameter(cmd, db.BuildParameterName("ExecutedFlag"), DbType.Boolean, colvalue)

      If x_standinginstructionschedule.DebitTransactionId IsNot Nothing Then
        colvalue = x_standinginstructionschedule.DebitTransactionId
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("DebitTransactionId"), DbType.Int32, colvalue)

      If x_standinginstructionschedule.CreditTransactionId IsNot Nothing Then
        colvalue = x_standinginstructionschedule.CreditTransactionId
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("CreditTransactionId"), DbType.Int32, colvalue)

      If x_standinginstructionschedule.CreatedBy IsNot Nothing Then
        colvalue = x_standinginstructionschedule.CreatedBy
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, colvalue)

      If x_standinginstructionschedule.CreatedOn IsNot Nothing AndAlso x_standinginstructionschedule.CreatedOn.Value <> DateTime.MinValue Then
        colvalue = x_standinginstructionschedule.CreatedOn
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, colvalue)

      If x_standinginstructionschedule.LastModifiedBy IsNot Nothing Then
        colvalue = x_standinginstructionschedule.LastModifiedBy
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, colvalue)

      If x_standinginstructionschedule.LastModifiedOn IsNot Nothing AndAlso x_standinginstructionschedule.LastModifiedOn.Value <> DateTime.MinValue Then
        colvalue = x_standinginstructionschedule.LastModifiedOn
      Else
        colvalue = DBNull.Value
      End If
      db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, colvalue)

      If x_standinginstructionschedule.DoPost IsNot Nothing Then
        colvalue = x_standinginstructionschedule.DoPost
      Else
        colvalue = DBNull.Value
      End If
      ' DoPost is bound as Int32 and read back with CInt in BuildList.
      db.AddInParameter(cmd, db.BuildParameterName("DoPost"), DbType.Int32, colvalue)

      ' Without a transaction, ExecuteScalar uses a connection of its own. With one, the command
      ' runs on the transaction's connection, and the caller remains responsible for commit or
      ' rollback and for closing.
      Try
        If transaction Is Nothing Then
          StandingInstructionScheduleId = CInt(db.ExecuteScalar(cmd))
        Else
          StandingInstructionScheduleId = CInt(db.ExecuteScalar(cmd, transaction))
        End If
      Catch ex As Exception
        Throw (ex)
      Finally
        ' The command's connection is closed here only when no transaction was given. A
        ' transaction's connection is left open because the caller still needs it for later
        ' commands and the commit.
        If transaction Is Nothing Then
          If cmd.Connection IsNot Nothing Then
            If cmd.Connection.State = ConnectionState.Open Then
              cmd.Connection.Close()
            End If
          End If
        End If
      End Try
    End Sub

    #End Region

    #Region "Update Methods"

    ''' <summary>
    ''' Updates by key on the default connection without a transaction, and returns the number of
    ''' affected rows.
    ''' </summary>
    Public Shared Function Update(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule) As Integer
      Return Update(x_standinginstructionschedule, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction) As Integer
      Return Update(x_standinginstructionschedule, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
      Return Update(x_standinginstructionschedule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses a caller-written condition instead of the key. The criteria text follows " where "
    ''' exactly as given, so it must be valid SQL for this table. It may match many rows, and each
    ''' one receives the same values.
    ''' </summary>
    Public Shared Function Update(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal criteria As String) As Integer
      Return Update(x_standinginstructionschedule, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal criteria As String, ByVal connectionStringName As String) As Integer
      Return Update(x_standinginstructionschedule, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
      Return Update(x_standinginstructionschedule, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Worker for every Update overload and a partial update. Only properties that are not Nothing
    ''' appear in the SET list, so a caller can change a few columns by leaving the rest Nothing.
    ''' Integer.MinValue or DateTime.MinValue in a property writes NULL instead. The return value is
    ''' ExecuteNonQuery's row count.
    ''' </summary>
    Public Shared Function Update(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim cmd As DbCommand

      Dim commandText As New StringBuilder

      ' Each block appends ", " only when text is already present, so the first assignment has no
      ' leading comma. With only SerialNumber and DoPost set, the builder holds "SerialNumber =
      ' p1, DoPost = p2", where p1 and p2 are the built parameter names.
      If x_standinginstructionschedule.StandingInstructionId IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("StandingInstructionId = {0}", db.BuildParameterName("StandingInstructionId"))
      End If
      If x_standinginstructionschedule.SerialNumber IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("SerialNumber = {0}", db.BuildParameterName("SerialNumber"))
      End If
      If x_standinginstructionschedule.ScheduleExecutionDate IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("ScheduleExecutionDate = {0}", db.BuildParameterName("ScheduleExecutionDate"))
      End If
      If x_standinginstructionschedule.ExecutedFlag IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("ExecutedFlag = {0}", db.BuildParameterName("ExecutedFlag"))
      End If
      If x_standinginstructionschedule.DebitTransactionId IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("DebitTransactionId = {0}", db.BuildParameterName("DebitTransactionId"))
      End If
      If x_standinginstructionschedule.CreditTransactionId IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("CreditTransactionId = {0}", db.BuildParameterName("CreditTransactionId"))
      End If
      If x_standinginstructionschedule.CreatedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
      End If
      If x_standinginstructionschedule.CreatedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
      End If
      If x_standinginstructionschedule.LastModifiedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
      End If
      If x_standinginstructionschedule.LastModifiedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
      End If
      If x_standinginstructionschedule.DoPost IsNot Nothing Then
        If Not String.IsNullOrEmpty(commandText.ToString) Then
          commandText.Append(", ")
        End If
        commandText.AppendFormat("DoPost = {0}", db.BuildParameterName("DoPost"))
      End If

      ' When every property is Nothing there is nothing to set. The method returns 0 without
      ' creating a command, the same value as an update that matched no rows.
      If commandText.Length = 0 Then
          Return 0
      End If

      ' Without criteria, the row is chosen by the model's StandingInstructionScheduleId. That key
      ' is never part of the SET list, so it cannot be changed through this method.
      If String.IsNullOrEmpty(criteria) Then

        commandText.AppendFormat("  where  StandingInstructionScheduleId = {0}", db.BuildParameterName("StandingInstructionScheduleId"))
      Else
        commandText.AppendFormat(" where {0}", criteria)
      End If
      ' The "update ... set " prefix is inserted at position 0 only now. The emptiness check above
      ' needed the builder to hold nothing but the assignments.
      commandText.Insert(0, "update x_StandingInstructionSchedule set ")
      cmd = db.GetSqlStringCommand(commandText.ToString)

      ' Parameters are added under exactly the same IsNot Nothing tests as the SET clause, so each
      ' placeholder gets one parameter and none is extra. Changing either list needs the same
      ' change in the other.
      If x_standinginstructionschedule.StandingInstructionId IsNot Nothing Then
        ' Integer.MinValue works as a marker for NULL. For example, StandingInstructionId =
        ' Integer.MinValue still produces "StandingInstructionId = p" in the text, but p is bound
        ' to DBNull.Value.
        If x_standinginstructionschedule.StandingInstructionId = Integer.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("StandingInstructionId"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("StandingInstructionId"), DbType.Int32, x_standinginstructionschedule.StandingInstructionId)
        End If
      End If
      If x_standinginstructionschedule.SerialNumber IsNot Nothing Then
        If x_standinginstructionschedule.SerialNumber = Integer.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("SerialNumber"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("SerialNumber"), DbType.Int32, x_standinginstructionschedule.SerialNumber)
        End If
      End If
      If x_standinginstructionschedule.ScheduleExecutionDate IsNot Nothing Then
        ' For the date columns, DateTime.MinValue plays the same role as Integer.MinValue does for
        ' the integer columns, writing NULL into the column.
        If x_standinginstructionschedule.ScheduleExecutionDate = DateTime.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("ScheduleExecutionDate"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("ScheduleExecutionDate"), DbType.DateTime, x_standinginstructionschedule.ScheduleExecutionDate)
        End If
      End If
      ' ExecutedFlag has no marker value, so whatever Boolean the model holds is written as given.
      If x_standinginstructionschedule.ExecutedFlag IsNot Nothing Then
        db.AddInParameter(cmd, db.BuildParameterName("ExecutedFlag"), DbType.Boolean, x_standinginstructionschedule.ExecutedFlag)
      End If
      If x_standinginstructionschedule.DebitTransactionId IsNot Nothing Then
        If x_standinginstructionschedule.DebitTransactionId = Integer.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("DebitTransactionId"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("DebitTransactionId"), DbType.Int32, x_standinginstructionschedule.DebitTransactionId)
        End If
      End If
      If x_standinginstructionschedule.CreditTransactionId IsNot Nothing Then
        If x_standinginstructionschedule.CreditTransactionId = Integer.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("CreditTransactionId"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("CreditTransactionId"), DbType.Int32, x_standinginstructionschedule.CreditTransactionId)
        End If
      End If
      If x_standinginstructionschedule.CreatedBy IsNot Nothing Then
        If x_standinginstructionschedule.CreatedBy = Integer.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_standinginstructionschedule.CreatedBy)
        End If
      End If
      If x_standinginstructionschedule.CreatedOn IsNot Nothing Then
        If x_standinginstructionschedule.CreatedOn = DateTime.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_standinginstructionschedule.CreatedOn)
        End If
      End If
      If x_standinginstructionschedule.LastModifiedBy IsNot Nothing Then
        If x_standinginstructionschedule.LastModifiedBy = Integer.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_standinginstructionschedule.LastModifiedBy)
        End If
      End If
      If x_standinginstructionschedule.LastModifiedOn IsNot Nothing Then
        If x_standinginstructionschedule.LastModifiedOn = DateTime.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_standinginstructionschedule.LastModifiedOn)
        End If
      End If
      If x_standinginstructionschedule.DoPost IsNot Nothing Then
        If x_standinginstructionschedule.DoPost = Integer.MinValue Then
          db.AddInParameter(cmd, db.BuildParameterName("DoPost"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(cmd, db.BuildParameterName("DoPost"), DbType.Int32, x_standinginstructionschedule.DoPost)
        End If
      End If
      ' The key parameter is bound only when the key clause was used, so its presence matches the
      ' WHERE text built above.
      If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(cmd, db.BuildParameterName("StandingInstructionScheduleId"), DbType.Int32, x_standinginstructionschedule.StandingInstructionScheduleId)
      End If
      ' Execution and connection cleanup follow the same rule as in Insert, but ExecuteNonQuery
      ' returns the number of affected rows.
      Try
        If transaction Is Nothing Then
          Return db.ExecuteNonQuery(cmd)
        Else
          Return db.ExecuteNonQuery(cmd, transaction)
        End If
      Catch ex As Exception
        Throw (ex)
      Finally
        If transaction Is Nothing Then
          If cmd.Connection IsNot Nothing Then
            If cmd.Connection.State = ConnectionState.Open Then
              cmd.Connection.Close()
            End If
          End If
        End If
      End Try
    End Function

    #End Region

    #Region "Delete Methods"

    ''' <summary>
    ''' Deletes the model's own row by key; these model overloads pass Nothing as criteria, so the
    ''' key clause is always used.
    ''' </summary>
    Public Shared Function Delete(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule) As Integer
      Return Delete(x_standinginstructionschedule, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction) As Integer
      Return Delete(x_standinginstructionschedule, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
      Return Delete(x_standinginstructionschedule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching the criteria text. The criteria must be non-empty here, because
    ''' the worker's key branch reads the key from the model and this overload supplies none.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
      Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
      Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
      Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Worker for every Delete overload. It appends either the key condition or the caller's raw
    ''' criteria to the delete text and returns the number of rows deleted. When criteria is empty,
    ''' the model must be supplied, because its StandingInstructionScheduleId is bound as the key
    ''' parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim cmd As DbCommand

      Dim commandText As New StringBuilder
      commandText.AppendFormat("delete from x_StandingInstructionSchedule")

      If String.IsNullOrEmpty(criteria) Then
        ' The key placeholder is built by BuildParameterName and bound under the same name just
        ' below.
        commandText.AppendFormat(" where StandingInstructionScheduleId =  {0}", db.BuildParameterName("StandingInstructionScheduleId"))
      Else
        commandText.AppendFormat(" where {0}", criteria)
      End If
      cmd = db.GetSqlStringCommand(commandText.ToString)
      If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(cmd, db.BuildParameterName("StandingInstructionScheduleId"), DbType.Int32, x_standinginstructionschedule.StandingInstructionScheduleId)
      End If
      Try
        If transaction Is Nothing Then
          Return db.ExecuteNonQuery(cmd)
        Else
          Return db.ExecuteNonQuery(cmd, transaction)
        End If
      Catch ex As Exception
        Throw (ex)
      Finally
        If transaction Is Nothing Then
          If cmd.Connection IsNot Nothing Then
            If cmd.Connection.State = ConnectionState.Open Then
              cmd.Connection.Close()
            End If
          End If
        End If
      End Try
    End Function

    #End Region

    #Region "Retrieve Methods"

    ''' <summary>
    ''' Selects every column. Criteria is appended after " where " only when given, so empty or
    ''' Nothing criteria returns the whole table as a list. This path always runs outside any
    ''' transaction.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)
      Dim commandText As String = "select * from x_StandingInstructionSchedule"
      If Not String.IsNullOrEmpty(criteria) Then
        commandText += " where " + criteria
      End If
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dataReader As DbDataReader = Nothing
      ' BuildList reads the reader to its end before Finally closes it. The returned list is
      ' therefore fully built and no longer depends on the reader.
      Try
        dataReader = db.ExecuteReader(CommandType.Text, commandText)
        Return BuildList(dataReader)
      Catch ex As Exception
        Throw (ex)
      Finally
        If dataReader IsNot Nothing Then
          If Not dataReader.IsClosed Then
            dataReader.Close()
          End If
        End If
      End Try
    End Function

    ''' <summary>
    ''' Returns every row from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)
      Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)
      Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one row by formatting the integer into criteria; 42, for example, gives
    ''' "StandingInstructionScheduleId = 42". The result is Nothing when no row matches and the
    ''' first list element otherwise.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal standinginstructionscheduleid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_StandingInstructionSchedule
      Dim x_standinginstructionscheduleList As List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule) = Retrieve(String.Format("StandingInstructionScheduleId = {0}", standinginstructionscheduleid), connectionStringName)
      If x_standinginstructionscheduleList.Count = 0 Then
        Return Nothing
      End If
      Return x_standinginstructionscheduleList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal standinginstructionscheduleid As Integer) As Pelravia.Bank.Model.x_StandingInstructionSchedule
      Return RetrieveByKey(standinginstructionscheduleid, String.Empty)
    End Function

    ''' <summary>
    ''' Turns each reader row into a new model. The reader must expose all twelve named columns,
    ''' which select * provides. A column holding DBNull is skipped, leaving that property as the
    ''' freshly constructed model has it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)
      Dim x_standinginstructionscheduleList As New List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)
      Do While dataReader.Read
        Dim x_standinginstructionschedule As New Pelravia.Bank.Model.x_StandingInstructionSchedule

        ' Each non-null value is converted with CInt, CDate or CBool to the property's type, so a
        ' column whose stored type cannot convert throws here and ends the whole Retrieve call.
        If Not IsDBNull(dataReader("StandingInstructionScheduleId")) Then x_standinginstructionschedule.StandingInstructionScheduleId = CInt(dataReader("StandingInstructionScheduleId"))
        If Not IsDBNull(dataReader("StandingInstructionId")) Then x_standinginstructionschedule.StandingInstructionId = CInt(dataReader("StandingInstructionId"))
        If Not IsDBNull(dataReader("SerialNumber")) Then x_standinginstructionschedule.SerialNumber = CInt(dataReader("SerialNumber"))
        If Not IsDBNull(dataReader("ScheduleExecutionDate")) Then x_standinginstructionschedule.ScheduleExecutionDate = CDate(dataReader("ScheduleExecutionDate"))
        If Not IsDBNull(dataReader("ExecutedFlag")) Then x_standinginstructionschedule.ExecutedFlag = CBool(dataReader("ExecutedFlag"))
        If Not IsDBNull(dataReader("DebitTransactionId")) Then x_standinginstructionschedule.DebitTransactionId = CInt(dataReader("DebitTransactionId"))
        If Not IsDBNull(dataReader("CreditTransactionId")) Then x_standinginstructionschedule.CreditTransactionId = CInt(dataReader("CreditTransactionId"))
        If Not IsDBNull(dataReader("CreatedBy")) Then x_standinginstructionschedule.CreatedBy = CInt(dataReader("CreatedBy"))
        If Not IsDBNull(dataReader("CreatedOn")) Then x_standinginstructionschedule.CreatedOn = CDate(dataReader("CreatedOn"))
        If Not IsDBNull(dataReader("LastModifiedBy")) Then x_standinginstructionschedule.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
        If Not IsDBNull(dataReader("LastModifiedOn")) Then x_standinginstructionschedule.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
        If Not IsDBNull(dataReader("DoPost")) Then x_standinginstructionschedule.DoPost = CInt(dataReader("DoPost"))
        x_standinginstructionscheduleList.Add(x_standinginstructionschedule)
      Loop
      Return x_standinginstructionscheduleList
    End Function

    ''' <summary>
    ''' Builds models from a DataTable by reflection. Zero rows returns Nothing, not an empty list.
    ''' Each public property of the model needs a column of the same name, since the row lookup
    ''' throws otherwise; ToDataTable produces such a table. DBNull cells set the property to
    ''' Nothing, and other cells go to SetValue as stored, so each column's type must be assignable
    ''' to its property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)
      If dt.Rows.Count = 0 Then
        Return Nothing
      End If
      Dim x_standinginstructionscheduleList As New List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)
      Dim x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule
      Dim row As DataRow
      ' This first instance only supplies the property list, read once before the loop. Each row
      ' then gets its own fresh instance.
      x_standinginstructionschedule = New Pelravia.Bank.Model.x_StandingInstructionSchedule
      Dim properties() As Reflection.PropertyInfo = x_standinginstructionschedule.GetType.GetProperties()
      For i As Integer = 0 To dt.Rows.Count - 1
        row = dt.Rows(i)
        x_standinginstructionschedule = New Pelravia.Bank.Model.x_StandingInstructionSchedule
        For Each [property] As Reflection.PropertyInfo In properties
          If row([property].Name) Is DBNull.Value Then
            [property].SetValue(x_standinginstructionschedule, Nothing, Nothing)
          Else
            [property].SetValue(x_standinginstructionschedule, row([property].Name), Nothing)
          End If
        Next
        x_standinginstructionscheduleList.Add(x_standinginstructionschedule)
      Next
      ' Clearing these locals has no effect on the returned list, which holds its own references
      ' to each model.
      x_standinginstructionschedule = Nothing
      properties = Nothing
      Return x_standinginstructionscheduleList
    End Function

    ''' <summary>
    ''' Does the reverse conversion. An empty list returns Nothing. The table gets one column per
    ''' public property of the first item's runtime type, and every item is then read through that
    ''' same property list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_standinginstructionscheduleList As List(Of Pelravia.Bank.Model.x_StandingInstructionSchedule)) As DataTable
      If x_standinginstructionscheduleList.Count = 0 Then
        Return Nothing
      End If
      Dim properties() As Reflection.PropertyInfo = x_standinginstructionscheduleList(0).GetType.GetProperties()
      Dim dt As DataTable = New DataTable
      Dim i As Integer = 0
      Do While (i < properties.Length)
        Dim [property] As Reflection.PropertyInfo = properties(i)
        ' DataColumn cannot use a Nullable type, so for a generic property the type argument is
        ' recovered from the type's printed name. Nullable(Of Integer) prints as
        ' "System.Nullable`1[System.Int32]". The text from "[" is "[System.Int32]", stripping the
        ' brackets leaves "System.Int32", and Type.GetType resolves that with throwOnError False
        ' and ignoreCase True. This handles a single type argument.
        If [property].PropertyType.IsGenericType Then
          dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
          dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
        End If
        i = (i + 1)
      Loop
      Dim row As DataRow
      i = 0
      Do While (i < x_standinginstructionscheduleList.Count)
        Dim x_standinginstructionschedule As Pelravia.Bank.Model.x_StandingInstructionSchedule = x_standinginstructionscheduleList(i)
        row = dt.NewRow
        For Each [property] As Reflection.PropertyInfo In properties
          ' A property that is Nothing is stored as DBNull.Value, the value DataRow uses for
          ' missing data; ToListOfObjects turns such cells back into Nothing.
          If [property].GetValue(x_standinginstructionschedule, Nothing) Is Nothing Then
            row([property].Name) = DBNull.Value
          Else
            row([property].Name) = [property].GetValue(x_standinginstructionschedule, Nothing)
          End If
        Next
        dt.Rows.Add(row)
        i = (i + 1)
      Loop
      row = Nothing
      properties = Nothing
      Return dt
    End Function

    #End Region

  End Class

End Namespace
