#Region "Namespace"
Imports System
Imports System.Data
Imports System.Linq
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
#End Region

Namespace DataAccessLayer
''' <summary>
''' Persists and reads p_MeetingFrequency rows for p_MeetingFrequency objects, and converts lists of
''' those objects to and from DataTable. Each overload group funnels into one full method. That
''' method takes the given connection string name, or ConfigManager.ConnectionStringName when the
''' name is empty, and builds parameterized SQL through BuildParameterName. It then runs the SQL
''' either on its own or inside the caller's DbTransaction. When no transaction is given, any
''' connection still open on the command is closed afterwards; a supplied transaction's connection
''' is left to the caller. Reads go through Retrieve, which hands its reader to BuildList, and
''' RetrieveByKey is a key filter over Retrieve.
''' </summary>
Public Class p_MeetingFrequencyDalc

#Region "Insert Overloads"
''' <summary>
''' Inserts on the default connection with no transaction; the new identity is written into a local
''' that starts at 0 and is then dropped.
''' </summary>
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency)
	Dim MeetingFrequencyId As Integer = Nothing
	Insert(p_meetingfrequency, Nothing, String.Empty, MeetingFrequencyId)
End Sub
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal connectionStringName As String)
	Dim MeetingFrequencyId As Integer = Nothing
	Insert(p_meetingfrequency, Nothing, connectionStringName, MeetingFrequencyId)
End Sub
''' <summary>
''' Returns the identity of the inserted row through MeetingFrequencyId, using the default
''' connection and no transaction.
''' </summary>
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency, ByRef MeetingFrequencyId As Integer)
	Insert(p_meetingfrequency, Nothing, String.Empty, MeetingFrequencyId)
End Sub
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal connectionStringName As String, ByRef MeetingFrequencyId As Integer)
	Insert(p_meetingfrequency, Nothing, connectionStringName, MeetingFrequencyId)
End Sub
''' <summary>
''' Runs the insert inside the caller's transaction, so the row only becomes permanent when the
''' caller commits.
''' </summary>
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction, ByRef MeetingFrequencyId As Integer)
	Insert(p_meetingfrequency, transaction, String.Empty, MeetingFrequencyId)
End Sub
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
	Dim MeetingFrequencyId As Integer = Nothing
	Insert(p_meetingfrequency, transaction, connectionStringName, MeetingFrequencyId)
End Sub
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction)
	Dim MeetingFrequencyId As Integer = Nothing
	Insert(p_meetingfrequency, transaction, String.Empty, MeetingFrequencyId)
End Sub
''' <summary>
''' Builds one batch: an INSERT naming the nine data columns, followed by select scope_identity(),
''' so the key generated for this row comes back as the command's scalar result. MeetingFrequencyId
''' itself is not inserted.
''' </summary>
Public Shared Sub Insert(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MeetingFrequencyId As Integer)
	Dim database As Database
	' A Nothing or empty name falls back to the configured default, which every public overload
	' relies on when it passes String.Empty.
	If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim sqlCommand As DbCommand
	Dim obj As Object
	Dim sql As New StringBuilder
	sql.Append("insert into p_MeetingFrequency(")
	sql.Append("[CommitteeId], [ApplicableDate], [Frequency], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
	sql.Append(") values( ")
	sql.AppendFormat("{0}", database.BuildParameterName("CommitteeId"))
	sql.AppendFormat(", {0}", database.BuildParameterName("ApplicableDate"))
	sql.AppendFormat(", {0}", database.BuildParameterName("Frequency"))
	sql.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
	sql.AppendFormat(", {0}", database.BuildParameterName("Status"))
	sql.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
	sql.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
	sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
	sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
	sql.Append(")")
	sql.Append(" select scope_identity()")
	' Placeholders and parameters share the names from BuildParameterName, so values are bound by
	' name rather than by their position in the column list.
	sqlCommand = database.GetSqlStringCommand(sql.ToString())
	' A property that is Nothing is sent as DBNull, so the column gets NULL or whatever the table
	' allows for a missing value.
	If p_meetingfrequency.CommitteeId IsNot Nothing Then
		obj = p_meetingfrequency.CommitteeId
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("CommitteeId"), DbType.Int32, obj)
	' Dates equal to DateTime.MinValue are also sent as NULL. Integer and decimal properties here
	' are sent as given whenever they are not Nothing, including their MinValue.
	If p_meetingfrequency.ApplicableDate IsNot Nothing AndAlso p_meetingfrequency.ApplicableDate.Value <> DateTime.MinValue Then
		obj = p_meetingfrequency.ApplicableDate
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("ApplicableDate"), DbType.DateTime, obj)
	If p_meetingfrequency.Frequency IsNot Nothing Then
		obj = p_meetingfrequency.Frequency
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("Frequency"), DbType.Decimal, obj)
	If p_meetingfrequency.Remarks IsNot Nothing Then
		obj = p_meetingfrequency.Remarks
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("Remarks"), DbType.String, obj)
	If p_meetingfrequency.Status IsNot Nothing Then
		obj = p_meetingfrequency.Status
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("Status"), DbType.Int32, obj)
	If p_meetingfrequency.CreatedBy IsNot Nothing Then
		obj = p_meetingfrequency.CreatedBy
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, obj)
	If p_meetingfrequency.CreatedOn IsNot Nothing AndAlso p_meetingfrequency.CreatedOn.Value <> DateTime.MinValue Then
		obj = p_meetingfrequency.CreatedOn
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
	If p_meetingfrequency.LastModifiedBy IsNot Nothing Then
		obj = p_meetingfrequency.LastModifiedBy
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
	If p_meetingfrequency.LastModifiedOn IsNot Nothing AndAlso p_meetingfrequency.LastModifiedOn.Value <> DateTime.MinValue Then
		obj = p_meetingfrequency.LastModifiedOn
	Else
		obj = DBNull.Value
	End If
	database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

	Try
		If transaction Is Nothing Then
			' scope_identity yields a numeric scalar that CInt converts. For example, a new row
			' given identity 42 leaves MeetingFrequencyId = 42 for the caller.
			MeetingFrequencyId = CInt(database.ExecuteScalar(sqlCommand))
		Else
			MeetingFrequencyId = CInt(database.ExecuteScalar(sqlCommand, transaction))
		End If
	Catch ex As Exception
		Throw ex
	Finally
		' Closes only when this method ran without a transaction. With a transaction, the
		' connection belongs to the caller and must stay open for later commands and the commit or
		' rollback.
		If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
			sqlCommand.Connection.Close()
		End If
	End Try

End Sub
#End Region

#Region "Update Overloads"
''' <summary>
''' Without criteria, the update targets the single row whose key equals
''' p_meetingfrequency.MeetingFrequencyId.
''' </summary>
Public Shared Function Update(ByVal p_meetingfrequency As p_MeetingFrequency) As Integer
	Return Update(p_meetingfrequency, Nothing, Nothing, String.Empty)
End Function
Public Shared Function Update(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction) As Integer
	Return Update(p_meetingfrequency, Nothing, transaction, String.Empty)
End Function
Public Shared Function Update(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
	Return Update(p_meetingfrequency, Nothing, transaction, connectionStringName)
End Function
''' <summary>
''' With criteria, the text becomes the WHERE clause word for word and the object's key is not used,
''' so one call can change every matching row.
''' </summary>
Public Shared Function Update(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal criteria As String) As Integer
	Return Update(p_meetingfrequency, criteria, Nothing, String.Empty)
End Function
Public Shared Function Update(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal criteria As String, ByVal connectionStringName As String) As Integer
	Return Update(p_meetingfrequency, criteria, Nothing, connectionStringName)
End Function
Public Shared Function Update(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
	Return Update(p_meetingfrequency, criteria, transaction, String.Empty)
End Function
''' <summary>
''' Returns the affected row count, or 0 without touching the database when the object has no
''' property set.
''' </summary>
Public Shared Function Update(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

	Dim database As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	Dim sqlCommand As DbCommand
	Dim sql As New StringBuilder
	' Only properties that are not Nothing enter the SET list, so a property left Nothing keeps
	' its current column value. A comma goes before every entry except the first.
	If p_meetingfrequency.CommitteeId IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("CommitteeId = {0}", database.BuildParameterName("CommitteeId"))
	End If
	If p_meetingfrequency.ApplicableDate IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("ApplicableDate = {0}", database.BuildParameterName("ApplicableDate"))
	End If
	If p_meetingfrequency.Frequency IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("Frequency = {0}", database.BuildParameterName("Frequency"))
	End If
	If p_meetingfrequency.Remarks IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
	End If
	If p_meetingfrequency.Status IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("Status = {0}", database.BuildParameterName("Status"))
	End If
	If p_meetingfrequency.CreatedBy IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
	End If
	If p_meetingfrequency.CreatedOn IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
	End If
	If p_meetingfrequency.LastModifiedBy IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
	End If
	If p_meetingfrequency.LastModifiedOn IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
		sql.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
	End If

	' An empty SET list would give invalid SQL, so the method stops here and reports 0 rows.
	If sql.Length = 0 Then
		Return 0
	End If

	' For example, with only CommitteeId and Remarks set on SQL Server, the text becomes "update
	' p_MeetingFrequency set CommitteeId = @CommitteeId, Remarks = @Remarks  where
	' MeetingFrequencyId = @MeetingFrequencyId".
	If String.IsNullOrEmpty(criteria) Then
		sql.AppendFormat("  where  MeetingFrequencyId = {0}", database.BuildParameterName("MeetingFrequencyId"))
	Else
		sql.AppendFormat(" where {0}", criteria)
	End If
	' The UPDATE prefix is added last so that the emptiness test above saw only the SET list.
	sql.Insert(0, "update p_MeetingFrequency set ")

	' Parameters are added under the same Nothing tests as the SET entries, so each placeholder in
	' the text gets exactly one value.
	sqlCommand = database.GetSqlStringCommand(sql.ToString())
	If p_meetingfrequency.CommitteeId IsNot Nothing Then
		' A value equal to its type's MinValue means "write NULL". For example, CommitteeId =
		' Integer.MinValue clears the column, while CommitteeId = 7 stores 7.
		If p_meetingfrequency.CommitteeId.Value = Integer.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("CommitteeId"), DbType.Int32, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("CommitteeId"), DbType.Int32, p_meetingfrequency.CommitteeId)
		End If
	End If
	If p_meetingfrequency.ApplicableDate IsNot Nothing Then
		If p_meetingfrequency.ApplicableDate.Value = DateTime.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("ApplicableDate"), DbType.DateTime, p_meetingfrequency.ApplicableDate)
		End If
	End If
	If p_meetingfrequency.Frequency IsNot Nothing Then
		If p_meetingfrequency.Frequency.Value = Decimal.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("Frequency"), DbType.Decimal, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("Frequency"), DbType.Decimal, p_meetingfrequency.Frequency)
		End If
	End If
	' Remarks has no sentinel: an empty string is stored as an empty string, and only Nothing
	' leaves the column out of the update.
	If p_meetingfrequency.Remarks IsNot Nothing Then
		database.AddInParameter(sqlCommand, database.BuildParameterName("Remarks"), DbType.String, p_meetingfrequency.Remarks)
	End If
	If p_meetingfrequency.Status IsNot Nothing Then
		If p_meetingfrequency.Status.Value = Integer.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("Status"), DbType.Int32, p_meetingfrequency.Status)
		End If
	End If
	If p_meetingfrequency.CreatedBy IsNot Nothing Then
		If p_meetingfrequency.CreatedBy.Value = Integer.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, p_meetingfrequency.CreatedBy)
		End If
	End If
	If p_meetingfrequency.CreatedOn IsNot Nothing Then
		If p_meetingfrequency.CreatedOn.Value = DateTime.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_meetingfrequency.CreatedOn)
		End If
	End If
	If p_meetingfrequency.LastModifiedBy IsNot Nothing Then
		If p_meetingfrequency.LastModifiedBy.Value = Integer.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_meetingfrequency.LastModifiedBy)
		End If
	End If
	If p_meetingfrequency.LastModifiedOn IsNot Nothing Then
		If p_meetingfrequency.LastModifiedOn.Value = DateTime.MinValue Then
			database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
		Else
			database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_meetingfrequency.LastModifiedOn)
		End If
	End If
	' The key parameter is needed only by the default WHERE clause; criteria text carries its own
	' values.
	If String.IsNullOrEmpty(criteria) Then
		database.AddInParameter(sqlCommand, database.BuildParameterName("MeetingFrequencyId"), DbType.Int32, p_meetingfrequency.MeetingFrequencyId)
	End If
	Try
		If transaction Is Nothing Then
			' ExecuteNonQuery's row count is returned as is. With criteria it can be any number,
			' and with the key it is 0 or 1.
			Return database.ExecuteNonQuery(sqlCommand)
		Else
			Return database.ExecuteNonQuery(sqlCommand, transaction)
		End If
	Catch ex As Exception
		Throw ex
	Finally
		' Same ownership rule as Insert: only a connection this method opened on its own is closed
		' here.
		If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
			sqlCommand.Connection.Close()
		End If
	End Try
End Function
#End Region

#Region "Delete Overloads"
''' <summary>
''' Deletes the row whose key equals the object's MeetingFrequencyId, with no transaction, on the
''' default connection.
''' </summary>
Public Shared Function Delete(ByVal p_meetingfrequency As p_MeetingFrequency) As Integer
	Return Delete(p_meetingfrequency, Nothing, Nothing, String.Empty)
End Function
Public Shared Function Delete(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction) As Integer
	Return Delete(p_meetingfrequency, Nothing, transaction, String.Empty)
End Function
Public Shared Function Delete(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
	Return Delete(p_meetingfrequency, Nothing, transaction, connectionStringName)
End Function
''' <summary>
''' Passes Nothing for the object. That works because the full method reads the object only when
''' criteria is empty.
''' </summary>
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
''' Without criteria, the object must be supplied since its key is read. With criteria, the object
''' is ignored and every row matching the text is removed, or the whole table if the text matches
''' all rows.
''' </summary>
Public Shared Function Delete(ByVal p_meetingfrequency As p_MeetingFrequency, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

	Dim database As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	Dim sqlCommand As DbCommand
	Dim sql As New StringBuilder
	sql.AppendFormat("delete from p_MeetingFrequency")
	' For example, on SQL Server with no criteria the command is "delete from p_MeetingFrequency
	' where MeetingFrequencyId =  @MeetingFrequencyId".
	If String.IsNullOrEmpty(criteria) Then
		sql.AppendFormat(" where MeetingFrequencyId =  {0}", database.BuildParameterName("MeetingFrequencyId"))
	Else
		sql.AppendFormat(" where {0}", criteria)
	End If
	sqlCommand = database.GetSqlStringCommand(sql.ToString())

	' The key parameter is added only when the default WHERE clause was built, which mirrors the
	' branch above.
	If String.IsNullOrEmpty(criteria) Then
		database.AddInParameter(sqlCommand, database.BuildParameterName("MeetingFrequencyId"), DbType.Int32, p_meetingfrequency.MeetingFrequencyId)
	End If
	Try
		If transaction Is Nothing Then
			Return database.ExecuteNonQuery(sqlCommand)
		Else
			Return database.ExecuteNonQuery(sqlCommand, transaction)
		End If
	Catch ex As Exception
		Throw ex
	Finally
		If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
			sqlCommand.Connection.Close()
		End If
	End Try
End Function
#End Region

#Region "Retrieve Overloads"
''' <summary>
''' Selects all columns; non-empty criteria is appended after " where " as written. An empty
''' criteria returns every row in the table.
''' </summary>
Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_MeetingFrequency)

	Dim sql As String = "select * from p_MeetingFrequency"
	If Not String.IsNullOrEmpty(criteria) Then sql &= " where " & criteria

	Dim database As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		database = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	Dim dataReader As DbDataReader = Nothing

	Try
		' BuildList reads the whole result before the Finally closes the reader, so the returned
		' list does not depend on the reader staying open.
		dataReader = CType(database.ExecuteReader(CommandType.Text, sql), DbDataReader)
		Return BuildList(dataReader)
	Catch ex As Exception
		Throw ex
	Finally
		' The reader may still be Nothing if ExecuteReader threw, hence the check before closing.
		If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
	End Try
End Function
Public Shared Function Retrieve() As List(Of p_MeetingFrequency)
	Return Retrieve(String.Empty, String.Empty)
End Function
Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_MeetingFrequency)
	Return Retrieve(criteria, String.Empty)
End Function
#End Region

#Region "RetrieveByKey Overloads"
''' <summary>
''' Formats the integer into criteria, so 15 gives "MeetingFrequencyId = 15". Returns the first row
''' found, or Nothing when no row has that key.
''' </summary>
Public Shared Function RetrieveByKey(ByVal meetingfrequencyid As Integer, ByVal connectionStringName As String) As p_MeetingFrequency
	Dim p_meetingfrequencyList As List(Of p_MeetingFrequency) = Retrieve(String.Format("MeetingFrequencyId = {0}", meetingfrequencyid), connectionStringName)
	If p_meetingfrequencyList.Count = 0 Then Return Nothing
	Return p_meetingfrequencyList(0)
End Function
Public Shared Function RetrieveByKey(ByVal meetingfrequencyid As Integer) As p_MeetingFrequency
	Return RetrieveByKey(meetingfrequencyid, String.Empty)
End Function
#End Region

#Region "BuildList Overloads"
''' <summary>
''' Creates one object per row, reading each column by name. A NULL column is skipped, so that
''' property keeps the value a new p_MeetingFrequency starts with.
''' </summary>
Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_MeetingFrequency)
	Dim p_meetingfrequencyList As List(Of p_MeetingFrequency) = New List(Of p_MeetingFrequency)
	Dim p_meetingfrequency As p_MeetingFrequency
	While dataReader.Read()
		p_meetingfrequency = New p_MeetingFrequency
		If Not IsDBNull(dataReader("MeetingFrequencyId")) Then p_meetingfrequency.MeetingFrequencyId = CInt(dataReader("MeetingFrequencyId"))
		If Not IsDBNull(dataReader("CommitteeId")) Then p_meetingfrequency.CommitteeId = CInt(dataReader("CommitteeId"))
		If Not IsDBNull(dataReader("ApplicableDate")) Then p_meetingfrequency.ApplicableDate = CDate(dataReader("ApplicableDate"))
		' CDec and CInt convert the provider's numeric types into the object's property types.
		If Not IsDBNull(dataReader("Frequency")) Then p_meetingfrequency.Frequency = CDec(dataReader("Frequency"))
		If Not IsDBNull(dataReader("Remarks")) Then p_meetingfrequency.Remarks = CStr(dataReader("Remarks"))
		If Not IsDBNull(dataReader("Status")) Then p_meetingfrequency.Status = CInt(dataReader("Status"))
		If Not IsDBNull(dataReader("CreatedBy")) Then p_meetingfrequency.CreatedBy = CInt(dataReader("CreatedBy"))
		If Not IsDBNull(dataReader("CreatedOn")) Then p_meetingfrequency.CreatedOn = CDate(dataReader("CreatedOn"))
		If Not IsDBNull(dataReader("LastModifiedBy")) Then p_meetingfrequency.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
		If Not IsDBNull(dataReader("LastModifiedOn")) Then p_meetingfrequency.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
		' Rows are added in the order the reader returns them; without an ORDER BY in criteria,
		' that order is whatever the server produces.
		p_meetingfrequencyList.Add(p_meetingfrequency)
	End While
	Return p_meetingfrequencyList
End Function
#End Region

#Region "ToListOfObjects Overloads"
''' <summary>
''' Maps each DataTable row onto a new object by matching every public property name to a column of
''' the same name, so dt needs a column for each property. Returns Nothing, not an empty list, when
''' dt has no rows.
''' </summary>
Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_MeetingFrequency)

	If dt.Rows.Count = 0 Then
		Return Nothing
	Else
		Dim p_meetingfrequencyList As List(Of p_MeetingFrequency) = New List(Of p_MeetingFrequency)
		Dim dr As DataRow
		Dim i As Integer
		Dim p_meetingfrequency As New p_MeetingFrequency()
		' Property metadata is read once, from a throwaway instance, and reused for every row.
		Dim properties As PropertyInfo() = p_meetingfrequency.GetType.GetProperties()

		For i = 0 To dt.Rows.Count - 1 Step 1
			dr = dt.Rows(i)
			p_meetingfrequency = New p_MeetingFrequency()

			For Each pi As PropertyInfo In properties
				' DBNull becomes Nothing. Any other value is assigned as stored, so each column's
				' type must already fit its property's type.
				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(p_meetingfrequency, Nothing, Nothing)
				Else
					pi.SetValue(p_meetingfrequency, dr(pi.Name), Nothing)
				End If
			Next

			p_meetingfrequencyList.Add(p_meetingfrequency)
		Next

		p_meetingfrequency = Nothing
		properties = Nothing

		Return p_meetingfrequencyList
	End If
End Function
#End Region

#Region "ToDataTable Overloads"
''' <summary>
''' Builds a DataTable whose columns mirror the public properties of the first element, then adds
''' one row per element. Returns Nothing for an empty list.
''' </summary>
Public Shared Function ToDataTable(ByVal p_meetingfrequencyList As List(Of p_MeetingFrequency)) As DataTable

	If p_meetingfrequencyList.Count = 0 Then
		Return Nothing
	Else
		Dim pi As PropertyInfo() = p_meetingfrequencyList(0).GetType.GetProperties()
		Dim p_meetingfrequencyDataTable As New DataTable()
		Dim dr As DataRow
		Dim i As Integer
		For i = 0 To pi.Length - 1 Step 1
			Dim o As PropertyInfo = pi(i)
			' DataColumn cannot take a Nullable type, so the type argument is pulled from the type
			' name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
			' "[System.Int32]", and the brackets are stripped to "System.Int32". Type.GetType then
			' looks this up case-insensitively and returns Nothing instead of throwing if it is
			' not found.
			If o.PropertyType.IsGenericType Then
				p_meetingfrequencyDataTable.Columns.[Add](New DataColumn(o.Name, Type.GetType(o.PropertyType.ToString.Substring(o.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				p_meetingfrequencyDataTable.Columns.Add(New DataColumn(o.Name, o.PropertyType))
			End If
		Next

		For i = 0 To p_meetingfrequencyList.Count - 1 Step 1
			Dim p_meetingfrequency As p_MeetingFrequency = p_meetingfrequencyList(i)
			dr = p_meetingfrequencyDataTable.NewRow()
			For Each prop As PropertyInfo In pi
				' A property that is Nothing is stored as DBNull, the null marker DataTable uses,
				' so the round trip through ToListOfObjects gives Nothing back.
				If prop.GetValue(p_meetingfrequency, Nothing) Is Nothing Then
					dr(prop.Name) = DBNull.Value
				Else
					dr(prop.Name) = prop.GetValue(p_meetingfrequency, Nothing)
				End If
			Next
			' Each row is added only after all its properties are filled, and in list order, so
			' row i of the table matches element i of the list.
			p_meetingfrequencyDataTable.Rows.Add(dr)
		Next
		dr = Nothing
		pi = Nothing

		Return p_meetingfrequencyDataTable
	End If
End Function
#End Region

End Class
End Namespace
