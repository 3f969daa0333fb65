#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region
Namespace DataAccessLayer
''' <summary>
''' Maps rows of the p_PeriodicCol table to p_PeriodicCol objects through shared methods that build
''' SQL text at run time and run it through the Enterprise Library Database class. Each of the
''' Insert, Update and Delete families passes its short overloads into one four-argument worker.
''' That worker picks the database from the given connection string name or from
''' ConfigManager.ConnectionStringName, adds typed parameters, and runs either alone or inside a
''' caller's DbTransaction. The Retrieve overloads pass a data reader to BuildList, and
''' RetrieveByKey builds on Retrieve. ToListOfObjects and ToDataTable convert between DataTables and
''' object lists by matching public property names to column names through reflection.
''' </summary>
Public Class p_PeriodicColDalc
#Region "Insert Methods"
	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol)
		' Passing Nothing for the ByRef key means the generated PeriodicColId is written into a
		' temporary and thrown away; use an overload that takes PeriodicColId to get it back.
		Insert(p_periodiccol, Nothing, String.Empty, Nothing)
	End Sub

	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol, ByVal connectionStringName As String)
		Insert(p_periodiccol, Nothing, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' The caller's variable is passed on ByRef, so after the call it holds the identity value the
	''' worker read back for the new row.
	''' </summary>
	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol, ByRef PeriodicColId As Integer)
		Insert(p_periodiccol, Nothing, String.Empty, PeriodicColId)
	End Sub

	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol, ByVal connectionStringName As String, ByRef PeriodicColId As Integer)
		Insert(p_periodiccol, Nothing, connectionStringName, PeriodicColId)
	End Sub

	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction, ByRef PeriodicColId As Integer)
		Insert(p_periodiccol, transaction, String.Empty, PeriodicColId)
	End Sub

	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(p_periodiccol, transaction, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' With a transaction the insert runs on that transaction's connection, and the worker leaves
	''' the connection open for the caller to commit or roll back.
	''' </summary>
	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction)
		Insert(p_periodiccol, transaction, String.Empty, Nothing)
	End Sub

	''' <summary>
	''' This method inserts a record into the p_PeriodicCol table.
	''' </summary>
	''' <param name="transaction">if not null then the insert operation is performed within the scope of the transaction.</param>
	''' <param name="connectionStringName">if not null then connectionStringName is used as connection string.</param>
	''' <param name="p_periodiccol">p_PeriodicCol object to be inserted.</param>
	Public Shared Sub Insert(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PeriodicColId As Integer)

		' An empty or Nothing connectionStringName falls back to
		' ConfigManager.ConnectionStringName; Update, Delete and Retrieve repeat the same rule.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlText As String

		Dim sb As New StringBuilder
		' The column list and the values list must stay in the same order. PeriodicColId is left
		' out of the columns; its value comes back through scope_identity below. Each value is a
		' placeholder from BuildParameterName, so entity values never appear in the SQL text.
		sb.Append("insert into p_PeriodicCol(")
		sb.Append("[Code], [Name], [PeriodicType], [SeqNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sb.Append(") values( ")
		sb.AppendFormat("{0}", db.BuildParameterName("Code"))
		sb.AppendFormat(", {0}", db.BuildParameterName("Name"))
		sb.AppendFormat(", {0}", db.BuildParameterName("PeriodicType"))
		sb.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
		sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sb.Append(")")

		' This is appended to the same batch so ExecuteScalar returns the identity produced by
		' this insert in this scope, rather than one produced by another session or a trigger.
		sb.Append(" select scope_identity()")

		sqlText = sb.ToString()

		cmd = db.GetSqlStringCommand(sqlText)

		Dim param As Object

		' For string columns, Nothing becomes DBNull and is stored as NULL; an empty string is
		' still sent as an empty string.
		If Not p_periodiccol.Code Is Nothing Then
			param = p_periodiccol.Code
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("Code"), System.Data.DbType.String, param)

		If Not p_periodiccol.Name Is Nothing Then
			param = p_periodiccol.Name
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("Name"), System.Data.DbType.String, param)

		If Not p_periodiccol.PeriodicType Is Nothing Then
			param = p_periodiccol.PeriodicType
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("PeriodicType"), System.Data.DbType.String, param)

		' Unlike Update, Insert sends Integer.MinValue as an ordinary number; here only Nothing
		' becomes NULL.
		If p_periodiccol.SeqNo IsNot Nothing Then
			param = p_periodiccol.SeqNo
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), System.Data.DbType.Int32, param)

		If p_periodiccol.CreatedBy IsNot Nothing Then
			param = p_periodiccol.CreatedBy
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, param)

		' Dates treat both Nothing and DateTime.MinValue as no value and store NULL, so a default
		' DateTime never reaches the database.
		If p_periodiccol.CreatedOn IsNot Nothing AndAlso p_periodiccol.CreatedOn.Value <> DateTime.MinValue Then
			param = p_periodiccol.CreatedOn
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, param)

		If p_periodiccol.LastModifiedBy IsNot Nothing Then
			param = p_periodiccol.LastModifiedBy
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, param)

		If p_periodiccol.LastModifiedOn IsNot Nothing AndAlso p_periodiccol.LastModifiedOn.Value <> DateTime.MinValue Then
			param = p_periodiccol.LastModifiedOn
		Else

			param = DBNull.Value
		End If

		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, param)


		' Without a transaction, ExecuteScalar runs the command on a connection from db.
		Try
			If transaction Is Nothing Then
				' scope_identity returns a numeric value, so CInt converts it; for example, a
				' returned 17 sets the caller's PeriodicColId to 17.
				PeriodicColId = CInt(db.ExecuteScalar(cmd))
			Else
				PeriodicColId = CInt(db.ExecuteScalar(cmd, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method ran without a transaction; with a
			' transaction the connection belongs to the caller and must stay open until commit or
			' rollback.
			If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try

	End Sub

#End Region

#Region "Updade Methods"
	Public Shared Function Update(ByVal p_periodiccol As p_PeriodicCol) As Integer
		' Criteria is Nothing, so the worker matches the single row whose key equals
		' p_periodiccol.PeriodicColId.
		Dim affectedRows As Integer = Update(p_periodiccol, Nothing, Nothing, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' The transaction makes the update run on the caller's connection, which is left open
	''' afterwards.
	''' </summary>
	Public Shared Function Update(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Update(p_periodiccol, Nothing, transaction, String.Empty)

		Return affectedRows
	End Function

	Public Shared Function Update(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim affectedRows As Integer = Update(p_periodiccol, Nothing, transaction, connectionStringName)

		Return affectedRows
	End Function

	''' <summary>
	''' A non-empty criteria replaces the key match, so the same SET values apply to every row it
	''' selects.
	''' </summary>
	Public Shared Function Update(ByVal p_periodiccol As p_PeriodicCol, ByVal criteria As String) As Integer
		Dim affectedRows As Integer = Update(p_periodiccol, criteria, Nothing, String.Empty)

		Return affectedRows
	End Function

	Public Shared Function Update(ByVal p_periodiccol As p_PeriodicCol, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim affectedRows As Integer = Update(p_periodiccol, criteria, Nothing, connectionStringName)

		Return affectedRows
	End Function

	Public Shared Function Update(ByVal p_periodiccol As p_PeriodicCol, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Update(p_periodiccol, criteria, transaction, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' This method updates record in the p_PeriodicCol table.
	''' </summary>
	''' <param name="transaction">if not null then the update operation is performed within the scope of the transaction.</param>
	''' <param name="connectionStringName">if not null then connectionStringName is used as connection string.</param>
	''' <param name="p_periodiccol">p_PeriodicCol object to be updated.</param>
	''' <param name="criteria">Criteria to update record(s) in the p_PeriodicCol table.</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal p_periodiccol As p_PeriodicCol, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlText As String

		' The SET list is built first, without the update prefix, so an empty builder later means
		' no property was given; the prefix is inserted afterwards.
		Dim sb As New StringBuilder

		' Only properties that are not Nothing are updated; a Nothing property leaves its column
		' unchanged. For example, with only Code and SeqNo set, the list becomes "Code = @Code,
		' SeqNo = @SeqNo", using the provider's parameter prefix.
		If Not p_periodiccol.Code Is Nothing Then
			' A comma is written only when an entry already precedes it, so the list never starts
			' with a comma.
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
		End If
		If Not p_periodiccol.Name Is Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
		End If
		If Not p_periodiccol.PeriodicType Is Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("PeriodicType = {0}", db.BuildParameterName("PeriodicType"))
		End If
		If p_periodiccol.SeqNo IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
		End If
		If p_periodiccol.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		' Unlike Insert, a DateTime.MinValue here still adds the column to the SET list; the
		' parameter step below turns it into NULL.
		If p_periodiccol.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If p_periodiccol.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If p_periodiccol.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then
				sb.Append(", ")
			End If
			sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If


		' With nothing to set, no SQL runs and the method reports 0 affected rows.
		If sb.Length = 0 Then
			Return 0
		End If

		' Empty criteria targets the row whose PeriodicColId matches the entity. Otherwise the
		' criteria text is appended as written, and no parameters are added for it.
		If String.IsNullOrEmpty(criteria) Then
			sb.AppendFormat("  where  PeriodicColId = {0}", db.BuildParameterName("PeriodicColId"))

		Else
			sb.AppendFormat(" where {0}", criteria)
		End If

		' The prefix goes in at position 0 once the SET list and WHERE clause are known. For
		' example, this gives "update p_PeriodicCol set Code = @Code  where  PeriodicColId =
		' @PeriodicColId".
		sb.Insert(0, "update p_PeriodicCol set ")

		sqlText = sb.ToString()
		cmd = db.GetSqlStringCommand(sqlText)

		' Parameters are added under exactly the same conditions as the SET entries above. The two
		' blocks must change together, or a placeholder would lack a value or a value would lack a
		' placeholder.
		If Not p_periodiccol.Code Is Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Code"), System.Data.DbType.String, p_periodiccol.Code)
		End If
		If Not p_periodiccol.Name Is Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Name"), System.Data.DbType.String, p_periodiccol.Name)
		End If
		If Not p_periodiccol.PeriodicType Is Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("PeriodicType"), System.Data.DbType.String, p_periodiccol.PeriodicType)
		End If
		' Because Nothing means leave the column unchanged, Integer.MinValue is how a caller
		' clears it: setting SeqNo to Integer.MinValue writes NULL.
		If p_periodiccol.SeqNo IsNot Nothing Then
			If p_periodiccol.SeqNo = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), System.Data.DbType.Int32, p_periodiccol.SeqNo)
			End If
		End If
		If p_periodiccol.CreatedBy IsNot Nothing Then
			If p_periodiccol.CreatedBy = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, p_periodiccol.CreatedBy)
			End If
		End If
		' Dates follow the same rule: DateTime.MinValue writes NULL, while Nothing leaves the
		' column untouched.
		If p_periodiccol.CreatedOn IsNot Nothing Then
			If p_periodiccol.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, p_periodiccol.CreatedOn)
			End If
		End If
		If p_periodiccol.LastModifiedBy IsNot Nothing Then
			If p_periodiccol.LastModifiedBy = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, p_periodiccol.LastModifiedBy)
			End If
		End If
		If p_periodiccol.LastModifiedOn IsNot Nothing Then
			If p_periodiccol.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, p_periodiccol.LastModifiedOn)
			End If
		End If

		' This parameter is added only for the key-based WHERE; with custom criteria, the entity's
		' PeriodicColId is ignored.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("PeriodicColId"), System.Data.DbType.Int32, p_periodiccol.PeriodicColId)
		End If

		Try
			Dim affectedRows As Integer
			If transaction Is Nothing Then
				' The count comes from ExecuteNonQuery, so 0 means no row matched the key or the
				' criteria.
				affectedRows = db.ExecuteNonQuery(cmd)
			Else
				affectedRows = db.ExecuteNonQuery(cmd, transaction)
			End If

			Return affectedRows

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region "Delete Method"
	''' <summary>
	''' The entity is used only for its PeriodicColId. Because criteria is empty here, the entity
	''' must not be Nothing.
	''' </summary>
	Public Shared Function Delete(ByVal p_periodiccol As p_PeriodicCol) As Integer

		Dim affectedRows As Integer = Delete(p_periodiccol, Nothing, Nothing, String.Empty)

		Return affectedRows

	End Function

	Public Shared Function Delete(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction) As Integer

		Dim affectedRows As Integer = Delete(p_periodiccol, Nothing, transaction, String.Empty)

		Return affectedRows

	End Function

	Public Shared Function Delete(ByVal p_periodiccol As p_PeriodicCol, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim affectedRows As Integer = Delete(p_periodiccol, Nothing, transaction, connectionStringName)

		Return affectedRows

	End Function

	''' <summary>
	''' The entity is Nothing here, so criteria must not be empty. An empty value takes the key
	''' path, which reads PeriodicColId from the Nothing entity.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

		Return affectedRows

	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

		Return affectedRows

	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)

		Return affectedRows

	End Function

	''' <summary>
	''' This method deletes record from the p_PeriodicCol table.
	''' </summary>
	''' <param name="transaction">if not null then the delete operation is performed within the scope of the transaction.</param>
	''' <param name="connectionStringName">if not null then connectionStringName is used as connection string.</param>
	''' <param name="p_periodiccol">p_PeriodicCol object to be deleted.</param>
	''' <param name="criteria">Criteria to delect record(s) from the p_PeriodicCol table.</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal p_periodiccol As p_PeriodicCol, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlText As String

		Dim sb As New StringBuilder
		' Every delete gets a WHERE clause: either the key match or the supplied criteria.
		sb.AppendFormat("delete from p_PeriodicCol")

		If String.IsNullOrEmpty(criteria) Then
			sb.AppendFormat(" where PeriodicColId =  {0}", db.BuildParameterName("PeriodicColId"))
		Else
			sb.AppendFormat(" where {0}", criteria)
		End If

		sqlText = sb.ToString()
		cmd = db.GetSqlStringCommand(sqlText)

		If String.IsNullOrEmpty(criteria) Then
			' This is the only place p_periodiccol is read, so the criteria overloads can pass
			' Nothing as long as their criteria is not empty.
			db.AddInParameter(cmd, db.BuildParameterName("PeriodicColId"), System.Data.DbType.Int32, p_periodiccol.PeriodicColId)
		End If

		Try
			Dim affectedRows As Integer
			If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(cmd)
			Else
				affectedRows = db.ExecuteNonQuery(cmd, transaction)
			End If

			' This is the number of rows removed, and 0 when nothing matched.
			Return affectedRows
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region "Select Methods"
	''' <summary>
	''' This method retrieves records from the p_PeriodicCol table as Collection.
	''' </summary>
	''' <param name="connectionStringName">if not null then connectionStringName is used as connection string.</param>
	''' <returns>Collection</returns>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As Generic.List(Of p_PeriodicCol)

		' Criteria is appended as SQL text after "where"; an empty value returns every row in the
		' table.
		Dim sql As String = "select * from p_PeriodicCol"

		If Not String.IsNullOrEmpty(criteria) Then
			sql += (" where " & criteria)
		End If

		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim dataReader As DbDataReader = Nothing

		Try
			' BuildList reads the whole result before returning, so the Finally block can close
			' the reader right after it.
			dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sql), DbDataReader)

			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' The reader is closed here whether BuildList succeeds or throws.
			If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Returns every row, using the connection string from ConfigManager.
	''' </summary>
	Public Shared Function Retrieve() As Generic.List(Of p_PeriodicCol)

		Dim list As Generic.List(Of p_PeriodicCol) = Retrieve(String.Empty, String.Empty)

		Return list

	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As Generic.List(Of p_PeriodicCol)

		Dim list As Generic.List(Of p_PeriodicCol) = Retrieve(criteria, String.Empty)

		Return list

	End Function

	''' <summary>
	''' This method retrieves an instance of p_PeriodicCol from the p_PeriodicCol table.
	''' </summary>
	''' <returns>p_PeriodicCol</returns>
	Public Shared Function RetrieveByKey(ByVal periodiccolid As Integer, ByVal connectionStringName As String) As p_PeriodicCol
		' The key is formatted into the criteria text; for example, periodiccolid 42 runs "select
		' * from p_PeriodicCol where PeriodicColId = 42". Only the first match is returned, and
		' Nothing when there is none.
		Dim objCollection As Collections.Generic.List(Of p_PeriodicCol) = Retrieve(String.Format("PeriodicColId = {0}", periodiccolid), connectionStringName)
		If objCollection.Count = 0 Then
			Return Nothing
		Else
			Return objCollection(0)
		End If
	End Function

	Public Shared Function RetrieveByKey(ByVal periodiccolid As Integer) As p_PeriodicCol
		Dim periodicCol As p_PeriodicCol = RetrieveByKey(periodiccolid, String.Empty)
		Return periodicCol
	End Function
#End Region

#Region "Retrieve Methods Based On Forign Keys in the p_PeriodicCol table"
#End Region
	''' <summary>
	''' Reads columns by name, so the result set must contain every column below, as select * gives.
	''' A NULL column leaves that property as the new object set it. Any other value is cast to the
	''' property's type, so integer columns become Integer? and dates become DateTime?.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As Generic.List(Of p_PeriodicCol)

		Dim ObjectList As New Generic.List(Of p_PeriodicCol)

		' Each row becomes a new object. An empty result gives an empty list, not Nothing.
		Do While dataReader.Read()

			Dim periodicCol As p_PeriodicCol = New p_PeriodicCol()

			If Not IsDBNull(dataReader("PeriodicColId")) Then _
				 periodicCol.PeriodicColId = CType(dataReader("PeriodicColId"), Integer?)

			If Not IsDBNull(dataReader("Code")) Then _
				 periodicCol.Code = CType(dataReader("Code"), String)

			If Not IsDBNull(dataReader("Name")) Then _
				 periodicCol.Name = CType(dataReader("Name"), String)

			If Not IsDBNull(dataReader("PeriodicType")) Then _
				 periodicCol.PeriodicType = CType(dataReader("PeriodicType"), String)

			If Not IsDBNull(dataReader("SeqNo")) Then _
				 periodicCol.SeqNo = CType(dataReader("SeqNo"), Integer?)

			If Not IsDBNull(dataReader("CreatedBy")) Then _
				 periodicCol.CreatedBy = CType(dataReader("CreatedBy"), Integer?)

			If Not IsDBNull(dataReader("CreatedOn")) Then _
				 periodicCol.CreatedOn = CType(dataReader("CreatedOn"), DateTime?)

			If Not IsDBNull(dataReader("LastModifiedBy")) Then _
				 periodicCol.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer?)

			If Not IsDBNull(dataReader("LastModifiedOn")) Then _
				 periodicCol.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime?)

			ObjectList.Add(periodicCol)
		Loop

		Return ObjectList
	End Function

	''' <summary>
	''' Returns Nothing, not an empty list, when the table has no rows.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_PeriodicCol)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim ObjectList As New Generic.List(Of p_PeriodicCol)

		Dim periodicCol As p_PeriodicCol = New p_PeriodicCol()


		' Properties are looked up once and reused for every row. Each public property of
		' p_PeriodicCol needs a column of the same name in dt, because dr(prop.Name) is read for
		' all of them.
		Dim propertiesInfo() As PropertyInfo = periodicCol.GetType().GetProperties()

		For i As Integer = 0 To dt.Rows.Count - 1
			Dim dr As DataRow = dt.Rows(i)

			periodicCol = New p_PeriodicCol()

			For Each prop As PropertyInfo In propertiesInfo
				' DBNull becomes Nothing. Any other value is assigned as stored, so each column's
				' type must be assignable to its property's type.
				If dr(prop.Name) Is DBNull.Value Then
					prop.SetValue(periodicCol, Nothing, Nothing)
				Else
					prop.SetValue(periodicCol, dr(prop.Name), Nothing)
				End If
			Next
			ObjectList.Add(periodicCol)
		Next
		periodicCol = Nothing
		propertiesInfo = Nothing

		Return ObjectList
	End Function

	''' <summary>
	''' Returns Nothing for an empty list. Columns come from the first element's properties, and
	''' every element is then read with that same property set.
	''' </summary>
	Public Shared Function ToDataTable(ByVal p_periodiccolList As List(Of p_PeriodicCol)) As DataTable
		If p_periodiccolList.Count = 0 Then
			Return Nothing
		End If

		Dim propertiesInfo() As PropertyInfo = p_periodiccolList(0).GetType().GetProperties()
		Dim dt As New DataTable
		Dim dr As DataRow
		Dim i As Integer = 0
		While i < propertiesInfo.Length

			Dim prop As PropertyInfo = CType(propertiesInfo(i), PropertyInfo)

			' A DataColumn cannot hold Nullable(Of T), so the underlying type is taken from the
			' type's name. For Integer?, the name "System.Nullable`1[System.Int32]" is cut from
			' the "[" and stripped of brackets to "System.Int32". Type.GetType then resolves it,
			' ignoring case and without throwing.
			If prop.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
			End If
			i = i + 1
		End While

		i = 0
		' Makes one row per object, filled column by column in property order.
		While i < p_periodiccolList.Count
			Dim periodicCol As p_PeriodicCol = CType(p_periodiccolList(i), p_PeriodicCol)

			dr = dt.NewRow()

			For Each prop As PropertyInfo In propertiesInfo
				' Nothing becomes DBNull, so an unset property gives an empty cell. For a nullable
				' that has a value, GetValue returns the boxed underlying value, which fits the
				' column type chosen above.
				If prop.GetValue(periodicCol, Nothing) Is Nothing Then
					dr(prop.Name) = DBNull.Value
				Else
					dr(prop.Name) = prop.GetValue(periodicCol, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
			i = i + 1
		End While
		dr = Nothing
		propertiesInfo = Nothing

		Return dt
	End Function

End Class
End Namespace
