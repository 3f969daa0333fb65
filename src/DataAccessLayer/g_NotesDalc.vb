Imports System.Data
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Reflection
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Static helpers that write and read g_Notes rows with SQL text built at run time through the
''' Enterprise Library Database object. The shorter overloads of each operation fill in Nothing or
''' an empty string and call the longest one, and no state is kept between calls.
''' </summary>
Public Class g_NotesDalc

#Region "Insert Methods"


#Region "Insert Method g_Notes"

''' <summary>
''' Overloads without a ByRef id keep the generated key in a local and then discard it. Overloads
''' that take a ByRef id receive the key after the insert.
''' </summary>
Public shared Sub Insert(g_notes as g_Notes)
	dim NotesId as Integer = 0
	Insert(g_notes,Nothing, string.Empty, NotesId)
End Sub

Public shared Sub Insert(g_notes as g_Notes, connectionStringName as String)
	dim NotesId as Integer = 0
	Insert(g_notes,Nothing, connectionStringName, NotesId)
End Sub

Public shared Sub Insert(g_notes as g_Notes, Byref NotesId as Integer)
	Insert(g_notes,Nothing, string.Empty, NotesId)
End Sub

Public shared Sub Insert(g_notes as g_Notes, connectionStringName as String, byref NotesId as Integer)
    Insert(g_notes,Nothing, connectionStringName, NotesId)
End Sub

Public shared Sub Insert(g_notes as g_Notes, transaction as DbTransaction, byref NotesId as Integer)
	Insert(g_notes,transaction, string.Empty, NotesId)
End Sub

Public shared Sub Insert(g_notes as g_Notes, transaction as DbTransaction, connectionStringName as String)
	dim NotesId as Integer = 0
	Insert(g_notes,transaction, connectionStringName, NotesId)
End Sub

Public shared Sub Insert(g_notes as g_Notes, transaction as DbTransaction)
	dim NotesId as Integer = 0
	Insert(g_notes,transaction, string.Empty, NotesId)
End Sub

''' <summary>
''' An empty or Nothing connectionStringName falls back to the configured default name. A Nothing
''' transaction runs the insert outside any caller transaction. All six listed columns are always
''' written and NotesId is never among them, so the table itself must generate that key.
''' </summary>
Public shared Sub Insert(g_notes as g_Notes, transaction as DbTransaction, connectionStringName as String, byref NotesId as Integer)

    ' The same fallback appears in every method that opens a Database, so an empty string and
    ' Nothing behave alike for connectionStringName.
    Dim db as Database = If(string.IsNullOrEmpty(connectionStringName),DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))

    Dim cmd as DBCommand
    Dim sqlCmd as StringBuilder = new StringBuilder()
    sqlCmd.Append("insert into g_Notes(")

    sqlCmd.Append("[Notes], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ParentNotesId]")
    sqlCmd.Append(") values( ")
    sqlCmd.AppendFormat("{0}",db.BuildParameterName("Notes"))
    sqlCmd.AppendFormat(",{0}",db.BuildParameterName("CreatedBy"))
    sqlCmd.AppendFormat(",{0}",db.BuildParameterName("CreatedOn"))
    sqlCmd.AppendFormat(",{0}",db.BuildParameterName("LastModifiedBy"))
    sqlCmd.AppendFormat(",{0}",db.BuildParameterName("LastModifiedOn"))
    sqlCmd.AppendFormat(",{0}",db.BuildParameterName("ParentNotesId"))
    sqlCmd.Append(")")
    ' Running select scope_identity() in the same batch makes ExecuteScalar return the key
    ' generated by this insert. That value is then converted into the Integer NotesId.
    sqlCmd.Append(" select scope_identity()")

	cmd = db.GetSqlStringCommand(sqlCmd.ToString())
    
    ' A property that is Nothing is sent as DBNull.Value, so its column is stored as NULL. Unlike
    ' Update, no Integer.MinValue or default-date value is turned into NULL here.
    Dim Notes As Object
    if g_notes.Notes IsNot Nothing then
        Notes = g_notes.Notes
    Else
        Notes = DBNull.Value
    End if
    db.AddInParameter(cmd, db.BuildParameterName("Notes"), DbType.String, Notes)

    Dim CreatedBy As Object
    if g_notes.CreatedBy IsNot Nothing then
        CreatedBy = g_notes.CreatedBy
    Else
        CreatedBy = DBNull.Value
    End if
    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, CreatedBy)

    Dim CreatedOn As Object
    if g_notes.CreatedOn IsNot Nothing then
        CreatedOn = g_notes.CreatedOn
    Else
        CreatedOn = DBNull.Value
    End if
    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOn)

    Dim LastModifiedBy As Object
    if g_notes.LastModifiedBy IsNot Nothing then
        LastModifiedBy = g_notes.LastModifiedBy
    Else
        LastModifiedBy = DBNull.Value
    End if
    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedBy)

    Dim LastModifiedOn As Object
    if g_notes.LastModifiedOn IsNot Nothing then
        LastModifiedOn = g_notes.LastModifiedOn
    Else
        LastModifiedOn = DBNull.Value
    End if
    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOn)

    Dim ParentNotesId As Object
    if g_notes.ParentNotesId IsNot Nothing then
        ParentNotesId = g_notes.ParentNotesId
    Else
        ParentNotesId = DBNull.Value
    End if
    db.AddInParameter(cmd, db.BuildParameterName("ParentNotesId"), DbType.Int32, ParentNotesId)


    ' With a transaction the command runs on the caller's connection. Without one, the Database
    ' object supplies the connection.
    Try
		If transaction Is Nothing Then
			NotesId = db.ExecuteScalar(cmd)
		Else
			NotesId = db.ExecuteScalar(cmd, transaction)
		End if
    Catch ex as Exception
        Throw ex
    Finally
		' The connection is closed only when no transaction was given. A transaction's connection
		' has to stay open until the caller commits or rolls back.
		If transaction Is Nothing Then
			If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close
		End if
    End Try
End Sub
#End Region

#End Region

#Region "Update Methods"


#Region "Update Method g_Notes"

''' <summary>
''' When criteria is Nothing, the row is matched by g_notes.NotesId. When a criteria string is
''' given, it replaces that match entirely.
''' </summary>
Public shared Function Update(g_notes as g_Notes) As Integer
    Dim affectedRows as Integer  = Update(g_notes,Nothing,nothing, string.Empty)
    Return affectedRows
End function


Public shared Function Update(g_notes as g_Notes, transaction as DbTransaction) As Integer
    Dim affectedRows as Integer  = Update(g_notes,Nothing,transaction, string.Empty)
    Return affectedRows
End function

Public shared Function Update(g_notes as g_Notes, transaction as DbTransaction, connectionStringName as String) As Integer
    Dim affectedRows as Integer  = Update(g_notes,Nothing,transaction, connectionStringName)
    Return affectedRows
End function

Public shared Function Update(g_notes as g_Notes, criteria as String) As Integer
    Dim affectedRows as Integer  = Update(g_notes,criteria,Nothing, string.Empty)
    Return affectedRows
End function

Public shared Function Update(g_notes as g_Notes, criteria as String, connectionStringName as String) As Integer
    Dim affectedRows as Integer  = Update(g_notes,criteria,Nothing, connectionStringName)
    Return affectedRows
End function

Public shared Function Update(g_notes as g_Notes, criteria as String, transaction as DbTransaction) As Integer
    Dim affectedRows as Integer  = Update(g_notes,criteria,transaction, string.Empty)
    Return affectedRows
End function

''' <summary>
''' The SET list is built only from properties that are not Nothing, so Nothing means the column is
''' left unchanged. The method returns the number of rows affected. For example, with only Notes and
''' ParentNotesId set and no criteria, the text becomes update g_Notes set Notes = p, ParentNotesId
''' = p where NotesId = p, where each p is the parameter name built for that column.
''' </summary>
Public shared Function Update(g_notes as g_Notes, criteria as String, transaction as DbTransaction, connectionStringName as String) As Integer

    Dim db as Database = If(string.IsNullOrEmpty(connectionStringName),DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
    Dim cmd as DBCommand

    Dim sqlCmd as StringBuilder = new StringBuilder()
    
    if g_notes.Notes IsNot Nothing Then
        ' A comma is added only when an earlier assignment is already in the builder, so the list
        ' never starts with a separator.
        if not string.IsNullOrEmpty(sqlCmd.ToString()) Then
            sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("Notes = {0}",db.BuildParameterName("Notes"))
    End if
    if g_notes.CreatedBy IsNot Nothing Then
        if not string.IsNullOrEmpty(sqlCmd.ToString()) Then
            sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("CreatedBy = {0}",db.BuildParameterName("CreatedBy"))
    End if
    if g_notes.CreatedOn IsNot Nothing Then
        if not string.IsNullOrEmpty(sqlCmd.ToString()) Then
            sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("CreatedOn = {0}",db.BuildParameterName("CreatedOn"))
    End if
    if g_notes.LastModifiedBy IsNot Nothing Then
        if not string.IsNullOrEmpty(sqlCmd.ToString()) Then
            sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("LastModifiedBy = {0}",db.BuildParameterName("LastModifiedBy"))
    End if
    if g_notes.LastModifiedOn IsNot Nothing Then
        if not string.IsNullOrEmpty(sqlCmd.ToString()) Then
            sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("LastModifiedOn = {0}",db.BuildParameterName("LastModifiedOn"))
    End if
    if g_notes.ParentNotesId IsNot Nothing Then
        if not string.IsNullOrEmpty(sqlCmd.ToString()) Then
            sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("ParentNotesId = {0}",db.BuildParameterName("ParentNotesId"))
    End if

    ' When no property is set, no command is built or run and 0 is returned, the same result as an
    ' update that touched no rows.
    If sqlCmd.Length = 0 Then
        Return 0
    End If

    if string.IsNullOrEmpty(criteria) then
        sqlCmd.AppendFormat("  where  NotesId = {0}",db.BuildParameterName("NotesId"))
    Else
		' criteria is placed as raw SQL text after where, so it must be a complete condition. It
		' can match any number of rows, and every matched row receives the same values.
		sqlCmd.AppendFormat(" where {0}",criteria)
	End if
    ' The update prefix is inserted last because the empty check above depends on the builder
    ' holding only the SET list.
    sqlCmd.Insert(0, "update g_Notes set ")

	cmd = db.GetSqlStringCommand(sqlCmd.ToString())
	
    ' Each parameter is added under the same condition that added its SET clause, which keeps
    ' placeholders and parameters one to one. Notes has no sentinel value, so an empty string is
    ' stored as an empty string.
    if g_notes.Notes IsNot Nothing Then
        db.AddInParameter(cmd, db.BuildParameterName("Notes"), DbType.String, g_notes.Notes)
    End if
    if g_notes.CreatedBy IsNot Nothing Then
        ' Because Nothing already means leave the column unchanged, Integer.MinValue on a set
        ' Int32 property is the way to store NULL. For example, CreatedBy = Integer.MinValue is
        ' sent as DBNull.
        If (g_notes.CreatedBy.Value = Integer.MinValue) Then
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_notes.CreatedBy)
        End If
    End if
    if g_notes.CreatedOn IsNot Nothing Then
        ' Comparing a Date to Nothing tests for the default date, DateTime.MinValue, and that
        ' value is likewise written as NULL.
        If (g_notes.CreatedOn.Value = Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else        
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_notes.CreatedOn)
        End If
    End if
    if g_notes.LastModifiedBy IsNot Nothing Then
        If (g_notes.LastModifiedBy.Value = Integer.MinValue) Then
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_notes.LastModifiedBy)
        End If
    End if
    if g_notes.LastModifiedOn IsNot Nothing Then
        If (g_notes.LastModifiedOn.Value = Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_notes.LastModifiedOn)
        End If
    End if
    if g_notes.ParentNotesId IsNot Nothing Then
        If (g_notes.ParentNotesId.Value = Integer.MinValue) Then
            db.AddInParameter(cmd, db.BuildParameterName("ParentNotesId"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(cmd, db.BuildParameterName("ParentNotesId"), DbType.Int32, g_notes.ParentNotesId)
        End If
    End if

    ' NotesId is bound only when the key clause was used. When criteria is present, the entity's
    ' NotesId is ignored.
    if string.IsNullOrEmpty(criteria) then
        db.AddInParameter(cmd, db.BuildParameterName("NotesId"), DbType.Int32, g_notes.NotesId)
    End if

    Dim affectedRows as Integer
    Try
        if transaction Is Nothing Then
            affectedRows = db.ExecuteNonQuery(cmd)
        Else
            affectedRows = db.ExecuteNonQuery(cmd, transaction)
        End If
    Catch ex as Exception
        Throw ex
    Finally
        if transaction Is Nothing Then
            If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close
        End If
    End Try
    Return affectedRows
End Function

#End Region

#End Region

#Region "Delete Methods"

#Region "Delete Method g_Notes"

Public shared Function Delete(g_notes as g_Notes) As Integer
    Dim affectedRows as Integer  = Delete(g_notes, Nothing, Nothing, string.Empty)
    Return affectedRows
End function

Public shared Function Delete(g_notes as g_Notes, transaction as DbTransaction) As Integer
    Dim affectedRows as Integer  = Delete(g_notes, Nothing, transaction, string.Empty)
    Return affectedRows
End function

Public shared Function Delete(g_notes as g_Notes, transaction as DbTransaction, connectionStringName as String) As Integer
    Dim affectedRows as Integer  = Delete(g_notes, Nothing, transaction, connectionStringName)
    Return affectedRows
End function

Public shared Function Delete(criteria as String) As Integer
    Dim affectedRows as Integer  = Delete(Nothing, criteria, Nothing, string.Empty)
    Return affectedRows
End function

Public shared Function Delete(criteria as String, connectionStringName as String) As Integer
    Dim affectedRows as Integer  = Delete(Nothing, criteria, Nothing, connectionStringName)
    Return affectedRows
End function

Public shared Function Delete(criteria as String, transaction as DbTransaction) As Integer
    Dim affectedRows as Integer  = Delete(Nothing, criteria, transaction, string.Empty)
    Return affectedRows
End function

''' <summary>
''' Rows are deleted by g_notes.NotesId when criteria is empty, otherwise by the criteria text. The
''' criteria-only overloads pass Nothing for g_notes, so they depend on a non-empty criteria. The
''' method returns the rows affected, for example 0 when no row has that id.
''' </summary>
Public shared Function Delete(g_notes as g_Notes, criteria as String, transaction as DbTransaction, connectionStringName as String) As Integer

    Dim db as Database = If(string.IsNullOrEmpty(connectionStringName),DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))

    Dim cmd as DBCommand
    Dim affectedRows as Integer

    Dim sqlCmd as StringBuilder = new StringBuilder()
    sqlCmd.AppendFormat("delete from g_Notes")

    if string.IsNullOrEmpty(criteria) then
        sqlCmd.AppendFormat(" where NotesId =  {0}",db.BuildParameterName("NotesId"))
    else
		sqlCmd.AppendFormat(" where {0}",criteria)
	end if

    cmd = db.GetSqlStringCommand(sqlCmd.ToString())
    
    ' The key parameter is added under the same test as the key clause, so the text and the
    ' parameters always agree.
    if string.IsNullOrEmpty(criteria) then
        db.AddInParameter(cmd, db.BuildParameterName("NotesId"), DbType.Int32, g_notes.NotesId)
    End if

    Try
        If transaction Is Nothing Then
            affectedRows = db.ExecuteNonQuery(cmd)
        Else
            affectedRows = db.ExecuteNonQuery(cmd, transaction)
        End if
    Catch ex as Exception
        Throw ex
    Finally
        If transaction Is Nothing Then
            If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close
        End if
    End Try

    Return affectedRows
End Function

#End Region

#End Region

#Region "Retrieve Methods"

#Region "Retrieve Method g_Notes"

''' <summary>
''' The method reads every column of the rows that match, or of all rows when criteria is empty, and
''' maps them through BuildList. The reader is closed in Finally whether or not the mapping throws.
''' </summary>
Public Shared Function Retrieve(criteria as String,connectionStringName as String) As List(Of g_Notes)
    Dim sqlQuery as String = "select * from g_Notes"
    If not string.IsNullOrEmpty(criteria)  Then
		' criteria is raw SQL after where. For example, NotesId = 7 gives select * from g_Notes
		' where NotesId = 7.
		sqlQuery += " where " & criteria
	End if
    Dim db as Database = If(string.IsNullOrEmpty(connectionStringName),DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
    Dim dataReader As IDataReader = Nothing
    Try
        dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
        Return BuildList(dataReader)
    Catch ex as Exception
        throw ex
    Finally
        if dataReader IsNot Nothing Then
            If Not dataReader.IsClosed Then
                dataReader.Close  
            End If
        End If
    End Try
End Function

Public Shared Function Retrieve() As List(Of g_Notes)
    Dim g_notesList = Retrieve(string.Empty, string.Empty)
    Return g_notesList
End Function

Public Shared Function Retrieve(criteria as String) As List(Of g_Notes)
    Dim g_notesList = Retrieve(criteria, string.Empty)
    Return g_notesList
End Function

''' <summary>
''' The key is formatted into a criteria string, and the first row returned is the result. When
''' nothing matches, Nothing is returned. If NotesId is unique, at most one row comes back.
''' </summary>
Public shared Function RetrieveByKey(notesid As Integer,connectionStringName as String) As g_Notes
    Dim notesList as List(Of g_Notes) = Retrieve(string.Format("NotesId = {0}",notesid),connectionStringName)
    if notesList.count = 0 Then
        return Nothing
    End If
    Return notesList(0)
End function

Public shared Function RetrieveByKey(notesid As Integer) As g_Notes
    Dim notes as g_Notes = RetrieveByKey(notesid, string.Empty)
    Return notes
End function

#End Region

#Region "Build List Method"

''' <summary>
''' The reader is consumed forward to its end, producing one g_Notes per row. A DBNull column leaves
''' its property at the value a new g_Notes starts with. Columns are looked up by name, so a reader
''' missing any of the seven columns makes the lookup throw.
''' </summary>
Private Shared Function BuildList(dataReader as IDataReader) As List(Of g_Notes)
    Dim g_notesList as List(Of g_Notes) = new List(Of g_Notes)
    While dataReader.Read()
        Dim g_notes as g_Notes = new g_Notes()
	
        If Not IsDBNull(dataReader("NotesId")) Then
            g_notes.NotesId = CType(dataReader("NotesId"), Integer)
        End If
        If Not IsDBNull(dataReader("Notes")) Then
            g_notes.Notes = CType(dataReader("Notes"), String)
        End If
        If Not IsDBNull(dataReader("CreatedBy")) Then
            g_notes.CreatedBy = CType(dataReader("CreatedBy"), Integer)
        End If
        If Not IsDBNull(dataReader("CreatedOn")) Then
            g_notes.CreatedOn = CType(dataReader("CreatedOn"), Date)
        End If
        If Not IsDBNull(dataReader("LastModifiedBy")) Then
            g_notes.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
        End If
        If Not IsDBNull(dataReader("LastModifiedOn")) Then
            g_notes.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
        End If
        If Not IsDBNull(dataReader("ParentNotesId")) Then
            g_notes.ParentNotesId = CType(dataReader("ParentNotesId"), Integer)
        End If

        g_notesList.Add(g_notes)
    End While
    return g_notesList
End Function

#End Region

#Region "Generic Mapping Methods"

''' <summary>
''' Each DataRow is mapped to a new g_Notes by reflection, matching every public property to a
''' column of the same name. A table that lacks one of those columns makes the lookup throw. An
''' empty table gives Nothing rather than an empty list.
''' </summary>
Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_Notes)
    If dt.Rows.Count = 0 Then
        Return Nothing
    End If
    Dim g_notesList = New List(Of g_Notes)()
    ' This instance only supplies the property list; each row gets its own new object.
    Dim g_notes As New g_Notes()
    Dim properties As PropertyInfo() =g_notes.[GetType]().GetProperties()
    For iCount As Integer = 0 To dt.Rows.Count - 1
        Dim dr As DataRow = dt.Rows(iCount)
        Dim newg_notes = New g_Notes()

        For Each [property] As PropertyInfo In properties
            If dr([property].Name) Is DBNull.Value Then
                [property].SetValue(newg_notes, Nothing, Nothing)
            Else
                ' The cell value is assigned as it is, so the column's type must already be
                ' assignable to the property's type, or SetValue throws.
                [property].SetValue(newg_notes, dr([property].Name), Nothing)
            End If
        Next
        g_notesList.Add(newg_notes)
    Next
    g_notes = Nothing
    properties = Nothing
    Return g_notesList
End Function

''' <summary>
''' The table's columns mirror the properties of the first item's runtime type, followed by one row
''' per item, and Nothing values become DBNull. An empty list gives Nothing.
''' </summary>
Public Shared Function ToDataTable(g_notesList As List(Of g_Notes)) As DataTable
    If g_notesList.Count = 0 Then
        Return Nothing
    End If
    Dim properties As PropertyInfo() = g_notesList(0).[GetType]().GetProperties()
    Dim g_notesTable = New DataTable()
    For Each [property] As PropertyInfo In properties
        ' A DataColumn cannot take a Nullable type, so a generic property type is reduced to the
        ' type name inside its brackets. For example, System.Nullable`1[System.Int32] becomes
        ' System.Int32, which is then resolved case-insensitively without throwing.
        If [property].PropertyType.IsGenericType Then
            g_notesTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
            g_notesTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
        End If
    Next
    For iCount As Integer = 0 To g_notesList.Count - 1
        Dim g_notes = g_notesList(iCount)
        Dim newRow As DataRow = g_notesTable.NewRow()
        For Each [property] As PropertyInfo In properties
            If [property].GetValue(g_notes, Nothing) Is Nothing Then
                newRow([property].Name) = DBNull.Value
            Else
                newRow([property].Name) =[property].GetValue(g_notes, Nothing)
            End If
        Next
        g_notesTable.Rows.Add(newRow)
    Next
    properties = Nothing
    Return g_notesTable
End Function

#End Region

#End Region

End Class
End Namespace
