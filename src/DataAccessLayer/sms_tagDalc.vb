Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class is used to perform data access operations.
	''' </summary>
	Public Class sms_tagDalc

		#Region "Public Common Methods"

		#Region "Insert Method"
		''' <summary>
		''' This method inserts a record into the table
		''' </summary>
		''' <param name="sms_tag"></param>
		Public Overloads Shared Sub Insert(sms_tag As sms_tag)
			Insert(sms_tag, Nothing,String.Empty)
		End Sub

		''' <summary>
		''' This method inserts a record into the table
		''' </summary>
		''' <param name="sms_tag"></param>
        ''' <param name="connectionStringName"></param>
		Public Overloads Shared Sub Insert(sms_tag As sms_tag, connectionStringName As String)
			Insert(sms_tag, Nothing, connectionStringName)
		End Sub

		''' <summary>
		''' This method inserts a record into the table using a transaction.
		''' </summary>
		''' <param name="sms_tag"></param>
		''' <param name="transaction"></param>
		Public Overloads Shared Sub Insert(sms_tag As sms_tag, transaction As DbTransaction)
			Insert(sms_tag, transaction, String.Empty)
		End Sub

		''' <summary>
		''' This method inserts a record into the table using a transaction.
		''' </summary>
		''' <param name="sms_tag"></param>
		''' <param name="transaction"></param>
    	''' <param name="connectionStringName"></param>
		Public Overloads Shared Sub Insert(sms_tag As sms_tag, transaction As DbTransaction, connectionStringName As String)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
				Dim dbCommand As DbCommand
				Dim sqlCommand As New StringBuilder
				sqlCommand.Append("insert into sms_tag(")
				sqlCommand.Append("[Tag], [Description]")
				sqlCommand.Append(") values( ")
				sqlCommand.AppendFormat("{0}", db.BuildParameterName("Tag"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Description"))
				sqlCommand.Append(")")
				dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
				Dim paramValue As Object
				If Not sms_tag.Tag Is Nothing Then
						paramValue = sms_tag.Tag
				Else
						paramValue = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("Tag"), DbType.String, paramValue)

				If Not sms_tag.Description Is Nothing Then
						paramValue = sms_tag.Description
				Else
						paramValue = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, paramValue)
			Try
				If transaction Is Nothing Then
					db.ExecuteScalar(dbCommand)
				Else
					db.ExecuteScalar(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
				If Not dbCommand Is Nothing Then
						If Not dbCommand.Connection Is Nothing Then
								If dbCommand.Connection.State = ConnectionState.Open Then
										dbCommand.Connection.Close()
								End If
						End If
				End If
				End If
			End Try
		End Sub
		#End Region

		#Region "Retrieve Methods"
		''' <summary>
		''' This method retrieves all records from the table.
		''' </summary>
		''' <param name="criteria"></param>
		Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of sms_tag)
			Dim sqlCommand As String = "select * from sms_tag"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " & criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function
		''' <summary>
		''' This method retrieves all records from the table.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of sms_tag)
			Return Retrieve(String.Empty,String.Empty)
		End Function
		''' <summary>
		''' This method retrieves all records from the table.
		''' </summary>
		''' <param name="criteria"></param>
		Public Overloads Shared Function Retrieve(criteria As String) As List(Of sms_tag)
			Return Retrieve(criteria, String.Empty)
		End Function

		#End Region

		''' <summary>
		'''	This method builds a collection from a DbDataReader
		''' </summary>
		''' <param name="dataReader">Specifies the DbDataReader</param>
		''' <returns></returns>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of sms_tag)
		 Dim sms_tagList As New List(Of sms_tag)
			While (dataReader.Read())
				Dim sms_tag As New sms_tag()
				If Not IsDBNull(dataReader("Tag")) Then
						sms_tag.Tag = CStr(dataReader("Tag"))
				End If
				If Not IsDBNull(dataReader("Description")) Then
						sms_tag.Description = CStr(dataReader("Description"))
				End If
				sms_tagList.Add(sms_tag)
			End While
			Return sms_tagList
		End Function
		#End Region

#Region "Other auto-generated methods. Please do not remove this comment."

		''' <summary>
		'''	This method uses reflection to build a collection from a DataTable
		''' </summary>
		''' <param name="dt">Specifies the DataTable to be converted</param>
		''' <returns></returns>
		Public Shared Function ToListOfObjects(dt As Data.DataTable) As List(Of sms_tag)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim sms_tagList As New List(Of sms_tag)
			Dim dr As Data.DataRow
            Dim sms_tag As New sms_tag()
			Dim props As Reflection.PropertyInfo() = sms_tag.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				sms_tag = New sms_tag()
				For Each [property] As Reflection.PropertyInfo In props
					If dr([property].Name) Is DBNull.Value Then
						[property].SetValue(sms_tag, Nothing, Nothing)
					Else
						[property].SetValue(sms_tag, dr([property].Name), Nothing)
					End If
				Next
				sms_tagList.Add(sms_tag)
			Next
			sms_tag = Nothing
			props = Nothing
			Return sms_tagList
		End Function

		''' <summary>
		'''	This method uses reflection to create a DataTable from a collection.
		''' </summary>
		''' <param name="sms_tagList">Specifies the collection to be converted</param>
		''' <returns></returns>
		Public Shared Function ToDataTable(sms_tagList As List(Of sms_tag)) As Data.DataTable
			If sms_tagList.Count = 0 Then
				Return Nothing
			End If
			Dim props As Reflection.PropertyInfo() = sms_tagList(0).GetType().GetProperties()
			Dim dt As New Data.DataTable()
			Dim count As Integer = 0
			Do While count < props.Length
				Dim [property] As Reflection.PropertyInfo = props(count)
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New Data.DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New Data.DataColumn([property].Name, [property].PropertyType))
				End If
				count += 1
			Loop
            Dim sms_tag As sms_tag
			Dim dr As Data.DataRow
			For i As Integer = 0 To sms_tagList.Count - 1
				sms_tag = sms_tagList(i)
				dr = dt.NewRow()
				For Each [property] As Reflection.PropertyInfo In props
					If [property].GetValue(sms_tag,Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(sms_tag,Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			props = Nothing
			Return dt
		End Function

#End Region

	End Class
End Namespace
