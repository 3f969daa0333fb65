' Reads and writes rows of the rp_MapRatioFormulaToGroup table, and converts those rows to and
' from model objects and DataTables. Each row links a GroupId to a RatioFormulaBuilderId under the
' identity key GroupRatioFormulaId. Every public overload funnels into one full-parameter Insert,
' Update, Delete or Retrieve, which gets its Database from the given connection string name or,
' when that is empty, from ConfigManager.ConnectionStringName. SQL text is built with
' provider-specific parameter names from BuildParameterName, while free-text criteria are spliced
' in verbatim as the where clause. When a DbTransaction is passed, commands run on it and the
' connection is left to the caller; otherwise an open command connection is closed in Finally.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
#Region "Custom Namespace"
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer

''' <summary>
''' Holds only Shared members and no fields, so no state carries over between calls; each call
''' creates its own Database and command.
''' </summary>
Public Class rp_MapRatioFormulaToGroupDalc

#Region "Insert Function"

''' <summary>
''' Shortest Insert overload: it uses the default connection and no transaction, and it discards the
''' new identity because the literal 0 is passed to the ByRef parameter.
''' </summary>
Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup)
    Insert(rp_mapratioformulatogroup, Nothing, String.Empty, 0)
End Sub

Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, connectionStringName As String)
     Insert(rp_mapratioformulatogroup, Nothing, connectionStringName, 0)
End Sub
    
''' <summary>
''' Use this overload, or another one with a ByRef GroupRatioFormulaId, to receive the key generated
''' by the database.
''' </summary>
Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, ByRef GroupRatioFormulaId As Integer)
    Insert(rp_mapratioformulatogroup, Nothing, String.Empty, GroupRatioFormulaId)
End Sub

Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, connectionStringName As String, ByRef GroupRatioFormulaId as Integer)
    Insert(rp_mapratioformulatogroup, Nothing, connectionStringName, GroupRatioFormulaId)
End Sub

Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, transaction as System.Data.Common.DbTransaction, ByRef GroupRatioFormulaId As Integer)
    Insert(rp_mapratioformulatogroup, transaction, String.Empty, GroupRatioFormulaId)
End Sub

Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, transaction as System.Data.Common.DbTransaction, connectionStringName as String)
    Insert(rp_mapratioformulatogroup, transaction, connectionStringName, 0)
End Sub

Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, transaction as System.Data.Common.DbTransaction)
    Insert(rp_mapratioformulatogroup, transaction, String.Empty, 0)
End Sub

''' <summary>
''' Performs the insert for all the overloads. Six columns are written; GroupRatioFormulaId is not
''' in the column list, so the database assigns it and the value comes back only through the ByRef
''' argument. The model instance's own GroupRatioFormulaId is not set by this method.
''' </summary>
Public Shared Sub Insert(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef GroupRatioFormulaId As Integer)
    
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else 
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    
    Dim dbCommand As DbCommand
    Dim objectValue As Object
    
    Dim sqlCommand As New System.Text.StringBuilder()
    
    sqlCommand.Append("insert into rp_MapRatioFormulaToGroup(")
    sqlCommand.Append("[GroupId], [RatioFormulaBuilderId], [CreatedOn], [CreatedBy], [LastModifyOn], [LastModifiedBy]")
    sqlCommand.Append(") values( ")
    ' Each placeholder comes from the same BuildParameterName call used when the parameter is
    ' added below, so the command text and the parameter names agree for whichever provider is
    ' configured.
    sqlCommand.Append(String.Format("{0}", db.BuildParameterName("GroupId")))
    sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("RatioFormulaBuilderId")))
    sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
    sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
    sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifyOn")))
    sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))

    sqlCommand.Append(")")
    ' Appending select scope_identity() to the same command text makes ExecuteScalar return the
    ' identity generated by this insert. For example, if the new row gets key 57, the scalar is 57
    ' and CInt stores it in GroupRatioFormulaId.
    sqlCommand.Append(" select scope_identity()")
    dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
    
    ' A Nothing property is sent as DBNull, so the column is stored as NULL. Unlike Update, Insert
    ' does not treat Integer.MinValue as a null marker and writes it as it is.
    If rp_mapratioformulatogroup.GroupId IsNot Nothing Then
        objectValue = rp_mapratioformulatogroup.GroupId
    Else
        objectValue = DBNull.Value
    End If
    db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, objectValue)
    
    If rp_mapratioformulatogroup.RatioFormulaBuilderId IsNot Nothing Then
        objectValue = rp_mapratioformulatogroup.RatioFormulaBuilderId
    Else
        objectValue = DBNull.Value
    End If
    db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, objectValue)
    
    ' A date counts as unset either when it is Nothing or when it equals DateTime.MinValue; both
    ' cases send NULL, so a default-initialised DateTime never reaches the database.
    If rp_mapratioformulatogroup.CreatedOn IsNot Nothing AndAlso rp_mapratioformulatogroup.CreatedOn.Value <> DateTime.MinValue Then
        objectValue = rp_mapratioformulatogroup.CreatedOn
    Else
        objectValue = DBNull.Value
    End If
    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
    
    If rp_mapratioformulatogroup.CreatedBy IsNot Nothing Then
        objectValue = rp_mapratioformulatogroup.CreatedBy
    Else
        objectValue = DBNull.Value
    End If
    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
    
    If rp_mapratioformulatogroup.LastModifyOn IsNot Nothing AndAlso rp_mapratioformulatogroup.LastModifyOn.Value <> DateTime.MinValue Then
        objectValue = rp_mapratioformulatogroup.LastModifyOn
    Else
        objectValue = DBNull.Value
    End If
    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, objectValue)
    
    If rp_mapratioformulatogroup.LastModifiedBy IsNot Nothing Then
        objectValue = rp_mapratioformulatogroup.LastModifiedBy
    Else
        objectValue = DBNull.Value
    End If
    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
    
    Try
        If transaction Is Nothing Then
            GroupRatioFormulaId = CInt(db.ExecuteScalar(dbCommand))
        Else
            GroupRatioFormulaId = CInt(db.ExecuteScalar(dbCommand, transaction))
        End If
    
    Catch ex As Exception
    Throw ex
    Finally
        ' With a transaction the connection belongs to the caller and must stay open for later
        ' commands in that transaction, so only the non-transactional path closes a still-open
        ' connection here.
        If transaction Is Nothing AndAlso (dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open) Then
            dbCommand.Connection.Close()
        End If
    End Try
End Sub

#End Region

#Region "Update Function With or Without Criteria"

''' <summary>
''' Update overloads without criteria target the row whose GroupRatioFormulaId matches the model;
''' those with criteria use the caller's where text instead.
''' </summary>
Public Shared Function Update(ByVal rp_mapratioformulatogroup As rp_mapratioformulatogroup) As Integer
    Return Update(rp_mapratioformulatogroup, Nothing, Nothing, String.Empty)
End Function

Public Shared Function Update(ByVal rp_mapratioformulatogroup As rp_mapratioformulatogroup, transaction As System.Data.Common.DbTransaction) As Integer
      Return Update(rp_mapratioformulatogroup, Nothing, transaction, String.Empty)
End Function 

Public Shared Function Update(ByVal rp_mapratioformulatogroup As rp_mapratioformulatogroup, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
    Return Update(rp_mapratioformulatogroup, Nothing, transaction, connectionStringName)
End Function 

Public Shared Function Update(ByVal rp_mapratioformulatogroup As rp_mapratioformulatogroup, criteria As String) As Integer
    Return Update(rp_mapratioformulatogroup, criteria, Nothing, String.Empty)
End Function 

Public Shared Function Update(ByVal rp_mapratioformulatogroup As rp_mapratioformulatogroup, criteria As String, connectionStringName As String) As Integer
    Return Update(rp_mapratioformulatogroup, criteria, Nothing, connectionStringName)
End Function 


Public Shared Function Update(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
    Return Update(rp_mapratioformulatogroup, criteria, transaction, String.Empty)
End Function 

''' <summary>
''' Builds a partial update: only properties that are not Nothing appear in the set list, so a
''' property left Nothing keeps its stored value. Returns the number of affected rows as reported by
''' ExecuteNonQuery.
''' </summary>
Public Shared Function Update(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
    
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else 
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    
    Dim dbCommand As DbCommand
    Dim sqlCommand As System.Text.StringBuilder = New StringBuilder()
    
    ' The comma is added only when the builder already holds text, so the first assigned column
    ' has no leading separator. For example, with only GroupId and CreatedBy set and a provider
    ' whose parameter prefix is @, the list is GroupId = @GroupId, CreatedBy = @CreatedBy.
    If rp_mapratioformulatogroup.GroupId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        sqlCommand.Append(String.Format("GroupId = {0}", db.BuildParameterName("GroupId")))
    End If

    If rp_mapratioformulatogroup.RatioFormulaBuilderId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        sqlCommand.Append(String.Format("RatioFormulaBuilderId = {0}", db.BuildParameterName("RatioFormulaBuilderId")))
    End If

    If rp_mapratioformulatogroup.CreatedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        sqlCommand.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
    End If

    If rp_mapratioformulatogroup.CreatedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        sqlCommand.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
    End If

    If rp_mapratioformulatogroup.LastModifyOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        sqlCommand.Append(String.Format("LastModifyOn = {0}", db.BuildParameterName("LastModifyOn")))
    End If

    If rp_mapratioformulatogroup.LastModifiedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        sqlCommand.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
    End If


    ' If every property is Nothing there is nothing to set, so the method returns 0 without
    ' building a command or touching the database.
    If sqlCommand.Length = 0 Then
        Return 0
    End If

    ' Without criteria the statement is limited to the model's own key. With criteria the text is
    ' appended as it is and the model's GroupRatioFormulaId is ignored, so one call can change
    ' many rows.
    If String.IsNullOrEmpty(criteria) Then 
        sqlCommand.Append(String.Format("  where  GroupRatioFormulaId = {0}", db.BuildParameterName("GroupRatioFormulaId")))
    Else
        sqlCommand.Append(String.Format(" where {0}", criteria))
    End If
    
    ' The update verb is inserted at position 0 only now, because the emptiness check above relies
    ' on the builder holding nothing but the set list.
    sqlCommand.Insert(0, "update rp_MapRatioFormulaToGroup set ")
    dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
    
    ' Parameters are added under the same conditions as their set clauses, so every placeholder
    ' gets exactly one value. Integer.MinValue and DateTime.MinValue act as markers meaning write
    ' NULL. A caller clears a column this way, since Nothing means leave it unchanged.
    If rp_mapratioformulatogroup.GroupId IsNot Nothing Then
        If rp_mapratioformulatogroup.GroupId.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, rp_mapratioformulatogroup.GroupId)
        End If
    End If

    If rp_mapratioformulatogroup.RatioFormulaBuilderId IsNot Nothing Then
        If rp_mapratioformulatogroup.RatioFormulaBuilderId.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, rp_mapratioformulatogroup.RatioFormulaBuilderId)
        End If
    End If

    If rp_mapratioformulatogroup.CreatedOn IsNot Nothing Then
        If rp_mapratioformulatogroup.CreatedOn.Value = DateTime.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_mapratioformulatogroup.CreatedOn)
        End If
    End If

    If rp_mapratioformulatogroup.CreatedBy IsNot Nothing Then
        If rp_mapratioformulatogroup.CreatedBy.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_mapratioformulatogroup.CreatedBy)
        End If
    End If

    If rp_mapratioformulatogroup.LastModifyOn IsNot Nothing Then
        If rp_mapratioformulatogroup.LastModifyOn.Value = DateTime.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, rp_mapratioformulatogroup.LastModifyOn)
        End If
    End If

    If rp_mapratioformulatogroup.LastModifiedBy IsNot Nothing Then
        If rp_mapratioformulatogroup.LastModifiedBy.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_mapratioformulatogroup.LastModifiedBy)
        End If
    End If


    ' The key parameter is bound only when the key-based where clause was used; custom criteria
    ' have no such placeholder.
    If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(dbCommand, db.BuildParameterName("GroupRatioFormulaId"), DbType.Int32, rp_mapratioformulatogroup.GroupRatioFormulaId)
    End If
  
    Try
        If transaction Is Nothing Then
            Return db.ExecuteNonQuery(dbCommand)
        Else 
            Return db.ExecuteNonQuery(dbCommand, transaction)
        End If
    
        Catch ex As Exception
            Throw ex
    Finally
        If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
            dbCommand.Connection.Close()
        End If
    End Try
End Function

#End Region

#Region "Delete Functions"

''' <summary>
''' Overloads taking the model delete by its GroupRatioFormulaId. Overloads taking criteria pass
''' Nothing for the model and delete every row the criteria match.
''' </summary>
Public Shared Function Delete(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup) As Integer
    Return Delete(rp_mapratioformulatogroup, Nothing, Nothing, String.Empty)
End Function 

Public Shared Function Delete(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, transaction As System.Data.Common.DbTransaction) As Integer
    Return Delete(rp_mapratioformulatogroup, Nothing, transaction, String.Empty)
End Function 

Public Shared Function Delete(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
    Return Delete(rp_mapratioformulatogroup, Nothing, transaction, connectionStringName)
End Function 

Public Shared Function Delete(criteria As String) As Integer
    Return Delete(Nothing, criteria, Nothing, String.Empty)
End Function 

Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
    Return Delete(Nothing, criteria, Nothing, connectionStringName)
End Function 

Public Shared Function Delete(criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
    Return Delete(Nothing, criteria, transaction, String.Empty)
End Function 

''' <summary>
''' Precondition: when criteria is empty the model must not be Nothing, because its
''' GroupRatioFormulaId supplies the key parameter. Returns the count of deleted rows.
''' </summary>
Public Shared Function Delete(ByVal rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
    
    Dim dbCommand As DbCommand
    
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else 
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    
    Dim sqlCommand As New System.Text.StringBuilder()
    sqlCommand.AppendFormat("delete from rp_MapRatioFormulaToGroup")
      
    If String.IsNullOrEmpty(criteria) Then    
        sqlCommand.AppendFormat(" where GroupRatioFormulaId =  {0}", db.BuildParameterName("GroupRatioFormulaId"))
    Else
        ' Criteria are appended verbatim, so they must form a complete SQL condition valid against
        ' this table.
        sqlCommand.AppendFormat(" where {0}", criteria)    
    End If
    
    dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
    
    If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(dbCommand, db.BuildParameterName("GroupRatioFormulaId"), DbType.Int32, rp_mapratioformulatogroup.GroupRatioFormulaId)
    End If
    
    Try
        If transaction Is Nothing Then
            Return db.ExecuteNonQuery(dbCommand)
        Else
            Return db.ExecuteNonQuery(dbCommand, transaction)
        End If
        Catch ex As Exception
            Throw ex
    Finally
        If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
            dbCommand.Connection.Close()
        End If
    End Try
    
End Function
#End Region

#Region "Retrieve Functions"

''' <summary>
''' Selects all columns, optionally filtered by criteria appended verbatim after where; empty
''' criteria return every row. Results are copied into a list before the reader is closed, so
''' callers never hold an open reader.
''' </summary>
Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of rp_MapRatioFormulaToGroup)
    
    Dim db As Database
    
    Dim sqlQuery As String = "select * from rp_MapRatioFormulaToGroup"
    
    If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery += " where " + criteria
    End If
    
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else 
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    
    Dim reader As DbDataReader = Nothing
    
    Try
        ' The reader from ExecuteReader is cast to DbDataReader for BuildList, which reads it to
        ' the end before Finally closes it.
        reader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
        Return BuildList(reader)
    Catch ex As Exception
        Throw ex
    Finally
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then
            reader.Close()
        End If
    End Try
End Function

Public Shared Function Retrieve() As List(Of rp_MapRatioFormulaToGroup)
       Return Retrieve(String.Empty, String.Empty)
End Function

Public Shared Function Retrieve(criteria As String) As List(Of rp_MapRatioFormulaToGroup)
       Return Retrieve(criteria, String.Empty)
End Function

''' <summary>
''' The key is formatted into a criteria string and run through Retrieve. With no match the result
''' is Nothing, and if several rows matched, only the first would be returned.
''' </summary>
Public Shared Function RetrieveByKey(ByVal groupratioformulaid As Integer, connectionStringName As String) As rp_MapRatioFormulaToGroup
    Dim rp_mapratioformulatogroupList As List(Of rp_MapRatioFormulaToGroup) = Retrieve(String.Format("GroupRatioFormulaId = {0}", groupratioformulaid), connectionStringName)
    If rp_mapratioformulatogroupList.Count = 0 Then
        Return Nothing
    End If
    Return rp_mapratioformulatogroupList(0)
End Function

Public Shared Function RetrieveByKey(ByVal groupratioformulaid As Integer) As rp_MapRatioFormulaToGroup
    Return RetrieveByKey(groupratioformulaid, String.Empty)
End Function

#End Region

#Region "Build List and DataTable"

''' <summary>
''' Reads every remaining row of the reader and creates one model per row. Columns are looked up by
''' name, so the query must return all seven named columns. A NULL column skips the assignment and
''' leaves the property as a new instance has it.
''' </summary>
Private Shared Function BuildList(dataReader As DbDataReader) As List(Of rp_MapRatioFormulaToGroup)
    Dim rp_mapratioformulatogroupList As New List(Of rp_MapRatioFormulaToGroup)()
    
    Dim rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup
    
    While dataReader.Read()
    
        rp_mapratioformulatogroup = New rp_MapRatioFormulaToGroup()
        
        ' Values are converted with CInt or CDate, so a stored value that cannot convert raises an
        ' exception and ends the whole read.
        If Not Convert.IsDBNull(dataReader("GroupRatioFormulaId")) Then
            rp_mapratioformulatogroup.GroupRatioFormulaId = CInt(dataReader("GroupRatioFormulaId"))
        End If
        
        If Not Convert.IsDBNull(dataReader("GroupId")) Then
            rp_mapratioformulatogroup.GroupId = CInt(dataReader("GroupId"))
        End If
        
        If Not Convert.IsDBNull(dataReader("RatioFormulaBuilderId")) Then
            rp_mapratioformulatogroup.RatioFormulaBuilderId = CInt(dataReader("RatioFormulaBuilderId"))
        End If
        
        If Not Convert.IsDBNull(dataReader("CreatedOn")) Then
            rp_mapratioformulatogroup.CreatedOn = CDate(dataReader("CreatedOn"))
        End If
        
        If Not Convert.IsDBNull(dataReader("CreatedBy")) Then
            rp_mapratioformulatogroup.CreatedBy = CInt(dataReader("CreatedBy"))
        End If
        
        If Not Convert.IsDBNull(dataReader("LastModifyOn")) Then
            rp_mapratioformulatogroup.LastModifyOn = CDate(dataReader("LastModifyOn"))
        End If
        
        If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then
            rp_mapratioformulatogroup.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
        End If
        
        
        rp_mapratioformulatogroupList.Add(rp_mapratioformulatogroup)
    End While
    
    Return rp_mapratioformulatogroupList
End Function

#End Region

#Region "Other Functions"

''' <summary>
''' Maps DataTable rows onto models by reflection: each public property of the model is filled from
''' the column of the same name, so the table needs a column for every property. Returns Nothing,
''' not an empty list, when the table has no rows.
''' </summary>
Public Shared Function ToListOfObjects(dt As DataTable) As List(Of rp_MapRatioFormulaToGroup)
    Dim rp_mapratioformulatogroupList As List(Of rp_MapRatioFormulaToGroup)
    
    If dt.Rows.Count = 0 Then
        Return Nothing
    Else
        rp_mapratioformulatogroupList = New List(Of rp_MapRatioFormulaToGroup)()
    End If
   
    Dim rp_mapratioformulatogroup As New rp_MapRatioFormulaToGroup()
    ' The property list is read once from a throwaway instance and reused for every row.
    Dim pl As Reflection.PropertyInfo() = rp_mapratioformulatogroup.[GetType]().GetProperties()
    
    For Each dr As DataRow In dt.Rows
    
        rp_mapratioformulatogroup = New rp_MapRatioFormulaToGroup()
     
        For Each p As Reflection.PropertyInfo In pl
      
            ' DBNull becomes Nothing; other values are assigned as they are, so each column's type
            ' must be assignable to its property, such as an Int32 column to an Integer? property.
            If dr(p.Name) Is DBNull.Value Then
                p.SetValue(rp_mapratioformulatogroup, Nothing, Nothing)
            Else
                p.SetValue(rp_mapratioformulatogroup, dr(p.Name), Nothing)
            End If
        Next
    
        rp_mapratioformulatogroupList.Add(rp_mapratioformulatogroup)
    
    Next
    rp_mapratioformulatogroup = Nothing
    pl = Nothing
    Return rp_mapratioformulatogroupList
End Function

 ''' <summary>
 ''' Builds a DataTable with one column for each public property of the first list element, then
 ''' adds one row per element. An empty list returns Nothing.
 ''' </summary>
 Public Shared Function ToDataTable(ByVal rp_mapratioformulatogroupList As List(Of rp_MapRatioFormulaToGroup)) As DataTable
    
    If rp_mapratioformulatogroupList.Count = 0 Then
        Return Nothing    
    End If
    
    Dim pl As Reflection.PropertyInfo() = rp_mapratioformulatogroupList(0).[GetType]().GetProperties()
    
    Dim dt As New DataTable()
    
    Dim index As Integer= 0
    While index < pl.Length
        Dim p As Reflection.PropertyInfo = pl(index)
        ' A DataColumn cannot hold a Nullable type, so the underlying type is taken from the type
        ' name. System.Nullable`1[System.Int32] is cut from its first bracket and stripped of
        ' brackets to give System.Int32. Type.GetType then resolves that name case-insensitively,
        ' without throwing.
        If p.PropertyType.IsGenericType Then
            dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
            dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
        End If
        index = index + 1
    End While
    
    index = 0
    
    Dim dr As DataRow
    
    While index < rp_mapratioformulatogroupList.Count
        Dim rp_mapratioformulatogroup As rp_MapRatioFormulaToGroup = rp_mapratioformulatogroupList(index)
        dr = dt.NewRow()
        
        For Each p As Reflection.PropertyInfo In pl
            ' Nothing values, including unset nullable properties, are stored as DBNull so that
            ' the row accepts them.
            If p.GetValue(rp_mapratioformulatogroup, Nothing) Is Nothing Then
                dr(p.Name) = DBNull.Value
            Else
                dr(p.Name) = p.GetValue(rp_mapratioformulatogroup, Nothing)
            End If
        Next
        
        dt.Rows.Add(dr)
    
        index = index + 1
    End While
    dr = Nothing    
    pl = Nothing
    Return dt
End Function

#End Region

End Class
End Namespace
