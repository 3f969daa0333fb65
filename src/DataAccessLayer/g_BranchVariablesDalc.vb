Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Provides static data access for the g_BranchVariables table: insert, update, delete and
	''' select, plus conversion between entity lists and DataTables. Every short overload forwards
	''' to one full-parameter method per operation. That method picks a Database from the given
	''' connection string name, or from ConfigManager.ConnectionStringName when the name is empty.
	''' It builds SQL text with provider-specific parameter names and runs it either on its own or
	''' inside the caller's DbTransaction. Retrieval always goes through BuildList. Criteria strings
	''' are placed into the SQL text verbatim after " where ". The class holds no fields, so calls
	''' share no state beyond the database itself.
	''' </summary>
	Public Class g_BranchVariablesDalc 
		
		''' <summary>
		''' Overloads that take no id variable pass Nothing to the ByRef BranchVariableId, so VB
		''' passes a temporary and the new identity value is discarded; callers who need the key
		''' must use an overload with BranchVariableId.
		''' </summary>
		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables)

			Insert(g_branchvariables, Nothing,String.Empty, Nothing)

		End Sub

		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables, connectionStringName As String)

			Insert(g_branchvariables, Nothing,connectionStringName, Nothing)

		End Sub

		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables ,ByRef BranchVariableId As Integer)

			' The caller's variable is passed ByRef all the way down, so it receives the value
			' returned by scope_identity after the insert.
			Insert(g_branchvariables, Nothing,String.Empty, BranchVariableId)

		End Sub

		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables, connectionStringName As String,ByRef BranchVariableId As Integer)

			Insert(g_branchvariables, Nothing,connectionStringName, BranchVariableId)

		End Sub

		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables, transaction As DbTransaction, ByRef BranchVariableId As Integer)

			Insert(g_branchvariables, transaction,String.Empty, BranchVariableId)

		End Sub

		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables, transaction As DbTransaction, connectionStringName As String)

			Insert(g_branchvariables, transaction,connectionStringName, Nothing)

		End Sub

		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables , transaction As DbTransaction)

			Insert(g_branchvariables, transaction,String.Empty, Nothing)

		End Sub

		''''' <summary>
		''''' Insert records to the g_BranchVariables table
		''''' </summary>
		''''' <param name="g_branchvariables">Instance of g_BranchVariables entity that needs to be saved</param>
		''''' <param name="BranchVariableId">Primary key of type Int32</param>
		''''' <param name="transaction">DbTransaction object</param>
		''''' <param name="connectionStringName">Name of the connection string as defined with the app Config file</param>
		Public Shared Sub Insert(ByVal g_branchvariables As g_BranchVariables, transaction As DbTransaction, connectionStringName As String, ByRef BranchVariableId As Integer)
			' An empty or Nothing connectionStringName falls back to the configured default
			' connection; the same choice is repeated in Update, Delete and Retrieve.
			Dim db As Database = Nothing
			If( String.IsNullOrEmpty( connectionStringName ) ) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = Nothing
			Dim sb As StringBuilder = New StringBuilder()
            Dim objectValue As Object = Nothing
			' The column list and the placeholder list below must stay in the same order and
			' count. BranchVariableId is absent because its value comes from the database identity
			' and is read back afterwards. BuildParameterName adds the provider's prefix, giving
			' "@Name" for a SQL Server database.
			sb.Append("insert into g_BranchVariables(")
			sb.Append("[OrgElementId], [Name], [Description], [Value], [CreatedBy], [CreatedOn], [LastmodifiedBy], [LastModifiedOn]")
			sb.Append(") values( ")
			sb.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
			sb.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sb.AppendFormat(", {0}", db.BuildParameterName("Description"))
			sb.AppendFormat(", {0}", db.BuildParameterName("Value"))
			sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sb.AppendFormat(", {0}", db.BuildParameterName("LastmodifiedBy"))
			sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sb.Append(")")

			' Appending this to the same batch makes ExecuteScalar return the identity generated
			' by this insert in this scope. SQL Server returns it as a decimal, which the CType
			' below converts to Integer.
			sb.Append(" select scope_identity()")
			
			dbCommand = db.GetSqlStringCommand(sb.ToString())

			' Each property that is Nothing is sent as DBNull, so that column is stored as NULL.
			' Unlike Update, an Integer.MinValue here is inserted as the number itself rather than
			' as NULL.
			If g_branchvariables.OrgElementId IsNot Nothing Then
			objectValue = g_branchvariables.OrgElementId
			Else
				objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"),DbType.Int32, objectValue)

			If Not g_branchvariables.Name Is Nothing Then
				objectValue = g_branchvariables.Name
				Else
					objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Name"),DbType.String, objectValue)

			If Not g_branchvariables.Description Is Nothing Then
				objectValue = g_branchvariables.Description
				Else
					objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Description"),DbType.String, objectValue)

			If Not g_branchvariables.Value Is Nothing Then
				objectValue = g_branchvariables.Value
				Else
					objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Value"),DbType.String, objectValue)

			If g_branchvariables.CreatedBy IsNot Nothing Then
			objectValue = g_branchvariables.CreatedBy
			Else
				objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"),DbType.Int32, objectValue)

			' For the date columns, DateTime.MinValue also counts as unset. For example, a
			' CreatedOn of 1/1/0001 is sent as NULL, just like a CreatedOn of Nothing.
			If g_branchvariables.CreatedOn IsNot Nothing AndAlso g_branchvariables.CreatedOn.Value <> DateTime.MinValue Then
			objectValue = g_branchvariables.CreatedOn
			Else
				objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"),DbType.DateTime, objectValue)

			If g_branchvariables.LastmodifiedBy IsNot Nothing Then
			objectValue = g_branchvariables.LastmodifiedBy
			Else
				objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastmodifiedBy"),DbType.Int32, objectValue)

			If g_branchvariables.LastModifiedOn IsNot Nothing AndAlso g_branchvariables.LastModifiedOn.Value <> DateTime.MinValue Then
			objectValue = g_branchvariables.LastModifiedOn
			Else
				objectValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"),DbType.DateTime, objectValue)

			Try
				' Without a transaction the command runs on its own connection. With one, it joins
				' the caller's transaction, and commit or rollback is left to the caller.
				If (transaction Is Nothing) Then
					BranchVariableId =  CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					BranchVariableId =  CType(db.ExecuteScalar(dbCommand, transaction), Integer) 
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The command's connection is closed here only when this method owns it. A
				' transaction's connection must stay open for the caller's later statements and
				' commit.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub


		'Begin Update Method
		Public Shared Function Update(ByVal g_branchvariables As g_BranchVariables) As Integer

			' A Nothing criteria selects the key-based path, which updates the single row whose
			' BranchVariableId matches the entity.
			Dim result As Integer = Update(g_branchvariables, Nothing, Nothing, String.Empty)
			Return result

		End Function

		Public Shared Function Update(ByVal g_branchvariables As g_BranchVariables, transaction As DbTransaction) As Integer

			Dim result As Integer = Update(g_branchvariables, Nothing, transaction, String.Empty)
			Return result

		End Function

		Public Shared Function Update(ByVal g_branchvariables As g_BranchVariables, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim result As Integer = Update(g_branchvariables, Nothing, transaction,connectionStringName)
			Return result

		End Function

		Public Shared Function Update(ByVal g_branchvariables As g_BranchVariables, criteria As String) As Integer

			Dim result As Integer = Update(g_branchvariables, criteria, Nothing, String.Empty)
			Return result

		End Function

		Public Shared Function Update(ByVal g_branchvariables As g_BranchVariables, criteria As String, connectionStringName As String) As Integer

			Dim result As Integer = Update(g_branchvariables, criteria, Nothing,connectionStringName)
			Return result

		End Function

		Public Shared Function Update(ByVal g_branchvariables As g_BranchVariables, criteria As String, transaction As DbTransaction) As Integer

			Dim result As Integer = Update(g_branchvariables, criteria, transaction, String.Empty)
			Return result

		End Function

		' <summary>
		' update records in the g_BranchVariables table
		' </summary>
		' <param g_branchvariables="g_branchvariables">Instance of g_BranchVariables entity that needs to be saved/updated</param>
		' <param name="criteria">The specified condition to update the selected table objects in the database. The parameter is to form Where clause  in a update statement</param>
		' <param name="transaction">DbTransaction object</param>
		' <param name="connectionStringName">Name of the connection string as defined with the app Config file</param>
		Public Shared Function Update(ByVal g_branchvariables As g_BranchVariables, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database = Nothing
			If( String.IsNullOrEmpty( connectionStringName ) ) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = Nothing
			Dim sb As StringBuilder = New StringBuilder()
			' The SET clause lists only properties that are not Nothing, so a Nothing property
			' leaves its column unchanged. A comma goes in front only when the builder already
			' holds text. For example, with only Name and Value set, it becomes "Name = @Name,
			' Value = @Value".
			If g_branchvariables.OrgElementId IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
				
			End If

			If g_branchvariables.Name IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
				
			End If

			If g_branchvariables.Description IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
				
			End If

			If g_branchvariables.Value IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("Value = {0}", db.BuildParameterName("Value"))
				
			End If

			If g_branchvariables.CreatedBy IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
				
			End If

			If g_branchvariables.CreatedOn IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
				
			End If

			If g_branchvariables.LastmodifiedBy IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("LastmodifiedBy = {0}", db.BuildParameterName("LastmodifiedBy"))
				
			End If

			If g_branchvariables.LastModifiedOn IsNot Nothing Then
				If  NOT String.IsNullOrEmpty(sb.ToString()) Then
			    sb.Append(", ")
				End If
				sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
				
			End If

			' When every property is Nothing there is nothing to set, so 0 is returned without
			' opening a connection and without looking at criteria.
			If sb.Length = 0 Then
				Return 0
			End If

			' With no criteria, the row is chosen by the entity's BranchVariableId. Otherwise the
			' criteria text is used verbatim as the WHERE condition, and no key parameter is added
			' below.
			If String.IsNullOrEmpty(criteria) Then
				sb.AppendFormat("  where  BranchVariableId = {0}", db.BuildParameterName("BranchVariableId"))
			Else
				sb.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is inserted only now because the comma logic above
			' relies on the builder starting empty.
			sb.Insert(0, "update g_BranchVariables set ")
			dbCommand = db.GetSqlStringCommand(sb.ToString())

			' Parameters are added under exactly the same conditions as the SET fragments, so
			' every placeholder gets one parameter. Integer.MinValue on an integer column, and
			' DateTime.MinValue on a date column, are written as NULL. This lets a caller clear
			' such a column. A string column cannot be cleared this way, since Nothing simply
			' omits it.
			If g_branchvariables.OrgElementId IsNot Nothing Then
				If g_branchvariables.OrgElementId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"),DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"),DbType.Int32, g_branchvariables.OrgElementId)
				End If
			End If

			If g_branchvariables.Name IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name"),DbType.String, g_branchvariables.Name)
			End If

			If g_branchvariables.Description IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Description"),DbType.String, g_branchvariables.Description)
			End If

			If g_branchvariables.Value IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Value"),DbType.String, g_branchvariables.Value)
			End If

			If g_branchvariables.CreatedBy IsNot Nothing Then
				If g_branchvariables.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"),DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"),DbType.Int32, g_branchvariables.CreatedBy)
				End If
			End If

			If g_branchvariables.CreatedOn IsNot Nothing Then
				If g_branchvariables.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"),DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"),DbType.DateTime, g_branchvariables.CreatedOn)
				End If
			End If

			If g_branchvariables.LastmodifiedBy IsNot Nothing Then
				If g_branchvariables.LastmodifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastmodifiedBy"),DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastmodifiedBy"),DbType.Int32, g_branchvariables.LastmodifiedBy)
				End If
			End If

			If g_branchvariables.LastModifiedOn IsNot Nothing Then
				If g_branchvariables.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"),DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"),DbType.DateTime, g_branchvariables.LastModifiedOn)
				End If
			End If

			' The key parameter is needed only when the key-based WHERE clause was built at the
			' same condition above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("BranchVariableId"), DbType.Int32, g_branchvariables.BranchVariableId)
			End If

			Dim returnValue As Int32
			Try
				If (transaction Is Nothing) Then
					returnValue = db.ExecuteNonQuery(dbCommand)
				Else
					returnValue = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try

			' The result is the row count reported by ExecuteNonQuery: 0 when no row matched, and
			' possibly more than 1 when criteria matches several rows.
			Return returnValue

		End Function 
		'End Update Method

		'Begin Delete Method
		Public Shared Function Delete(ByVal g_branchvariables As g_BranchVariables) As Integer

			' Overloads that take an entity pass Nothing criteria and delete by its key. The
			' criteria-only overloads pass Nothing for the entity, which is read only on the key
			' path.
			Dim result As Integer = Delete(g_branchvariables, Nothing, Nothing, String.Empty)
			Return result

		End Function

		Public Shared Function Delete(ByVal g_branchvariables As g_BranchVariables, transaction As DbTransaction) As Integer

			Dim result As Integer = Delete(g_branchvariables, Nothing, transaction, String.Empty)
			Return result

		End Function

		Public Shared Function Delete(ByVal g_branchvariables As g_BranchVariables, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim result As Integer = Delete(g_branchvariables, Nothing, transaction,connectionStringName)
			Return result

		End Function

		Public Shared Function Delete(criteria As String) As Integer

			Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return result

		End Function

		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

			Dim result As Integer = Delete(Nothing, criteria, Nothing,connectionStringName)
			Return result

		End Function

		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

			Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return result

		End Function


		''''' <summary>
		''''' delete records from the g_BranchVariables table
		''''' </summary>
		''''' <param g_branchvariables="g_branchvariables">Instance of g_BranchVariables entity that needs to be deleted</param>
		''''' <param name="criteria">The specified condition to delete the selected table objects from the database. The parameter is to form Where clause  in a delete statement</param>
		''''' <param name="transaction">DbTransaction object</param>
		''''' <param name="connectionStringName">Name of the connection string as defined with the app Config file</param>
		Public Shared Function  Delete(ByVal g_branchvariables As g_BranchVariables,criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database = Nothing
			If( String.IsNullOrEmpty( connectionStringName ) ) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = Nothing
			Dim sb As StringBuilder = New StringBuilder()
			sb.AppendFormat("delete from g_BranchVariables")
			' When criteria is empty, the entity's BranchVariableId is required. If the entity is
			' Nothing, as in Delete(criteria) with an empty string, the parameter line below
			' throws a NullReferenceException before any SQL runs.
			If String.IsNullOrEmpty(criteria) Then
				sb.AppendFormat( " where BranchVariableId =  {0}",db.BuildParameterName("BranchVariableId") )
			Else
				sb.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sb.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("BranchVariableId"), DbType.Int32, g_branchvariables.BranchVariableId)
			End If

			Dim returnValue As Int32
			Try
				If (transaction Is Nothing) Then
					returnValue = db.ExecuteNonQuery(dbCommand)
				Else
					returnValue = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try

			' Returns the number of deleted rows as reported by ExecuteNonQuery.
			Return returnValue

		End Function
		'End Delete method

		''''' <summary>
		''''' Retrieve records from the g_BranchVariables table
		''''' </summary>
		''''' <param name="connectionStringName">The name of the connection string to use.</param>
		''''' <param name="criteria">The specified condition to retrieve the selective table objects from the database. The parameter is to form Where clause in a select statement</param>
		''''' <returns>A List of g_BranchVariables type</returns>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of g_BranchVariables)

			' "select *" is used because BuildList reads columns by name. An empty criteria
			' returns every row in the table, and any other criteria is appended verbatim.
			Dim sqlQuery As String = "select * from g_BranchVariables"
			If Not (String.IsNullOrEmpty(criteria)) Then
				sqlQuery += " where " + criteria
			End If

			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dr As DbDataReader = Nothing
			Try
				' The reader is used only through BuildList. The Finally still runs after the
				' Return, so the reader is closed once the whole list has been built, or after an
				' exception.
				dr = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				Return BuildList(dr)
			Catch ex As Exception
				Throw ex
			Finally
				If dr IsNot Nothing AndAlso Not dr.IsClosed Then
					dr.Close()
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of g_BranchVariables)

			Dim result As List(Of g_BranchVariables) = Retrieve(String.Empty, String.Empty)
			Return result
		End Function

		Public Shared Function Retrieve(criteria As String) As List(Of g_BranchVariables)

			Dim result As List(Of g_BranchVariables) = Retrieve(criteria, String.Empty)
			Return result
		End Function

		''''' <summary>
		'''''  Retrieve a single object from g_BranchVariables table 
		''''' </summary>
		Public Shared Function RetrieveByKey(branchvariableid As Integer, connectionStringName As String) As g_BranchVariables
			' The integer key is formatted into the criteria text, so a value of 42 gives
			' "BranchVariableId = 42". Only the first matching row is returned, and Nothing is
			' returned when no row matches.
			Dim list As List(Of g_BranchVariables) = Retrieve(String.Format("BranchVariableId = {0}", branchvariableid), connectionStringName)
			If list.Count = 0 Then
				Return Nothing
			Else
				Return list(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(branchvariableid As Integer) As g_BranchVariables

			Dim result As g_BranchVariables = RetrieveByKey(branchvariableid, String.Empty)
			Return result
		End Function
		'''' <summary>
		'''' private method which populate the data from data reader object to a list. Modify the sql Query parameter in the Retrieve method in order to pass the required fields
		'''' </summary>
		'''' <param name="dataReader">The data reader obtained from select statement for the g_BranchVariables table</param>
		'''' <returns>A List of g_BranchVariables type</returns>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of g_BranchVariables)

			' Each row read produces one new entity, in reader order. A column holding DBNull is
			' skipped, which leaves that property at whatever value a new g_BranchVariables has.
			' Every named column must be present in the result set, or reading it throws.
			Dim result As List(Of g_BranchVariables) = New List(Of g_BranchVariables)()
			While dataReader.Read()
				Dim g_branchvariables As New g_BranchVariables

			If (Not IsDBNull(dataReader("BranchVariableId"))) Then
			g_branchvariables.BranchVariableId=CType(dataReader("BranchVariableId"), Integer?)
			End If

			If (Not IsDBNull(dataReader("OrgElementId"))) Then
			g_branchvariables.OrgElementId=CType(dataReader("OrgElementId"), Integer?)
			End If

			If (Not IsDBNull(dataReader("Name"))) Then
			g_branchvariables.Name=CType(dataReader("Name"), String)
			End If

			If (Not IsDBNull(dataReader("Description"))) Then
			g_branchvariables.Description=CType(dataReader("Description"), String)
			End If

			If (Not IsDBNull(dataReader("Value"))) Then
			g_branchvariables.Value=CType(dataReader("Value"), String)
			End If

			If (Not IsDBNull(dataReader("CreatedBy"))) Then
			g_branchvariables.CreatedBy=CType(dataReader("CreatedBy"), Integer?)
			End If

			If (Not IsDBNull(dataReader("CreatedOn"))) Then
			g_branchvariables.CreatedOn=CType(dataReader("CreatedOn"), DateTime?)
			End If

			If (Not IsDBNull(dataReader("LastmodifiedBy"))) Then
			g_branchvariables.LastmodifiedBy=CType(dataReader("LastmodifiedBy"), Integer?)
			End If

			If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
			g_branchvariables.LastModifiedOn=CType(dataReader("LastModifiedOn"), DateTime?)
			End If

				result.Add(g_branchvariables)
			End While
			Return result 

		End Function

		'''' <summary>
		'''' Build a List of g_BranchVariables objects from a datatable.  
		''''Note :  Make sure the column name and property name are same.
		'''' </summary>
		'''' <param name="dt">Datatable</param>
		'''' <returns>List of g_BranchVariables</returns>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_BranchVariables)
			' An empty table yields Nothing rather than an empty list, so callers must check for
			' Nothing before iterating.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim objectList As List(Of g_BranchVariables) = New List(Of g_BranchVariables)()
			Dim g_branchvariables As New g_BranchVariables()
			' The property list is read once from the entity type and reused for every row. Each
			' public property needs a same-named column in dt, or dr(info.Name) throws.
			Dim properties() As PropertyInfo = g_branchvariables.[GetType]().GetProperties()


			Dim count As Integer = dt.Rows.Count
			For i As Integer = 0 To count - 1
				Dim dr As DataRow = dt.Rows(i)

				g_branchvariables = New g_BranchVariables()
				For Each info As PropertyInfo In properties
					' DBNull becomes Nothing. Other values are assigned through reflection, so a
					' column whose type does not fit its property makes SetValue throw.
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(g_branchvariables, Nothing, Nothing)
					Else
						info.SetValue(g_branchvariables, dr(info.Name), Nothing)
					End If
				Next

				objectList.Add(g_branchvariables)
			Next

			g_branchvariables = Nothing
			properties = Nothing

			Return objectList 
		End Function

		'''' <summary>
		'''' Build a Datatable from List of g_BranchVariables Objects.
		'''' </summary>
		'''' <param name="g_branchvariablesList">A List of g_BranchVariables Objects</param>
		'''' <returns>DataTable</returns>
		Public Shared Function ToDataTable(g_branchvariablesList As List(Of g_BranchVariables)) As DataTable

			' An empty list returns Nothing. The columns are taken from the runtime type of the
			' first element and applied to every element.
			If g_branchvariablesList.Count = 0 Then
				Return Nothing
			End If
			Dim properties() As PropertyInfo = g_branchvariablesList(0).[GetType]().GetProperties()


			Dim dt As DataTable = New DataTable()
			For i As Integer = 0 To properties.Length - 1
				Dim info As PropertyInfo = properties(i)
				' DataColumn cannot take a Nullable type, so for a generic property the type
				' argument is pulled out of the type's name. For example, Nullable(Of Integer)
				' prints as "System.Nullable`1[System.Int32]". The text from "[" with the brackets
				' removed gives "System.Int32", and that name is resolved without throwing and
				' ignoring case.
				If info.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
				End If
			Next

			Dim dr As DataRow

			For i As Integer = 0 To g_branchvariablesList.Count - 1
				Dim g_branchvariables As g_BranchVariables = g_branchvariablesList(i)
				dr = dt.NewRow()
				For Each info As PropertyInfo In properties
					' Nothing property values are stored as DBNull, the reverse of what
					' ToListOfObjects does.
					If info.GetValue(g_branchvariables, Nothing) Is Nothing Then
						dr(info.Name) = DBNull.Value
					Else
						dr(info.Name) = info.GetValue(g_branchvariables, Nothing)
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
