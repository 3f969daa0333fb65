' Maps rows of the b_SocietyAuthorization table to and from the b_SocietyAuthorization model
' through Enterprise Library's Database class, using shared methods only. Each group of overloads
' fills in defaults and forwards to one full method that takes an optional criteria string, an
' optional DbTransaction and an optional connection string name; an empty name falls back to the
' configured default. Writes build parameterised SQL from the model's non-Nothing properties,
' while reads run a select with any criteria text appended as written and map rows through
' BuildList. Two reflection helpers convert between model lists and DataTables by matching
' property names to column names.
Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' This class is used to perform data access operations for table b_SocietyAuthorization
''' </summary>
Public Class b_SocietyAuthorizationDalc
	#Region "Insert Methods"
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization)
		' The literal 0 is passed to the ByRef SocietyChildId parameter, so VB writes the new
		' identity into a temporary and it is lost; use an overload with a ByRef SocietyChildId to
		' get it back.
		Insert(b_societyauthorization, CType(Nothing, DbTransaction), String.Empty, 0)
	End Sub
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization, connectionStringName as String)
		' Same as the overload above but against the named connection string; the identity is
		' again discarded because 0 is passed as a literal.
		Insert(b_societyauthorization, CType(Nothing, DbTransaction), connectionStringName,0)
	End Sub
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="SocietyChildId">returns identity column after insert</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization, byRef SocietyChildId As Integer)
		' The caller's own variable is passed ByRef, so after the call it holds the identity of
		' the inserted row.
		Insert(b_societyauthorization, CType(Nothing, DbTransaction), String.Empty, SocietyChildId)
	End Sub
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="connectionStringName">db connection string name</param>
	''' <param name="SocietyChildId">returns identity column after insert</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization, connectionStringName as String, byRef SocietyChildId As Integer)
		' Combines a named connection string with returning the new identity through the caller's
		' variable.
		Insert(b_societyauthorization, CType(Nothing, DbTransaction), connectionStringName, SocietyChildId)
	End Sub
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="transaction">Specifies the transaction object</param>
	''' <param name="SocietyChildId">returns identity column after insert</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction, byRef SocietyChildId As Integer)
		' Runs inside the caller's transaction, so the row and its identity become permanent only
		' when that transaction commits.
		Insert(b_societyauthorization, transaction, String.Empty, SocietyChildId)
	End Sub
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="transaction">Specifies the transaction object</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction, connectionStringName as String)
		' The literal 0 again means the identity is not returned to the caller.
		Insert(b_societyauthorization , transaction , connectionStringName, 0)
	End Sub
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="transaction">Specifies the transaction object</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction)
		Insert(b_societyauthorization , transaction , String.Empty, 0)
	End Sub
	''' <summary>
	''' Inserts a record into the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="connectionStringName">db connection string name</param>
	''' <param name="transaction">Specifies the transaction object</param>
	''' <param name="SocietyChildId">returns identity column after insert</param>
	Public Overloads Shared Sub Insert(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction, connectionStringName as String, byRef SocietyChildId As Integer)
		' Every Insert overload ends here. The database is resolved first because the
		' parameter-name syntax used in the SQL text comes from it.
		Dim db As Database
		' An empty or Nothing name selects the default name held by the configuration manager; any
		' other name has to exist in configuration, or CreateDatabase fails before any SQL is
		' built.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand
		Dim paramValue As Object
		' Only parameter names go into the text, never values, so the statement shape is the same
		' for every call.
		Dim sqlQuery As New StringBuilder
		sqlQuery.Append("insert into b_SocietyAuthorization(")
		' SocietyChildId is not in the column list because the database assigns it. The order of
		' these columns must match the order of the placeholders appended below.
		sqlQuery.Append("[SocietyId], [ChairmanName], [ChairmanAuthFrom], [ChairmanAuthTo], [SecretaryName], [SecretaryAuthFrom], [SecretaryAuthTo], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		' BuildParameterName adds the provider's prefix, for example SocietyId becomes @SocietyId
		' on SQL Server. The same call names each parameter when it is added, so the text and the
		' parameter collection agree.
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("SocietyId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChairmanName"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChairmanAuthFrom"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChairmanAuthTo"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SecretaryName"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SecretaryAuthFrom"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SecretaryAuthTo"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' This runs in the same batch, so ExecuteScalar returns the identity created by this
		' insert, and scope_identity ignores identities made by triggers in other scopes. SQL
		' Server returns it as a decimal, which CType below turns into an Integer, for example 42D
		' becomes 42.
		sqlQuery.Append(" select scope_identity()")
		command = db.GetSqlStringCommand(sqlQuery.ToString())
		' A property left as Nothing is written as NULL. Unlike Update, Integer.MinValue is
		' sent as it is and not turned into NULL; DateTime.MinValue is.
		If (b_societyauthorization.SocietyId IsNot Nothing) Then 
			' paramValue is reused for every column and set on both branches each time, so no
			' value carries over from the previous column.
			paramValue = b_societyauthorization.SocietyId
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("SocietyId"), DbType.Int32, paramValue)
		' An empty string is not Nothing, so it is stored as an empty string rather than as NULL.
		If (b_societyauthorization.ChairmanName IsNot Nothing) Then 
			paramValue = b_societyauthorization.ChairmanName
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("ChairmanName"), DbType.String, paramValue)
		If (b_societyauthorization.ChairmanAuthFrom IsNot Nothing AndAlso b_societyauthorization.ChairmanAuthFrom.Value <> DateTime.MinValue) Then 
			paramValue = b_societyauthorization.ChairmanAuthFrom
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("ChairmanAuthFrom"), DbType.DateTime, paramValue)
		If (b_societyauthorization.ChairmanAuthTo IsNot Nothing AndAlso b_societyauthorization.ChairmanAuthTo.Value <> DateTime.MinValue) Then 
			paramValue = b_societyauthorization.ChairmanAuthTo
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("ChairmanAuthTo"), DbType.DateTime, paramValue)
		If (b_societyauthorization.SecretaryName IsNot Nothing) Then 
			paramValue = b_societyauthorization.SecretaryName
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("SecretaryName"), DbType.String, paramValue)
		If (b_societyauthorization.SecretaryAuthFrom IsNot Nothing AndAlso b_societyauthorization.SecretaryAuthFrom.Value <> DateTime.MinValue) Then 
			paramValue = b_societyauthorization.SecretaryAuthFrom
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("SecretaryAuthFrom"), DbType.DateTime, paramValue)
		If (b_societyauthorization.SecretaryAuthTo IsNot Nothing AndAlso b_societyauthorization.SecretaryAuthTo.Value <> DateTime.MinValue) Then 
			paramValue = b_societyauthorization.SecretaryAuthTo
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("SecretaryAuthTo"), DbType.DateTime, paramValue)
		If (b_societyauthorization.CreatedBy IsNot Nothing) Then 
			paramValue = b_societyauthorization.CreatedBy
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
		If (b_societyauthorization.CreatedOn IsNot Nothing AndAlso b_societyauthorization.CreatedOn.Value <> DateTime.MinValue) Then 
			paramValue = b_societyauthorization.CreatedOn
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
		If (b_societyauthorization.LastModifyBy IsNot Nothing) Then 
			paramValue = b_societyauthorization.LastModifyBy
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)
		If (b_societyauthorization.LastModifiedOn IsNot Nothing AndAlso b_societyauthorization.LastModifiedOn.Value <> DateTime.MinValue) Then 
			paramValue = b_societyauthorization.LastModifiedOn
		Else 
			paramValue = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
		' Without a transaction, the Database object opens a connection for this one command. With
		' a transaction, the command runs on that transaction's connection.
		Try
			If transaction Is Nothing Then
				' If the insert fails, the exception skips this assignment, so the caller's
				' SocietyChildId keeps whatever value it had before the call.
				SocietyChildId = CType(db.ExecuteScalar(command), Integer)
			Else 
				SocietyChildId = CType(db.ExecuteScalar(command, transaction), Integer)
			End If
		Catch ex As Exception
			' Any failure, such as a constraint violation, reaches the caller unchanged in type.
			Throw ex
		Finally
			' The connection is closed only when this method owned it. Under a transaction it must
			' stay open for later commands and for the caller's commit or rollback.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Sub
	#End Region
	#Region "Update Methods"
	''' <summary>
	''' Update a record in the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">Updated b_SocietyAuthorization object.</param>
	Public Overloads Shared Function Update(b_societyauthorization as b_SocietyAuthorization) as Integer
		' With no criteria, the full Update matches the row by the object's SocietyChildId.
		Return Update(b_societyauthorization, Nothing, Nothing, String.Empty)
	End Function
	''' <summary>
	''' Update a record in the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">Updated b_SocietyAuthorization object.</param>
	''' <param name="transaction">Specifies the transaction object</param>
	Public Overloads Shared Function Update(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction) as Integer
		Return Update(b_societyauthorization, Nothing, transaction, String.Empty)
	End Function
	''' <summary>
	''' Update a record in the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">Updated b_SocietyAuthorization object.</param>
	''' <param name="transaction">Specifies the transaction object</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Function Update(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction, connectionStringName as String) as Integer
		' Passing Nothing as criteria keeps the key-based where clause while using the caller's
		' transaction and connection.
		Return Update(b_societyauthorization, Nothing, transaction, connectionStringName)
	End Function
	''' <summary>
	''' Update a record in the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">Updated b_SocietyAuthorization object.</param>
	''' <param name="criteria">Specifies the criteria for sql update</param>
	Public Overloads Shared Function Update(b_societyauthorization as b_SocietyAuthorization, criteria As String) as Integer
		' A non-empty criteria replaces the key match entirely. The text goes after where exactly
		' as written and SocietyChildId is then ignored, so one call can give many rows the same
		' values.
		Return Update(b_societyauthorization, criteria, Nothing, String.Empty)
	End Function
	''' <summary>
	''' Update a record in the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">Updated b_SocietyAuthorization object.</param>
	''' <param name="criteria">Specifies the criteria for sql update</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Function Update(b_societyauthorization as b_SocietyAuthorization, criteria As String, connectionStringName as String) as Integer
		Return Update(b_societyauthorization , criteria , Nothing, connectionStringName)
	End Function
	''' <summary>
	''' Update a record in the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">Updated b_SocietyAuthorization object.</param>
	''' <param name="criteria">Specifies the criteria for sql update</param>
	''' <param name="transaction">Specifies the transaction object</param>
	Public Overloads Shared Function Update(b_societyauthorization as b_SocietyAuthorization, criteria As String, transaction As DbTransaction) as Integer
		Return Update(b_societyauthorization, criteria, transaction, String.Empty)
	End Function
	''' <summary>
	''' Update a record in the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">Updated b_SocietyAuthorization object.</param>
	''' <param name="criteria">Specifies the criteria for sql update</param>
	''' <param name="transaction">Specifies the transaction object</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Function Update(b_societyauthorization as b_SocietyAuthorization, criteria As String, transaction As DbTransaction, connectionStringName as String) as Integer
		' A property left as Nothing means the column is left alone, because only set properties
		' produce a SET item and a parameter. To store NULL, set an Integer property to
		' Integer.MinValue or a date to DateTime.MinValue. String properties have no such marker,
		' so this method can change them but can never clear them to NULL.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand
		Dim sqlQuery As New StringBuilder
		If (b_societyauthorization.SocietyId IsNot Nothing) Then
			' The separator is added only once an item already exists, so the list reads "a = @a,
			' b = @b" with no leading comma.
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("SocietyId = {0}", db.BuildParameterName("SocietyId"))
		End If
		If (b_societyauthorization.ChairmanName IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("ChairmanName = {0}", db.BuildParameterName("ChairmanName"))
		End If
		If (b_societyauthorization.ChairmanAuthFrom IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("ChairmanAuthFrom = {0}", db.BuildParameterName("ChairmanAuthFrom"))
		End If
		If (b_societyauthorization.ChairmanAuthTo IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("ChairmanAuthTo = {0}", db.BuildParameterName("ChairmanAuthTo"))
		End If
		If (b_societyauthorization.SecretaryName IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("SecretaryName = {0}", db.BuildParameterName("SecretaryName"))
		End If
		If (b_societyauthorization.SecretaryAuthFrom IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("SecretaryAuthFrom = {0}", db.BuildParameterName("SecretaryAuthFrom"))
		End If
		If (b_societyauthorization.SecretaryAuthTo IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("SecretaryAuthTo = {0}", db.BuildParameterName("SecretaryAuthTo"))
		End If
		If (b_societyauthorization.CreatedBy IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If (b_societyauthorization.CreatedOn IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If (b_societyauthorization.LastModifyBy IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
		End If
		If (b_societyauthorization.LastModifiedOn IsNot Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If
		' When nothing is set, the method returns 0 rows without building a command or touching
		' the database.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		If (String.IsNullOrEmpty(criteria)) Then
			' Example with only ChairmanName set and SocietyChildId 7: the text becomes "update
			' b_SocietyAuthorization set ChairmanName = @ChairmanName  where  SocietyChildId =
			' @SocietyChildId", and @SocietyChildId is bound to 7 further down.
			sqlQuery.AppendFormat("  where  SocietyChildId = {0}", db.BuildParameterName("SocietyChildId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		' The update prefix is inserted last, so the emptiness check above sees only the SET list.
		sqlQuery.Insert(0, "update b_SocietyAuthorization set ")
		command = db.GetSqlStringCommand(sqlQuery.ToString())
		' Each parameter is added under the same condition that put its column in the SET list.
		' This keeps the placeholders in the text and the parameters paired one to one.
		If (b_societyauthorization.SocietyId IsNot Nothing) Then
			' Integer.MinValue is the marker for NULL here. For example, SocietyId =
			' Integer.MinValue runs SocietyId = NULL, while Insert would store -2147483648.
			If b_societyauthorization.SocietyId = Integer.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("SocietyId"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("SocietyId"), DbType.Int32, b_societyauthorization.SocietyId)
			End If
		End If
		' There is no NULL marker for ChairmanName, so an empty string sets the column to an empty
		' string.
		If (b_societyauthorization.ChairmanName IsNot Nothing) Then
			db.AddInParameter(command, db.BuildParameterName("ChairmanName"), DbType.String, b_societyauthorization.ChairmanName)
		End If
		If (b_societyauthorization.ChairmanAuthFrom IsNot Nothing) Then
			' DateTime.MinValue becomes NULL in the same way for every date column.
			If b_societyauthorization.ChairmanAuthFrom = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("ChairmanAuthFrom"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("ChairmanAuthFrom"), DbType.DateTime, b_societyauthorization.ChairmanAuthFrom)
			End If
		End If
		If (b_societyauthorization.ChairmanAuthTo IsNot Nothing) Then
			If b_societyauthorization.ChairmanAuthTo = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("ChairmanAuthTo"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("ChairmanAuthTo"), DbType.DateTime, b_societyauthorization.ChairmanAuthTo)
			End If
		End If
		If (b_societyauthorization.SecretaryName IsNot Nothing) Then
			db.AddInParameter(command, db.BuildParameterName("SecretaryName"), DbType.String, b_societyauthorization.SecretaryName)
		End If
		If (b_societyauthorization.SecretaryAuthFrom IsNot Nothing) Then
			If b_societyauthorization.SecretaryAuthFrom = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("SecretaryAuthFrom"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("SecretaryAuthFrom"), DbType.DateTime, b_societyauthorization.SecretaryAuthFrom)
			End If
		End If
		If (b_societyauthorization.SecretaryAuthTo IsNot Nothing) Then
			If b_societyauthorization.SecretaryAuthTo = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("SecretaryAuthTo"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("SecretaryAuthTo"), DbType.DateTime, b_societyauthorization.SecretaryAuthTo)
			End If
		End If
		If (b_societyauthorization.CreatedBy IsNot Nothing) Then
			If b_societyauthorization.CreatedBy = Integer.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, b_societyauthorization.CreatedBy)
			End If
		End If
		If (b_societyauthorization.CreatedOn IsNot Nothing) Then
			If b_societyauthorization.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_societyauthorization.CreatedOn)
			End If
		End If
		If (b_societyauthorization.LastModifyBy IsNot Nothing) Then
			If b_societyauthorization.LastModifyBy = Integer.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_societyauthorization.LastModifyBy)
			End If
		End If
		If (b_societyauthorization.LastModifiedOn IsNot Nothing) Then
			If b_societyauthorization.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_societyauthorization.LastModifiedOn)
			End If
		End If
		' The key parameter is added only when the key clause was used, because a criteria text
		' has no placeholder for it.
		If (String.IsNullOrEmpty(criteria)) Then 
		    db.AddInParameter(command, db.BuildParameterName("SocietyChildId"), DbType.Int32, b_societyauthorization.SocietyChildId)
		End If
		Try
			If transaction Is Nothing Then
				' Returns the number of rows affected, so 0 means no row matched the key or the
				' criteria.
				Return db.ExecuteNonQuery(command)
			Else 
				Return db.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule as Insert: the connection is closed only when no transaction was
			' supplied.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function
	#End Region
	#Region "Delete Methods"
	''' <summary>
	''' Deletes a record from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	Public Overloads Shared Function Delete(b_societyauthorization as b_SocietyAuthorization) as Integer
		' Deletes the single row whose SocietyChildId matches the object's key.
		Return Delete(b_societyauthorization, Nothing, Nothing, String.Empty)
	End Function
	''' <summary>
	''' Deletes a record from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="transaction">Specifies the transaction object</param>
	Public Overloads Shared Function Delete(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction) as Integer
		Return Delete(b_societyauthorization, Nothing, transaction, String.Empty)
	End Function
	''' <summary>
	''' Deletes a record from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="transaction">Specifies the transaction object</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Function Delete(b_societyauthorization as b_SocietyAuthorization, transaction As DbTransaction, connectionStringName as String) as Integer
		Return Delete(b_societyauthorization, Nothing, transaction, connectionStringName)
	End Function
	''' <summary>
	''' Deletes a record from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="criteria">Specifies the criteria for sql delete</param>
	Public Overloads Shared Function Delete(criteria As String) as Integer
		' Nothing is passed for the object, so criteria must be non-empty. With empty criteria the
		' full Delete would read SocietyChildId from a Nothing object.
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function
	''' <summary>
	''' Deletes a record from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="criteria">Specifies the criteria for sql delete</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Function Delete(criteria As String, connectionStringName as String) as Integer
		' Same rule as above: the object is Nothing, so an empty criteria cannot fall back to the
		' key.
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function
	''' <summary>
	''' Deletes a record from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="criteria">Specifies the criteria for sql delete</param>
	''' <param name="transaction">Specifies the transaction object</param>
	Public Overloads Shared Function Delete(criteria As String, transaction As DbTransaction) as Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function
	''' <summary>
	''' Deletes a record from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="b_societyauthorization">b_SocietyAuthorization object.</param>
	''' <param name="criteria">Specifies the criteria for sql deleted</param>
	''' <param name="transaction">Specifies the transaction object</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Function Delete(b_societyauthorization as b_SocietyAuthorization, criteria As String, transaction As DbTransaction, connectionStringName as String) as Integer
		' Rows are chosen either by criteria or by the object's key. Criteria wins when both are
		' given, and the object is then never read.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand
		Dim sqlQuery As New StringBuilder
		' The criteria is appended after where as written, so every row it matches is removed. For
		' example, "SocietyId = 3" deletes all authorizations of that society.
		sqlQuery.AppendFormat("delete from b_SocietyAuthorization") 
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where SocietyChildId =  {0}", db.BuildParameterName("SocietyChildId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		command = db.GetSqlStringCommand(sqlQuery.ToString())
		If String.IsNullOrEmpty(criteria) Then
			' On this path b_societyauthorization must not be Nothing, because its SocietyChildId
			' supplies the key value.
			db.AddInParameter(command, db.BuildParameterName("SocietyChildId"), DbType.Int32, b_societyauthorization.SocietyChildId)
		End If
		Try
			If transaction Is Nothing Then
				' Returns the number of rows deleted, so 0 means the key was not found.
				Return db.ExecuteNonQuery(command)
			Else 
				Return db.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function
	#End Region
	#Region "Retrieve Methods"
	''' <summary>
	''' Retrieves the records from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="criteria">Specifies the condition specified for select sql</param>
	''' <param name="connectionStringName">db connection string name</param>
	Public Overloads Shared Function Retrieve(criteria as String, connectionStringName as String) as List(Of b_SocietyAuthorization)
		' Runs select * with an optional criteria and maps every row through BuildList. When no
		' row matches, the result is an empty list, not Nothing.
		Dim db As Database
		Dim dataReader As DbDataReader
		Dim sqlQuery As String = "select * from b_SocietyAuthorization"
		If Not String.IsNullOrEmpty(criteria) Then
			' The criteria is raw SQL placed after where. For example, "SocietyId = 3 order by
			' ChairmanAuthFrom" also works, because nothing else follows it.
			sqlQuery &= " where " & criteria
		End If
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		dataReader = Nothing
		Try
			' There is no transaction parameter, so reads run on their own connection, outside any
			' transaction the caller has open.
			dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' Closing the reader in Finally releases it even when BuildList throws partway
			' through, for example because a column is missing.
			If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try
	End Function
	''' <summary>
	''' Retrieves the records from the table b_SocietyAuthorization
	''' </summary>
	Public Overloads Shared Function Retrieve() as List(Of b_SocietyAuthorization)
		' Empty criteria and an empty name return every row from the default database.
		Return Retrieve(String.Empty, String.Empty)
	End Function
	''' <summary>
	''' Retrieves the records from the table b_SocietyAuthorization
	''' </summary>
	''' <param name="criteria">Specifies the condition specified for select sql</param>
	Public Overloads Shared Function Retrieve(criteria as String) as List(Of b_SocietyAuthorization)
		Return Retrieve(criteria, String.Empty)
	End Function
	''' <summary>
	''' Retrieves the b_SocietyAuthorization object for a the table b_SocietyAuthorization
	''' </summary>
	Public Overloads Shared Function RetrieveByKey(societychildid as Integer, connectionStringName as String) as b_SocietyAuthorization
		' The key is formatted into the criteria text, for example 15 gives "SocietyChildId = 15".
		' Because it is an Integer, it can only produce digits and an optional minus sign.
		Dim b_societyauthorizations As List(Of b_SocietyAuthorization) = Retrieve(String.Format("SocietyChildId = {0}", societychildid), connectionStringName)
		' Returns Nothing when no row has the key; otherwise returns the first row only.
		If b_societyauthorizations.Count = 0 Then
			Return Nothing
		Else
			Return b_societyauthorizations(0)
		End If
	End Function
	''' <summary>
	''' Retrieves the b_SocietyAuthorization object for a the table b_SocietyAuthorization
	''' </summary>
	Public Overloads Shared Function RetrieveByKey(societychildid as Integer) as b_SocietyAuthorization
		Return RetrieveByKey(societychildid, String.Empty)
	End Function
	''' <summary>
	''' Maps each reader row to a new model object by column name. A NULL column is skipped, so that
	''' property stays as the new object starts. Rows come in the reader's order, which a select
	''' without order by does not fix. Every column named here must exist in the result, or the
	''' reader's indexer throws.
	''' </summary>
	Private Shared Function BuildList(byVal dataReader As DbDataReader) As List(Of b_SocietyAuthorization)
		Dim b_societyauthorizationList As New List(Of b_SocietyAuthorization)
		Dim b_societyauthorization As b_SocietyAuthorization
		While dataReader.Read()
			b_societyauthorization = new b_SocietyAuthorization()
			' CType converts the boxed database value, so a column whose type cannot convert to
			' the property type fails here and ends the whole read.
			If Not IsDBNull(dataReader("SocietyChildId")) Then b_societyauthorization.SocietyChildId = CType(dataReader("SocietyChildId"), Integer)
			If Not IsDBNull(dataReader("SocietyId")) Then b_societyauthorization.SocietyId = CType(dataReader("SocietyId"), Integer)
			If Not IsDBNull(dataReader("ChairmanName")) Then b_societyauthorization.ChairmanName = CType(dataReader("ChairmanName"), String)
			If Not IsDBNull(dataReader("ChairmanAuthFrom")) Then b_societyauthorization.ChairmanAuthFrom = CType(dataReader("ChairmanAuthFrom"), DateTime)
			If Not IsDBNull(dataReader("ChairmanAuthTo")) Then b_societyauthorization.ChairmanAuthTo = CType(dataReader("ChairmanAuthTo"), DateTime)
			If Not IsDBNull(dataReader("SecretaryName")) Then b_societyauthorization.SecretaryName = CType(dataReader("SecretaryName"), String)
			If Not IsDBNull(dataReader("SecretaryAuthFrom")) Then b_societyauthorization.SecretaryAuthFrom = CType(dataReader("SecretaryAuthFrom"), DateTime)
			If Not IsDBNull(dataReader("SecretaryAuthTo")) Then b_societyauthorization.SecretaryAuthTo = CType(dataReader("SecretaryAuthTo"), DateTime)
			If Not IsDBNull(dataReader("CreatedBy")) Then b_societyauthorization.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			If Not IsDBNull(dataReader("CreatedOn")) Then b_societyauthorization.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			If Not IsDBNull(dataReader("LastModifyBy")) Then b_societyauthorization.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
			If Not IsDBNull(dataReader("LastModifiedOn")) Then b_societyauthorization.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			b_societyauthorizationList.Add(b_societyauthorization)
		End While
		Return b_societyauthorizationList
	End Function
	#End Region
#Region "Custom Methods"
    ''' <summary>
    ''' Builds model objects from a DataTable by reflection, reading for each public property the
    ''' column with the same name. A table with no rows returns Nothing, not an empty list, so
    ''' callers must check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_SocietyAuthorization)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim items As New List(Of Pelravia.Bank.Model.b_SocietyAuthorization)
        ' This first instance only supplies the property list; each row gets a fresh object inside
        ' the loop.
        Dim item As New Pelravia.Bank.Model.b_SocietyAuthorization
        Dim fields() As PropertyInfo = item.GetType.GetProperties
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            item = New Pelravia.Bank.Model.b_SocietyAuthorization
            For Each fi As PropertyInfo In fields
                ' Every property needs a column with the same name, or the DataRow indexer throws.
                ' Each value must also be assignable to its property type, so a Decimal column
                ' cannot fill a Nullable(Of Integer) property.
                If dr(fi.Name) Is DBNull.Value Then
                    ' DBNull becomes Nothing, which leaves a nullable property empty.
                    fi.SetValue(item, Nothing, Nothing)
                Else
                    fi.SetValue(item, dr(fi.Name), Nothing)
                End If
            Next
            items.Add(item)
        Next
        item = Nothing
        fields = Nothing
        Return items
    End Function
    ''' <summary>
    ''' Does the reverse of ToListOfObjects: it makes one column per public property, using the
    ''' first item's type, and one row per item. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_societyauthorizationList As List(Of Pelravia.Bank.Model.b_SocietyAuthorization)) As DataTable
        If b_societyauthorizationList.Count = 0 Then Return Nothing
        Dim fields() As PropertyInfo = b_societyauthorizationList(0).GetType.GetProperties
        Dim dt As New DataTable
        Dim dr As DataRow
        For i As Integer = 0 To fields.Length - 1
            Dim fi As PropertyInfo = fields(i)
            ' DataColumn does not accept Nullable types, so the inner type name is cut out of the
            ' generic name. Nullable(Of Integer) prints as "System.Nullable`1[System.Int32]"; the
            ' substring from "[" is "[System.Int32]", and removing the brackets leaves
            ' "System.Int32". GetType is told not to throw and to ignore case.
            If fi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(fi.Name, _
                [Type].GetType(fi.PropertyType.ToString.Substring(fi.PropertyType.ToString.IndexOf("[")). _
                  Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(fi.Name, fi.PropertyType))
            End If
        Next
        For i As Integer = 0 To b_societyauthorizationList.Count - 1
            Dim item As Pelravia.Bank.Model.b_SocietyAuthorization = b_societyauthorizationList(i)
            dr = dt.NewRow
            For Each fi As PropertyInfo In fields
                ' Nothing is stored as DBNull so the row accepts it. GetValue runs twice per
                ' property, once to test the value and once to store it.
                If fi.GetValue(item, Nothing) Is Nothing Then
                    dr(fi.Name) = DBNull.Value
                Else
                    dr(fi.Name) = fi.GetValue(item, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table matches item i of the list.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        fields = Nothing
        Return dt
    End Function
#End Region


End Class
End Namespace
