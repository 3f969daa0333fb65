Imports System.Reflection
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
	''' <summary>
	''' Static data access for the x_ChestOpening table. Every public Insert, Update and Delete
	''' overload forwards to one full overload. That overload picks the connection, builds
	''' parameterized SQL and runs it either on its own connection or on the caller's transaction.
	''' Reads go through Retrieve and BuildList.
	''' </summary>
	Public Class x_ChestOpeningDalc
		''' <summary>
		''' These short Insert overloads fill the gaps for the full overload: Nothing for the
		''' transaction and String.Empty for the connection name, which selects the configured
		''' default. When the caller passes no ChestOpeningId, a local variable receives the new key
		''' and it is discarded.
		''' </summary>
		Public Shared Sub Insert(x_chestopening As x_ChestOpening)
			Dim ChestOpeningId As Integer = 0
			Insert(x_chestopening, Nothing, String.Empty, ChestOpeningId)
		End Sub

		Public Shared Sub Insert(x_chestopening As x_ChestOpening, connectionStringName As String)
			Dim ChestOpeningId As Integer = 0
			Insert(x_chestopening, Nothing, connectionStringName, ChestOpeningId)
		End Sub

		''' <summary>
		''' The ByRef ChestOpeningId overloads hand the identity value that the database generated
		''' back to the caller.
		''' </summary>
		Public Shared Sub Insert(x_chestopening As x_ChestOpening, ByRef ChestOpeningId As Integer)
			Insert(x_chestopening, Nothing, String.Empty, ChestOpeningId)
		End Sub

		Public Shared Sub Insert(x_chestopening As x_ChestOpening, connectionStringName As String, ByRef ChestOpeningId As Integer)
			Insert(x_chestopening, Nothing, connectionStringName, ChestOpeningId)
		End Sub

		Public Shared Sub Insert(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction, ByRef ChestOpeningId As Integer)
			Insert(x_chestopening, transaction, String.Empty, ChestOpeningId)
		End Sub

		Public Shared Sub Insert(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction, connectionStringName As String)
			Dim ChestOpeningId As Integer = 0
			Insert(x_chestopening, transaction, connectionStringName, ChestOpeningId)
		End Sub

		Public Shared Sub Insert(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction)
			Dim ChestOpeningId As Integer = 0
			Insert(x_chestopening, transaction, String.Empty, ChestOpeningId)
		End Sub

		''' <summary>
		''' Builds a parameterized insert of all seven data columns and reads the new key back with
		''' ExecuteScalar. ChestOpeningId is left out of the column list, so the database must
		''' assign it. A property without a value, or a date equal to DateTime.MinValue, is stored
		''' as NULL.
		''' </summary>
		Public Shared Sub Insert(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef ChestOpeningId As Integer)
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim db As Database

			' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so callers
			' who pass String.Empty get the configured database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand
			Dim objValue As Object
			Dim sqlCommand As New StringBuilder()

			' Placeholders come from BuildParameterName so their syntax matches the provider, such
			' as a leading @ on SQL Server. The same call is repeated when adding each parameter,
			' so the names in the text and in the parameter collection always agree.
			sqlCommand.Append("insert into x_ChestOpening(")
			sqlCommand.Append("[OrgElementId], [DenominationId], [Quantity], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DenominationId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Quantity"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			' The trailing select scope_identity() makes the batch return the identity created by
			' this insert in this scope. ExecuteScalar then yields it as a single value, which
			' CInt narrows from the decimal SQL Server returns.
			sqlCommand.Append(" select scope_identity()")

			command = db.GetSqlStringCommand(sqlCommand.ToString())

			' A nullable property with no value becomes DBNull.Value, so the column is written as
			' NULL rather than a default number.
			If x_chestopening.OrgElementId.HasValue Then
				objValue = x_chestopening.OrgElementId
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("OrgElementId"), DbType.Int32, objValue)

			If x_chestopening.DenominationId.HasValue Then
				objValue = x_chestopening.DenominationId
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("DenominationId"), DbType.Int32, objValue)

			If x_chestopening.Quantity.HasValue Then
				objValue = x_chestopening.Quantity
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Quantity"), DbType.Int32, objValue)

			If x_chestopening.CreatedBy.HasValue Then
				objValue = x_chestopening.CreatedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

			' Dates also treat DateTime.MinValue as "unset". For example, CreatedOn =
			' DateTime.MinValue inserts NULL. The integer fields here have no such sentinel, so
			' Int32.MinValue would be inserted as is.
			If x_chestopening.CreatedOn.HasValue AndAlso x_chestopening.CreatedOn.Value <> DateTime.MinValue Then
				objValue = x_chestopening.CreatedOn
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

			If x_chestopening.LastModifiedBy.HasValue Then
				objValue = x_chestopening.LastModifiedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

			If x_chestopening.LastModifiedOn.HasValue AndAlso x_chestopening.LastModifiedOn.Value <> DateTime.MinValue Then
				objValue = x_chestopening.LastModifiedOn
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

			' Without a transaction, ExecuteScalar manages its own connection. With one, the
			' command runs on the transaction's connection, and committing or rolling back remains
			' the caller's job.
			Try
				If transaction Is Nothing Then
					ChestOpeningId = CInt(db.ExecuteScalar(command))
				Else
					ChestOpeningId = CInt(db.ExecuteScalar(command, transaction))
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given, so a caller's
				' transaction keeps its open connection for later commands. The null and state
				' checks skip a connection that was never attached or is already closed.
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' For the Update overloads, a Nothing criteria means "update the row whose ChestOpeningId
		''' matches the object". A missing connection name means the configured default.
		''' </summary>
		Public Shared Function Update(x_chestopening As x_ChestOpening) As Integer
			Return Update(x_chestopening, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_chestopening, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			Return Update(x_chestopening, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(x_chestopening As x_ChestOpening, criteria As String) As Integer
			Return Update(x_chestopening, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(x_chestopening As x_ChestOpening, criteria As String, connectionStringName As String) As Integer
			Return Update(x_chestopening, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(x_chestopening As x_ChestOpening, criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_chestopening, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds the SET list only from properties that are not Nothing, so unset properties keep
		''' their stored values. Returns the number of rows ExecuteNonQuery reports as affected.
		''' </summary>
		Public Shared Function Update(x_chestopening As x_ChestOpening, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand
			Dim sqlCommand As New StringBuilder()

			' A comma is added only when the builder already holds an assignment. For example,
			' with only Quantity and LastModifiedOn set, the result is "Quantity = @Quantity,
			' LastModifiedOn = @LastModifiedOn" on SQL Server.
			If x_chestopening.OrgElementId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
			End If

			If x_chestopening.DenominationId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("DenominationId = {0}", db.BuildParameterName("DenominationId"))
			End If

			If x_chestopening.Quantity IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
			End If

			If x_chestopening.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If x_chestopening.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If x_chestopening.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If x_chestopening.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' If no property is set there is nothing to assign, so 0 is returned and no command is
			' run.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' With no criteria, the row is chosen by the object's ChestOpeningId. Otherwise the
			' criteria text is appended verbatim as the WHERE clause and the object's key is
			' ignored, so several rows may be updated.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  ChestOpeningId = {0}", db.BuildParameterName("ChestOpeningId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is inserted last because the SET list had to be built
			' first so its emptiness could be tested.
			sqlCommand.Insert(0, "update x_ChestOpening set ")

			command = db.GetSqlStringCommand(sqlCommand.ToString())


			' Parameters are added under exactly the same conditions as the SET entries, so each
			' placeholder gets one parameter. Because Nothing means "leave unchanged",
			' Int32.MinValue or DateTime.MinValue is how a caller clears a column. For example,
			' Quantity = Int32.MinValue produces "Quantity = @Quantity" bound to DBNull.
			If x_chestopening.OrgElementId IsNot Nothing Then
				If x_chestopening.OrgElementId.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("OrgElementId"), DbType.Int32, x_chestopening.OrgElementId)
				End If
			End If

			If x_chestopening.DenominationId IsNot Nothing Then
				If x_chestopening.DenominationId.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("DenominationId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("DenominationId"), DbType.Int32, x_chestopening.DenominationId)
				End If
			End If

			If x_chestopening.Quantity IsNot Nothing Then
				If x_chestopening.Quantity.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("Quantity"), DbType.Int32, x_chestopening.Quantity)
				End If
			End If

			If x_chestopening.CreatedBy IsNot Nothing Then
				If x_chestopening.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_chestopening.CreatedBy)
				End If
			End If

			If x_chestopening.CreatedOn IsNot Nothing Then
				If x_chestopening.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_chestopening.CreatedOn)
				End If
			End If

			If x_chestopening.LastModifiedBy IsNot Nothing Then
				If x_chestopening.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chestopening.LastModifiedBy)
				End If
			End If

			If x_chestopening.LastModifiedOn IsNot Nothing Then
				If x_chestopening.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chestopening.LastModifiedOn)
				End If
			End If

			' The key parameter is bound only when the WHERE clause built above actually
			' references it.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("ChestOpeningId"), DbType.Int32, x_chestopening.ChestOpeningId)
			End If

			' Transaction and connection handling matches Insert. The returned count is the
			' affected-row count from ExecuteNonQuery.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Object-based Delete overloads remove by the object's key. Criteria-based overloads pass
		''' Nothing for the object and rely on the criteria alone.
		''' </summary>
		Public Shared Function Delete(x_chestopening As x_ChestOpening) As Integer
			Return Delete(x_chestopening, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(x_chestopening, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(x_chestopening As x_ChestOpening, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			Return Delete(x_chestopening, Nothing, transaction, connectionStringName)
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
		''' Deletes either the row matching the object's ChestOpeningId or, when criteria is given,
		''' every row matching that verbatim WHERE text. Returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(x_chestopening As x_ChestOpening, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand
			Dim sqlCommand As New StringBuilder()

			sqlCommand.AppendFormat("delete from x_ChestOpening")

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where ChestOpeningId =  {0}", db.BuildParameterName("ChestOpeningId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			command = db.GetSqlStringCommand(sqlCommand.ToString())

			' The object is read only in this branch, so criteria-based calls may pass Nothing for
			' it.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("ChestOpeningId"), DbType.Int32, x_chestopening.ChestOpeningId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Selects every column, adding the criteria verbatim after WHERE when present; empty
		''' criteria returns the whole table. BuildList consumes the reader fully before the Finally
		''' block closes it.
		''' </summary>
		Public Shared Function [Retrieve](criteria As String, connectionStringName As String) As List(Of x_ChestOpening)
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim sqlCommand As String = "select * from x_ChestOpening"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand &= " where " & criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing

			Try
				' ExecuteReader takes the SQL as plain text with no parameters, so any values must
				' already be embedded in criteria.
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As System.Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		Public Shared Function [Retrieve]() As List(Of x_ChestOpening)
			Return [Retrieve](String.Empty, String.Empty)
		End Function

		Public Shared Function [Retrieve](criteria As String) As List(Of x_ChestOpening)
			Return [Retrieve](criteria, String.Empty)
		End Function

		''' <summary>
		''' Turns the integer key into the criteria "ChestOpeningId = n" and returns the first
		''' match, or Nothing when no row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(chestopeningid As Integer, connectionStringName As String) As x_ChestOpening
			Dim x_chestopeningList As List(Of x_ChestOpening) = [Retrieve](String.Format("ChestOpeningId = {0}", chestopeningid), connectionStringName)

			If x_chestopeningList.Count = 0 Then
				Return Nothing
			Else
				Return x_chestopeningList(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(chestopeningid As Integer) As x_ChestOpening
			Return RetrieveByKey(chestopeningid, String.Empty)
		End Function

		''' <summary>
		''' Maps each reader row to a new x_ChestOpening, looking columns up by name so the column
		''' order of select * does not matter. A NULL column leaves that property at the value a new
		''' object starts with. Every named column must be present in the result.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_ChestOpening)
			Dim x_chestopeningList As New List(Of x_ChestOpening)

			While dataReader.Read()
				Dim chestOpening As New x_ChestOpening()

				If Not IsDBNull(dataReader("ChestOpeningId")) Then
					chestOpening.ChestOpeningId = CInt(dataReader("ChestOpeningId"))
				End If
				If Not IsDBNull(dataReader("OrgElementId")) Then
					chestOpening.OrgElementId = CInt(dataReader("OrgElementId"))
				End If
				If Not IsDBNull(dataReader("DenominationId")) Then
					chestOpening.DenominationId = CInt(dataReader("DenominationId"))
				End If
				If Not IsDBNull(dataReader("Quantity")) Then
					chestOpening.Quantity = CInt(dataReader("Quantity"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					chestOpening.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					chestOpening.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					chestOpening.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					chestOpening.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				x_chestopeningList.Add(chestOpening)
			End While

			Return x_chestopeningList
		End Function

		''' <summary>
		''' Reflection-based mapping from a DataTable. Each public property of x_ChestOpening is set
		''' from the column with the same name, and DBNull becomes Nothing. An empty table returns
		''' Nothing rather than an empty list, and a property without a matching column makes the
		''' row lookup fail.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_ChestOpening)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim x_chestopeningList As New List(Of x_ChestOpening)
			' This first instance only supplies the property list through GetType. Each row then
			' gets its own fresh object, so rows never share state.
			Dim x_chestopeningObject As x_ChestOpening = New x_ChestOpening()
			Dim properties As PropertyInfo() = x_chestopeningObject.[GetType]().GetProperties()
			Dim dr As DataRow
			For rowCount As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(rowCount)
				x_chestopeningObject = New x_ChestOpening()

				For i As Integer = 0 To properties.Length - 1
					Dim [property] As PropertyInfo = properties(i)
					If dr([property].Name) Is DBNull.Value Then
						[property].SetValue(x_chestopeningObject, Nothing, Nothing)
					Else
						[property].SetValue(x_chestopeningObject, dr([property].Name), Nothing)
					End If
				Next

				x_chestopeningList.Add(x_chestopeningObject)
			Next
			x_chestopeningObject = Nothing
			properties = Nothing
			Return x_chestopeningList
		End Function

		''' <summary>
		''' The reverse of ToListOfObjects: builds one column per property of the first item's type
		''' and one row per item. An empty list returns Nothing instead of an empty table.
		''' </summary>
		Public Shared Function ToDataTable(x_chestopeningList As List(Of x_ChestOpening)) As DataTable
			If x_chestopeningList.Count = 0 Then
				Return Nothing
			End If
			Dim properties As PropertyInfo() = x_chestopeningList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			For count As Integer = 0 To properties.Length - 1
				Dim [property] As PropertyInfo = properties(count)
				' DataColumn cannot hold a Nullable type, so the inner type is taken from the type
				' name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and stripped
				' of brackets to give "System.Int32". That name is then loaded case-insensitively
				' without throwing.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, System.Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
			Next
			Dim dr As DataRow
			For Each chestOpening As x_ChestOpening In x_chestopeningList
				dr = dt.NewRow()
				For i As Integer = 0 To properties.Length - 1
					Dim [property] As PropertyInfo = properties(i)
					' Nothing property values are stored as DBNull.Value, the form DataTable uses
					' for missing data.
					If [property].GetValue(chestOpening, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(chestOpening, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			properties = Nothing
			Return dt
		End Function
	End Class
End Namespace
