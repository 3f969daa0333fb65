Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class provides the data access methods for the g_ServiceStatus table.
	''' </summary>
	Public Class g_ServiceStatusDalc

		#Region " Insert Methods "

		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus)
			' Passing Nothing to the ByRef id gives the callee a temporary, so the new id is
			' computed but not returned to the caller.
			Insert(g_servicestatus, Nothing, String.Empty, Nothing)
		End Sub   

		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal connectionStringName As String)
			Insert(g_servicestatus, Nothing, connectionStringName, Nothing)
		End Sub   


		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="ServiceStatusId">ServiceStatusId.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByRef ServiceStatusId As Integer)
			Insert(g_servicestatus, Nothing, String.Empty, ServiceStatusId)
		End Sub   

		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="ServiceStatusId">ServiceStatusId.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal connectionStringName As String, ByRef ServiceStatusId As Integer)
			Insert(g_servicestatus, Nothing, connectionStringName, ServiceStatusId)
		End Sub   


		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction)
			Insert(g_servicestatus, transaction, String.Empty, Nothing)
		End Sub   

		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="ServiceStatusId">ServiceStatusId.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction, ByRef ServiceStatusId As Integer)
			Insert(g_servicestatus, transaction, String.Empty, ServiceStatusId)
		End Sub   

		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(g_servicestatus, transaction, connectionStringName, Nothing)
		End Sub   

		''' <summary>
		''' This method inserts a record into the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		''' <param name="ServiceStatusId">ServiceStatusId.</param>
		Public Overloads Shared Sub Insert(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ServiceStatusId As Integer)

			' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. The same
			' rule applies in Update, Delete and Retrieve.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand
			' The column list and the placeholder list are built in the same order and must stay
			' aligned, because SQL pairs them by position even though the parameters are bound by
			' name.
			Dim sqlQuery As StringBuilder = New StringBuilder()

			' Start building the query.
			sqlQuery.Append("insert into g_ServiceStatus(")

			' Add the column name.
			sqlQuery.Append("[Name], [ShortName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")

			' Add the parameters.

			sqlQuery.AppendFormat("{0}", db.BuildParameterName("Name"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ShortName"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			' ServiceStatusId is left out of the column list, so the table assigns it. The
			' trailing select runs in the same batch, so ExecuteScalar returns the identity made
			' by this insert; scope_identity ignores identities created by triggers in other
			' scopes.
			sqlQuery.Append(")")

			' Grab the last inserted serviceStatus ID.
			sqlQuery.Append(" select scope_identity()")

			' Set the command type to text.
			command = db.GetSqlStringCommand(sqlQuery.ToString())

			Dim valueToInsert As Object

			' Every column parameter is always added, so the insert writes all six columns. A
			' Nothing string or empty Nullable becomes SQL NULL. So does
			' DateTime.MinValue. Integer.MinValue is sent as given here; only Update treats it as a
			' null marker.
			If Not g_servicestatus.Name Is Nothing Then
				valueToInsert = g_servicestatus.Name
			Else
				valueToInsert = System.DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Name"), DbType.String, valueToInsert)
			
			If Not g_servicestatus.ShortName Is Nothing Then
				valueToInsert = g_servicestatus.ShortName
			Else
				valueToInsert = System.DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("ShortName"), DbType.String, valueToInsert)
			
			If g_servicestatus.CreatedBy.HasValue Then
				valueToInsert = g_servicestatus.CreatedBy
			Else
				valueToInsert = System.DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, valueToInsert)
			
			If g_servicestatus.CreatedOn.HasValue AndAlso g_servicestatus.CreatedOn.Value <> DateTime.MinValue Then
				valueToInsert = g_servicestatus.CreatedOn
			Else
				valueToInsert = System.DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, valueToInsert)
			
			If g_servicestatus.LastModifiedBy.HasValue Then
				valueToInsert = g_servicestatus.LastModifiedBy
			Else
				valueToInsert = System.DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, valueToInsert)
			
			If g_servicestatus.LastModifiedOn.HasValue AndAlso g_servicestatus.LastModifiedOn.Value <> DateTime.MinValue Then
				valueToInsert = g_servicestatus.LastModifiedOn
			Else
				valueToInsert = System.DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, valueToInsert)
			
			Try
				' Execute the query.
				If transaction Is Nothing Then
					' scope_identity returns a numeric value, and CInt narrows it to Integer. An
					' id beyond Integer range throws an OverflowException instead of being
					' truncated.
					ServiceStatusId = CInt(db.ExecuteScalar(command))
				Else
					ServiceStatusId = CInt(db.ExecuteScalar(command, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' With a transaction, the connection belongs to the caller's transaction and is
				' left open. Only the no-transaction path closes it here.
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Sub 


		#End Region

		#Region " Update Methods "

		''' <summary>
		''' This method updates a record in the 'g_ServiceStatus' table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		Public Shared Function Update(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus) As Integer
			Return Update(g_servicestatus, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method updates a record in the 'g_ServiceStatus' table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Function Update(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction) As Integer
			Return Update(g_servicestatus, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' This method updates a record in the 'g_ServiceStatus' table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Shared Function Update(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(g_servicestatus, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' This method updates a record in the 'g_ServiceStatus' table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="criteria">A criteria string to build the where clause of the update query. Caution: No Sql injection check is made.</param>
		Public Shared Function Update(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal criteria As String) As Integer
			Return Update(g_servicestatus, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' This method updates a record in the 'g_ServiceStatus' table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		''' <param name="criteria">A criteria string to build the where clause of the update query. Caution: No Sql injection check is made.</param>
		Public Shared Function Update(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(g_servicestatus, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
		''' This method updates a record in the 'g_ServiceStatus' table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="criteria">A criteria string to build the where clause of the update query. Caution: No Sql injection check is made.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Function Update(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(g_servicestatus, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' This method updates a record in the 'g_ServiceStatus' table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="criteria">A criteria string to build the where clause of the update query. Caution: No Sql injection check is made.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Shared Function Update(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal criteria As String, ByVal transaction As DbTransaction , ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand

			Dim sqlQuery As StringBuilder = New StringBuilder()

			' The set list holds only members that have a value, so a Nothing member leaves its
			' column unchanged. A comma is added only when an assignment already precedes it. For
			' example, with only Name and CreatedOn set, this gives "Name = @Name, CreatedOn =
			' @CreatedOn" for a provider whose prefix is @.
			If Not g_servicestatus.Name Is Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If
			If Not g_servicestatus.ShortName Is Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ShortName = {0}", db.BuildParameterName("ShortName"))
			End If
			If g_servicestatus.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If g_servicestatus.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If g_servicestatus.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If g_servicestatus.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Use the criteria string for the where clause.
			If String.IsNullOrEmpty(criteria) Then
				' Without criteria, exactly the row whose ServiceStatusId equals the object's id
				' is targeted.
				sqlQuery.AppendFormat("  where  ServiceStatusId = {0}", db.BuildParameterName("ServiceStatusId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is inserted at position 0 only after the set list is
			' built. If it were added first, the emptiness checks above would always be false and
			' a comma would lead the first assignment.
			sqlQuery.Insert(0, "update g_ServiceStatus set ")

			command = db.GetSqlStringCommand(sqlQuery.ToString())
			
			If Not g_servicestatus.Name Is Nothing  Then
				db.AddInParameter(command, db.BuildParameterName("Name"), DbType.String, g_servicestatus.Name)
			End If
			If Not g_servicestatus.ShortName Is Nothing  Then
				db.AddInParameter(command, db.BuildParameterName("ShortName"), DbType.String, g_servicestatus.ShortName)
			End If
			' Parameters are added under exactly the same conditions that added placeholders
			' above. A parameter without a placeholder, or a placeholder without a parameter,
			' makes the command fail.
			If g_servicestatus.CreatedBy IsNot Nothing Then
				' Because Nothing means "leave unchanged", Integer.MinValue and DateTime.MinValue
				' serve as the way to write NULL. For example, LastModifiedBy = Integer.MinValue
				' sets that column to NULL. Name and ShortName have no such marker: an empty
				' string is written as an empty string.
				If g_servicestatus.CreatedBy.Value = Integer.MinValue then
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
				Else 
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, g_servicestatus.CreatedBy)
				End If
			End If
			If g_servicestatus.CreatedOn IsNot Nothing Then
				If g_servicestatus.CreatedOn.Value = DateTime.MinValue then
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_servicestatus.CreatedOn)
				End If
			End If
			If g_servicestatus.LastModifiedBy IsNot Nothing Then
				If g_servicestatus.LastModifiedBy.Value = Integer.MinValue then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_servicestatus.LastModifiedBy)
				End If
			End If
			If g_servicestatus.LastModifiedOn IsNot Nothing Then
				If g_servicestatus.LastModifiedOn.Value = DateTime.MinValue then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_servicestatus.LastModifiedOn)
				End If
			End If

			' Add the parameters for the where clause.
			If String.IsNullOrEmpty(criteria) Then
					' The key parameter exists only with the default where clause. When criteria
					' is given, it replaces the key match entirely, and ServiceStatusId on the
					' object is ignored.
					db.AddInParameter(command, db.BuildParameterName("ServiceStatusId"), DbType.Int32, g_servicestatus.ServiceStatusId)
			End If

			Try
				' Execute the query.
				If transaction Is Nothing Then
					' The return value is the number of rows affected. It is zero when no row
					' matches, and it can exceed one when criteria matches several rows.
					return db.ExecuteNonQuery(command)
				Else
					return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Function

		#End Region

		#Region " Delete Methods "

		''' <summary>
		''' This method deletes a record from the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		Public Shared Function Delete(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus) As Integer
			Return Delete(g_servicestatus, Nothing, Nothing, String.Empty)
		End Function


		''' <summary>
		''' This method deletes a record from the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Function Delete(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction) As Integer
			Return Delete(g_servicestatus, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the g_ServiceStatus table.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Shared Function Delete(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(g_servicestatus, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' This method deletes records from the g_ServiceStatus table based on a criteria.
		''' </summary>
		''' <param name="criteria">A criteria string to build the where clause of the delete query. Caution: No Sql injection check is made.</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			' The object passed is Nothing, so criteria must be non-empty here. An empty criteria
			' takes the key branch below, which reads ServiceStatusId from that Nothing object.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function    

		''' <summary>
		''' This method deletes records from the g_ServiceStatus table based on a criteria.
		''' </summary>
		''' <param name="criteria">A criteria string to build the where clause of the delete query. Caution: No Sql injection check is made.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' This method deletes records from the g_ServiceStatus table based on a criteria.
		''' </summary>
		''' <param name="criteria">A criteria string to build the where clause of the delete query. Caution: No Sql injection check is made.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function    

		''' <summary>
		''' This method deletes records from the g_ServiceStatus table based on a criteria.
		''' </summary>
		''' <param name="g_servicestatus">A Business object of type g_ServiceStatus.</param>
		''' <param name="criteria">A criteria string to build the where clause of the delete query. Caution: No Sql injection check is made.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Shared Function Delete(ByVal g_servicestatus As Pelravia.Bank.Model.g_ServiceStatus, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()

			' The statement always gets a where clause, either the key match or the caller's
			' criteria text, so this method never builds an unconditional delete.
			sqlQuery.AppendFormat("delete from g_ServiceStatus")

			' Use the criteria string for the where clause.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where ServiceStatusId =  {0}", db.BuildParameterName("ServiceStatusId"))
			Else 
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' Set the command type to text.
			command = db.GetSqlStringCommand(sqlQuery.ToString())

			' Add the parameters for the where clause.
			If String.IsNullOrEmpty(criteria) Then
					' A ServiceStatusId of Nothing on the object is bound as a null parameter.
					' "ServiceStatusId = NULL" matches no row, so zero is returned.
					db.AddInParameter(command, db.BuildParameterName("ServiceStatusId"), DbType.Int32, g_servicestatus.ServiceStatusId)
			End If

			Try
				' Execute the query.
				If transaction Is Nothing Then
					return db.ExecuteNonQuery(command)
				Else
					return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Function 	
		#End Region
		
		#Region " Retrieve Methods "

		''' <summary>
		''' This method retrieves records from the g_ServiceStatus table based on a criteria.
		''' </summary>
		''' <param name="criteria">A criteria string to build the where clause of the retrieve query. Caution: No Sql injection check is made.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.g_ServiceStatus)
			' BuildList reads columns by name, so the table must expose all seven columns it
			' reads. Criteria text is appended verbatim after " where ".
			Dim sqlQuery As String = "select * from g_ServiceStatus"
			Dim dataReader As DbDataReader

			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery &= " where " & criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			dataReader = Nothing
            
			Try
				' BuildList reads the reader to its end before the Finally block runs, so the list
				' is complete before the reader is closed.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' This method retrieves all records from the g_ServiceStatus table.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.g_ServiceStatus)
			Retrieve = Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' This method retrieves records from the g_ServiceStatus table based on a criteria.
		''' </summary>
		''' <param name="criteria">A criteria string to build the where clause of the retrieve query. Caution: No Sql injection check is made.</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.g_ServiceStatus)
			Retrieve = Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' This method retrieves a record from the g_ServiceStatus table based on the ServiceStatusId.
		''' </summary>
		''' <param name="servicestatusid">ServiceStatusId.</param>
		''' <param name="connectionStringName">Name of the connectionString to connect to database.</param>
		Public Overloads Shared Function RetrieveByKey(ByVal servicestatusid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.g_ServiceStatus
			Dim g_servicestatusList As List(Of Pelravia.Bank.Model.g_ServiceStatus)
			' The key is formatted into criteria text, so the lookup goes through the same select
			' as Retrieve.
			g_servicestatusList = Retrieve(String.Format("ServiceStatusId = {0}", servicestatusid), connectionStringName)
			' Nothing is returned when no row matches. If several rows match, only the first one
			' read is returned.
			If g_servicestatusList.Count = 0 Then
				Return Nothing
			Else
				Return g_servicestatusList(0)
			End If
		End Function

		''' <summary>
		''' This method retrieves a record from the 'g_ServiceStatus' table based on the ServiceStatusId.
		''' </summary>
		''' <param name="servicestatusid">ServiceStatusId.</param>
		Public Overloads Shared Function RetrieveByKey(ByVal servicestatusid As Integer) As Pelravia.Bank.Model.g_ServiceStatus
			Return RetrieveByKey(servicestatusid, String.Empty)
		End Function

		''' <summary>
		''' This method builds a list of objects
		''' </summary>
		''' <param name="dataReader">The dataReader used to construct a custom object.</param>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.g_ServiceStatus)
			Dim g_servicestatusList As New List(Of Pelravia.Bank.Model.g_ServiceStatus)			
			Dim item As Pelravia.Bank.Model.g_ServiceStatus
			' A column holding DBNull leaves its property at the default Nothing, so a null in the
			' table and an unset member look the same.
			While dataReader.Read()
				item = New Pelravia.Bank.Model.g_ServiceStatus()
				If Not IsDBNull(dataReader("ServiceStatusId")) Then
					item.ServiceStatusId = CInt(dataReader("ServiceStatusId"))
				End If
				If Not IsDBNull(dataReader("Name")) Then
					item.Name = CStr(dataReader("Name"))
				End If
				If Not IsDBNull(dataReader("ShortName")) Then
					item.ShortName = CStr(dataReader("ShortName"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					item.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					item.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					item.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					item.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				g_servicestatusList.Add(item)
			End While
			Return g_servicestatusList		
		End Function 

		#End Region


		#Region " Conversion Methods "

		''' <summary>
		''' This method builds a list of Business objects given a datatable
		''' </summary>
		''' <param name="dt">Datatable from which the List needs to be built</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.g_ServiceStatus)
			Dim g_servicestatusList As New List(Of Pelravia.Bank.Model.g_ServiceStatus)
			Dim row As DataRow	

			' This instance exists only to obtain the property list; each row gets a fresh object
			' below.
			Dim item As New Pelravia.Bank.Model.g_ServiceStatus
			Dim properties() As Reflection.PropertyInfo = item.GetType().GetProperties()

			' Return null if no rows are found
			If dt.Rows.Count = 0 Then
				' An empty table yields Nothing, not an empty list, so callers must test for
				' Nothing before using Count.
				Return Nothing
			End If

			Dim i As Integer
			For i = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				item = New Pelravia.Bank.Model.g_ServiceStatus()
				Dim p As Reflection.PropertyInfo
				For Each p In properties
					' Every public property of g_ServiceStatus must have a column of the same name
					' in dt; otherwise row(p.Name) throws. Values are assigned without conversion,
					' so each column's type must fit its property's type.
					If row(p.Name) Is DBNull.Value Then
						p.SetValue(item, Nothing, Nothing)
					Else
						p.SetValue(item, row(p.Name), Nothing)
					End If
				Next p
				g_servicestatusList.Add(item)
			Next
			item = Nothing
			properties = Nothing
			Return g_servicestatusList
		End Function

		''' <summary>
		''' This method builds a datatable given a list of Business objects
		''' </summary>
		''' <param name="g_servicestatusList">List of Business objects from which the datatable needs to be built</param>
		Public Shared Function ToDataTable(ByVal g_servicestatusList As List(Of Pelravia.Bank.Model.g_ServiceStatus)) As DataTable
			' An empty list yields Nothing rather than an empty table. The list itself must not be
			' Nothing.
			If g_servicestatusList.Count = 0 Then
				Return Nothing
			End If

			' Column names and order come from the first element's runtime type and are applied to
			' every row.
			Dim properties() As Reflection.PropertyInfo = g_servicestatusList(0).GetType().GetProperties()

			Dim dt As DataTable = New DataTable()
			Dim row As DataRow

			Dim colCount As Integer = 0
			For colCount = 0 To properties.Length - 1
				Dim p As Reflection.PropertyInfo = properties(colCount)

				If p.PropertyType.IsGenericType Then					
					' DataColumn cannot use Nullable(Of T) as a column type, so the inner type
					' name is cut out of the type's string form. For example,
					' "System.Nullable`1[System.Int32]" becomes "[System.Int32]" after Substring,
					' then "System.Int32" once the brackets are removed. The lookup ignores case
					' and does not throw.
					dt.Columns.Add(New Data.DataColumn(p.Name, Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

				Else
					dt.Columns.Add(New Data.DataColumn(p.Name, p.PropertyType))
				End If

			Next

			' colCount is reused here as the row index over the list.
			colCount = 0
			For colCount = 0 To g_servicestatusList.Count - 1
				Dim item As Pelravia.Bank.Model.g_ServiceStatus = CType(g_servicestatusList(colCount), Pelravia.Bank.Model.g_ServiceStatus)

				row = dt.NewRow()
				
				' Put the property values of a business object to the particular datatable row
				Dim i As Integer
				For i = 0 To properties.Length - 1
					Dim p As Reflection.PropertyInfo = properties(i)
					' A Nothing property value is stored as DBNull.Value, so ToListOfObjects turns
					' it back into Nothing on the way in.
					If p.GetValue(item, Nothing) Is Nothing Then
						row(p.Name) = System.DBNull.Value
					Else
						row(p.Name) = p.GetValue(item, Nothing)
					End If

				Next
				' Add the datatable row to the datatable.
				dt.Rows.Add(row)

			Next

			' Make the row as null
			row = Nothing
			' Make the propertyInfo as null
			properties = Nothing
			Return dt

		End Function

		#End Region
		
	End Class

End Namespace
