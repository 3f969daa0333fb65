#Region "Imports"
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
''' <summary>
''' DAL class for table p_LoanPurposeType
''' </summary>
Public Class p_LoanPurposeTypeDalc

#Region " Insert method/s "


	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType)


		' Maps p_LoanPurposeType objects to rows of the p_LoanPurposeType table through Enterprise
		' Library's Database, with insert, partial update, delete, select and DataTable
		' conversion. Each group of overloads only fills in defaults and forwards to one full
		' method per operation, which picks the database from the given connection string name, or
		' from ConfigManager.ConnectionStringName when that name is empty. The full methods build
		' parameterised SQL whose placeholder names come from BuildParameterName, add matching
		' in-parameters, then run the command on its own connection or inside the caller's
		' transaction. With no transaction the command's connection is closed afterwards; with
		' one, the connection is left to its owner. Retrieve methods turn rows into objects
		' through BuildList, while ToListOfObjects and ToDataTable convert between DataTable rows
		' and objects by reflecting over public properties.
		Insert(p_loanpurposetype, Nothing, String.Empty, Nothing)

	End Sub


	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal connectionStringName As String)


		' Uses the named connection without a transaction; the key argument is passed as Nothing,
		' so the new identity is not handed back to the caller.
		Insert(p_loanpurposetype, Nothing, connectionStringName, Nothing)

	End Sub

	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType, ByRef LoanPurposeTypeId As Integer)

		' The caller's variable is passed on ByRef, so after the call it holds the identity the
		' database generated for the new row.
		Insert(p_loanpurposetype, Nothing, String.Empty, LoanPurposeTypeId)

	End Sub


	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal connectionStringName As String, ByRef LoanPurposeTypeId As Integer)

		Insert(p_loanpurposetype, Nothing, connectionStringName, LoanPurposeTypeId)

	End Sub


	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction, ByRef LoanPurposeTypeId As Integer)

		' Runs inside the caller's transaction on the default connection name and still returns
		' the new key through the ByRef argument.
		Insert(p_loanpurposetype, transaction, String.Empty, LoanPurposeTypeId)

	End Sub


	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

		' Nothing for an Integer is 0; this local only receives the new key, which is then dropped
		' when the method returns.
		Dim LoanPurposeTypeId As Integer = Nothing
		Insert(p_loanpurposetype, transaction, connectionStringName, LoanPurposeTypeId)

	End Sub


	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction)

		' Same as the overload above but with the default connection name; the generated key goes
		' into this local and is discarded.
		Dim LoanPurposeTypeId As Integer = Nothing
		Insert(p_loanpurposetype, transaction, String.Empty, LoanPurposeTypeId)

	End Sub


	''' <summary>
	''' Inserts a record into table p_LoanPurposeType 
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef LoanPurposeTypeId As Integer)

		'If connectionStringName = string.empty then connectionStringName is the name of the connection string in web.config / app.config

		Dim dbmanager As Database
		' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update,
		' Delete and Retrieve resolve the database by the same rule.
		If String.IsNullOrEmpty(connectionStringName) Then
			dbmanager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbmanager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim objectCommand As DbCommand
		Dim paramValue As Object
		Dim strSql As New StringBuilder

		' The column list and the value list below must stay in the same order; LoanPurposeTypeId
		' is absent because the database assigns it.
		strSql.Append("insert into p_LoanPurposeType(")
		strSql.Append("[LoanTypeId], [Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		strSql.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, so "LoanTypeId" becomes
		' "@LoanTypeId" on SQL Server; the same call names the parameters added below, which keeps
		' the SQL text and the parameter collection in step.
		strSql.AppendFormat("{0}", dbmanager.BuildParameterName("LoanTypeId"))
		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("Code"))
		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("Name"))
		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("Remarks"))
		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("Status"))
		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("CreatedBy"))
		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("CreatedOn"))
		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("LastModifiedBy"))

		strSql.AppendFormat(", {0}", dbmanager.BuildParameterName("LastModifiedOn"))

		strSql.Append(")")

		' scope_identity() returns the identity created by this insert in the same scope, so the
		' batch's single scalar result is the new key; this is SQL Server syntax.
		strSql.Append(" select scope_identity()")


		objectCommand = dbmanager.GetSqlStringCommand(strSql.ToString())

		' Insert maps only Nothing to NULL; unlike Update it does not treat Integer.MinValue or
		' the default Date value as NULL, so such values are sent as they are.
		If (p_loanpurposetype.LoanTypeId IsNot Nothing) Then
			paramValue = p_loanpurposetype.LoanTypeId
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LoanTypeId"), DbType.Int32, paramValue)

		If (p_loanpurposetype.Code IsNot Nothing) Then
			paramValue = p_loanpurposetype.Code
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Code"), DbType.String, paramValue)

		If (p_loanpurposetype.Name IsNot Nothing) Then
			paramValue = p_loanpurposetype.Name
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Name"), DbType.String, paramValue)

		If (p_loanpurposetype.Remarks IsNot Nothing) Then
			paramValue = p_loanpurposetype.Remarks
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Remarks"), DbType.String, paramValue)

		If (p_loanpurposetype.Status IsNot Nothing) Then
			paramValue = p_loanpurposetype.Status
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Status"), DbType.Int32, paramValue)

		If (p_loanpurposetype.CreatedBy IsNot Nothing) Then
			paramValue = p_loanpurposetype.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

		If (p_loanpurposetype.CreatedOn IsNot Nothing) Then
			paramValue = p_loanpurposetype.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

		If (p_loanpurposetype.LastModifiedBy IsNot Nothing) Then
			paramValue = p_loanpurposetype.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

		If (p_loanpurposetype.LastModifiedOn IsNot Nothing) Then
			paramValue = p_loanpurposetype.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


		Try
			If transaction Is Nothing Then
				' ExecuteScalar returns the first column of the first row, which here is the
				' identity from the trailing select; it is written into the ByRef argument so
				' overloads that pass a variable receive it.
				LoanPurposeTypeId = dbmanager.ExecuteScalar(objectCommand)
			Else
				LoanPurposeTypeId = dbmanager.ExecuteScalar(objectCommand, transaction)
			End If
		Catch exp As Exception
			Throw exp
		Finally
			'Close connection
			If transaction Is Nothing AndAlso objectCommand.Connection IsNot Nothing AndAlso objectCommand.Connection.State = ConnectionState.Open Then
				' Closes only when this method had no transaction; a transaction's connection
				' belongs to the caller and must stay open for later commands and the commit.
				objectCommand.Connection.Close()
			End If
		End Try


	End Sub

#End Region

#Region " Update methods "


	''' <summary>
	''' Updates a record in  the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Update(ByVal p_loanpurposetype As p_LoanPurposeType) As Integer

		' All Update overloads forward as (object, criteria, transaction, connection name);
		' Nothing for criteria means the row is chosen by the object's key.
		Update = Update(p_loanpurposetype, Nothing, Nothing, String.Empty)

	End Function


	''' <summary>
	''' Updates a record in  the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Update(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Update = Update(p_loanpurposetype, Nothing, transaction, String.Empty)

	End Function


	''' <summary>
	''' Updates a record in  the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Update(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Update = Update(p_loanpurposetype, Nothing, transaction, connectionStringName)

	End Function


	''' <summary>
	''' Updates a record in  the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Update(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal criteria As String) As Integer

		' Criteria given, so the WHERE clause comes from that text and the object's
		' LoanPurposeTypeId is not used.
		Update = Update(p_loanpurposetype, criteria, Nothing, String.Empty)

	End Function


	''' <summary>
	''' Updates a record in  the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Update(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Update = Update(p_loanpurposetype, criteria, Nothing, connectionStringName)

	End Function


	''' <summary>
	''' Updates a record in  the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Update(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Update = Update(p_loanpurposetype, criteria, transaction, String.Empty)

	End Function


	''' <summary>
	''' Updates a record in  the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Update(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		'If connectionStringName = string.empty then connectionStringName is the name of the connection string in web.config / app.config

		Dim dbmanager As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbmanager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbmanager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim objectCommand As DbCommand

		Dim strSql As New StringBuilder
		' Only properties that are not Nothing become SET assignments, so unset properties keep
		' their stored values. Example: with only Code and Status set, the list is "Code = @Code,
		' Status = @Status".
		If (p_loanpurposetype.LoanTypeId IsNot Nothing) Then
			' A comma goes in only when an earlier assignment is already in the builder, so the
			' first assignment is never prefixed, whichever properties are present.
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("LoanTypeId = {0}", dbmanager.BuildParameterName("LoanTypeId"))
		End If
		If (p_loanpurposetype.Code IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("Code = {0}", dbmanager.BuildParameterName("Code"))
		End If
		If (p_loanpurposetype.Name IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("Name = {0}", dbmanager.BuildParameterName("Name"))
		End If
		If (p_loanpurposetype.Remarks IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("Remarks = {0}", dbmanager.BuildParameterName("Remarks"))
		End If
		If (p_loanpurposetype.Status IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("Status = {0}", dbmanager.BuildParameterName("Status"))
		End If
		If (p_loanpurposetype.CreatedBy IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("CreatedBy = {0}", dbmanager.BuildParameterName("CreatedBy"))
		End If
		If (p_loanpurposetype.CreatedOn IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("CreatedOn = {0}", dbmanager.BuildParameterName("CreatedOn"))
		End If
		If (p_loanpurposetype.LastModifiedBy IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("LastModifiedBy = {0}", dbmanager.BuildParameterName("LastModifiedBy"))
		End If
		If (p_loanpurposetype.LastModifiedOn IsNot Nothing) Then
			If Not String.IsNullOrEmpty(strSql.ToString()) Then
				strSql.Append(", ")
			End If
			strSql.AppendFormat("LastModifiedOn = {0}", dbmanager.BuildParameterName("LastModifiedOn"))
		End If

		' With no property set there is nothing to assign; the method reports 0 rows affected
		' without touching the database.
		If strSql.Length = 0 Then
			Return 0
		End If

		' Empty criteria updates the single row whose key equals the object's LoanPurposeTypeId;
		' otherwise the criteria text is placed after WHERE as it is and may match many rows.
		If String.IsNullOrEmpty(criteria) Then
			strSql.AppendFormat("  where  LoanPurposeTypeId = {0}", dbmanager.BuildParameterName("LoanPurposeTypeId"))
		Else
			strSql.AppendFormat(" where {0}", criteria)
		End If

		' The prefix is added last so that the empty check above saw only the SET list.
		strSql.Insert(0, "update p_LoanPurposeType set ")

		objectCommand = dbmanager.GetSqlStringCommand(strSql.ToString())

		' Parameters are added under the same conditions as the SET list, so each placeholder in
		' the text gets exactly one parameter.
		If (p_loanpurposetype.LoanTypeId IsNot Nothing) Then
			' Integer.MinValue is the way to ask for NULL, since Nothing already means leave the
			' column unchanged; e.g. LoanTypeId = Integer.MinValue produces LoanTypeId = NULL.
			If p_loanpurposetype.LoanTypeId.Value = Integer.MinValue Then
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LoanTypeId"), DbType.Int32, DBNull.Value)
			Else
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LoanTypeId"), DbType.Int32, p_loanpurposetype.LoanTypeId)
			End If

		End If
		' Strings have no NULL marker: any value other than Nothing, including an empty string, is
		' written as it is.
		If (p_loanpurposetype.Code IsNot Nothing) Then
			dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Code"), DbType.String, p_loanpurposetype.Code)
		End If
		If (p_loanpurposetype.Name IsNot Nothing) Then
			dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Name"), DbType.String, p_loanpurposetype.Name)
		End If
		If (p_loanpurposetype.Remarks IsNot Nothing) Then
			dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Remarks"), DbType.String, p_loanpurposetype.Remarks)
		End If
		If (p_loanpurposetype.Status IsNot Nothing) Then
			If p_loanpurposetype.Status.Value = Integer.MinValue Then
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
			Else
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("Status"), DbType.Int32, p_loanpurposetype.Status)
			End If

		End If
		If (p_loanpurposetype.CreatedBy IsNot Nothing) Then
			If p_loanpurposetype.CreatedBy.Value = Integer.MinValue Then
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("CreatedBy"), DbType.Int32, p_loanpurposetype.CreatedBy)
			End If

		End If
		If (p_loanpurposetype.CreatedOn IsNot Nothing) Then
			' Value = Nothing compares against the default Date value; a property holding that
			' value writes NULL to the column.
			If p_loanpurposetype.CreatedOn.Value = Nothing Then
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanpurposetype.CreatedOn)
			End If

		End If
		If (p_loanpurposetype.LastModifiedBy IsNot Nothing) Then
			If p_loanpurposetype.LastModifiedBy.Value = Integer.MinValue Then
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanpurposetype.LastModifiedBy)
			End If

		End If
		If (p_loanpurposetype.LastModifiedOn IsNot Nothing) Then
			If p_loanpurposetype.LastModifiedOn.Value = Nothing Then
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanpurposetype.LastModifiedOn)
			End If

		End If

		' The key parameter is added only when the key WHERE clause was built; custom criteria
		' text has no placeholder for it.
		If String.IsNullOrEmpty(criteria) Then
			dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LoanPurposeTypeId"), DbType.Int32, p_loanpurposetype.LoanPurposeTypeId)
		End If
		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of rows affected, which is 0 when the key or
				' criteria matched no row.
				Return dbmanager.ExecuteNonQuery(objectCommand)
			Else
				Return dbmanager.ExecuteNonQuery(objectCommand, transaction)
			End If
		Catch exp As Exception
			Throw exp
		Finally
			'Close connection
			If transaction Is Nothing AndAlso objectCommand.Connection IsNot Nothing AndAlso objectCommand.Connection.State = ConnectionState.Open Then
				objectCommand.Connection.Close()
			End If
		End Try


	End Function


#End Region

#Region " Delete methods "


	''' <summary>
	''' Deletes a record from the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Delete(ByVal p_loanpurposetype As p_LoanPurposeType) As Integer

		' All Delete overloads forward as (object, criteria, transaction, connection name);
		' Nothing for criteria means delete by the object's key.
		Delete = Delete(p_loanpurposetype, Nothing, Nothing, String.Empty)

	End Function


	''' <summary>
	''' Deletes a record from the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Delete(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Delete = Delete(p_loanpurposetype, Nothing, transaction, String.Empty)

	End Function


	''' <summary>
	''' Deletes a record from the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Delete(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Delete = Delete(p_loanpurposetype, Nothing, transaction, connectionStringName)

	End Function


	''' <summary>
	''' Deletes a record from the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		' Criteria-only overloads pass Nothing for the object, so the criteria must be non-empty:
		' the key path reads p_loanpurposetype.LoanPurposeTypeId and would throw
		' NullReferenceException on Nothing.
		Delete = Delete(Nothing, criteria, Nothing, String.Empty)

	End Function


	''' <summary>
	''' Deletes a record from the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Delete = Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function


	''' <summary>
	''' Deletes a record from the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Delete = Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Deletes a record from the table p_LoanPurposeType 
	''' </summary>
	''' <returns>No of rows effected</returns>
	Public Shared Function Delete(ByVal p_loanpurposetype As p_LoanPurposeType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		'If connectionStringName = string.empty then connectionStringName is the name of the connection string in web.config / app.config

		Dim dbmanager As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbmanager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbmanager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim objectCommand As DbCommand

		Dim strSql As New StringBuilder
		strSql.AppendFormat("delete from p_LoanPurposeType")
		' Empty criteria deletes the one row with the object's key; otherwise the criteria text
		' follows WHERE as it is and may remove many rows.
		If String.IsNullOrEmpty(criteria) Then
			strSql.AppendFormat(" where LoanPurposeTypeId =  {0}", dbmanager.BuildParameterName("LoanPurposeTypeId"))
		Else
			strSql.AppendFormat(" where {0}", criteria)
		End If

		objectCommand = dbmanager.GetSqlStringCommand(strSql.ToString())

		If String.IsNullOrEmpty(criteria) Then
			' The object must not be Nothing here, since its key supplies the only parameter.
			dbmanager.AddInParameter(objectCommand, dbmanager.BuildParameterName("LoanPurposeTypeId"), DbType.Int32, p_loanpurposetype.LoanPurposeTypeId)
		End If
		Try
			If transaction Is Nothing Then
				Return dbmanager.ExecuteNonQuery(objectCommand)
			Else
				Return dbmanager.ExecuteNonQuery(objectCommand, transaction)
			End If
		Catch exp As Exception
			Throw exp
		Finally
			'Close connection
			If transaction Is Nothing AndAlso objectCommand.Connection IsNot Nothing AndAlso objectCommand.Connection.State = ConnectionState.Open Then
				objectCommand.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region " Retrieve methods "


	''' <summary>
	''' Retrieves a record from table p_LoanPurposeType 
	''' </summary>
	''' <returns>Collection of p_LoanPurposeType type</returns>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanPurposeType)

		' With no criteria every row is returned; criteria text is appended after WHERE as it is.
		' No Retrieve overload takes a transaction, so reads always use their own connection.
		Dim strSql As String = "select * from p_LoanPurposeType"
		If Not String.IsNullOrEmpty(criteria) Then
			strSql = strSql + " where " + criteria
		End If
		Dim dbmanager As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			dbmanager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbmanager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			' CommandType.Text runs the string directly as SQL rather than as a stored procedure
			' name.
			dataReader = dbmanager.ExecuteReader(CommandType.Text, strSql)

			Return BuildList(dataReader)


		Catch exp As Exception

			Throw exp
		Finally
			' The reader is closed whether BuildList returned or threw; the IsClosed check avoids
			' closing it twice.
			If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
				dataReader.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' Retrieves a record from table p_LoanPurposeType 
	''' </summary>
	''' <returns>Collection of p_LoanPurposeType type</returns>
	Public Shared Function Retrieve() As List(Of p_LoanPurposeType)

		' Two empty strings mean every row, read through the default connection name.
		Retrieve = Retrieve(String.Empty, String.Empty)

	End Function


	''' <summary>
	''' Retrieves a record from table p_LoanPurposeType 
	''' </summary>
	''' <returns>Collection of p_LoanPurposeType type</returns>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanPurposeType)

		Retrieve = Retrieve(criteria, String.Empty)

	End Function


	''' <summary>
	''' Retrieves a record from table p_LoanPurposeType 
	''' </summary>
	''' <returns>The p_LoanPurposeType record, or Nothing if none is found</returns>
	Public Shared Function RetrieveByKey(ByVal loanpurposetypeid As Integer, ByVal connectionStringName As String) As p_LoanPurposeType

		' The key is an Integer, so the formatted text holds only digits and an optional minus
		' sign; 42 gives "LoanPurposeTypeId = 42" and the query "select * from p_LoanPurposeType
		' where LoanPurposeTypeId = 42".
		Dim loanpurposetype As List(Of p_LoanPurposeType) = Retrieve(String.Format("LoanPurposeTypeId = {0}", loanpurposetypeid), connectionStringName)

		' No matching row gives Nothing; if several rows match, the first in reader order is
		' returned.
		If loanpurposetype.Count = 0 Then
			Return Nothing
		End If

		Return loanpurposetype(0)

	End Function


	''' <summary>
	''' Retrieves a record from table p_LoanPurposeType 
	''' </summary>
	''' <returns>The p_LoanPurposeType record, or Nothing if none is found</returns>
	Public Shared Function RetrieveByKey(ByVal loanpurposetypeid As Integer) As p_LoanPurposeType

		RetrieveByKey = RetrieveByKey(loanpurposetypeid, String.Empty)

	End Function


	''' <summary>
	''' Build a collection of p_LoanPurposeType type
	''' </summary>
	''' <returns>Collection of p_LoanPurposeType type</returns>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanPurposeType)

		Dim p_loanpurposetypeList As New List(Of p_LoanPurposeType)

		Dim p_loanpurposetype As p_LoanPurposeType
		' Read moves one row forward per pass and returns False after the last one; an empty
		' result gives an empty list, not Nothing.
		While dataReader.Read

			p_loanpurposetype = New p_LoanPurposeType()
			' Columns are read by name, so their order does not matter, but each named column must
			' exist in the result, which select * supplies. A DBNull column leaves the property
			' unassigned.
			If Not IsDBNull(dataReader("LoanPurposeTypeId")) Then
				' CType needs the stored value to be convertible to Integer; the same holds for
				' each typed read below.
				p_loanpurposetype.LoanPurposeTypeId = CType(dataReader("LoanPurposeTypeId"), Integer)
			End If
			If Not IsDBNull(dataReader("LoanTypeId")) Then
				p_loanpurposetype.LoanTypeId = CType(dataReader("LoanTypeId"), Integer)
			End If
			If Not IsDBNull(dataReader("Code")) Then
				p_loanpurposetype.Code = CType(dataReader("Code"), String)
			End If
			If Not IsDBNull(dataReader("Name")) Then
				p_loanpurposetype.Name = CType(dataReader("Name"), String)
			End If
			If Not IsDBNull(dataReader("Remarks")) Then
				p_loanpurposetype.Remarks = CType(dataReader("Remarks"), String)
			End If
			If Not IsDBNull(dataReader("Status")) Then
				p_loanpurposetype.Status = CType(dataReader("Status"), Integer)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				p_loanpurposetype.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				p_loanpurposetype.CreatedOn = CType(dataReader("CreatedOn"), Date)
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				p_loanpurposetype.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				p_loanpurposetype.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
			End If


			p_loanpurposetypeList.Add(p_loanpurposetype)
		End While

		Return p_loanpurposetypeList

	End Function
	''' <summary>
	''' Converts DataTable rows to objects by copying each public property from the column of the
	''' same name. An empty table gives Nothing rather than an empty list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanPurposeType)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim p_loanpurposetypeList As New List(Of p_LoanPurposeType)

		Dim p_loanpurposetype As New p_LoanPurposeType
		' The property list is read once from a sample instance and reused for every row.
		Dim properties As System.Reflection.PropertyInfo() = p_loanpurposetype.[GetType]().GetProperties()

		Dim dr As DataRow
		Dim count As Integer
		For count = 0 To dt.Rows.Count - 1
			dr = dt.Rows(count)
			p_loanpurposetype = New p_LoanPurposeType()

			For Each info As System.Reflection.PropertyInfo In properties
				' Every public property needs a matching column, because indexing a DataRow by an
				' absent name throws ArgumentException; DBNull cells become Nothing on the object.
				If dr(info.Name) Is DBNull.Value Then
					info.SetValue(p_loanpurposetype, Nothing, Nothing)
				Else
					' The raw cell value is assigned through reflection, so its type must be
					' assignable to the property; a Long cell for an Integer property makes
					' SetValue throw.
					info.SetValue(p_loanpurposetype, dr(info.Name), Nothing)
				End If
			Next
			p_loanpurposetypeList.Add(p_loanpurposetype)
		Next
		p_loanpurposetype = Nothing
		properties = Nothing

		Return p_loanpurposetypeList
	End Function
	''' <summary>
	''' Builds a DataTable with one column per public property of the first item's runtime type and
	''' one row per item. An empty list gives Nothing.
	''' </summary>
	Public Shared Function ToDataTable(ByVal p_loanpurposetypeList As List(Of p_LoanPurposeType)) As DataTable
		If p_loanpurposetypeList.Count = 0 Then
			Return Nothing
		End If

		Dim propertyList As System.Reflection.PropertyInfo() = p_loanpurposetypeList(0).GetType().GetProperties()

		Dim dt As New DataTable()
		Dim dr As DataRow

		Dim count As Integer = 0
		While count < propertyList.Length
			Dim propertyInfo As System.Reflection.PropertyInfo = propertyList(count)

			' DataColumn does not accept Nullable(Of T) as a column type, so the underlying type
			' is pulled out of the generic type's name instead.
			If propertyInfo.PropertyType.IsGenericType Then
				' Example: "System.Nullable`1[System.Int32]" is cut from the first "[" to
				' "[System.Int32]", then stripped to "System.Int32"; Type.GetType is called with
				' throwOnError False and ignoreCase True.
				dt.Columns.Add(New DataColumn(propertyInfo.Name,Type.GetType((propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", "")), False, True)))
			Else
				dt.Columns.Add(New DataColumn(propertyInfo.Name,propertyInfo.PropertyType))
			End If
			count += 1
		End While

		count = 0
		While count < p_loanpurposetypeList.Count
			Dim esObj As p_LoanPurposeType = p_loanpurposetypeList(count)
			dr = dt.NewRow()
			For Each propertyInfo As System.Reflection.PropertyInfo In propertyList
				' DataRow cells use DBNull for missing values, so a property holding Nothing is
				' stored as DBNull.Value.
				If propertyInfo.GetValue(esObj, Nothing) Is Nothing Then
					dr(propertyInfo.Name) = DBNull.Value
				Else
					dr(propertyInfo.Name) = propertyInfo.GetValue(esObj, Nothing)
				End If
			Next
			' NewRow only creates a detached row with the table's schema; Rows.Add attaches it so
			' it becomes part of the returned table.
			dt.Rows.Add(dr)
			count += 1
		End While
		dr = Nothing
		propertyList = Nothing

		Return dt
	End Function

#End Region

End Class

End Namespace
