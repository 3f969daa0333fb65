Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


Namespace DataAccessLayer
''' <summary>
''' Maps oss_alm_SubGroupItemFormula objects to and from the oss_alm_SubGroupItemFormula table using
''' Enterprise Library Database objects, with Insert, Update and Delete each funnelling many
''' convenience overloads into one full worker method that takes an optional transaction and
''' connection string name. Each worker picks the configured default connection when the name is
''' empty, builds parameterised SQL whose placeholders come from BuildParameterName, and closes the
''' command's connection afterwards only when it is not running inside a caller's transaction. Reads
''' go through Retrieve, which streams a reader into BuildList, and RetrieveByKey narrows that to
''' one row. ToListOfObjects and ToDataTable convert between DataTables and entity lists by matching
''' public property names to column names through reflection.
''' </summary>
Public Class oss_alm_SubGroupItemFormulaDalc
  
  ''' <summary>
  ''' Overloads without a ByRef id still pass a local through, so the new identity is computed but
  ''' thrown away; use an overload with SubGroupItemFormulaId ByRef to receive it.
  ''' </summary>
  Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula)
    Dim SubGroupItemFormulaId As Integer = 0
    Insert(oss_alm_subgroupitemformula,Nothing,String.Empty,SubGroupItemFormulaId)
  End Sub

  Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal connectionStringName As String)
    Dim SubGroupItemFormulaId As Integer = 0
    Insert(oss_alm_subgroupitemformula,Nothing,connectionStringName,SubGroupItemFormulaId)
  End Sub

  ''' <summary>
  ''' Passing String.Empty as the connection name makes the worker fall back to
  ''' ConfigManager.ConnectionStringName.
  ''' </summary>
  Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, byref SubGroupItemFormulaId As Integer)
    Insert(oss_alm_subgroupitemformula,Nothing,String.Empty,SubGroupItemFormulaId)
  End Sub

 
   Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal connectionStringName As String, byref SubGroupItemFormulaId As Integer)
    Insert(oss_alm_subgroupitemformula,Nothing,connectionStringName,SubGroupItemFormulaId)
  End Sub

  ''' <summary>
  ''' With a transaction, the insert runs on the transaction's connection, and that connection is
  ''' left open for the caller to commit or roll back.
  ''' </summary>
  Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, byval transaction As dbtransaction, byref SubGroupItemFormulaId As Integer)
    Insert(oss_alm_subgroupitemformula,transaction,string.Empty,SubGroupItemFormulaId)
  End Sub

   Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, byval transaction As dbtransaction, byval connectionStringName As string)
    Dim SubGroupItemFormulaId As Integer = 0
    Insert(oss_alm_subgroupitemformula,transaction,connectionStringName,SubGroupItemFormulaId)
  End Sub


 
   Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, byval transaction As dbtransaction)
    Dim SubGroupItemFormulaId As Integer = 0
    Insert(oss_alm_subgroupitemformula,transaction,String.Empty,SubGroupItemFormulaId)
  End Sub

   ''' <summary>
   ''' Every column except SubGroupItemFormulaId is inserted, and the identity produced by the
   ''' insert is written back through the ByRef argument.
   ''' </summary>
   Public Shared Sub Insert(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, byval transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubGroupItemFormulaId As Integer)
    Dim db As Database
    ' An empty or Nothing name selects the application default, so all overloads that pass
    ' String.Empty share one database.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else   
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
   
    Dim sqlCommand As DbCommand
    Dim BuildInsertSql As StringBuilder = new StringBuilder()
    
    ' The column list and the values list below must stay in the same order, because the values
    ' are matched to columns by position while the parameters are matched to placeholders by name.
    BuildInsertSql.Append("insert into oss_alm_SubGroupItemFormula(")     
    
    BuildInsertSql.Append("[SubGroupItemId], [LinkItemId], [ConstantValue], [OperatorId], [SeqNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
           
    BuildInsertSql.Append(") values( ")
     
    ' BuildParameterName adds the provider's parameter prefix, so for SQL Server this yields
    ' "@SubGroupItemId"; the same call is repeated in AddInParameter so the placeholder and the
    ' parameter name match.
    BuildInsertSql.Append ( String.Format("{0}",db.BuildParameterName("SubGroupItemId"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("LinkItemId"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("ConstantValue"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("OperatorId"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("SeqNo"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("CreatedBy"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("CreatedOn"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("LastModifiedBy"))              ) 
    BuildInsertSql.Append ( String.Format(", {0}",db.BuildParameterName("LastModifiedOn"))              ) 
    BuildInsertSql.Append(")")
    
    ' Appending "select scope_identity()" to the same batch returns the identity created by this
    ' insert in this scope, which ExecuteScalar then reads as the new id.
    BuildInsertSql.Append(" select scope_identity()" )
           
     ' The command text is fixed from here on; the parameters added below bind to the placeholders
     ' by name.
     sqlCommand = db.GetSqlStringCommand(BuildInsertSql.ToString())
     ' _value is reused for every column: it holds the nullable's value when present and
     ' DBNull.Value otherwise, so a missing value is stored as SQL NULL rather than skipped.
     Dim _value as Object 
          if (oss_alm_subgroupitemformula.SubGroupItemId.HasValue) Then
        _value = oss_alm_subgroupitemformula.SubGroupItemId
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("SubGroupItemId"), DbType.Int32, _value)   
    
    
        if (oss_alm_subgroupitemformula.LinkItemId.HasValue) Then
        _value = oss_alm_subgroupitemformula.LinkItemId
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("LinkItemId"), DbType.Int32, _value)   
    
    
        if (oss_alm_subgroupitemformula.ConstantValue.HasValue) Then
        _value = oss_alm_subgroupitemformula.ConstantValue
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, _value)   
    
    
        if (oss_alm_subgroupitemformula.OperatorId.HasValue) Then
        _value = oss_alm_subgroupitemformula.OperatorId
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("OperatorId"), DbType.Int32, _value)   
    
    
        if (oss_alm_subgroupitemformula.SeqNo.HasValue) Then
        _value = oss_alm_subgroupitemformula.SeqNo
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("SeqNo"), DbType.Int32, _value)   
    
    
        if (oss_alm_subgroupitemformula.CreatedBy.HasValue) Then
        _value = oss_alm_subgroupitemformula.CreatedBy
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, _value)   
    
    
        ' DateTime.MinValue is treated the same as no value, so a CreatedOn left at its default
        ' date is stored as NULL rather than as that date.
        if (oss_alm_subgroupitemformula.CreatedOn.HasValue AndAlso oss_alm_subgroupitemformula.CreatedOn.Value <> DateTime.MinValue) Then
        _value = oss_alm_subgroupitemformula.CreatedOn
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, _value)   
    
    
        if (oss_alm_subgroupitemformula.LastModifiedBy.HasValue) Then
        _value = oss_alm_subgroupitemformula.LastModifiedBy
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, _value)   
    
    
        ' LastModifiedOn follows the same rule as CreatedOn: absent or DateTime.MinValue both
        ' become NULL.
        if (oss_alm_subgroupitemformula.LastModifiedOn.HasValue AndAlso oss_alm_subgroupitemformula.LastModifiedOn.Value <> DateTime.MinValue) Then
        _value = oss_alm_subgroupitemformula.LastModifiedOn
        Else
        _value = DBNull.Value  
    End If
        
    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, _value)   
          ' ExecuteScalar returns the scope_identity value as an Object, and CType converts it to
          ' Integer for the ByRef id.
          Try
      If(transaction is nothing) Then
        SubGroupItemFormulaId = CType(db.ExecuteScalar(sqlCommand),Integer)
      Else
        SubGroupItemFormulaId = CType(db.ExecuteScalar(sqlCommand,transaction),Integer)
      End If
        
    Catch ex As Exception
     Throw ex           
    Finally
  		' The connection is closed here only without a transaction; with one, the transaction owns
  		' the connection and later commands in it still need it open.
  		If transaction Is Nothing Then
		    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
		      sqlCommand.Connection.Close()
    		End If
		End If
    End Try
  End Sub

  ''' <summary>
  ''' Update overloads without criteria match on the entity's SubGroupItemFormulaId, and the
  ''' returned count is the number of rows changed.
  ''' </summary>
  Public Shared Function Update(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula) As Integer
    Return Update(oss_alm_subgroupitemformula, Nothing, Nothing, String.Empty)
  End Function

  Public Shared Function Update(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal transaction As DbTransaction) As Integer
    Return Update(oss_alm_subgroupitemformula,Nothing,transaction, String.Empty)
  End Function
 
   Public Shared Function Update(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Return Update(oss_alm_subgroupitemformula,Nothing,transaction, connectionStringName)
  End Function
  
 
   ''' <summary>
   ''' A criteria string replaces the key match and is inserted as the whole WHERE clause, so one
   ''' call can update many rows with the same set values.
   ''' </summary>
   Public Shared Function Update(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal criteria As String) As Integer
    Return Update(oss_alm_subgroupitemformula,criteria,nothing,String.Empty)
   End Function
   
  Public Shared Function Update(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal criteria As String, ByVal connectionStringName As String) As Integer
    Return Update(oss_alm_subgroupitemformula,criteria,nothing, connectionStringName)
   End Function
  
  Public Shared Function Update(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal criteria As string,  ByVal transaction As DbTransaction) As Integer
    Return Update(oss_alm_subgroupitemformula,criteria,transaction,String.Empty)
   End Function
   
  ''' <summary>
  ''' Only properties that have a value are written, so a property left as Nothing keeps its current
  ''' column value instead of being cleared.
  ''' </summary>
  Public Shared Function Update(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal criteria As String,  ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else   
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
   
    Dim sqlCommand As DbCommand
    Dim BuildUpdateSql As StringBuilder = new StringBuilder()

    ' The comma is added only when the builder already holds text, so the first included column
    ' gets none; with SeqNo and LastModifiedBy set, the clause becomes "SeqNo = @SeqNo,
    ' LastModifiedBy = @LastModifiedBy".
    if (oss_alm_subgroupitemformula.SubGroupItemId.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("SubGroupItemId = {0}", db.BuildParameterName("SubGroupItemId") )
    End If
    
    if (oss_alm_subgroupitemformula.LinkItemId.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("LinkItemId = {0}", db.BuildParameterName("LinkItemId") )
    End If
    
      if (oss_alm_subgroupitemformula.ConstantValue.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("ConstantValue = {0}", db.BuildParameterName("ConstantValue") )
    End If
    
    if (oss_alm_subgroupitemformula.OperatorId.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("OperatorId = {0}", db.BuildParameterName("OperatorId") )
    End If
    
    if (oss_alm_subgroupitemformula.SeqNo.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo") )
    End If
    
    if (oss_alm_subgroupitemformula.CreatedBy.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy") )
    End If
    
    ' Unlike Insert, a CreatedOn of DateTime.MinValue is still included here; the parameter step
    ' below turns that value into NULL.
    if (oss_alm_subgroupitemformula.CreatedOn.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn") )
    End If
    
    if (oss_alm_subgroupitemformula.LastModifiedBy.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy") )
    End If
    
    if (oss_alm_subgroupitemformula.LastModifiedOn.HasValue) Then
    If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
      BuildUpdateSql.Append(", ")
    End If
    BuildUpdateSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn") )
    End If

    ' When no property has a value there is nothing to set, so the method returns 0 without
    ' running any SQL.
    If BuildUpdateSql.Length = 0 Then
        Return 0
    End If

    ' With no criteria the row is chosen by key, so the full text becomes "update
    ' oss_alm_SubGroupItemFormula set SeqNo = @SeqNo  where  SubGroupItemFormulaId =
    ' @SubGroupItemFormulaId".
    If String.IsNullOrEmpty(criteria) Then
      BuildUpdateSql.AppendFormat("  where  SubGroupItemFormulaId = {0}", db.BuildParameterName("SubGroupItemFormulaId") )      
    Else
     BuildUpdateSql.AppendFormat(" where {0}",criteria)
    End If

		' The "update ... set" prefix is inserted at position 0 only now, because the length check
		' above must see just the SET list to tell whether any column was chosen.
		BuildUpdateSql.Insert(0, "update oss_alm_SubGroupItemFormula set ")

    sqlCommand = db.GetSqlStringCommand(BuildUpdateSql.ToString())
     ' Parameters are added under the same HasValue tests used for the SET list, so each
     ' placeholder in the text has exactly one parameter.
     if (oss_alm_subgroupitemformula.SubGroupItemId.HasValue) Then
     ' Int32.MinValue is the way to clear a column on update: a property holding it is sent as
     ' DBNull.Value, so the column is set to NULL.
     if (oss_alm_subgroupitemformula.SubGroupItemId.Value = Int32.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("SubGroupItemId"),DbType.Int32 , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("SubGroupItemId"), DbType.Int32, oss_alm_subgroupitemformula.SubGroupItemId)
    End If
    End If

     if (oss_alm_subgroupitemformula.LinkItemId.HasValue) Then
     if (oss_alm_subgroupitemformula.LinkItemId.Value = Int32.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("LinkItemId"),DbType.Int32 , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("LinkItemId"), DbType.Int32, oss_alm_subgroupitemformula.LinkItemId)
    End If
    End If

    if (oss_alm_subgroupitemformula.ConstantValue.HasValue) Then
     if (oss_alm_subgroupitemformula.ConstantValue.Value = Decimal.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("ConstantValue"),DbType.Decimal , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, oss_alm_subgroupitemformula.ConstantValue)
    End If
    End If

     if (oss_alm_subgroupitemformula.OperatorId.HasValue) Then
     if (oss_alm_subgroupitemformula.OperatorId.Value = Int32.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("OperatorId"),DbType.Int32 , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("OperatorId"), DbType.Int32, oss_alm_subgroupitemformula.OperatorId)
    End If
    End If

     if (oss_alm_subgroupitemformula.SeqNo.HasValue) Then
     if (oss_alm_subgroupitemformula.SeqNo.Value = Int32.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("SeqNo"),DbType.Int32 , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("SeqNo"), DbType.Int32, oss_alm_subgroupitemformula.SeqNo)
    End If
    End If

     if (oss_alm_subgroupitemformula.CreatedBy.HasValue) Then
     if (oss_alm_subgroupitemformula.CreatedBy.Value = Int32.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"),DbType.Int32 , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oss_alm_subgroupitemformula.CreatedBy)
    End If
    End If

     ' For dates the marker for clearing is DateTime.MinValue, and for ConstantValue it is
     ' Decimal.MinValue.
     if (oss_alm_subgroupitemformula.CreatedOn.HasValue) Then
     if (oss_alm_subgroupitemformula.CreatedOn.Value = DateTime.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"),DbType.DateTime , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oss_alm_subgroupitemformula.CreatedOn)
    End If
    End If

     if (oss_alm_subgroupitemformula.LastModifiedBy.HasValue) Then
     if (oss_alm_subgroupitemformula.LastModifiedBy.Value = Int32.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"),DbType.Int32 , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oss_alm_subgroupitemformula.LastModifiedBy)
    End If
    End If

     if (oss_alm_subgroupitemformula.LastModifiedOn.HasValue) Then
     if (oss_alm_subgroupitemformula.LastModifiedOn.Value = DateTime.MinValue) Then
    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"),DbType.DateTime , DBNull.Value)
    Else
    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oss_alm_subgroupitemformula.LastModifiedOn)
    End If
    End If

    ' The key parameter is added only when the WHERE clause uses it, which is when no criteria was
    ' given.
    If String.IsNullOrEmpty(criteria) Then
db.AddInParameter(sqlCommand, db.BuildParameterName("SubGroupItemFormulaId"), DbType.Int32, oss_alm_subgroupitemformula.SubGroupItemFormulaId)
    End If

    Dim rowAffected As Integer = 0
    Try
      ' ExecuteNonQuery returns the affected row count, which becomes the method's result; 0 means
      ' no row matched.
      If(transaction is nothing) Then
        rowAffected = CType(db.ExecuteNonQuery(sqlCommand),integer)
      Else
        rowAffected = CType(db.ExecuteNonQuery(sqlCommand,transaction),integer)
      End If
    Catch ex As Exception
      Throw ex
    Finally
  		' Same connection rule as Insert: it is closed only when no caller transaction is holding
  		' it.
  		If transaction Is Nothing Then
		    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
		      sqlCommand.Connection.Close()
    		End If
		End If
    End Try
    Return rowAffected
  End Function

 ''' <summary>
 ''' Entity-based Delete overloads remove the single row whose SubGroupItemFormulaId matches the
 ''' entity's.
 ''' </summary>
 Public Shared Function Delete(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula) As Integer
    return Delete(oss_alm_subgroupitemformula,Nothing,Nothing,String.Empty )
  End Function

  Public Shared Function Delete(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal transaction As DbTransaction) As Integer
    return Delete(oss_alm_subgroupitemformula,Nothing,transaction,String.Empty )
  End Function
 
   Public Shared Function Delete(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    return Delete(oss_alm_subgroupitemformula,Nothing,transaction,connectionStringName )
  End Function
 
  ''' <summary>
  ''' The criteria-only overloads pass Nothing for the entity, and the worker reads the entity only
  ''' when criteria is empty, so these calls need a non-empty criteria.
  ''' </summary>
  Public Shared Function Delete(ByVal criteria As String) As Integer
    return Delete(Nothing,criteria,Nothing,String.Empty )
  End Function

  Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
    return Delete(Nothing,criteria,Nothing, connectionStringName)
  End Function

  Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
    return Delete(Nothing,criteria,transaction,String.Empty )
  End Function
    
  ''' <summary>
  ''' Returns the number of rows deleted, which is 0 when nothing matched the key or the criteria.
  ''' </summary>
  Public Shared Function Delete(ByVal oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else   
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    
    Dim sqlCommand As DbCommand
    Dim sqlDelete As StringBuilder = new StringBuilder()
    ' Without a WHERE clause this statement would delete every row, and each branch below always
    ' appends one.
    sqlDelete.AppendFormat("delete from oss_alm_SubGroupItemFormula")
    
    If String.IsNullOrEmpty(criteria) Then
      sqlDelete.AppendFormat(" where SubGroupItemFormulaId =  {0}", db.BuildParameterName("SubGroupItemFormulaId") ) 
    Else
      sqlDelete.AppendFormat(" where {0}",criteria)
    End If
    
    sqlCommand = db.GetSqlStringCommand(sqlDelete.ToString())
    ' The key parameter is bound only for the key-based WHERE clause; a criteria string carries
    ' its own condition text.
    If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(sqlCommand, db.BuildParameterName("SubGroupItemFormulaId"), DbType.Int32, oss_alm_subgroupitemformula.SubGroupItemFormulaId )
    End If
    
    Dim rowAffected As Integer = 0
    
    Try
     If(transaction is nothing) Then
        rowAffected = CType(db.ExecuteNonQuery(sqlCommand),integer)
      Else
        rowAffected = CType(db.ExecuteNonQuery(sqlCommand,transaction),integer)
      End If
    Catch Ex As Exception
      Throw Ex
    Finally
  		' Same ownership rule as Insert and Update: a caller's transaction keeps its connection
  		' open.
  		If transaction Is Nothing Then
		    If (sqlCommand.Connection Is Nothing) = False AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
		      sqlCommand.Connection.Close()
    		End If
		End If
    End Try
    Return rowAffected
  End Function

  ''' <summary>
  ''' Returns every row when criteria is empty, and otherwise appends criteria verbatim after "
  ''' where ".
  ''' </summary>
  Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of oss_alm_SubGroupItemFormula)
    Dim SQL As string = "select * from oss_alm_SubGroupItemFormula"

    ' For criteria "SeqNo = 2" the statement becomes "select * from oss_alm_SubGroupItemFormula
    ' where SeqNo = 2".
    If Not String.IsNullOrEmpty(criteria) Then
      SQL = SQL + " where " + criteria
    End If

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else   
    db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dataReader As DbDataReader = Nothing

    Try
      dataReader = db.ExecuteReader(CommandType.Text,SQL)
      ' BuildList reads every row before returning, so the Finally block can close the reader once
      ' the list is complete.
      Return BuildList(dataReader)
    Catch Ex As Exception
      Throw Ex
    Finally
      ' The reader is Nothing when ExecuteReader itself failed, so this check keeps the Finally
      ' block from raising a second error.
      If Not dataReader Is Nothing Then
        If Not dataReader.IsClosed Then
          dataReader.Close()
        End If
      End If
    End Try
  End Function

  Public Shared Function Retrieve() As List(Of oss_alm_SubGroupItemFormula)
    Return Retrieve(String.Empty,String.Empty)
  End Function

  Public Shared Function Retrieve(ByVal criteria As String) As List(Of oss_alm_SubGroupItemFormula)
    Return Retrieve(criteria,String.Empty)
  End Function

 ''' <summary>
 ''' For id 42 the criteria is "SubGroupItemFormulaId = 42"; the integer is formatted straight into
 ''' the SQL text and not bound as a parameter.
 ''' </summary>
 Public Shared Function RetrieveByKey(ByVal subgroupitemformulaid As Integer ,  ByVal connectionStringName As String) As oss_alm_SubGroupItemFormula
    Dim oss_alm_subgroupitemformulaList As List(Of oss_alm_SubGroupItemFormula)= Retrieve(String.Format("SubGroupItemFormulaId = {0}", subgroupitemformulaid),connectionStringName)
    ' No matching row gives Nothing rather than an exception, and with several matches only the
    ' first one read is returned.
    If oss_alm_subgroupitemformulaList.Count = 0 Then
      Return Nothing
    End If
      Return oss_alm_subgroupitemformulaList(0)
    End Function

  Public Shared Function RetrieveByKey(ByVal subgroupitemformulaid As Integer ) As oss_alm_SubGroupItemFormula
    Return RetrieveByKey(subgroupitemformulaid,String.Empty)
  End Function


  ''' <summary>
  ''' Column values are read by name, so the result set must contain every column listed below, or
  ''' reading that column raises an exception.
  ''' </summary>
  Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of oss_alm_SubGroupItemFormula)
    Dim oss_alm_subgroupitemformulaList As List(Of oss_alm_SubGroupItemFormula) = new List(Of oss_alm_SubGroupItemFormula)()
    Dim oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula

    ' Read moves to the next row and returns False after the last one, and each row becomes a new
    ' entity in reader order.
    While dataReader.Read()
      oss_alm_subgroupitemformula = new oss_alm_SubGroupItemFormula()
      ' A NULL column leaves the property at the value a new entity starts with instead of
      ' assigning DBNull.
      If Not IsDBNull(dataReader("SubGroupItemFormulaId")) Then
        oss_alm_subgroupitemformula.SubGroupItemFormulaId = dataReader("SubGroupItemFormulaId")
      End If

      If Not IsDBNull(dataReader("SubGroupItemId")) Then
        ' The Object from the reader is converted to the property's type implicitly by Visual
        ' Basic at assignment.
        oss_alm_subgroupitemformula.SubGroupItemId = dataReader("SubGroupItemId")
      End If

      If Not IsDBNull(dataReader("LinkItemId")) Then
        oss_alm_subgroupitemformula.LinkItemId = dataReader("LinkItemId")
      End If

      If Not IsDBNull(dataReader("ConstantValue")) Then
        oss_alm_subgroupitemformula.ConstantValue = dataReader("ConstantValue")
      End If

      If Not IsDBNull(dataReader("OperatorId")) Then
        oss_alm_subgroupitemformula.OperatorId = dataReader("OperatorId")
      End If

      If Not IsDBNull(dataReader("SeqNo")) Then
        oss_alm_subgroupitemformula.SeqNo = dataReader("SeqNo")
      End If

      If Not IsDBNull(dataReader("CreatedBy")) Then
        oss_alm_subgroupitemformula.CreatedBy = dataReader("CreatedBy")
      End If

      If Not IsDBNull(dataReader("CreatedOn")) Then
        oss_alm_subgroupitemformula.CreatedOn = dataReader("CreatedOn")
      End If

      If Not IsDBNull(dataReader("LastModifiedBy")) Then
        oss_alm_subgroupitemformula.LastModifiedBy = dataReader("LastModifiedBy")
      End If

      If Not IsDBNull(dataReader("LastModifiedOn")) Then
        oss_alm_subgroupitemformula.LastModifiedOn = dataReader("LastModifiedOn")
      End If

       oss_alm_subgroupitemformulaList.Add(oss_alm_subgroupitemformula)
    End While

    Return oss_alm_subgroupitemformulaList
  End Function


  ''' <summary>
  ''' Each public property of the entity is filled from the column with the same name, so the table
  ''' must have a column for every property.
  ''' </summary>
  Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List (Of oss_alm_SubGroupItemFormula)
    ' An empty table returns Nothing, not an empty list, so callers must check for Nothing before
    ' using the result.
    If dt.Rows.Count = 0 Then
      Return Nothing
    End If
    Dim rowCount As integer = 0
    Dim oss_alm_subgroupitemformula as oss_alm_SubGroupItemFormula
    Dim oss_alm_subgroupitemformulaList as List (Of oss_alm_SubGroupItemFormula) = new List(Of oss_alm_SubGroupItemFormula)
    Dim row As DataRow
    Dim propertyInfoList() As PropertyInfo
    ' This instance is used only to get the entity's type for GetProperties; its own values are
    ' never read.
    Dim aProject As oss_alm_SubGroupItemFormula = new oss_alm_SubGroupItemFormula()
    propertyInfoList = aProject.GetType().GetProperties()
    for rowCount = 0 to dt.Rows.Count - 1
     row = dt.Rows(rowCount)
     oss_alm_subgroupitemformula = new oss_alm_SubGroupItemFormula()
      Dim p As Integer = 0
      ' Properties are handled in whatever order GetProperties returns them; order does not
      ' matter, because the columns are looked up by name.
      For p = 0 To propertyInfoList.Length - 1
        Dim info As PropertyInfo = propertyInfoList(p)
         ' DBNull is turned into Nothing before SetValue, because a nullable property can hold
         ' Nothing but cannot hold DBNull.
         If row(info.Name) Is DBNull.Value Then
               info.SetValue(oss_alm_subgroupitemformula, Nothing, Nothing)
             Else
              info.SetValue(oss_alm_subgroupitemformula, row(info.Name), Nothing)
        End If
      Next
      oss_alm_subgroupitemformulaList.Add(oss_alm_subgroupitemformula)
    next
    oss_alm_subgroupitemformula = Nothing
    propertyInfoList = Nothing
    Return oss_alm_subgroupitemformulaList
  End Function

  ''' <summary>
  ''' Builds one column per public property and one row per entity, which is the reverse of
  ''' ToListOfObjects.
  ''' </summary>
  Public Shared Function ToDataTable(ByVal oss_alm_subgroupitemformulaList As List(Of oss_alm_SubGroupItemFormula)) As DataTable
    ' An empty list returns Nothing, since the column types are taken from the first element
    ' below.
    If oss_alm_subgroupitemformulaList.Count = 0 Then
      Return Nothing
    End If
    Dim propertyInfoList() As PropertyInfo
    ' The schema comes from the first element's runtime type, so every later element must have the
    ' same properties.
    propertyInfoList = oss_alm_subgroupitemformulaList(0).GetType().GetProperties()
    Dim dt As DataTable = new DataTable()
    Dim p As Integer = 0
    For p = 0 To propertyInfoList.Length - 1
      Dim info As PropertyInfo = propertyInfoList(p)
        ' DataColumn cannot take a Nullable type, so nullable properties get a column of their
        ' underlying type instead.
        If info.PropertyType.IsGenericType = True Then
        ' For a property of type Nullable(Of Integer), ToString gives
        ' "System.Nullable`1[System.Int32]"; the text from "[" onward is "[System.Int32]", and
        ' removing the brackets leaves "System.Int32" for Type.GetType, which is called with
        ' throwOnError False and ignoreCase True.
        dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
        dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
      End If
    Next

    Dim rowCount As Integer = 0
    Dim oss_alm_subgroupitemformula As oss_alm_SubGroupItemFormula
    Dim row As DataRow
    For rowCount = 0 To oss_alm_subgroupitemformulaList.Count - 1
      oss_alm_subgroupitemformula = oss_alm_subgroupitemformulaList(rowCount)
      ' NewRow gives a row that already has this table's columns, and it only becomes part of the
      ' table when Rows.Add is called.
      row = dt.NewRow()
      For p = 0 To propertyInfoList.Length - 1
        Dim info As PropertyInfo = propertyInfoList(p)
        ' Properties that return Nothing are stored as DBNull.Value, so empty nullables appear as
        ' database-style nulls in the table.
        If (info.GetValue(oss_alm_subgroupitemformula, Nothing) Is Nothing) Then
          row(info.Name) = DBNull.Value
        Else
          row(info.Name) = info.GetValue(oss_alm_subgroupitemformula, Nothing)
        End If
      Next
      dt.Rows.Add(row)
    Next
    row = Nothing
    propertyInfoList = Nothing
  
    Return dt
  End Function


End Class
End Namespace
