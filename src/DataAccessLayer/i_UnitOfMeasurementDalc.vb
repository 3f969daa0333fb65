' Provides shared data-access routines for the i_UnitOfMeasurement table by building SQL text at
' run time and running it through an Enterprise Library Database. Each group of public overloads
' forwards to one full overload. That overload takes the entity or a criteria string, an optional
' DbTransaction and an optional connection string name, and an empty name falls back to
' ConfigManager.ConnectionStringName. Insert, Update and Delete bind property values as
' parameters, while criteria strings are placed verbatim after where. Reads flow from Retrieve
' through BuildList, and ToListOfObjects and ToDataTable convert between entity lists and
' DataTables by reflecting over the entity's public properties.
#Region "Namespaces"

Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data


Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer


#Region "i_UnitOfMeasurementDalc Class"
	''' <summary>
	''' This is a base data access class for working with an i_UnitOfMeasurement object.
	''' </summary>
	Public Class i_UnitOfMeasurementDalc

#Region "Insert() Methods"


		''' <summary>
		''' Inserts a new record in the i_UnitOfMeasurement table
		''' </summary>
		''' <param name="i_unitofmeasurement">i_UnitOfMeasurement object to be inserted in table i_UnitOfMeasurement.</param>
		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement)

			' Integer Nothing is 0; this local only receives the new identity, which the caller of
			' this overload does not get back.
			Dim _UnitOfMeasurementId As Integer = Nothing
			Insert(i_unitofmeasurement, Nothing, String.Empty, _UnitOfMeasurementId)

		End Sub

		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement, connectionStringName As String)

			Dim _UnitOfMeasurementId As Integer = Nothing
			Insert(i_unitofmeasurement, Nothing, connectionStringName, _UnitOfMeasurementId)

		End Sub

		''' <summary>
		''' The ByRef overloads hand the identity generated for the new row back to the caller.
		''' </summary>
		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByRef UnitOfMeasurementId As Integer)

			Insert(i_unitofmeasurement, Nothing, String.Empty, UnitOfMeasurementId)

		End Sub

		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement, connectionStringName As String, ByRef UnitOfMeasurementId As Integer)

			Insert(i_unitofmeasurement, Nothing, connectionStringName, UnitOfMeasurementId)

		End Sub

		''' <summary>
		''' With a transaction the insert joins the caller's unit of work, so the caller commits or
		''' rolls back and closes the connection.
		''' </summary>
		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction, ByRef UnitOfMeasurementId As Integer)

			Insert(i_unitofmeasurement, transaction, String.Empty, UnitOfMeasurementId)

		End Sub

 		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction, connectionStringName As String)

			Dim _UnitOfMeasurementId As Integer = Nothing
			Insert(i_unitofmeasurement, transaction, connectionStringName, _UnitOfMeasurementId)

		End Sub

		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction)

			Dim _UnitOfMeasurementId As Integer = Nothing
			Insert(i_unitofmeasurement, transaction, String.Empty, _UnitOfMeasurementId)

		End Sub

		''' <summary>
		''' Full overload that builds one batch which inserts every column except the key and then
		''' selects scope_identity(), so a single ExecuteScalar both writes the row and yields its
		''' identity. All six columns are listed every time, so properties left Nothing are written
		''' as explicit NULLs and a column default does not apply.
		''' </summary>
		Public Shared Sub Insert(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction, connectionStringName As String, ByRef UnitOfMeasurementId as Integer)

			Dim db As Database

			' A Nothing or empty name means the default connection string from ConfigManager.
			If String.IsNullOrEmpty(connectionStringName) Then
			    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
			    db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()

		sqlQuery.Append("insert into i_UnitOfMeasurement(")
		sqlQuery.Append("[Code], [Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("Code"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")

		' scope_identity() returns the identity created in this scope, so an identity produced by
		' a trigger on the table is not the one returned.
		sqlQuery.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		Dim o_Code As Object
		' Any property that is Nothing is sent as DBNull and stored as NULL. So is
		' DateTime.MinValue. Insert has no Int32.MinValue marker, unlike Update.
		If Not i_unitofmeasurement.Code Is Nothing Then
			o_Code = i_unitofmeasurement.Code
		Else
			o_Code = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, o_Code)

		Dim o_Name As Object
		If Not i_unitofmeasurement.Name Is Nothing Then
			o_Name = i_unitofmeasurement.Name
		Else
			o_Name = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, o_Name)

		Dim o_CreatedBy As Object
		If Not i_unitofmeasurement.CreatedBy Is Nothing Then
			o_CreatedBy = i_unitofmeasurement.CreatedBy
		Else
			o_CreatedBy = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o_CreatedBy)

		Dim o_CreatedOn As Object
		If Not i_unitofmeasurement.CreatedOn Is Nothing AndAlso i_unitofmeasurement.CreatedOn.Value <> DateTime.MinValue Then
			o_CreatedOn = i_unitofmeasurement.CreatedOn
		Else
			o_CreatedOn = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_CreatedOn)

		Dim o_LastModifiedBy As Object
		If Not i_unitofmeasurement.LastModifiedBy Is Nothing Then
			o_LastModifiedBy = i_unitofmeasurement.LastModifiedBy
		Else
			o_LastModifiedBy = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o_LastModifiedBy)

		Dim o_LastModifiedOn As Object
		If Not i_unitofmeasurement.LastModifiedOn Is Nothing AndAlso i_unitofmeasurement.LastModifiedOn.Value <> DateTime.MinValue Then
			o_LastModifiedOn = i_unitofmeasurement.LastModifiedOn
		Else
			o_LastModifiedOn = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_LastModifiedOn)


			Try
				If transaction Is Nothing Then
					' SQL Server returns scope_identity() as a decimal, and CInt narrows it, e.g.
					' 42D becomes 42.
					UnitOfMeasurementId = CInt(db.ExecuteScalar(dbCommand))
				Else
					UnitOfMeasurementId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when there is no transaction; with a
				' transaction the connection belongs to the caller and must stay open for its
				' later commands.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub


#End Region

#Region "Update() Methods"


		''' <summary>
		''' Updates a record in the i_UnitOfMeasurement table.
		''' </summary>
		''' <param name="i_unitofmeasurement">i_UnitOfMeasurement object to be updated in table i_UnitOfMeasurement.</param>
		Public Shared Function Update(ByVal i_unitofmeasurement As i_UnitOfMeasurement) As Integer 

			' Without criteria the row to change is found by the entity's UnitOfMeasurementId.
			Return Update(i_unitofmeasurement, Nothing, Nothing, String.Empty)

		End Function

		Public Shared Function Update(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction) As Integer

			Return Update(i_unitofmeasurement, Nothing, transaction, String.Empty)

		End Function

		Public Shared Function Update(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction, connectionStringName As String) As Integer

			Return Update(i_unitofmeasurement, Nothing, transaction, connectionStringName)

		End Function

		''' <summary>
		''' The criteria overloads apply the same column values to every row matching the criteria
		''' text, and the result is the number of rows changed.
		''' </summary>
		Public Shared Function Update(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal criteria As String) As Integer

			Return Update(i_unitofmeasurement, criteria, Nothing, String.Empty)

		End Function

		Public Shared Function Update(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal criteria As String, connectionStringName As String) As Integer

			Return Update(i_unitofmeasurement, criteria, Nothing, connectionStringName)

		End Function

		Public Shared Function Update(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Update(i_unitofmeasurement, criteria, transaction, String.Empty)

		End Function

		Public Shared Function Update(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal criteria As String, ByVal transaction As DbTransaction, connectionStringName As String) As Integer

		Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
			    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
			    db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = New StringBuilder()

		If Not i_unitofmeasurement.Code Is Nothing Then

			' A separator goes before every item except the first, so the list never starts with a
			' comma.
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))

		End If

		If Not i_unitofmeasurement.Name Is Nothing Then

			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))

		End If

		If Not i_unitofmeasurement.CreatedBy Is Nothing Then

			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

		End If

		If Not i_unitofmeasurement.CreatedOn Is Nothing Then

			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

		End If

		If Not i_unitofmeasurement.LastModifiedBy Is Nothing Then

			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

		End If

		If Not i_unitofmeasurement.LastModifiedOn Is Nothing Then

			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

		End If

		' With nothing to set there is no statement to run, so no row is affected.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' Criteria text replaces the key filter and is inserted verbatim, so it must be a complete
		' SQL condition on this table's columns.
		If String.IsNullOrEmpty(criteria) Then
	                sqlQuery.AppendFormat("  where  UnitOfMeasurementId = {0}", db.BuildParameterName("UnitOfMeasurementId"))
		Else
	                sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' The update prefix is added last because the empty check above needs the builder to hold
		' only the SET items.
		sqlQuery.Insert(0, "update i_UnitOfMeasurement set ")

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

		' Parameters are added under the same conditions as the SET items above, so each
		' placeholder in the text gets one value; these two groups of checks must change together.
		If Not i_unitofmeasurement.Code Is Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, i_unitofmeasurement.Code)
		End If

		If Not i_unitofmeasurement.Name Is Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, i_unitofmeasurement.Name)
		End If

		If Not i_unitofmeasurement.CreatedBy Is Nothing Then
			' Int32.MinValue is the marker for writing NULL to this column.
			If i_unitofmeasurement.CreatedBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_unitofmeasurement.CreatedBy)
			End If
		End If

		If Not i_unitofmeasurement.CreatedOn Is Nothing Then
			If i_unitofmeasurement.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_unitofmeasurement.CreatedOn)
			End If
		End If

		If Not i_unitofmeasurement.LastModifiedBy Is Nothing Then
			If i_unitofmeasurement.LastModifiedBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_unitofmeasurement.LastModifiedBy)
			End If
		End If

		If Not i_unitofmeasurement.LastModifiedOn Is Nothing Then
			If i_unitofmeasurement.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_unitofmeasurement.LastModifiedOn)
			End If
		End If

		' The key is bound only in the key path, matching the where clause built above.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("UnitOfMeasurementId"), DbType.Int32, i_unitofmeasurement.UnitOfMeasurementId)
		End If

		Dim results As Integer

            Try
                If transaction Is Nothing Then
                    results = db.ExecuteNonQuery(dbCommand)
                Else
                    results = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If

            End Try

            ' The result is the number of rows the update changed, and 0 means no row matched.
            Return results

		End Function

#End Region

#Region "Delete Methods"


		''' <summary>
		''' Deletes a record from the i_UnitOfMeasurement table by its primary key.
		''' </summary>
		''' <param name="i_unitofmeasurement">i_UnitOfMeasurement object to be deleted in table i_UnitOfMeasurement.</param>
		Public Shared Function Delete(ByVal i_unitofmeasurement As i_UnitOfMeasurement) As Integer 

			' The entity overloads delete the row with the entity's UnitOfMeasurementId.
			Return Delete(i_unitofmeasurement, Nothing, Nothing, String.Empty)

		End Function

		Public Shared Function Delete(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction) As Integer

			Return Delete(i_unitofmeasurement, Nothing, transaction, String.Empty)

		End Function

		Public Shared Function Delete(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal transaction As DbTransaction, connectionStringName As String) As Integer

			Return Delete(i_unitofmeasurement, Nothing, transaction, connectionStringName)

		End Function


		''' <summary>
		''' The criteria overloads pass no entity, so criteria must be non-empty, because the key
		''' path reads UnitOfMeasurementId from the entity.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer

			Return Delete(Nothing, criteria, Nothing, String.Empty)

		End Function

		Public Shared Function Delete(ByVal criteria As String, connectionStringName As String) As Integer

			Return Delete(Nothing, criteria, Nothing, connectionStringName)

		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Delete(Nothing, criteria, transaction, String.Empty)

		End Function


		''' <summary>
		''' Full overload that deletes either the one row whose UnitOfMeasurementId equals the
		''' entity's, or every row matching the criteria text, and returns the number of rows
		''' removed.
		''' </summary>
		Public Shared Function Delete(ByVal i_unitofmeasurement As i_UnitOfMeasurement, ByVal criteria As String, ByVal transaction As DbTransaction, connectionStringName As String) As Integer

		Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
			    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
			    db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


		Dim dbCommand As DbCommand

		Dim sqlQuery As StringBuilder = New StringBuilder()

		sqlQuery.AppendFormat("delete from i_UnitOfMeasurement")

		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where UnitOfMeasurementId =  {0}", db.BuildParameterName("UnitOfMeasurementId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("UnitOfMeasurementId"), DbType.Int32, i_unitofmeasurement.UnitOfMeasurementId)
		End If

            Try
                If transaction Is Nothing Then
                    ' Returning inside Try still runs Finally, so the connection is closed before
                    ' the count reaches the caller.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
                        
		End Function


#End Region

#Region "Select Methods"

		''' <summary>
		''' Selects a list of i_UnitOfMeasurement objects.
		''' </summary>
		''' <returns>Generic List of i_UnitOfMeasurement objects.</returns>
		Public Shared Function Retrieve(criteria as String, connectionStringName as String) As List(Of i_UnitOfMeasurement)

		    ' Reads every column of the rows matching the optional criteria, and with empty
		    ' criteria the whole table is returned.
		    Dim db As Database
		    Dim query AS String = "select * from i_UnitOfMeasurement"

		    If Not String.IsNullOrEmpty(criteria) Then
			query = query + " where " + criteria
		    End If

		    If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		    Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		    End If

		    Dim dataReader as DbDataReader = Nothing

            Try
                dataReader = db.ExecuteReader(CommandType.Text, query)
                ' BuildList reads the reader to its end before Finally closes it.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

		End Function

		Public Shared Function Retrieve() As List(Of i_UnitOfMeasurement)

		    Return Retrieve(String.Empty, String.Empty)

		End Function

		Public Shared Function Retrieve(criteria as String) As List(Of i_UnitOfMeasurement)

		    Return Retrieve(criteria, String.Empty)

		End Function


		''' <summary>
		''' Selects a single record from the i_UnitOfMeasurement table.
		''' </summary>
		''' <param name="unitofmeasurementid"></param>
		''' <returns>A single i_UnitOfMeasurement object.</returns>
		Public Shared Function RetrieveByKey(ByVal unitofmeasurementid As Integer, connectionStringName as String) As i_UnitOfMeasurement

			' The key is formatted into criteria text, e.g. 7 gives UnitOfMeasurementId = 7. The
			' first matching row is returned, or Nothing when none match.
			Dim list as List(Of i_UnitOfMeasurement) = Retrieve(String.Format("UnitOfMeasurementId = {0}", unitofmeasurementid), connectionStringName)

			If list.Count = 0 Then
				Return Nothing
			End If

			Return list(0)
			
		End Function

		Public Shared Function RetrieveByKey(ByVal unitofmeasurementid As Integer) As i_UnitOfMeasurement

			Return RetrieveByKey(unitofmeasurementid, String.Empty)
			
		End Function
#End Region

#Region "Private Methods"

		''' <summary>
		''' Turns each reader row into a new entity by reading columns by name, so a result set
		''' lacking any of these seven columns throws. DBNull columns are skipped, which leaves that
		''' property as a new i_UnitOfMeasurement holds it.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of i_UnitOfMeasurement)

			Dim i_unitofmeasurementList as List(Of i_UnitOfMeasurement) = New List(Of i_UnitOfMeasurement)()

			While dataReader.Read()

				Dim i_unitofmeasurement As i_UnitOfMeasurement = New i_UnitOfMeasurement()

				If Not IsDBNull(dataReader("UnitOfMeasurementId"))
					i_unitofmeasurement.UnitOfMeasurementId = Ctype(dataReader("UnitOfMeasurementId"), Integer)
				End If

				If Not IsDBNull(dataReader("Code"))
					i_unitofmeasurement.Code = dataReader("Code")
				End If

				If Not IsDBNull(dataReader("Name"))
					i_unitofmeasurement.Name = dataReader("Name")
				End If

				If Not IsDBNull(dataReader("CreatedBy"))
					i_unitofmeasurement.CreatedBy = Ctype(dataReader("CreatedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("CreatedOn"))
					i_unitofmeasurement.CreatedOn = Ctype(dataReader("CreatedOn"), DateTime)
				End If

				If Not IsDBNull(dataReader("LastModifiedBy"))
					i_unitofmeasurement.LastModifiedBy = Ctype(dataReader("LastModifiedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("LastModifiedOn"))
					i_unitofmeasurement.LastModifiedOn = Ctype(dataReader("LastModifiedOn"), DateTime)
				End If

	
				i_unitofmeasurementList.Add(i_unitofmeasurement)

			End While

			Return i_unitofmeasurementList

		End Function

        	''' <summary>
        	''' Creates a List of i_UnitOfMeasurement objects from the values in a DataTable.
        	''' </summary>
        	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_UnitOfMeasurement)

        		' An empty table returns Nothing, not an empty list, so callers must check for
        		' Nothing.
        		If dt.Rows.Count = 0 Then
        			Return Nothing
        		End If

        		Dim i_unitofmeasurementList As List(Of i_UnitOfMeasurement) = New List(Of i_UnitOfMeasurement)()

        		Dim i_unitofmeasurement As i_UnitOfMeasurement = New i_UnitOfMeasurement()
        
        		' Properties are read once and reused for every row. The DataTable needs a column
        		' named after each public property, or row(prop.Name) throws.
        		Dim properties() As PropertyInfo = i_unitofmeasurement.GetType().GetProperties()

        		Dim row As DataRow

        		For i As Integer = 0 To dt.Rows.Count - 1
        
        			row = dt.Rows(i)

        			' A fresh entity for each row keeps the list items as separate objects.
        			i_unitofmeasurement = New i_UnitOfMeasurement()

        			For Each prop As PropertyInfo In properties

        	    		' DBNull becomes Nothing, and other values go to SetValue unconverted, so
        	    		' column types must match the property types.
        	    		If row(prop.Name) Is DBNull.Value Then
        				prop.SetValue(i_unitofmeasurement,Nothing,Nothing)
        			Else
        				prop.SetValue(i_unitofmeasurement,row(prop.Name),Nothing)
        			End If

        			Next
        
        			i_unitofmeasurementList.Add(i_unitofmeasurement)
        
        		Next
        
        		i_unitofmeasurement = Nothing
        		properties = Nothing
        
        		Return i_unitofmeasurementList
        
        	End Function
        
        	''' <summary>
        	''' Creates a DataTable from a List of i_UnitOfMeasurement objects.
        	''' </summary>
        	Public Shared Function ToDataTable(ByVal i_unitofmeasurementList As List(Of i_UnitOfMeasurement)) As DataTable

        		' An empty list returns Nothing rather than an empty table.
        		If i_unitofmeasurementList.Count = 0 Then
        			Return Nothing
        		End If

        		' Columns come from the first item's runtime type, so all items are expected to
        		' share that type.
        		Dim properties() As PropertyInfo = i_unitofmeasurementList(0).GetType().GetProperties()

			Dim dt As DataTable = New DataTable()

        		For i As Integer = 0 To properties.Length - 1

        			Dim prop As PropertyInfo = properties(i)
        				If prop.PropertyType.IsGenericType Then
						' DataColumn does not accept Nullable(Of T), so the underlying type is
						' taken from the type name: System.Nullable`1[System.Int32] is cut at [ to
						' [System.Int32], the brackets are stripped to give System.Int32, and that
						' name is resolved case-insensitively without throwing.
						dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
        			dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
					End If
        		Next        

        		For i As Integer = 0 To i_unitofmeasurementList.Count - 1

        			Dim i_unitofmeasurement As i_UnitOfMeasurement = i_unitofmeasurementList(i)
        			Dim row As DataRow = dt.NewRow()

        			For Each prop As PropertyInfo In properties

        				' Nothing values are stored as DBNull, the value a DataTable uses for
        				' null.
        				If prop.GetValue(i_unitofmeasurement, Nothing) Is Nothing Then
        					row(prop.Name) = DBNull.Value
        				Else
        					row(prop.Name) = prop.GetValue(i_unitofmeasurement, Nothing)	
        				End If

        			Next
        
        			dt.Rows.Add(row)
        
        			row = Nothing		
        		Next
        
        		properties = Nothing
        
        		Return dt
        
        	End Function

#End Region

	End Class

#End Region

End Namespace
