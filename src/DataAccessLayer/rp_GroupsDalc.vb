Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the rp_Groups table, built on the Enterprise Library Database
	''' class. The Insert, Update, Delete and Retrieve overloads each forward to one full-parameter
	''' method of the same name. That method picks the database, builds the SQL text with
	''' provider-specific parameter names, and runs it either on its own or inside a caller-supplied
	''' transaction.
	''' </summary>
	Public Class rp_GroupsDalc
		#Region "Insert"

#Region "Insert method WITHOUT Transaction Object "

		''' <summary>
		''' Runs an insert against the configured default connection with no transaction; the
		''' generated key is written to a local variable and then dropped.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groups As rp_Groups)
			Dim GroupId As Integer = 0
			Insert(rp_groups, Nothing, String.Empty, GroupId)
		End Sub

		''' <summary>
		''' Same as the simplest overload, but uses the named connection string; the new key is
		''' still not returned.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groups As rp_Groups, ByVal connectionStringName As String)
			Dim GroupId As Integer = 0
			Insert(rp_groups, Nothing, connectionStringName, GroupId)
		End Sub

		''' <summary>
		''' GroupId is passed ByRef so the caller receives the identity value that the database
		''' assigned to the new row.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groups As rp_Groups, ByRef GroupId As Integer)
			Insert(rp_groups, Nothing, String.Empty, GroupId)
		End Sub

		''' <summary>
		''' Uses a named connection and returns the new key through GroupId.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groups As rp_Groups, ByVal connectionStringName As String, ByRef GroupId As Integer)
			Insert(rp_groups, Nothing, connectionStringName, GroupId)
		End Sub


#End Region

#Region "Insert method WITH Transaction Object "

		''' <summary>
		''' With a transaction the command runs on the transaction's connection, and the core method
		''' leaves that connection open so the caller can commit or roll back.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction, ByRef GroupId As Integer)
			Insert(rp_groups, transaction, String.Empty, GroupId)
		End Sub

		Public Shared Sub Insert(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim GroupId As Integer = 0
			Insert(rp_groups, transaction, connectionStringName, GroupId)
		End Sub

		Public Shared Sub Insert(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction)
			Dim GroupId As Integer = 0
			Insert(rp_groups, transaction, String.Empty, GroupId)
		End Sub

		''' <summary>
		''' Core insert. All eight data columns are always written, and GroupId is left out of the
		''' column list. The key is read back from the same batch and stored in GroupId.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GroupId As Integer)
			Dim db As Database

			' A null or empty name falls back to ConfigManager.ConnectionStringName, so every
			' overload that passes String.Empty uses the configured default database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' The following sets the commandText value
			' for use with a Text command
			Dim sqlCommand As New StringBuilder()
			' The column list and the placeholder list must stay in the same order. Each
			' placeholder comes from BuildParameterName, so the provider's prefix is used, and it
			' must match the name given to AddInParameter below.
			sqlCommand.Append("insert into rp_Groups(")
			sqlCommand.Append("[ParentGroupId], [GroupCode], [GroupName], [SequenceNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("ParentGroupId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GroupCode"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GroupName"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SequenceNo"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			' scope_identity() runs in the same batch, so it returns the identity produced by this
			' insert; ExecuteScalar reads it as the first column of the first row. For example, if
			' the row receives identity 42, GroupId ends up as 42.
			sqlCommand.Append(" select scope_identity()")


			Dim command As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			' paramValue is reused for every column. A property that is Nothing is sent as
			' DBNull.Value, so that column is stored as NULL.
			Dim paramValue As Object

			If (rp_groups.ParentGroupId IsNot Nothing) Then
				paramValue = rp_groups.ParentGroupId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("ParentGroupId"), DbType.Int32, paramValue)
			If (rp_groups.GroupCode IsNot Nothing) Then
				paramValue = rp_groups.GroupCode
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("GroupCode"), DbType.String, paramValue)
			If (rp_groups.GroupName IsNot Nothing) Then
				paramValue = rp_groups.GroupName
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("GroupName"), DbType.String, paramValue)
			If (rp_groups.SequenceNo IsNot Nothing) Then
				paramValue = rp_groups.SequenceNo
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("SequenceNo"), DbType.Int32, paramValue)
			If (rp_groups.CreatedBy IsNot Nothing) Then
				paramValue = rp_groups.CreatedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
			' DateTime.MinValue is treated like a missing date and stored as NULL. For example, an
			' object whose CreatedOn was never set to a real date still inserts with CreatedOn
			' NULL.
			If (rp_groups.CreatedOn IsNot Nothing AndAlso rp_groups.CreatedOn.Value <> DateTime.MinValue) Then
				paramValue = rp_groups.CreatedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
			If (rp_groups.LastModifiedBy IsNot Nothing) Then
				paramValue = rp_groups.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
			' Same rule as CreatedOn: Nothing or DateTime.MinValue becomes NULL.
			If (rp_groups.LastModifiedOn IsNot Nothing AndAlso rp_groups.LastModifiedOn.Value <> DateTime.MinValue) Then
				paramValue = rp_groups.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			Try
				If transaction Is Nothing Then
					' CInt converts the numeric value returned by scope_identity() into the
					' Integer key.
					GroupId = CInt(db.ExecuteScalar(command))
				Else
					GroupId = CInt(db.ExecuteScalar(command, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. Under a transaction
				' the connection belongs to the transaction and must stay open until the caller
				' finishes it.
				If transaction Is Nothing Then
					If command.Connection IsNot Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

#End Region

#End Region

		#Region "Update"


#Region "Update method WITHOUT Criteria parameter"

		''' <summary>
		''' Updates the row whose GroupId matches the object's GroupId, using the default connection
		''' and no transaction.
		''' </summary>
		Public Shared Function Update(ByVal rp_groups As rp_Groups) As Integer
			Return Update(rp_groups, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction) As Integer
			Return Update(rp_groups, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(rp_groups, Nothing, transaction, connectionStringName)
		End Function

#End Region

#Region "Update method WITH Criteria parameter "

		''' <summary>
		''' With criteria, the object's GroupId is ignored. The criteria text is placed verbatim
		''' after WHERE, so every matching row receives the same SET values.
		''' </summary>
		Public Shared Function Update(ByVal rp_groups As rp_Groups, ByVal criteria As String) As Integer
			Return Update(rp_groups, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal rp_groups As rp_Groups, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(rp_groups, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal rp_groups As rp_Groups, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(rp_groups, criteria, transaction, String.Empty)
		End Function
#End Region

		''' <summary>
		''' Core update. This is a partial update: only properties that are not Nothing appear in
		''' SET, so a Nothing property leaves its column untouched. To write NULL, a caller sets
		''' Integer.MinValue or DateTime.MinValue. Returns the number of affected rows, or 0 when
		''' there is nothing to set.
		''' </summary>
		Public Shared Function Update(ByVal rp_groups As rp_Groups, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' The following create an empty command
			Dim sqlCommand As New StringBuilder

			' A comma is added only when the builder already holds an assignment, so the list
			' never starts with a separator. For example, with only GroupName and SequenceNo set,
			' the list is "GroupName = @GroupName, SequenceNo = @SequenceNo" when the provider's
			' prefix is @.
			If rp_groups.ParentGroupId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("ParentGroupId = {0}", db.BuildParameterName("ParentGroupId"))
			End If

			If rp_groups.GroupCode IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("GroupCode = {0}", db.BuildParameterName("GroupCode"))
			End If

			If rp_groups.GroupName IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("GroupName = {0}", db.BuildParameterName("GroupName"))
			End If

			If rp_groups.SequenceNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
			End If

			If rp_groups.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			' Unlike Insert, a CreatedOn of DateTime.MinValue still produces a SET clause; the
			' parameter step below turns it into NULL.
			If rp_groups.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If rp_groups.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If rp_groups.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' When no property is set, the method returns 0 before any connection is opened, even
			' if criteria were supplied.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' GroupId only ever appears in the WHERE clause, never in SET, so this method cannot
			' change a row's key.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  GroupId = {0}", db.BuildParameterName("GroupId"))
			Else
				Dim criteriaNew As String
				criteriaNew = criteria
				' The criteria string is appended as raw SQL text, not as a parameter. It must be
				' a complete condition written against rp_Groups column names.
				sqlCommand.AppendFormat(" where {0}", criteriaNew)
			End If

			' The "update ... set" prefix is inserted last because the emptiness and comma checks
			' above rely on the builder holding only assignments.
			sqlCommand.Insert(0, "update rp_Groups set ")

			' The following sets the commandText value
			' for use with a Text command
			Dim commandText As String = sqlCommand.ToString()

			' The following get a command object for an SQL Statement
			' You can also get command objects for stored procedures
			' See the QuickStart titled 'Executing Database Commands'
			' for details on executing stored procedures.
			Dim command As DbCommand = db.GetSqlStringCommand(commandText)

			' Parameters are added under exactly the same conditions as the SET clauses, so every
			' placeholder gets one parameter. Integer.MinValue is the sentinel for NULL; for
			' example, ParentGroupId = Integer.MinValue writes ParentGroupId = NULL.
			If rp_groups.ParentGroupId IsNot Nothing Then
				If rp_groups.ParentGroupId.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("ParentGroupId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("ParentGroupId"), DbType.Int32, rp_groups.ParentGroupId)
				End If
			End If

			' String columns have no NULL sentinel, so GroupCode and GroupName cannot be cleared
			' to NULL through this method.
			If rp_groups.GroupCode IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("GroupCode"), DbType.String, rp_groups.GroupCode)
			End If

			If rp_groups.GroupName IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("GroupName"), DbType.String, rp_groups.GroupName)
			End If

			If rp_groups.SequenceNo IsNot Nothing Then
				If rp_groups.SequenceNo.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("SequenceNo"), DbType.Int32, rp_groups.SequenceNo)
				End If
			End If

			If rp_groups.CreatedBy IsNot Nothing Then
				If rp_groups.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_groups.CreatedBy)
				End If
			End If

			' DateTime.MinValue is the date sentinel and is written as NULL.
			If rp_groups.CreatedOn IsNot Nothing Then
				If rp_groups.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_groups.CreatedOn)
				End If
			End If

			If rp_groups.LastModifiedBy IsNot Nothing Then
				If rp_groups.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_groups.LastModifiedBy)
				End If
			End If

			If rp_groups.LastModifiedOn IsNot Nothing Then
				If rp_groups.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_groups.LastModifiedOn)
				End If
			End If


			' The GroupId parameter exists only in key mode. In criteria mode the WHERE clause has
			' no placeholder, so adding it would leave an unused parameter.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("GroupId"), DbType.Int32, rp_groups.GroupId)
			End If


			' ExecuteNonQuery returns the affected-row count, which becomes the method's result.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed here only when no transaction owns it.
				If transaction Is Nothing Then
					If command.Connection IsNot Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

		#End Region

		#Region "Delete"

#Region "Delete method WITHOUT Criteria parameter"

		''' <summary>
		''' Deletes the single row whose GroupId equals the object's GroupId.
		''' </summary>
		Public Shared Function Delete(ByVal rp_groups As rp_Groups) As Integer
			Return Delete(rp_groups, Nothing, Nothing, String.Empty)
		End Function


		Public Shared Function Delete(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction) As Integer
			Return Delete(rp_groups, Nothing, transaction, String.Empty)
		End Function


		Public Shared Function Delete(ByVal rp_groups As rp_Groups, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(rp_groups, Nothing, transaction, connectionStringName)
		End Function

#End Region

#Region "Delete method WITH Criteria parameter "

		''' <summary>
		''' These overloads pass no object; the core method reads the object only when criteria is
		''' empty.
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

#End Region

		''' <summary>
		''' Core delete. A single DELETE statement is built either from the key or from verbatim
		''' criteria, and the method returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal rp_groups As rp_Groups, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' The following set the commandText value
			' for use with a Text command
			Dim sqlCommand As New StringBuilder()

			sqlCommand.AppendFormat("delete from rp_Groups")

			' Key mode matches exactly one GroupId through a parameter.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where GroupId =  {0}", db.BuildParameterName("GroupId"))
			Else
				Dim criteriaNew As String = criteria
				' The criteria are appended as raw SQL, and every row matching them is deleted.
				sqlCommand.AppendFormat(" where {0}", criteriaNew)
			End If

			' The following sets the commandText value
			' for use with a Text command
			Dim commandText As String = sqlCommand.ToString()

			' The following get a command object for an SQL Statement
			' You can also get command objects for stored procedures
			' See the QuickStart titled 'Executing Database Commands'
			' for details on executing stored procedures.
			Dim command As DbCommand = db.GetSqlStringCommand(commandText)

			' The parameter is added only when the WHERE clause contains the GroupId placeholder.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("GroupId"), DbType.Int32, rp_groups.GroupId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when it is not owned by a caller's transaction.
				If transaction Is Nothing Then
					If command.Connection IsNot Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

		#End Region

		#Region "Retrieve"

#Region "Retrieve method WITH Criteria parameter"

		''' <summary>
		''' Builds "select * from rp_Groups" and adds " where " plus the criteria text only when
		''' criteria is given; empty criteria return every row. No parameters are used, so values
		''' must already be embedded in the criteria.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_Groups)
			Dim constr As String = "select * from rp_Groups"

			If Not String.IsNullOrEmpty(criteria) Then
				constr += " where " + criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim objdbDataReader As DbDataReader = Nothing

			Try
				' BuildList reads the reader to the end and closes it; the Finally block closes it
				' only if it is still open, for example when mapping threw partway through.
				objdbDataReader = CType(db.ExecuteReader(CommandType.Text, constr), DbDataReader)
				Return BuildList(objdbDataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If objdbDataReader IsNot Nothing Then
					If objdbDataReader.IsClosed = False Then
						objdbDataReader.Close()
					End If
				End If
			End Try
		End Function


		''' <summary>
		''' Returns all rows from the default database.
		''' </summary>
		Public Shared Function Retrieve() As List(Of rp_Groups)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_Groups)
			Return Retrieve(criteria, String.Empty)
		End Function

#End Region

#Region "RetrieveByKey method WITH Key parameter"

		''' <summary>
		''' The integer is formatted into the criteria text, so for groupid 7 the query is "select *
		''' from rp_Groups where GroupId = 7". Returns the first row, or Nothing when no row
		''' matches.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal groupid As Integer, ByVal connectionStringName As String) As rp_Groups
			Dim arraylst As List(Of rp_Groups) = Retrieve(String.Format("GroupId = {0}", groupid), connectionStringName)

			If arraylst.Count = 0 Then
				Return Nothing
			Else
				Return arraylst(0)
			End If
		End Function
		''' <summary>
		''' Looks up the key on the default connection.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal groupid As Integer) As rp_Groups
			Return RetrieveByKey(groupid, String.Empty)
		End Function

#End Region

#Region "BuildList method "

		''' <summary>
		''' Maps each row to a new rp_Groups by column name. The result set must contain all nine
		''' named columns, which select * supplies; a missing name makes the lookup throw. A DBNull
		''' column leaves its property as Nothing.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of rp_Groups)
			Dim arraylst As New List(Of rp_Groups)

			While dataReader.Read()
				Dim genericObj As New rp_Groups()
				If Not IsDBNull(dataReader("GroupId")) Then genericObj.GroupId = CType(dataReader("GroupId"), Integer?)
				If Not IsDBNull(dataReader("ParentGroupId")) Then genericObj.ParentGroupId = CType(dataReader("ParentGroupId"), Integer?)
				If Not IsDBNull(dataReader("GroupCode")) Then genericObj.GroupCode = CStr(dataReader("GroupCode"))
				If Not IsDBNull(dataReader("GroupName")) Then genericObj.GroupName = CStr(dataReader("GroupName"))
				If Not IsDBNull(dataReader("SequenceNo")) Then genericObj.SequenceNo = CType(dataReader("SequenceNo"), Integer?)
				If Not IsDBNull(dataReader("CreatedBy")) Then genericObj.CreatedBy = CType(dataReader("CreatedBy"), Integer?)
				If Not IsDBNull(dataReader("CreatedOn")) Then genericObj.CreatedOn = CType(dataReader("CreatedOn"), DateTime?)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then genericObj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer?)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then genericObj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime?)
				' Rows are added in the order the reader returns them; the query has no ORDER BY.
				arraylst.Add(genericObj)
			End While

			' Always close the DataReader connection.
			dataReader.Close()

			' The reader is already closed here, so the caller's Finally check sees IsClosed and
			' skips its own Close.
			Return arraylst
		End Function

#End Region

#End Region

		#Region "ToList and ToDataTable Method"
		''' <summary>
		''' Copies each DataRow into a new rp_Groups by reflection, matching each public property to
		''' a column of the same name. Every property needs a matching column, and each column value
		''' must be assignable to its property type. An empty table returns Nothing rather than an
		''' empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_Groups)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim rp_groupsList As New List(Of rp_Groups)()
			' This first instance only supplies the property list; a fresh object is created for
			' each row.
			Dim groupItem As New rp_Groups()
			Dim prope As PropertyInfo() = groupItem.[GetType]().GetProperties()
			For Each dr As DataRow In dt.Rows
				groupItem = New rp_Groups()
				For Each pc As PropertyInfo In prope
					' DBNull is turned into Nothing, which the nullable properties accept.
					If dr(pc.Name) Is DBNull.Value Then
						pc.SetValue(groupItem, Nothing, Nothing)
					Else
						pc.SetValue(groupItem, dr(pc.Name), Nothing)
					End If
				Next
				rp_groupsList.Add(groupItem)
			Next
			groupItem = Nothing
			prope = Nothing

			Return rp_groupsList
		End Function

		''' <summary>
		''' Builds a DataTable whose columns mirror the public properties of the first list item and
		''' whose rows follow the list order. An empty list returns Nothing rather than an empty
		''' table.
		''' </summary>
		Public Shared Function ToDataTable(ByVal rp_groupsList As List(Of rp_Groups)) As DataTable
			If rp_groupsList.Count = 0 Then
				Return Nothing
			End If

			Dim prope As PropertyInfo() = rp_groupsList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim dr As DataRow

			For i As Integer = 0 To prope.Length - 1
				Dim pc As PropertyInfo = prope(i)
				' DataColumn cannot take Nullable(Of T), so the underlying type is taken from the
				' type name. For example, "System.Nullable`1[System.Int32]" is cut at "[",
				' stripped of brackets to "System.Int32", and resolved by Type.GetType with
				' throwOnError False and ignoreCase True.
				If pc.PropertyType.IsGenericType Then
					Dim colType As Type = System.Type.GetType(pc.PropertyType.ToString().Substring(pc.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)

					dt.Columns.Add(New DataColumn(pc.Name, colType))
				Else
					' Types that are not generic, such as String, are used as they are.
					dt.Columns.Add(New DataColumn(pc.Name, pc.PropertyType))
				End If
			Next

			For i As Integer = 0 To rp_groupsList.Count - 1
				Dim groupItem As rp_Groups = rp_groupsList(i)
				dr = dt.NewRow()
				For Each pc As PropertyInfo In prope
					' Nothing is stored as DBNull.Value, since a DataRow represents a missing
					' value that way.
					If pc.GetValue(groupItem, Nothing) Is Nothing Then
						dr(pc.Name) = DBNull.Value
					Else
						dr(pc.Name) = pc.GetValue(groupItem, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next

			dr = Nothing
			prope = Nothing

			Return dt
		End Function


		#End Region

	End Class
End Namespace
