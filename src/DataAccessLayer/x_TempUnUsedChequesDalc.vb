Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection

Namespace DataAccessLayer
	''' <summary>
	''' Static data access for the x_TempUnUsedCheques table. Inserts send a parameterized
	''' statement, retrieval runs SQL text and maps rows through BuildList, and two reflection
	''' helpers convert between lists and DataTables.
	''' </summary>
	Public Class x_TempUnUsedChequesDalc

		''' <summary>
		''' This overload and the next two all forward to the four-argument Insert. An empty
		''' connection name there selects the configured default connection, and a Nothing
		''' transaction runs the insert on its own connection.
		''' </summary>
		Public Shared Sub Insert(x_tempunusedcheques As x_TempUnUsedCheques)
			x_TempUnUsedChequesDalc.Insert(x_tempunusedcheques, Nothing, String.Empty)
		End Sub
		Public Shared Sub Insert(x_tempunusedcheques As x_TempUnUsedCheques, connectionStringName As String)
			x_TempUnUsedChequesDalc.Insert(x_tempunusedcheques, Nothing, connectionStringName)
		End Sub
		Public Shared Sub Insert(x_tempunusedcheques As x_TempUnUsedCheques, transaction As DbTransaction)
			x_TempUnUsedChequesDalc.Insert(x_tempunusedcheques, transaction, String.Empty)
		End Sub
		''' <summary>
		''' Executes a single-row insert of both columns, either standalone or inside the caller's
		''' transaction.
		''' </summary>
		Public Shared Sub Insert(x_tempunusedcheques As x_TempUnUsedCheques, transaction As DbTransaction, connectionStringName As String)
			Dim db As Database
			' A null or empty name falls back to ConfigManager.ConnectionStringName, so callers
			' only pass a name to target a different configured database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim dbParamVal As Object
			Dim strbSQL As New StringBuilder()
			strbSQL.Append("insert into x_TempUnUsedCheques(")
			strbSQL.Append("[ChequeBookId], [ChequeNumber]")
			strbSQL.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. The same call is repeated
			' when the parameter is added, so the placeholder in the text and the parameter name
			' always match.
			strbSQL.AppendFormat("{0}", db.BuildParameterName("ChequeBookId"))
			strbSQL.AppendFormat(", {0}", db.BuildParameterName("ChequeNumber"))
			strbSQL.Append(")")
			cmd = db.GetSqlStringCommand(strbSQL.ToString())
			' A Nothing nullable value is sent as DBNull.Value so the column receives SQL NULL.
			' Both parameters are typed Int32 to match the model's Nullable(Of Integer)
			' properties.
			If x_tempunusedcheques.ChequeBookId IsNot Nothing Then
				dbParamVal = x_tempunusedcheques.ChequeBookId
			Else
				dbParamVal = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ChequeBookId"), DbType.Int32, dbParamVal)
			If x_tempunusedcheques.ChequeNumber IsNot Nothing Then
				dbParamVal = x_tempunusedcheques.ChequeNumber
			Else
				dbParamVal = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ChequeNumber"), DbType.Int32, dbParamVal)
			Try
				If transaction Is Nothing Then
					' ExecuteScalar runs the insert, and its return value is ignored because the
					' statement yields no row.
					db.ExecuteScalar(cmd)
				Else
					db.ExecuteScalar(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only for standalone inserts. A transaction's connection
				' belongs to the caller and must stay open for later commands and the commit or
				' rollback.
				If transaction Is Nothing Then
					'Close the connection if it opened. 
					'If the insert happens through a transaction, then dont close the connection.
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Sub

		''' <summary>
		''' The criteria text is appended verbatim after " where ", so it must be a valid SQL
		''' condition over this table's columns. For example, "ChequeBookId = 5" runs "select * from
		''' x_TempUnUsedCheques where ChequeBookId = 5". Null or empty criteria returns every row.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_TempUnUsedCheques)
			' Generate the sql query. The where condition is attached later
			Dim sql As String = "select * from x_TempUnUsedCheques"
			Dim db As Database
			' Include the criteria if not nothing or empty 
			If Not [String].IsNullOrEmpty(criteria) Then
				sql &= " where " & criteria
			End If
			'Create the database object instance 
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				'Pass the sql and get the source in data reader
				dataReader = db.ExecuteReader(CommandType.Text, sql)

				'Transform the datareader to list of x_TempUnUsedCheques
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				'Close the connection
				If dataReader Is Nothing = False AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try
		End Function
		''' <summary>
		''' Returns all rows from the default connection by passing empty criteria and an empty
		''' connection name.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_TempUnUsedCheques)
			Dim x_tempunusedchequesList As List(Of x_TempUnUsedCheques) = x_TempUnUsedChequesDalc.Retrieve(String.Empty, String.Empty)
			Return x_tempunusedchequesList
		End Function

		''' <summary>
		''' Filters with the given criteria on the default connection.
		''' </summary>
		Public Shared Function Retrieve(criteria As String) As List(Of x_TempUnUsedCheques)
			Dim x_tempunusedchequesList As List(Of x_TempUnUsedCheques) = x_TempUnUsedChequesDalc.Retrieve(criteria, String.Empty)
			Return x_tempunusedchequesList
		End Function
		''' <summary>
		''' Reads forward until Read returns False, creating one object per row. A DBNull column
		''' leaves the property as Nothing, and an empty reader gives an empty list rather than
		''' Nothing.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_TempUnUsedCheques)
			Dim x_tempunusedchequesList As New List(Of x_TempUnUsedCheques)()
			Dim x_tempunusedcheques As x_TempUnUsedCheques
			While dataReader.Read()
				x_tempunusedcheques = New x_TempUnUsedCheques()
				If IsDBNull(dataReader("ChequeBookId")) = False Then
					x_tempunusedcheques.ChequeBookId = CInt(dataReader("ChequeBookId"))
				End If
				If IsDBNull(dataReader("ChequeNumber")) = False Then
					x_tempunusedcheques.ChequeNumber = CInt(dataReader("ChequeNumber"))
				End If
				x_tempunusedchequesList.Add(x_tempunusedcheques)
			End While
			Return x_tempunusedchequesList
		End Function

		''' <summary>
		''' Returns Nothing for a table with no rows. Every public property needs a same-named
		''' column, otherwise row(name) throws, and each stored value must be assignable to the
		''' property's type.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_TempUnUsedCheques)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim x_tempunusedchequesList As New List(Of x_TempUnUsedCheques)()
			' This first instance exists only to obtain the property list, which is reused for
			' every row.
			Dim x_tempunusedcheques As New x_TempUnUsedCheques()
			Dim properties As PropertyInfo() = x_tempunusedcheques.[GetType]().GetProperties()
			For Each row As DataRow In dt.Rows
				x_tempunusedcheques = New x_TempUnUsedCheques()
				For Each [property] As PropertyInfo In properties
					If row([property].Name) Is DBNull.Value Then
						[property].SetValue(x_tempunusedcheques, Nothing, Nothing)
					Else
						[property].SetValue(x_tempunusedcheques, row([property].Name), Nothing)
					End If
				Next
				x_tempunusedchequesList.Add(x_tempunusedcheques)
			Next
			x_tempunusedcheques = Nothing
			properties = Nothing
			Return x_tempunusedchequesList
		End Function

		''' <summary>
		''' Returns Nothing for an empty list. Columns are taken from the runtime type of the first
		''' item and assume every item shares that type.
		''' </summary>
		Public Shared Function ToDataTable(x_tempunusedchequesList As List(Of x_TempUnUsedCheques)) As DataTable
			If x_tempunusedchequesList.Count = 0 Then
				Return Nothing
			End If
			Dim properties As PropertyInfo() = x_tempunusedchequesList.Item(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim dr As DataRow
			Dim count As Integer = 0
			While count < properties.Length
				Dim [property] As PropertyInfo = properties(count)
				' A DataColumn cannot be typed as Nullable, so generic property types are reduced
				' to their argument. For example, "System.Nullable`1[System.Int32]" becomes
				' "System.Int32" after taking the text from "[" and removing the brackets. GetType
				' is called with throwOnError False and ignoreCase True.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				count += 1
			End While

			count = 0
			While count < x_tempunusedchequesList.Count
				Dim x_tempunusedcheques As x_TempUnUsedCheques = x_tempunusedchequesList.Item(count)
				dr = dt.NewRow()
				For Each [property] As PropertyInfo In properties
					' A Nothing property value is stored as DBNull.Value, mirroring how
					' ToListOfObjects maps DBNull back to Nothing.
					If [property].GetValue(x_tempunusedcheques, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(x_tempunusedcheques, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				count += 1
			End While
			dr = Nothing
			properties = Nothing
			Return dt
		End Function

	End Class
End Namespace
