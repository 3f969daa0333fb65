#Region "Namespace Referrences"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region
#Region "p_CreditPurposeTypeDalc"
Namespace DataAccessLayer
''' <summary>
''' Maps p_CreditPurposeType objects to and from the p_CreditPurposeType table through shared
''' methods only, so it keeps no state between calls. Each public overload fills in defaults and
''' hands off to one full worker per operation: Nothing for the transaction, an empty connection
''' string name, or no criteria.
''' </summary>
Public Class p_CreditPurposeTypeDalc
#Region "Insert Methods"

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType)
		' The key produced by the insert lands in this local and is thrown away; callers that need
		' the new CreditPurposeTypeId must use an overload that takes it ByRef.
		Dim CreditPurposeTypeId As Integer = 0
		Insert(p_creditpurposetype, Nothing, String.Empty, CreditPurposeTypeId)
	End Sub

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal connectionStringName As String)
		Dim CreditPurposeTypeId As Integer = 0
		Insert(p_creditpurposetype, Nothing, connectionStringName, CreditPurposeTypeId)
	End Sub

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType, ByRef CreditPurposeTypeId As Integer)
		' CreditPurposeTypeId is passed ByRef all the way down, so the caller's variable holds the
		' new identity value once the insert has run.
		Insert(p_creditpurposetype, Nothing, String.Empty, CreditPurposeTypeId)
	End Sub

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal connectionStringName As String, ByRef CreditPurposeTypeId As Integer)
		Insert(p_creditpurposetype, Nothing, connectionStringName, CreditPurposeTypeId)
	End Sub

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database using a transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction, ByRef CreditPurposeTypeId As Integer)
		Insert(p_creditpurposetype, transaction, String.Empty, CreditPurposeTypeId)
	End Sub

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database using a transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		' Same pattern as the other key-discarding overloads: the new key is written into this
		' local and never returned.
		Dim CreditPurposeTypeId As Integer = 0
		Insert(p_creditpurposetype, transaction, connectionStringName, CreditPurposeTypeId)
	End Sub

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database using a transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction)
		Dim CreditPurposeTypeId As Integer = 0
		Insert(p_creditpurposetype, transaction, String.Empty, CreditPurposeTypeId)
	End Sub

	''' <summary>
	''' Inserts a p_CreditPurposeType object into the database using a transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CreditPurposeTypeId As Integer)
		Dim db As Database
		' A Nothing or empty name falls back to ConfigManager.ConnectionStringName; any other
		' value must name a configured connection, or CreateDatabase fails before any SQL is
		' built.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand
		Dim val As Object
		Dim sqlBuilder As New StringBuilder()
		' The column list and the placeholder list must stay in the same order. On SQL Server,
		' BuildParameterName turns "Code" into "@Code", which gives "values( @Code, @Name, ...)".
		sqlBuilder.Append("insert into p_CreditPurposeType(")
		sqlBuilder.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlBuilder.Append(") values( ")
		sqlBuilder.AppendFormat("{0}", db.BuildParameterName("Code"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Name"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Status"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlBuilder.Append(")")
		' Because the SELECT runs in the same batch as the INSERT, scope_identity() returns the
		' identity created by this insert, and ExecuteScalar hands it back as the command's single
		' value.
		sqlBuilder.Append(" select scope_identity()")
		cmd = db.GetSqlStringCommand(sqlBuilder.ToString())
		' All eight parameters are always added because the INSERT names all eight placeholders. A
		' Nothing property becomes DBNull.Value, so that column is stored as NULL.
		If p_creditpurposetype.Code IsNot Nothing Then
			val = p_creditpurposetype.Code
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, val)
		If p_creditpurposetype.Name IsNot Nothing Then
			val = p_creditpurposetype.Name
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, val)
		If p_creditpurposetype.Remarks IsNot Nothing Then
			val = p_creditpurposetype.Remarks
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, val)
		' Status, CreatedBy and LastModifiedBy are nullable here: Nothing is stored as NULL and
		' any other number, Integer.MinValue included, is stored as given.
		If p_creditpurposetype.Status IsNot Nothing Then
			val = p_creditpurposetype.Status
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, val)
		If p_creditpurposetype.CreatedBy IsNot Nothing Then
			val = p_creditpurposetype.CreatedBy
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
		' For dates, both Nothing and DateTime.MinValue are stored as NULL. An object with
		' CreatedOn = DateTime.MinValue therefore inserts NULL, not the year-1 date.
		If p_creditpurposetype.CreatedOn IsNot Nothing AndAlso p_creditpurposetype.CreatedOn.Value <> DateTime.MinValue Then
			val = p_creditpurposetype.CreatedOn
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
		If p_creditpurposetype.LastModifiedBy IsNot Nothing Then
			val = p_creditpurposetype.LastModifiedBy
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
		If p_creditpurposetype.LastModifiedOn IsNot Nothing AndAlso p_creditpurposetype.LastModifiedOn.Value <> DateTime.MinValue Then
			val = p_creditpurposetype.LastModifiedOn
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)
		Try
			' With a transaction, the command runs on that transaction's connection, so the insert
			' commits or rolls back with the caller's other work.
			If transaction Is Nothing Then
				' ExecuteScalar returns the scope_identity() value as an Object holding a decimal,
				' and the assignment converts it implicitly to Integer.
				CreditPurposeTypeId = db.ExecuteScalar(cmd)
			Else
				CreditPurposeTypeId = db.ExecuteScalar(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was supplied; a transaction's
			' connection has to stay open so the caller can commit or roll back.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
	End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' Updates a record in the p_CreditPurposeType table.
	''' </summary>
	Public Shared Function Update(ByVal p_creditpurposetype As p_CreditPurposeType) As Int32
		' Overloads without criteria pass Nothing, so the worker targets the single row whose
		' CreditPurposeTypeId equals the object's key.
		Return Update(p_creditpurposetype, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_CreditPurposeType table using a transaction.
	''' </summary>
	Public Shared Function Update(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction) As Int32
		Return Update(p_creditpurposetype, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_CreditPurposeType table using a transaction.
	''' </summary>
	Public Shared Function Update(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
		Return Update(p_creditpurposetype, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the p_CreditPurposeType table.
	''' </summary>
	Public Shared Function Update(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal criteria As String) As Int32
		' Criteria overloads update every row that matches the given WHERE text; the object's
		' CreditPurposeTypeId is not used to pick rows then.
		Return Update(p_creditpurposetype, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_CreditPurposeType table.
	''' </summary>
	Public Shared Function Update(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Return Update(p_creditpurposetype, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the p_CreditPurposeType table.
	''' </summary>
	Public Shared Function Update(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
		Return Update(p_creditpurposetype, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_CreditPurposeType table.
	''' </summary>
	Public Shared Function Update(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlBuilder As New StringBuilder()

		
		' The SET list holds only properties that are not Nothing, so Nothing means "leave this
		' column unchanged". A comma goes in only when the builder already has text, so the first
		' assignment gets no leading separator.
		If p_creditpurposetype.Code IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("Code = {0}", db.BuildParameterName("Code"))

		End If

		If p_creditpurposetype.Name IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("Name = {0}", db.BuildParameterName("Name"))

		End If

		If p_creditpurposetype.Remarks IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))

		End If

		If p_creditpurposetype.Status IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("Status = {0}", db.BuildParameterName("Status"))

		End If

		If p_creditpurposetype.CreatedBy IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

		End If

		' A CreatedOn of DateTime.MinValue still gets an assignment here; the parameter step below
		' turns it into NULL.
		If p_creditpurposetype.CreatedOn IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

		End If

		If p_creditpurposetype.LastModifiedBy IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

		End If

		If p_creditpurposetype.LastModifiedOn IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then sqlBuilder.Append(", ")

			sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

		End If

		' When every property is Nothing there is nothing to set, and 0 comes back without the
		' database being contacted. That is the same value an update matching no rows returns.
		If sqlBuilder.Length = 0 Then
			Return 0
		End If

		' Supplied criteria are appended verbatim as SQL and no parameters are bound for them, so
		' they must be complete, valid WHERE text for this table.
		If String.IsNullOrEmpty(criteria) Then
			sqlBuilder.AppendFormat("  where  CreditPurposeTypeId = {0}", db.BuildParameterName("CreditPurposeTypeId"))
		Else
			sqlBuilder.AppendFormat(" where {0}", criteria)
		End If

		' The prefix goes in last because the SET list had to be built first. Example: with only
		' Name and Status set, the text is "update p_CreditPurposeType set Name = @Name, Status =
		' @Status  where  CreditPurposeTypeId = @CreditPurposeTypeId".
		sqlBuilder.Insert(0, "update p_CreditPurposeType set ")

		cmd = db.GetSqlStringCommand(sqlBuilder.ToString())


		' Each parameter is added under the same condition that wrote its placeholder above.
		' Changing one condition without the other leaves a placeholder with no value, or a
		' parameter with no placeholder.
		If p_creditpurposetype.Code IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, p_creditpurposetype.Code)
		End If

		If p_creditpurposetype.Name IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, p_creditpurposetype.Name)
		End If

		If p_creditpurposetype.Remarks IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_creditpurposetype.Remarks)
		End If

		If p_creditpurposetype.Status IsNot Nothing Then
			' Integer.MinValue is the sentinel for "set this column to NULL"; any other value is
			' written as is. The same rule applies to CreatedBy and LastModifiedBy.
			If p_creditpurposetype.Status = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_creditpurposetype.Status)
			End If
		End If

		If p_creditpurposetype.CreatedBy IsNot Nothing Then
			If p_creditpurposetype.CreatedBy = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_creditpurposetype.CreatedBy)
			End If
		End If

		If p_creditpurposetype.CreatedOn IsNot Nothing Then
			' DateTime.MinValue clears the date column to NULL. This matches Insert, which also
			' stores that value as NULL.
			If p_creditpurposetype.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_creditpurposetype.CreatedOn)
			End If
		End If

		If p_creditpurposetype.LastModifiedBy IsNot Nothing Then
			If p_creditpurposetype.LastModifiedBy = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_creditpurposetype.LastModifiedBy)
			End If
		End If

		If p_creditpurposetype.LastModifiedOn IsNot Nothing Then
			If p_creditpurposetype.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_creditpurposetype.LastModifiedOn)
			End If
		End If


		' The key parameter is added only when the key-based WHERE clause was used, so that it
		' matches the one placeholder that exists only in that case.
		If String.IsNullOrEmpty(criteria) Then

			db.AddInParameter(cmd, db.BuildParameterName("CreditPurposeTypeId"), DbType.Int32, p_creditpurposetype.CreditPurposeTypeId)

		End If

		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of rows the UPDATE changed, and that count
				' becomes the method's result.
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' As in Insert, the connection is closed only outside a caller's transaction.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
	End Function


#End Region

#Region "Delete Methods"

	''' <summary>
	''' Deletes a record from the p_CreditPurposeType table by its primary key.
	''' </summary>
	Public Shared Function Delete(ByVal p_creditpurposetype As p_CreditPurposeType) As Int32
		' Key-based deletes read CreditPurposeTypeId from the object, so the object must not be
		' Nothing.
		Return Delete(p_creditpurposetype, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditPurposeType table by its primary key using a transaction.
	''' </summary>
	Public Shared Function Delete(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction) As Int32
		Return Delete(p_creditpurposetype, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditPurposeType table by its primary key using a transaction.
	''' </summary>
	Public Shared Function Delete(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
		Return Delete(p_creditpurposetype, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Deletes records from the p_CreditPurposeType table matching the supplied criteria.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Int32
		' Criteria overloads pass Nothing for the object. If the criteria are also empty, the
		' worker reads CreditPurposeTypeId from Nothing and throws NullReferenceException.
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes records from the p_CreditPurposeType table matching the supplied criteria.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function


	''' <summary>
	''' Deletes records from the p_CreditPurposeType table matching the supplied criteria using a transaction.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes records from the p_CreditPurposeType table by primary key or criteria using a transaction.
	''' </summary>
	Public Shared Function Delete(ByVal p_creditpurposetype As p_CreditPurposeType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlBuilder As New StringBuilder()

		sqlBuilder.AppendFormat("delete from p_CreditPurposeType")

		' Empty criteria select the row by key through a parameter; otherwise the criteria text is
		' appended unchanged after " where ".
		If (String.IsNullOrEmpty(criteria)) Then
			sqlBuilder.AppendFormat(" where CreditPurposeTypeId =  {0}", db.BuildParameterName("CreditPurposeTypeId"))
		Else
			sqlBuilder.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

		' This check must repeat the one above so that the key parameter exists exactly when its
		' placeholder is in the SQL.
		If (String.IsNullOrEmpty(criteria)) Then

			db.AddInParameter(cmd, db.BuildParameterName("CreditPurposeTypeId"), DbType.Int32, p_creditpurposetype.CreditPurposeTypeId)

		End If

		Try
			If transaction Is Nothing Then
				' The result is the number of rows deleted: 0 when nothing matched, and possibly
				' more than 1 when criteria are used.
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Retrieve Methods"

	''' <summary>
	''' Builds the p_CreditPurposeType object from a record in the p_CreditPurposeType table.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal creditpurposetypeid As Integer, ByVal connectionStringName As String) As p_CreditPurposeType
		' The key is formatted into criteria text rather than bound as a parameter. For example,
		' 42 gives "select * from p_CreditPurposeType where CreditPurposeTypeId = 42".
		Dim p_creditpurposetypeList As List(Of p_CreditPurposeType) = Retrieve(String.Format("CreditPurposeTypeId = {0}", creditpurposetypeid), connectionStringName)

		' No matching row yields Nothing rather than an exception. If several rows came back, only
		' the first would be returned.
		If p_creditpurposetypeList.Count = 0 Then
			Return Nothing
		End If

		Return p_creditpurposetypeList(0)

	End Function

	''' <summary>
	''' Builds the p_CreditPurposeType object from a record in the p_CreditPurposeType table.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal creditpurposetypeid As Integer) As p_CreditPurposeType
		Return RetrieveByKey(creditpurposetypeid, String.Empty)
	End Function

	''' <summary>
	''' Retrieves a list of p_CreditPurposeType objects based on the supplied criteria.
	''' </summary>	
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_CreditPurposeType)
		' BuildList reads columns by name, so "select *" must return every column it reads.
		Dim commandText As String = "select * from p_CreditPurposeType"

		' Nothing or empty criteria return the whole table; otherwise the text follows " where "
		' unchanged.
		If Not String.IsNullOrEmpty(criteria) Then

			commandText += " where " + criteria

		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			' The reader is consumed fully by BuildList before the method returns, so it can be
			' closed in Finally without losing data.
			dataReader = db.ExecuteReader(CommandType.Text, commandText)
			Return (BuildList(dataReader))

		Catch ex As Exception
			Throw ex
		Finally
			' IsClosed is checked first so that a reader already closed is not closed again, and a
			' failed ExecuteReader leaves dataReader as Nothing.
			If (dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed)) Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves a list of all p_CreditPurposeType objects.
	''' </summary>	
	Public Shared Function Retrieve() As List(Of p_CreditPurposeType)
		Return Retrieve(String.Empty, String.Empty)

	End Function

	''' <summary>
	''' Retrieves a list of p_CreditPurposeType objects based on the supplied criteria.
	''' </summary>	
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_CreditPurposeType)
		Return Retrieve(criteria, String.Empty)

	End Function

	''' <summary>
	''' Retrieves a list of multiple p_CreditPurposeType objects.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CreditPurposeType)
		Dim p_creditpurposetypeList As New List(Of p_CreditPurposeType)

		' Each row read produces one new object, in the order the reader returns rows.
		While (dataReader.Read())
			Dim _p_creditpurposetype As New p_CreditPurposeType

			' A DBNull column is skipped, so that property keeps whatever value a freshly
			' constructed p_CreditPurposeType holds.
			If Not (IsDBNull(dataReader("CreditPurposeTypeId"))) Then
				' These assignments convert the reader's Object values implicitly to each
				' property's type, so a column whose type cannot convert throws at this point.
				_p_creditpurposetype.CreditPurposeTypeId = dataReader("CreditPurposeTypeId")
			End If


			If Not (IsDBNull(dataReader("Code"))) Then
				_p_creditpurposetype.Code = dataReader("Code")
			End If

			If Not (IsDBNull(dataReader("Name"))) Then
				_p_creditpurposetype.Name = dataReader("Name")
			End If

			If Not (IsDBNull(dataReader("Remarks"))) Then
				_p_creditpurposetype.Remarks = dataReader("Remarks")
			End If

			If Not (IsDBNull(dataReader("Status"))) Then
				_p_creditpurposetype.Status = dataReader("Status")
			End If

			If Not (IsDBNull(dataReader("CreatedBy"))) Then
				_p_creditpurposetype.CreatedBy = dataReader("CreatedBy")
			End If

			If Not (IsDBNull(dataReader("CreatedOn"))) Then
				_p_creditpurposetype.CreatedOn = dataReader("CreatedOn")
			End If

			If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
				_p_creditpurposetype.LastModifiedBy = dataReader("LastModifiedBy")
			End If

			If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
				_p_creditpurposetype.LastModifiedOn = dataReader("LastModifiedOn")
			End If


			p_creditpurposetypeList.Add(_p_creditpurposetype)

		End While

		Return p_creditpurposetypeList

	End Function

	''' <summary>
	''' Builds a list of p_CreditPurposeType objects from the rows of a DataTable.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As System.Data.DataTable) As List(Of p_CreditPurposeType)
		Dim p_creditpurposetypeList As List(Of p_CreditPurposeType)
		Dim _p_creditpurposetype As p_CreditPurposeType
		Dim props As PropertyInfo()
		Dim row As DataRow

		' An empty table returns Nothing, not an empty list, so callers must check for Nothing
		' before using the result.
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		p_creditpurposetypeList = New List(Of p_CreditPurposeType)()
		_p_creditpurposetype = New p_CreditPurposeType()
		' The property list is read once and reused for every row. Each public property of
		' p_CreditPurposeType needs a column of the same name in dt, or the DataRow indexer
		' throws.
		props = _p_creditpurposetype.GetType().GetProperties()

		For i As Integer = 0 To dt.Rows.Count - 1
			row = dt.Rows(i)

			_p_creditpurposetype = New p_CreditPurposeType()
			For Each prop As PropertyInfo In props
				' DBNull becomes Nothing; any other value is passed to SetValue as is, so it must
				' already match the property's type.
				If row(prop.Name) Is DBNull.Value Then
					prop.SetValue(_p_creditpurposetype, Nothing, Nothing)
				Else
					prop.SetValue(_p_creditpurposetype, row(prop.Name), Nothing)
				End If
			Next
			p_creditpurposetypeList.Add(_p_creditpurposetype)
		Next
		_p_creditpurposetype = Nothing
		props = Nothing
		Return p_creditpurposetypeList
	End Function

	''' <summary>
	''' To DataTable.
	''' </summary>
	Public Shared Function ToDataTable(ByVal p_creditpurposetypeList As List(Of p_CreditPurposeType)) As DataTable
		Dim props As PropertyInfo()
		Dim _p_creditpurposetype As p_CreditPurposeType
		Dim dt As DataTable
		Dim row As DataRow
		Dim i As Integer = 0

		' An empty list returns Nothing, and a list that is Nothing throws when its Count is read.
		If p_creditpurposetypeList.Count = 0 Then
			Return Nothing
		End If

		' The schema is taken from the first item's runtime type, and one column is created for
		' each public property.
		props = p_creditpurposetypeList(0).GetType().GetProperties()
		dt = New DataTable()
		
		While i < props.Length
			Dim prop As PropertyInfo
			prop = props(i)
			' For Nullable properties the column uses the inner type. The string
			' "System.Nullable`1[System.Int32]" is cut from its "[", the brackets are stripped,
			' and "System.Int32" is looked up without throwing and ignoring case.
			If prop.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
			End If
			i = i + 1
		End While

		i = 0
		While i < p_creditpurposetypeList.Count

			_p_creditpurposetype = p_creditpurposetypeList(i)
			row = dt.NewRow()
			
			For Each prop As PropertyInfo In props
				' A property value of Nothing is written as DBNull.Value, because a DataRow stores
				' a missing value as DBNull rather than Nothing.
				If prop.GetValue(_p_creditpurposetype, Nothing) Is Nothing Then
					row(prop.Name) = DBNull.Value
				Else
					row(prop.Name) = prop.GetValue(_p_creditpurposetype, Nothing)
				End If
			Next
			
			' Rows are added in list order, so row i of the table corresponds to item i of the
			' list.
			dt.Rows.Add(row)
			i = i + 1

		End While

		row = Nothing
		props = Nothing
		Return dt

	End Function

#End Region

End Class
End Namespace
#End Region
