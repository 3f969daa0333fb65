Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
		 ''' <summary>
		 ''' Shared data-access routines for the h_LeaveType table. Each operation builds
		 ''' parameterised SQL text at run time, runs it through an Enterprise Library Database, and
		 ''' maps rows to and from h_LeaveType objects; there is no instance state.
		 ''' </summary>
		 Public Class h_LeaveTypeDalc

#Region "Insert Method"

  ''' <summary>
  ''' Every Insert overload funnels into the four-argument version. A Nothing transaction means the
  ''' command runs on its own connection, and an empty connection string name means the configured
  ''' default connection is used.
  ''' </summary>
  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType)
    ' Receives the new identity value, which this overload then discards.
    Dim newId As Int32 = 0
    Insert(h_leavetype, Nothing, String.Empty, newId)
  End Sub

  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType, ByVal connectionStringName As String)
    Dim newId As Int32 = 0
    Insert(h_leavetype, Nothing, connectionStringName, newId)
  End Sub
  ''' <summary>
  ''' LeaveTypeId is ByRef so the caller gets back the identity value the database generated for the
  ''' new row.
  ''' </summary>
  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType, ByRef LeaveTypeId As Int32)
    Insert(h_leavetype,Nothing, String.Empty, LeaveTypeId)
  End Sub

  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType, ByVal connectionStringName As String, ByRef LeaveTypeId As Int32)
    Insert(h_leavetype,Nothing, connectionStringName, LeaveTypeId)
  End Sub
  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction, ByRef LeaveTypeId As Int32)
    Insert(h_leavetype,transaction,String.Empty, LeaveTypeId)
  End Sub

  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction,ByVal connectionStringName As String)
    Dim newId As Int32 = 0
    Insert(h_leavetype, transaction, connectionStringName, newId)
  End Sub
  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction)
    Dim newId As Int32 = 0
    Insert(h_leavetype, transaction, String.Empty, newId)
  End Sub

  ''' <summary>
  ''' Writes every column except LeaveTypeId, sending NULL for unset values, then reads back the
  ''' generated key. When a transaction is passed, the command joins it, and the connection is left
  ''' for the transaction's owner to close.
  ''' </summary>
  Public Shared Sub Insert(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LeaveTypeId As Int32)

    Dim db As Database
    ' Nothing and "" both fall back to ConfigManager.ConnectionStringName, so the two forms are
    ' interchangeable for callers.
    If string.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim cmd As DbCommand
    Dim value As Object
    Dim sql As StringBuilder = New StringBuilder
    sql.Append("insert into h_LeaveType(")
    sql.Append("[Code], [Name], [LeavePeriod], [YearlyAllowed], [Maxdays], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsCarryForward]")
    sql.Append(") values( ")
    ' BuildParameterName adds the provider's parameter prefix, so the placeholders in the text
    ' match the names given to AddInParameter below. Renaming one side without the other breaks
    ' the binding.
    sql.AppendFormat("{0}", db.BuildParameterName("Code"))
    sql.AppendFormat(",{0}", db.BuildParameterName("Name"))
    sql.AppendFormat(",{0}", db.BuildParameterName("LeavePeriod"))
    sql.AppendFormat(",{0}", db.BuildParameterName("YearlyAllowed"))
    sql.AppendFormat(",{0}", db.BuildParameterName("Maxdays"))
    sql.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
    sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
    sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
    sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
    sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
    sql.AppendFormat(",{0}", db.BuildParameterName("IsCarryForward"))
    sql.Append(")")
    ' Batching scope_identity() after the insert makes the single ExecuteScalar call return the
    ' key generated by this insert in the same scope.
    sql.Append(" select scope_identity()")
    cmd = db.GetSqlStringCommand(sql.ToString)
    
    ' Nothing is mapped to DBNull.Value because a parameter with a Nothing value would not send
    ' SQL NULL. The same pattern follows for every column.
    If (Not h_leavetype.Code Is Nothing) Then 
      value = h_leavetype.Code
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, value)
    
    
    If (Not h_leavetype.Name Is Nothing) Then 
      value = h_leavetype.Name
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, value)
    
    
    If (h_leavetype.LeavePeriod.HasValue) Then 
      value = h_leavetype.LeavePeriod.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("LeavePeriod"), DbType.Int32, value)
    
    
    If (h_leavetype.YearlyAllowed.HasValue) Then 
      value = h_leavetype.YearlyAllowed.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("YearlyAllowed"), DbType.Int32, value)
    
    
    If (h_leavetype.Maxdays.HasValue) Then 
      value = h_leavetype.Maxdays.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("Maxdays"), DbType.Int32, value)
    
    
    If (Not h_leavetype.Remarks Is Nothing) Then 
      value = h_leavetype.Remarks
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, value)
    
    
    If (h_leavetype.CreatedBy.HasValue) Then 
      value = h_leavetype.CreatedBy.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
    
    
    ' DateTime.MinValue is treated like an unset date and stored as NULL, so an uninitialised date
    ' is not written. Integer columns get no such sentinel check on insert.
    If (h_leavetype.CreatedOn.HasValue AndAlso h_leavetype.CreatedOn.Value <> DateTime.MinValue) Then 
      value = h_leavetype.CreatedOn.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
    
    
    If (h_leavetype.LastModifiedBy.HasValue) Then 
      value = h_leavetype.LastModifiedBy.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
    
    
    If (h_leavetype.LastModifiedOn.HasValue AndAlso h_leavetype.LastModifiedOn.Value <> DateTime.MinValue) Then 
      value = h_leavetype.LastModifiedOn.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
    
    
    If (h_leavetype.IsCarryForward.HasValue) Then 
      value = h_leavetype.IsCarryForward.Value
    Else
      value = DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("IsCarryForward"), DbType.Boolean, value)


    Try
      If transaction Is Nothing Then
               ' scope_identity() comes back as a numeric object, and CInt narrows it to Int32
               ' before it is assigned to the caller's ByRef variable.
               LeaveTypeId=CInt(db.ExecuteScalar(cmd))
            Else
        LeaveTypeId=CInt(db.ExecuteScalar(cmd, transaction))
      End If

    Catch ex As Exception
     Throw ex
    Finally
      ' The connection is closed only when no transaction was supplied. Inside a transaction the
      ' connection is shared with the caller's other commands and must stay open until they commit
      ' or roll back.
      If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
        cmd.Connection.Close()
      End If
    End Try
  End Sub
#End Region

#Region "Update Method" 

  ''' <summary>
  ''' Passing Nothing as criteria makes the core Update match the row by the object's own
  ''' LeaveTypeId.
  ''' </summary>
  Public Shared Function Update(ByVal h_leavetype As h_LeaveType) As Int32
  Dim rowsAffected As Int32 = Update(h_leavetype, Nothing, Nothing,String.Empty)
  Return rowsAffected
  End Function

  Public Shared Function Update(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction) As Int32
  Dim rowsAffected As Int32 = Update(h_leavetype, Nothing, transaction,String.Empty)
  Return rowsAffected
  End Function

  Public Shared Function Update(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
  Dim rowsAffected As Int32 = Update(h_leavetype, Nothing, transaction, connectionStringName)
  Return rowsAffected
  End Function

  ''' <summary>
  ''' With criteria given, the SET values from h_leavetype are applied to every row matching that
  ''' raw WHERE text, not just one key.
  ''' </summary>
  Public Shared Function Update(ByVal h_leavetype As h_LeaveType, ByVal criteria As String) As Int32
  Dim rowsAffected As Int32 = Update(h_leavetype, criteria, Nothing,String.Empty)
  Return rowsAffected
  End Function

  Public Shared Function Update(ByVal h_leavetype As h_LeaveType, ByVal criteria As String, ByVal connectionStringName As String) As Int32
  Dim rowsAffected As Int32 = Update(h_leavetype, criteria, Nothing, connectionStringName)
  Return rowsAffected
  End Function

  Public Shared Function Update(ByVal h_leavetype As h_LeaveType, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
  Dim rowsAffected As Int32 = Update(h_leavetype, criteria, transaction,String.Empty)
  Return rowsAffected
  End Function


  ''' <summary>
  ''' Writes only the fields that carry a value, so an unset property leaves its column untouched.
  ''' Int32.MinValue and DateTime.MinValue are sentinels that write NULL instead. Returns the count
  ''' of rows changed, or 0 when there is nothing to set.
  ''' </summary>
  Public Shared Function Update(ByVal h_leavetype As h_LeaveType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

    Dim db As Database
    If string.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
              db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
    Dim cmd As DbCommand
    Dim sql As StringBuilder = New StringBuilder
    ' The SET list is built first, without the "update ... set" prefix. An empty builder therefore
    ' means no assignment has been added yet, which decides whether a ", " separator is needed.
    If (Not h_leavetype.Code Is Nothing) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
    End If
            
    If (Not h_leavetype.Name Is Nothing) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
    End If
            
    If (h_leavetype.LeavePeriod.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("LeavePeriod = {0}", db.BuildParameterName("LeavePeriod"))
    End If
            
    If (h_leavetype.YearlyAllowed.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("YearlyAllowed = {0}", db.BuildParameterName("YearlyAllowed"))
    End If
            
    If (h_leavetype.Maxdays.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("Maxdays = {0}", db.BuildParameterName("Maxdays"))
    End If
            
    If (Not h_leavetype.Remarks Is Nothing) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
    End If
            
    If (h_leavetype.CreatedBy.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
    End If
            
    ' Unlike Insert, a MinValue date still enters the SET list here; the parameter step below
    ' turns it into NULL.
    If (h_leavetype.CreatedOn.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
    End If
            
    If (h_leavetype.LastModifiedBy.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
    End If
            
    If (h_leavetype.LastModifiedOn.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
    End If
            
    If (h_leavetype.IsCarryForward.HasValue) Then        
      If Not String.IsNullOrEmpty(sql.ToString()) Then
            sql.Append(", ")
          End If
      sql.AppendFormat("IsCarryForward = {0}", db.BuildParameterName("IsCarryForward"))
    End If

    ' No populated field means no valid UPDATE statement, so 0 is returned without opening a
    ' connection.
    If sql.Length = 0 Then
        Return 0
    End If

    ' Example with Name="Sick" and Maxdays=10 on a provider whose prefix is @: the text becomes
    ' "Name = @Name, Maxdays = @Maxdays  where  LeaveTypeId = @LeaveTypeId" before the prefix is
    ' added.
    If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  LeaveTypeId = {0}", db.BuildParameterName("LeaveTypeId"))
          Else
            sql.AppendFormat(" where {0}", criteria)
          End If
    ' Prepending at position 0 after the SET list is complete lets the separator logic above rely
    ' on an initially empty builder.
    sql.Insert(0, "update h_LeaveType set ")
    cmd = db.GetSqlStringCommand(sql.ToString())
    
    ' Parameters are added under exactly the same conditions as the SET clauses above. Each
    ' placeholder in the text then has exactly one matching parameter, and no extra ones are
    ' added.
    If (Not h_leavetype.Code Is Nothing) Then 
      db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, h_leavetype.Code)
    End If
    
    If (Not h_leavetype.Name Is Nothing) Then 
      db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, h_leavetype.Name)
    End If
    
    If (h_leavetype.LeavePeriod.HasValue) Then 
      ' Int32.MinValue is the way a caller clears a nullable integer column, since Nothing would
      ' just skip the column. For example, Maxdays = Int32.MinValue produces "Maxdays = @Maxdays"
      ' bound to NULL.
      If (h_leavetype.LeavePeriod.Value = Int32.MinValue) Then
        db.AddInParameter(cmd, db.BuildParameterName("LeavePeriod"), DbType.Int32, DBNull.Value)
  Else
        db.AddInParameter(cmd, db.BuildParameterName("LeavePeriod"), DbType.Int32, h_leavetype.LeavePeriod.Value)
      End If
    End If
    
    If (h_leavetype.YearlyAllowed.HasValue) Then 
      If (h_leavetype.YearlyAllowed.Value = Int32.MinValue) Then
        db.AddInParameter(cmd, db.BuildParameterName("YearlyAllowed"), DbType.Int32, DBNull.Value)
  Else
        db.AddInParameter(cmd, db.BuildParameterName("YearlyAllowed"), DbType.Int32, h_leavetype.YearlyAllowed.Value)
      End If
    End If
    
    If (h_leavetype.Maxdays.HasValue) Then 
      If (h_leavetype.Maxdays.Value = Int32.MinValue) Then
        db.AddInParameter(cmd, db.BuildParameterName("Maxdays"), DbType.Int32, DBNull.Value)
  Else
        db.AddInParameter(cmd, db.BuildParameterName("Maxdays"), DbType.Int32, h_leavetype.Maxdays.Value)
      End If
    End If
    
    ' A string set to Nothing is skipped, so this method cannot set Code, Name or Remarks to NULL;
    ' an empty string is written as an empty string.
    If (Not h_leavetype.Remarks Is Nothing) Then 
      db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, h_leavetype.Remarks)
    End If
    
    If (h_leavetype.CreatedBy.HasValue) Then 
      If (h_leavetype.CreatedBy.Value = Int32.MinValue) Then
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
  Else
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, h_leavetype.CreatedBy.Value)
      End If
    End If
    
    If (h_leavetype.CreatedOn.HasValue) Then 
      If (h_leavetype.CreatedOn.Value = DateTime.MinValue) Then
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
  Else
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_leavetype.CreatedOn.Value)
      End If
    End If
    
    If (h_leavetype.LastModifiedBy.HasValue) Then 
      If (h_leavetype.LastModifiedBy.Value = Int32.MinValue) Then
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
  Else
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_leavetype.LastModifiedBy.Value)
      End If
    End If
    
    If (h_leavetype.LastModifiedOn.HasValue) Then 
      If (h_leavetype.LastModifiedOn.Value = DateTime.MinValue) Then
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
  Else
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_leavetype.LastModifiedOn.Value)
      End If
    End If
    
    ' IsCarryForward has no sentinel, so it can be set to True or False here but never cleared to
    ' NULL.
    If (h_leavetype.IsCarryForward.HasValue) Then 
      db.AddInParameter(cmd, db.BuildParameterName("IsCarryForward"), DbType.Boolean, h_leavetype.IsCarryForward.Value)
    End If
    ' The key parameter is added only when the WHERE clause used the key placeholder; with custom
    ' criteria the object's LeaveTypeId is ignored.
    If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LeaveTypeId"), DbType.Int32, h_leavetype.LeaveTypeId)
          End If

    Dim rowsAffected As Int32
    Try
      If transaction Is Nothing Then
        rowsAffected = db.ExecuteNonQuery(cmd)
            Else
        rowsAffected = db.ExecuteNonQuery(cmd, transaction)
      End If

    Catch ex As Exception
     Throw ex
    Finally
      ' This mirrors Insert: the method closes the connection only when it owns it, that is, when
      ' no transaction was supplied.
      If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
        cmd.Connection.Close()
      End If
    End Try
  Return rowsAffected
  End Function

#End Region  

#Region "Delete Methods"

  ''' <summary>
  ''' Deletes by the object's LeaveTypeId; the rest of the object is not read.
  ''' </summary>
  Public Shared Function Delete(ByVal h_leavetype As h_LeaveType) As Int32
  Dim rowsAffected As Int32 = Delete(h_leavetype, Nothing, Nothing, string.Empty)
  Return rowsAffected
  End Function

  Public Shared Function Delete(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction) As Int32
  Dim rowsAffected As Int32 = Delete(h_leavetype, Nothing, transaction, string.Empty)
  Return rowsAffected
  End Function

  Public Shared Function Delete(ByVal h_leavetype As h_LeaveType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
  Dim rowsAffected As Int32 = Delete(h_leavetype, Nothing, transaction, connectionStringName)
  Return rowsAffected
  End Function

  ''' <summary>
  ''' The criteria overloads pass Nothing for the object, because the core method reads the object
  ''' only when criteria is empty.
  ''' </summary>
  Public Shared Function Delete(ByVal criteria As String) As Int32
  Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, string.Empty)
  Return rowsAffected
  End Function

  Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
  Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
  Return rowsAffected
  End Function

  Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
  Dim rowsAffected As Int32 = Delete(Nothing, criteria, transaction, string.Empty)
  Return rowsAffected
  End Function


  ''' <summary>
  ''' Builds "delete from h_LeaveType where ..." using either the key placeholder or the raw
  ''' criteria text. Callers that leave criteria empty must supply a non-Nothing h_leavetype, whose
  ''' LeaveTypeId supplies the key.
  ''' </summary>
  Public Shared Function Delete(ByVal h_leavetype As h_LeaveType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

    Dim db As Database
    If string.IsNullOrEmpty(connectionStringName) Then
              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
              db = DatabaseFactory.CreateDatabase(connectionStringName)
  End If
    
    Dim cmd As DbCommand
    Dim sql As StringBuilder = New StringBuilder    
    
    sql.AppendFormat("delete from h_LeaveType")
    ' The criteria string is spliced into the SQL as-is, so it must already be valid WHERE-clause
    ' text for this table's columns.
    If String.IsNullOrEmpty(criteria) Then
          sql.AppendFormat(" where LeaveTypeId =  {0}", db.BuildParameterName("LeaveTypeId"))
        Else
          sql.AppendFormat(" where {0}", criteria)
        End If
    cmd = db.GetSqlStringCommand(sql.ToString())
 
    ' This is the same condition as the WHERE choice above, which keeps the placeholder and its
    ' parameter in step.
    If String.IsNullOrEmpty(criteria) Then
          db.AddInParameter(cmd, db.BuildParameterName("LeaveTypeId"), DbType.Int32, h_leavetype.LeaveTypeId)
        End If

    Dim rowsAffected As Int32
        Try
      If transaction Is Nothing Then
        rowsAffected = db.ExecuteNonQuery(cmd)
          Else
        rowsAffected = db.ExecuteNonQuery(cmd, transaction)
      End If

    Catch ex As Exception
            Throw ex
    Finally
      ' The transaction's owner keeps the connection; only a self-opened connection that is still
      ' open gets closed.
      If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
        cmd.Connection.Close()
      End If
    End Try
  Return rowsAffected
  End Function
#End Region  

#Region "Select Methods"

  ''' <summary>
  ''' Returns every row when criteria is empty, otherwise the rows matching the raw WHERE text. The
  ''' result is always a list, empty when nothing matches.
  ''' </summary>
  Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_LeaveType)
    Dim query As String = "select * from h_LeaveType"

    ' The criteria is concatenated directly after " where ", so it is plain SQL text rather than a
    ' parameter.
    If Not string.IsNullOrEmpty(criteria) Then        
      query += " where " + criteria
    End If

    Dim db As Database
    If string.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dataReader As IDataReader = Nothing

    Try
      ' "select *" feeds BuildList, which looks up each column by name, so the column order in the
      ' table does not matter.
      dataReader = DirectCast(db.ExecuteReader(CommandType.Text, query), IDataReader)
      Return BuildList(dataReader)
    Catch ex As Exception
      Throw ex
    Finally
      ' The reader is closed even if BuildList throws partway through, since BuildList reads it to
      ' the end but does not close it.
      If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
        dataReader.Close()
      End If
    End Try

  End Function

  Public Shared Function Retrieve() As List(Of h_LeaveType)
  Dim result As List(Of h_LeaveType) = Retrieve(String.Empty, String.Empty)
  Return result
  End Function

  Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_LeaveType)
  Dim result As List(Of h_LeaveType) = Retrieve(criteria, String.Empty)
  Return result
  End Function


  ''' <summary>
  ''' Looks up one row by key through the criteria path. For example, 7 becomes the text
  ''' "LeaveTypeId = 7"; because the value is an Int32, only digits and a sign reach the SQL.
  ''' </summary>
  Public Shared Function RetrieveByKey(ByVal leavetypeid As Int32, ByVal connectionStringName As String) As h_LeaveType
        Dim results As List(Of h_LeaveType) = Retrieve(String.Format("LeaveTypeId = {0}", leavetypeid), connectionStringName)
        ' A missing key gives Nothing rather than an exception. If more than one row matched, only
        ' the first would be returned.
        If results.Count = 0 Then
          Return Nothing
        Else
          Return results(0)
      End If
      End Function

  Public Shared Function RetrieveByKey(ByVal leavetypeid As Int32) As h_LeaveType
    Dim result As h_LeaveType = RetrieveByKey(leavetypeid, String.Empty)
    Return result
  End Function

#End Region  

#Region "Build List"

  ''' <summary>
  ''' Turns each reader row into a new h_LeaveType. The reader must be positioned before its first
  ''' row and must expose every column read below by name.
  ''' </summary>
  Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of h_LeaveType)
    Dim resultList As List(Of h_LeaveType) = New List(Of h_LeaveType)
        Dim leaveType As h_LeaveType
    While (dataReader.Read())
      leaveType = New h_LeaveType()

            ' A DBNull column is skipped, so the property keeps whatever the new object starts
            ' with instead of receiving a converted null.
            If (Not IsDBNull(dataReader("LeaveTypeId")))  Then
              leaveType.LeaveTypeId = CInt(dataReader("LeaveTypeId")) 
            End If
      
            If (Not IsDBNull(dataReader("Code")))  Then
              leaveType.Code = CStr(dataReader("Code")) 
            End If
      
            If (Not IsDBNull(dataReader("Name")))  Then
              leaveType.Name = CStr(dataReader("Name")) 
            End If
      
            If (Not IsDBNull(dataReader("LeavePeriod")))  Then
              leaveType.LeavePeriod = CInt(dataReader("LeavePeriod")) 
            End If
      
            If (Not IsDBNull(dataReader("YearlyAllowed")))  Then
              leaveType.YearlyAllowed = CInt(dataReader("YearlyAllowed")) 
            End If
      
            If (Not IsDBNull(dataReader("Maxdays")))  Then
              leaveType.Maxdays = CInt(dataReader("Maxdays")) 
            End If
      
            If (Not IsDBNull(dataReader("Remarks")))  Then
              leaveType.Remarks = CStr(dataReader("Remarks")) 
            End If
      
            If (Not IsDBNull(dataReader("CreatedBy")))  Then
              leaveType.CreatedBy = CInt(dataReader("CreatedBy")) 
            End If
      
            ' CDate converts the provider's date value; a NULL CreatedOn leaves the property
            ' unset, so Update will not touch that column if the object is saved back unchanged.
            If (Not IsDBNull(dataReader("CreatedOn")))  Then
              leaveType.CreatedOn = CDate(dataReader("CreatedOn")) 
            End If
      
            If (Not IsDBNull(dataReader("LastModifiedBy")))  Then
              leaveType.LastModifiedBy = CInt(dataReader("LastModifiedBy")) 
            End If
      
            If (Not IsDBNull(dataReader("LastModifiedOn")))  Then
              leaveType.LastModifiedOn = CDate(dataReader("LastModifiedOn")) 
            End If
      
            If (Not IsDBNull(dataReader("IsCarryForward")))  Then
              leaveType.IsCarryForward = CBool(dataReader("IsCarryForward")) 
            End If
            
      ' A fresh object per row keeps list entries independent of each other.
      resultList.Add(leaveType)
    End While
    Return resultList
  End Function
#End Region    

#Region "CSV File"

  ''' <summary>
  ''' Maps each DataTable row onto a new h_LeaveType by reflection, matching property names to
  ''' column names. It returns Nothing, not an empty list, when the table has no rows.
  ''' </summary>
  Public Shared Function ToListOfObjects(dt As DataTable) As List(Of h_LeaveType)
    If dt.Rows.Count = 0 Then
      Return Nothing
    Else
      Dim h_leavetypeList As List(Of h_LeaveType) = New List(Of h_LeaveType)
      Dim h_leavetypeObj As h_LeaveType = New h_LeaveType()
      ' The property list is read once from a throwaway instance and reused for every row.
      Dim props As Reflection.PropertyInfo() = h_leavetypeObj.GetType().GetProperties()
      For Each row As DataRow In dt.Rows
        
                ' A new instance per row is required; reusing the first one would fill the list
                ' with references to the same object.
                h_leavetypeObj = New h_LeaveType()
        
         For Each prop As System.Reflection.PropertyInfo In props
          ' Every public property must have a same-named column, because indexing a DataRow by an
          ' unknown column name throws.
          If ( row(prop.Name) Is DBNull.Value) Then
            prop.SetValue(h_leavetypeObj, Nothing,Nothing)
 Else
            ' The cell value is assigned as-is with no conversion, so each column's type must be
            ' assignable to its property's type.
            prop.SetValue(h_leavetypeObj, row(prop.Name),Nothing)
          End If                    
        Next
        h_leavetypeList.Add(h_leavetypeObj)
      Next
      h_leavetypeObj = Nothing
      props = Nothing
      Return h_leavetypeList
    End If
  End Function

  ''' <summary>
  ''' Builds a DataTable with one column per public property of h_LeaveType and one row per list
  ''' item. This is the reverse of ToListOfObjects, and it returns Nothing for an empty list.
  ''' </summary>
  Public Shared Function ToDataTable(h_leavetypeList As List(Of h_LeaveType)) As DataTable
    If h_leavetypeList.Count = 0 Then
      Return Nothing
    Else      
      ' Properties are read from the first item's runtime type, and that column layout is used for
      ' every item in the list.
      Dim props As Reflection.PropertyInfo() = h_leavetypeList(0).GetType().GetProperties()
      Dim table As DataTable = New DataTable()
 Dim i As Integer = 0
      While i < props.Length
        Dim prop As Reflection.PropertyInfo = props(i)
        ' DataColumn cannot take a Nullable type directly, so generic properties use their type
        ' argument as the column type instead.
        If (prop.PropertyType.IsGenericType) Then
          ' The column type comes from the type's name text. For example,
          ' "System.Nullable`1[System.Int32]" is cut from "[" to "[System.Int32]", the brackets
          ' are stripped to "System.Int32", and Type.GetType resolves it case-insensitively
          ' without throwing.
          table.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
          table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
        End If
        i = i + 1
      End While
      Dim dr As DataRow
     Dim listIndex As Integer = 0
      While listIndex < h_leavetypeList.Count
        Dim h_leavetypeObj As h_LeaveType = h_leavetypeList(listIndex)
        dr = table.NewRow()
        For Each prop As System.Reflection.PropertyInfo In props
          ' Nothing becomes DBNull.Value so that an unset nullable property produces a null cell
          ' rather than an error.
          If (prop.GetValue(h_leavetypeObj, Nothing) Is Nothing) Then
            dr(prop.Name) = DBNull.Value
       Else
            dr(prop.Name) = prop.GetValue(h_leavetypeObj, Nothing)
          End If
        Next
        ' NewRow only creates a row matching the schema; it does not become part of the table
        ' until this Add.
        table.Rows.Add(dr)
        listIndex = listIndex + 1
      End While
      dr = Nothing
      props = Nothing
      Return table
    End If
  End Function

#End Region
End Class
End Namespace
