#Region "Namespace Reference"
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region
Namespace DataAccessLayer
#Region "x_DailyDepositTransaction DAL"
''' <summary>
''' Data transaction class for entity to sql server.
''' </summary>
''' 
Public Class x_DailyDepositTransactionDalc
#Region "x_DailyDepositTransaction Insert Methods"

  ''' <summary>
  ''' Every Insert overload forwards to the four-argument version at the end of this group. Nothing
  ''' for the transaction means the command runs on its own connection, and an empty connection name
  ''' selects the default database. This overload and the others that pass the literal 0 give the
  ''' caller no way to read back the key the database assigns.
  ''' </summary>
  Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction)
    Insert(x_dailydeposittransaction, Nothing, String.Empty, 0)
  End Sub

    ''' <summary>
    ''' Works like the one-argument form but against the named connection string. The new key is
    ''' discarded here too.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal connectionStringName As String)
    Insert(x_dailydeposittransaction, Nothing, connectionStringName, 0)
  End Sub

  ''' <summary>
  ''' DailyDepositTransactionId is passed ByRef through to the full overload, so the caller's
  ''' variable receives the identity value read back after the insert.
  ''' </summary>
  Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByRef DailyDepositTransactionId As Integer)
        Insert(x_dailydeposittransaction, Nothing, String.Empty, DailyDepositTransactionId)
    End Sub
    
  Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal connectionStringName As String, ByRef DailyDepositTransactionId As Integer)
        Insert(x_dailydeposittransaction, Nothing, connectionStringName, DailyDepositTransactionId)
    End Sub
    
    ''' <summary>
    ''' Runs inside the caller's transaction, so the insert commits or rolls back with it and the
    ''' caller keeps ownership of the connection.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction, ByRef DailyDepositTransactionId As Integer)
        Insert(x_dailydeposittransaction, transaction, String.Empty, DailyDepositTransactionId)
    End Sub
    
  Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(x_dailydeposittransaction, transaction, connectionStringName, 0)
    End Sub
    
  Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction)
    Insert(x_dailydeposittransaction, transaction, String.Empty, 0)
  End Sub

    ''' <summary>
    ''' Builds a parameterized INSERT over every column except the key, binds each entity property,
    ''' and runs it as one batch that also selects the new identity into DailyDepositTransactionId.
    ''' A property that is Nothing is stored as NULL. The three date properties are also stored as
    ''' NULL when equal to DateTime.MinValue, while the integer and decimal properties are written
    ''' as given, with no MinValue check.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyDepositTransactionId As Integer)
    Dim db As Database
    ' A null or empty name falls back to the connection string named by
    ' ConfigManager.ConnectionStringName. Every full overload in this class opens its database by
    ' the same rule.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

        Dim cmd As DbCommand
        Dim value As Object
        Dim sqlQueryString As StringBuilder = New StringBuilder()
        sqlQueryString.Append("insert into x_DailyDepositTransaction(")
        ' The column list and the VALUES list below must stay in the same order, because SQL pairs
        ' them by position and not by name.
        sqlQueryString.Append("[DailyAgentId], [DailyAgentAccountId], [TransactionAmount], [TransactionDate], [Mode], [TransactionType], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
    sqlQueryString.Append(") values( ")
    ' BuildParameterName adds the provider's parameter prefix. The same name string is passed
    ' again to AddInParameter to bind the value, so both calls must spell it identically.
    sqlQueryString.AppendFormat("{0}", db.BuildParameterName("DailyAgentId"))
        sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("DailyAgentAccountId"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("Mode"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
    sqlQueryString.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
    sqlQueryString.Append(")")
    ' Appended to the same command text so the identity is read in the same scope as the insert.
    ' Without it, ExecuteScalar would have no result to return.
    sqlQueryString.Append(" select scope_identity()")
    cmd = db.GetSqlStringCommand(sqlQueryString.ToString())

    ' Nothing becomes DBNull.Value because ADO.NET sends SQL NULL only for DBNull. Each block
    ' below follows this pattern.
    If x_dailydeposittransaction.DailyAgentId IsNot Nothing Then
      value = x_dailydeposittransaction.DailyAgentId
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("DailyAgentId"), DbType.Int32, value)

    If x_dailydeposittransaction.DailyAgentAccountId IsNot Nothing Then
      value = x_dailydeposittransaction.DailyAgentAccountId
    Else
      value = DBNull.Value
    End If
        db.AddInParameter(cmd, db.BuildParameterName("DailyAgentAccountId"), DbType.Int32, value)

        If x_dailydeposittransaction.TransactionAmount IsNot Nothing Then
            value = x_dailydeposittransaction.TransactionAmount
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TransactionAmount"), DbType.Decimal, value)

        ' DateTime.MinValue is treated as empty too, so an entity whose date was never set writes
        ' NULL. For example, TransactionDate = #1/1/0001# is stored as NULL, while any later date
        ' is stored as is.
        If x_dailydeposittransaction.TransactionDate IsNot Nothing AndAlso x_dailydeposittransaction.TransactionDate.Value <> DateTime.MinValue Then
            value = x_dailydeposittransaction.TransactionDate
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, value)

        If x_dailydeposittransaction.Mode IsNot Nothing Then
            value = x_dailydeposittransaction.Mode
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Mode"), DbType.Int32, value)

        If x_dailydeposittransaction.TransactionType IsNot Nothing Then
            value = x_dailydeposittransaction.TransactionType
        Else
            value = DBNull.Value
        End If
        ' TransactionType is a Boolean property bound as DbType.Boolean, unlike Mode, which is
        ' bound as an integer.
        db.AddInParameter(cmd, db.BuildParameterName("TransactionType"), DbType.Boolean, value)

        If x_dailydeposittransaction.Remarks IsNot Nothing Then
            value = x_dailydeposittransaction.Remarks
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, value)

        If x_dailydeposittransaction.CreatedBy IsNot Nothing Then
            value = x_dailydeposittransaction.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        If x_dailydeposittransaction.CreatedOn IsNot Nothing AndAlso x_dailydeposittransaction.CreatedOn.Value <> DateTime.MinValue Then
            value = x_dailydeposittransaction.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If x_dailydeposittransaction.LastModifiedBy IsNot Nothing Then
            value = x_dailydeposittransaction.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

        If x_dailydeposittransaction.LastModifiedOn IsNot Nothing AndAlso x_dailydeposittransaction.LastModifiedOn.Value <> DateTime.MinValue Then
            value = x_dailydeposittransaction.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)


        Try
            If transaction Is Nothing Then
                ' scope_identity() returns a numeric value, so CInt converts it to the Integer
                ' key, which lands in the ByRef argument.
                DailyDepositTransactionId = CInt(db.ExecuteScalar(cmd))
            Else
                DailyDepositTransactionId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
    Catch ex As Exception
      Throw ex
    Finally
      ' The command's connection is closed only when no transaction was passed. A transaction's
      ' connection belongs to the caller and must stay open for its later commands and the commit.
      If transaction Is Nothing Then
        If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
          cmd.Connection.Close()
        End If
                End If
        End Try
    End Sub
#End Region

#Region "x_DailyDepositTransaction Update Method"
  ''' <summary>
  ''' All Update overloads forward to the four-argument version. The integer returned is the number
  ''' of rows the statement changed.
  ''' </summary>
  Public Overloads Shared Function Update(ByVal x_dailydeposittransaction As x_DailyDepositTransaction) As Integer
    Return Update(x_dailydeposittransaction, Nothing, Nothing, String.Empty)
  End Function

  Public Overloads Shared Function Update(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction) As Integer
    Return Update(x_dailydeposittransaction, Nothing, transaction, String.Empty)
  End Function

  ''' <summary>
  ''' The argument order differs from Insert: the full Update takes criteria before the transaction.
  ''' This overload passes Nothing for criteria, so the row is matched by its key.
  ''' </summary>
  Public Overloads Shared Function Update(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Return Update(x_dailydeposittransaction, Nothing, transaction, connectionStringName)
  End Function

  ''' <summary>
  ''' With criteria, the text becomes the whole WHERE clause. Every row it matches gets the same
  ''' values, and the entity's own key is ignored.
  ''' </summary>
  Public Overloads Shared Function Update(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal criteria As String) As Integer
    Return Update(x_dailydeposittransaction, criteria, Nothing, String.Empty)
  End Function

  Public Overloads Shared Function Update(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
    Return Update(x_dailydeposittransaction, criteria, Nothing, connectionStringName)
  End Function

  Public Overloads Shared Function Update(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
    Return Update(x_dailydeposittransaction, criteria, transaction, String.Empty)
  End Function

  Public Overloads Shared Function Update(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim cmd As DbCommand

    Dim sqlUpdateString As StringBuilder = New StringBuilder()
    
    ' A comma goes before a clause only when the builder already holds one, so the SET list stays
    ' comma-separated whichever subset of properties is set.
    If x_dailydeposittransaction.DailyAgentId IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("DailyAgentId = {0}", db.BuildParameterName("DailyAgentId"))
    End If
    
    If x_dailydeposittransaction.DailyAgentAccountId IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("DailyAgentAccountId = {0}", db.BuildParameterName("DailyAgentAccountId"))
    End If
    
    If x_dailydeposittransaction.TransactionAmount IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
    End If
    
    ' Unlike Insert, the date check here only tests for Nothing. DateTime.MinValue still enters
    ' the SET list and is turned into NULL when the parameters are bound below.
    If x_dailydeposittransaction.TransactionDate IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
    End If
    
    If x_dailydeposittransaction.Mode IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("Mode = {0}", db.BuildParameterName("Mode"))
    End If
    
    If x_dailydeposittransaction.TransactionType IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
    End If
    
    If x_dailydeposittransaction.Remarks IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
    End If
    
    If x_dailydeposittransaction.CreatedBy IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
    End If
    
    If x_dailydeposittransaction.CreatedOn IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
    End If
    
    If x_dailydeposittransaction.LastModifiedBy IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
      End If
    
    If x_dailydeposittransaction.LastModifiedOn IsNot Nothing Then
      If Not String.IsNullOrEmpty(sqlUpdateString.ToString()) Then
        sqlUpdateString.Append(", ")
      End If
      sqlUpdateString.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
    End If
   
    ' When every property is Nothing there is nothing to set, so the method returns 0 without
    ' running any statement.
    If sqlUpdateString.Length = 0 Then
        Return 0
    End If

    ' Without criteria, the statement matches the entity's DailyDepositTransactionId. A criteria
    ' string is placed into the SQL text as is, so it must already be valid SQL for this table.
    If String.IsNullOrEmpty(criteria) Then
      sqlUpdateString.AppendFormat("  where  DailyDepositTransactionId = {0}", db.BuildParameterName("DailyDepositTransactionId"))
    Else
      sqlUpdateString.AppendFormat(" where {0}", criteria)
    End If
    ' The SET and WHERE parts are built first so the emptiness check above can work; the statement
    ' head is prepended only now.
    sqlUpdateString.Insert(0, "update x_DailyDepositTransaction set ")
    
    cmd = db.GetSqlStringCommand(sqlUpdateString.ToString())

    ' Parameters are added under the same Nothing tests that added their SET clauses, so every
    ' placeholder in the text has exactly one bound value. Changing one test without the other
    ' breaks the command.
    If x_dailydeposittransaction.DailyAgentId IsNot Nothing Then
           ' Integer.MinValue is the sentinel for storing NULL. Any other value, including 0 or a
           ' negative number, is written as given.
           If x_dailydeposittransaction.DailyAgentId = Integer.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("DailyAgentId"), DbType.Int32, DBNull.Value)
      Else
      db.AddInParameter(cmd, db.BuildParameterName("DailyAgentId"), DbType.Int32, x_dailydeposittransaction.DailyAgentId)
      End If
    End If
    
    If x_dailydeposittransaction.DailyAgentAccountId IsNot Nothing Then
           If x_dailydeposittransaction.DailyAgentAccountId = Integer.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("DailyAgentAccountId"), DbType.Int32, DBNull.Value)
      Else
      db.AddInParameter(cmd, db.BuildParameterName("DailyAgentAccountId"), DbType.Int32, x_dailydeposittransaction.DailyAgentAccountId)
      End If
    End If
    
    If x_dailydeposittransaction.TransactionAmount IsNot Nothing Then
           ' Decimal.MinValue plays the same role for the amount column.
           If x_dailydeposittransaction.TransactionAmount = Decimal.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
      Else
      db.AddInParameter(cmd, db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_dailydeposittransaction.TransactionAmount)
      End If
    End If
    
    If x_dailydeposittransaction.TransactionDate IsNot Nothing Then
           If x_dailydeposittransaction.TransactionDate = DateTime.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
      Else
      db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_dailydeposittransaction.TransactionDate)
      End If
    End If
    
    If x_dailydeposittransaction.Mode IsNot Nothing Then
           If x_dailydeposittransaction.Mode = Integer.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("Mode"), DbType.Int32, DBNull.Value)
      Else
      db.AddInParameter(cmd, db.BuildParameterName("Mode"), DbType.Int32, x_dailydeposittransaction.Mode)
      End If
    End If
    
    ' TransactionType and Remarks have no sentinel. The Boolean column cannot be set to NULL
    ' through this method, and an empty Remarks string is written as an empty string rather than
    ' NULL.
    If x_dailydeposittransaction.TransactionType IsNot Nothing Then
      db.AddInParameter(cmd, db.BuildParameterName("TransactionType"), DbType.Boolean, x_dailydeposittransaction.TransactionType)
    End If
    
    If x_dailydeposittransaction.Remarks IsNot Nothing Then
      db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, x_dailydeposittransaction.Remarks)
    End If
    
    If x_dailydeposittransaction.CreatedBy IsNot Nothing Then
           If x_dailydeposittransaction.CreatedBy = Integer.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
      Else
      db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_dailydeposittransaction.CreatedBy)
      End If
    End If
    
    If x_dailydeposittransaction.CreatedOn IsNot Nothing Then
           If x_dailydeposittransaction.CreatedOn = DateTime.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
      Else
      db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_dailydeposittransaction.CreatedOn)
      End If
    End If
    
    If x_dailydeposittransaction.LastModifiedBy IsNot Nothing Then
           If x_dailydeposittransaction.LastModifiedBy = Integer.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_dailydeposittransaction.LastModifiedBy)
      End If
    End If

    If x_dailydeposittransaction.LastModifiedOn IsNot Nothing Then
           If x_dailydeposittransaction.LastModifiedOn = DateTime.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
      Else
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_dailydeposittransaction.LastModifiedOn)
      End If
    End If
    
    ' The key parameter is bound only when the WHERE clause above used its placeholder. With
    ' criteria, no such placeholder exists in the text.
    If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(cmd, db.BuildParameterName("DailyDepositTransactionId"), DbType.Int32, x_dailydeposittransaction.DailyDepositTransactionId)
    End If
    
    Try
      If transaction Is Nothing Then
        Return db.ExecuteNonQuery(cmd)
      Else
        Return db.ExecuteNonQuery(cmd, transaction)
      End If
    Catch ex As Exception
      Throw ex
    Finally
      ' As in Insert, the connection is closed only when no transaction was passed; a caller's
      ' transaction keeps its connection.
      If transaction Is Nothing Then
        If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
          cmd.Connection.Close()
        End If
      End If
    End Try
  End Function
#End Region

#Region "x_DailyDepositTransaction Delete Methods"

  ''' <summary>
  ''' Every Delete overload forwards to the four-argument version. Overloads taking an entity match
  ''' by its key, and those taking only criteria pass Nothing for the entity.
  ''' </summary>
  Public Overloads Shared Function Delete(ByVal x_dailydeposittransaction As x_DailyDepositTransaction) As Integer
    Return Delete(x_dailydeposittransaction, Nothing, Nothing, String.Empty)
  End Function

  Public Overloads Shared Function Delete(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction) As Integer
    Return Delete(x_dailydeposittransaction, Nothing, transaction, String.Empty)
  End Function

  Public Overloads Shared Function Delete(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Return Delete(x_dailydeposittransaction, Nothing, transaction, connectionStringName)
  End Function

  ''' <summary>
  ''' Deletes every row matching the raw WHERE text and returns the number of rows removed.
  ''' </summary>
  Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
    Return Delete(Nothing, criteria, Nothing, String.Empty)
  End Function

  Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
    Return Delete(Nothing, criteria, Nothing, connectionStringName)
  End Function

  Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
    Return Delete(Nothing, criteria, transaction, String.Empty)
  End Function

  Public Overloads Shared Function Delete(ByVal x_dailydeposittransaction As x_DailyDepositTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim cmd As DbCommand

    Dim sqlDeleteString As StringBuilder = New StringBuilder()
    sqlDeleteString.AppendFormat("delete from x_DailyDepositTransaction")
    Dim returnValue As Integer

    If String.IsNullOrEmpty(criteria) Then
      sqlDeleteString.AppendFormat(" where DailyDepositTransactionId =  {0}", db.BuildParameterName("DailyDepositTransactionId"))
    Else
      ' The criteria text goes into the SQL without parameters, so the caller controls the exact
      ' clause.
      sqlDeleteString.AppendFormat(" where {0}", criteria)
    End If

    cmd = db.GetSqlStringCommand(sqlDeleteString.ToString())

    If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(cmd, db.BuildParameterName("DailyDepositTransactionId"), DbType.Int32, x_dailydeposittransaction.DailyDepositTransactionId)
    End If

    Try
      If transaction Is Nothing Then
        returnValue = db.ExecuteNonQuery(cmd)
      Else
        returnValue = db.ExecuteNonQuery(cmd, transaction)
      End If
      Return returnValue
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when no transaction was passed; with a transaction, the
      ' caller keeps it.
      If transaction Is Nothing Then
        If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
          cmd.Connection.Close()
        End If
      End If
    End Try
  End Function
#End Region

#Region "x_DailyDepositTransaction Retrieve Records"
  ''' <summary>
  ''' Runs "select *" with the optional WHERE text and hands the reader to BuildList. Empty criteria
  ''' returns every row of the table, and no match gives an empty list rather than Nothing.
  ''' </summary>
  Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DailyDepositTransaction)
    Dim sql As String = "select * from x_DailyDepositTransaction"
    If (Not String.IsNullOrEmpty(criteria)) Then
      sql += " where " + criteria
    End If

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    Dim reader As DbDataReader = Nothing
    Try
      reader = db.ExecuteReader(CommandType.Text, sql)
      Return BuildList(reader)
    Catch ex As Exception
      Throw ex
    Finally
      ' The reader is closed in Finally so the connection behind it is released even if BuildList
      ' throws partway through the rows.
      If (Not reader Is Nothing) AndAlso (Not reader.IsClosed) Then
        reader.Close()
      End If
    End Try
  End Function
  Public Overloads Shared Function Retrieve() As List(Of x_DailyDepositTransaction)
    Return Retrieve(String.Empty, String.Empty)
  End Function

  Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_DailyDepositTransaction)
    Return Retrieve(criteria, String.Empty)
  End Function

    ''' <summary>
    ''' The key is formatted into criteria text; for example, 42 gives "DailyDepositTransactionId =
    ''' 42". Nothing is returned when no row matches, and only the first row is returned if several
    ''' match.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal dailydeposittransactionid As Integer, ByVal connectionStringName As String) As x_DailyDepositTransaction
        Dim entityList As List(Of x_DailyDepositTransaction) = Retrieve(String.Format("DailyDepositTransactionId = {0}", dailydeposittransactionid), connectionStringName)
        If entityList.Count = 0 Then
            Return Nothing
        End If
        Return entityList.Item(0)
    End Function

  Public Overloads Shared Function RetrieveByKey(ByVal dailydeposittransactionid As Integer) As x_DailyDepositTransaction
    Return RetrieveByKey(dailydeposittransactionid, String.Empty)
  End Function

#End Region

#Region "Build List"
  ''' <summary>
  ''' Reads each row into a new entity and copies a column only when it is not DBNull, so NULL
  ''' columns leave the property at its default. Columns are read by name, so the query must return
  ''' every column listed here; a missing one makes the reader's indexer throw. The reader is read
  ''' to its end but not closed here, because Retrieve closes it.
  ''' </summary>
  Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_DailyDepositTransaction)
    Dim entityList As List(Of x_DailyDepositTransaction) = New List(Of x_DailyDepositTransaction)
    Dim x_dailydeposittransaction As x_DailyDepositTransaction
    While dataReader.Read()
      x_dailydeposittransaction = New x_DailyDepositTransaction()
      If Not IsDBNull(dataReader("DailyDepositTransactionId")) Then x_dailydeposittransaction.DailyDepositTransactionId = CInt(dataReader("DailyDepositTransactionId"))
      If Not IsDBNull(dataReader("DailyAgentId")) Then x_dailydeposittransaction.DailyAgentId = CInt(dataReader("DailyAgentId"))
      If Not IsDBNull(dataReader("DailyAgentAccountId")) Then x_dailydeposittransaction.DailyAgentAccountId = CInt(dataReader("DailyAgentAccountId"))
      If Not IsDBNull(dataReader("TransactionAmount")) Then x_dailydeposittransaction.TransactionAmount = CDec(dataReader("TransactionAmount"))
      If Not IsDBNull(dataReader("TransactionDate")) Then x_dailydeposittransaction.TransactionDate = CDate(dataReader("TransactionDate"))
      If Not IsDBNull(dataReader("Mode")) Then x_dailydeposittransaction.Mode = CInt(dataReader("Mode"))
      If Not IsDBNull(dataReader("TransactionType")) Then x_dailydeposittransaction.TransactionType = CBool(dataReader("TransactionType"))
      If Not IsDBNull(dataReader("Remarks")) Then x_dailydeposittransaction.Remarks = CStr(dataReader("Remarks"))
      If Not IsDBNull(dataReader("CreatedBy")) Then x_dailydeposittransaction.CreatedBy = CInt(dataReader("CreatedBy"))
      If Not IsDBNull(dataReader("CreatedOn")) Then x_dailydeposittransaction.CreatedOn = CDate(dataReader("CreatedOn"))
      If Not IsDBNull(dataReader("LastModifiedBy")) Then x_dailydeposittransaction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
      If Not IsDBNull(dataReader("LastModifiedOn")) Then x_dailydeposittransaction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
      entityList.Add(x_dailydeposittransaction)
    End While
    Return entityList
  End Function
#End Region


#Region "Custom Methods"
  ''' <summary>
  ''' Unlike Retrieve, an empty table returns Nothing rather than an empty list, so callers must
  ''' check for Nothing. Each public property of the entity is filled from the column of the same
  ''' name, so the table needs a column for every property or the row indexer throws.
  ''' </summary>
  Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DailyDepositTransaction)
    If dt.Rows.Count = 0 Then
      Return Nothing
    End If
    Dim x_dailydeposittransactionList As List(Of x_DailyDepositTransaction) = New List(Of x_DailyDepositTransaction)
    Dim dr As DataRow
    Dim i As Integer
    Dim x_dailydeposittransaction As x_DailyDepositTransaction = New x_DailyDepositTransaction()
    ' Property metadata is read once from this instance and reused for every row.
    Dim propertyList As PropertyInfo() = x_dailydeposittransaction.[GetType]().GetProperties()
    For i = 0 To dt.Rows.Count - 1
      dr = dt.Rows(i)
      x_dailydeposittransaction = New x_DailyDepositTransaction()
      For Each pi As PropertyInfo In propertyList
        If (dr(pi.Name) Is DBNull.Value) Then
          pi.SetValue(x_dailydeposittransaction, Nothing, Nothing)
        Else
          ' The cell value is assigned without conversion, so each column's type must be
          ' assignable to its property. DBNull cells were already mapped to Nothing above.
          pi.SetValue(x_dailydeposittransaction, dr(pi.Name), Nothing)
        End If
      Next
      x_dailydeposittransactionList.Add(x_dailydeposittransaction)
    Next
    x_dailydeposittransaction = Nothing
    propertyList = Nothing
    Return x_dailydeposittransactionList
  End Function
  ''' <summary>
  ''' Returns Nothing for an empty list. Columns come from the first item's public properties, in
  ''' the order reflection returns them, and each list item becomes one row.
  ''' </summary>
  Public Shared Function ToDataTable(ByVal x_dailydeposittransactionList As List(Of x_DailyDepositTransaction)) As DataTable
    If x_dailydeposittransactionList.Count = 0 Then
      Return Nothing
    End If
    Dim dr As DataRow
    Dim propertyList As PropertyInfo() = x_dailydeposittransactionList.Item(0).[GetType]().GetProperties()
    Dim dt As DataTable = New DataTable()
    Dim i As Integer = 0
    While i < propertyList.Length
      Dim pi As PropertyInfo = propertyList(i)
      ' A DataColumn cannot use a Nullable type, so the generic argument is taken from the type's
      ' name. "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]", the brackets
      ' are removed, and Type.GetType resolves "System.Int32" without throwing and ignoring case.
      If pi.PropertyType.IsGenericType Then
        dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
      Else
        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
      End If
      i += 1
    End While
    i = 0
    While i < x_dailydeposittransactionList.Count
      Dim x_dailydeposittransaction As x_DailyDepositTransaction = x_dailydeposittransactionList.Item(i)
      dr = dt.NewRow()
      For Each pi As PropertyInfo In propertyList
        ' Nothing values become DBNull.Value, because a DataRow stores missing values as DBNull.
        If (pi.GetValue(x_dailydeposittransaction, Nothing) Is Nothing) Then
          dr(pi.Name) = DBNull.Value
        Else
          dr(pi.Name) = pi.GetValue(x_dailydeposittransaction, Nothing)
        End If
      Next
      dt.Rows.Add(dr)
      i += 1
    End While
    dr = Nothing
    propertyList = Nothing
    Return dt
  End Function
#End Region
End Class
#End Region
End Namespace
