#Region "Using"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' This class is for p_TargetMarket table Database operations
	''' </summary>
	Public Class p_TargetMarketDalc
		#Region "Insert Methods"
		''' <summary>
		''' Performs insert, update, delete and select operations on the p_TargetMarket table and
		''' converts between lists of p_TargetMarket and DataTables. Every public overload of
		''' Insert, Update and Delete passes its arguments to one worker that takes all four
		''' arguments. Each worker creates a Database from the given connection string name, or from
		''' ConfigManager.ConnectionStringName when none is given. It then builds SQL text with
		''' provider-named parameters and runs it either alone or inside the caller's DbTransaction.
		''' Retrieve and RetrieveByKey read rows through BuildList, and all members are Shared, so
		''' calls share no state.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket)
			' The new identity is still fetched by the worker, but this overload discards it; use
			' a ByRef overload to receive it.
			Dim TargetMarketId As Int32 = 0
			Insert(p_targetmarket, Nothing, String.Empty, TargetMarketId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket, ByVal connectionStringName As String)
			Dim TargetMarketId As Int32 = 0
			Insert(p_targetmarket, Nothing, connectionStringName, TargetMarketId)
		End Sub

		''' <summary>
		''' TargetMarketId is set to the generated identity only after the insert succeeds; on an
		''' exception it keeps the caller's value.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket, ByRef TargetMarketId As Int32)
			Insert(p_targetmarket, Nothing, String.Empty, TargetMarketId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket, ByVal connectionStringName As String, ByRef TargetMarketId As Int32)
			Insert(p_targetmarket, Nothing, connectionStringName, TargetMarketId)
		End Sub

		''' <summary>
		''' With a transaction, the insert runs on the transaction's connection, which this class
		''' leaves open for the caller to commit or roll back.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction, ByRef TargetMarketId As Int32)
			Insert(p_targetmarket, transaction, String.Empty, TargetMarketId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim TargetMarketId As Int32 = 0
			Insert(p_targetmarket, transaction, connectionStringName, TargetMarketId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction)
			Dim TargetMarketId As Int32 = 0
			Insert(p_targetmarket, transaction, String.Empty, TargetMarketId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TargetMarketId As Int32)
			Dim db As Database
			' A Nothing or empty name both fall back to the configured default, so String.Empty in
			' the overloads means "use the default database".
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlCommand As New System.Text.StringBuilder
			sqlCommand.Append("insert into p_TargetMarket(")
			' The column list and the parameter list below must stay in the same order, because
			' the values clause pairs them by position.
			sqlCommand.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			' BuildParameterName adds the provider's prefix, for example "@Code" on SQL Server,
			' and the same call is repeated in AddInParameter so the names match exactly.
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			' The select is sent in the same batch as the insert, so scope_identity() returns the
			' identity generated by this statement and not by a trigger or another session.
			sqlCommand.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			Dim parameterValue As Object
			' Every column is always bound on insert: a Nothing property becomes DBNull, so the
			' row gets NULL rather than the column default.
			If Not p_targetmarket.Code Is Nothing Then
				parameterValue = p_targetmarket.Code
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, parameterValue)
			If Not p_targetmarket.Name Is Nothing Then
				parameterValue = p_targetmarket.Name
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, parameterValue)
			If Not p_targetmarket.Remarks Is Nothing Then
				parameterValue = p_targetmarket.Remarks
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, parameterValue)
			If Not p_targetmarket.Status Is Nothing Then
				parameterValue = p_targetmarket.Status
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, parameterValue)
			If Not p_targetmarket.CreatedBy Is Nothing Then
				parameterValue = p_targetmarket.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
			' A CreatedOn of DateTime.MinValue is treated like Nothing and stored as NULL; for
			' example, an unset date of 01/01/0001 never reaches the database.
			If Not p_targetmarket.CreatedOn Is Nothing AndAlso p_targetmarket.CreatedOn.Value <> DateTime.MinValue Then
				parameterValue = p_targetmarket.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
			If Not p_targetmarket.LastModifiedBy Is Nothing Then
				parameterValue = p_targetmarket.LastModifiedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
			If Not p_targetmarket.LastModifiedOn Is Nothing AndAlso p_targetmarket.LastModifiedOn.Value <> DateTime.MinValue Then
				parameterValue = p_targetmarket.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
			' ExecuteScalar returns the first column of the first row, which is the
			' scope_identity() value, and CType turns that numeric result into Int32.
			Try
				If transaction Is Nothing Then
					TargetMarketId = CType(db.ExecuteScalar(dbCommand), Int32)
				Else
					TargetMarketId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Without a transaction, any connection still open on the command is closed here;
				' with one, the connection belongs to the transaction and must stay open.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
		#End Region

		#Region "Update Methods"
		''' <summary>
		''' With no criteria, the row is matched by p_targetmarket.TargetMarketId; the result is the
		''' number of rows changed.
		''' </summary>
		Public Overloads Shared Function Update(ByVal p_targetmarket As p_TargetMarket) As Int32
			Return Update(p_targetmarket, Nothing, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction) As Int32
			Return Update(p_targetmarket, Nothing, transaction, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(p_targetmarket, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria text is appended as given after "where" and replaces the key match, so it
		''' may change many rows or none.
		''' </summary>
		Public Overloads Shared Function Update(ByVal p_targetmarket As p_TargetMarket, ByVal criteria As String) As Int32
			Return Update(p_targetmarket, criteria, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal p_targetmarket As p_TargetMarket, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(p_targetmarket, criteria, Nothing, connectionStringName)

		End Function

		Public Overloads Shared Function Update(ByVal p_targetmarket As p_TargetMarket, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Update(p_targetmarket, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Only properties that are not Nothing appear in the set clause, so a partly filled object
		''' updates just those columns and leaves the others untouched.
		''' </summary>
		Public Overloads Shared Function Update(ByVal p_targetmarket As p_TargetMarket, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlUpdateClause As New StringBuilder
			If Not p_targetmarket.Code Is Nothing Then
				' A comma is added only once the clause already holds an assignment; with just
				' Name and Status set, the text becomes "Name = @Name, Status = @Status".
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If
			If Not p_targetmarket.Name Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If
			If Not p_targetmarket.Remarks Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			If Not p_targetmarket.Status Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If
			If Not p_targetmarket.CreatedBy Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			' Unlike Insert, a CreatedOn of DateTime.MinValue is still included here, and the
			' parameter step below turns it into NULL.
			If Not p_targetmarket.CreatedOn Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If Not p_targetmarket.LastModifiedBy Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If Not p_targetmarket.LastModifiedOn Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateClause.ToString) Then
					sqlUpdateClause.Append(", ")
				End If
				sqlUpdateClause.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' When every property is Nothing there is nothing to set, so 0 is returned without
			' opening a connection.
			If sqlUpdateClause.Length = 0 Then
				Return 0
			End If

			' The where clause is appended before the "update ... set" prefix is inserted at
			' position 0, because the set clause must be complete before it can be built.
			If String.IsNullOrEmpty(criteria) Then
				sqlUpdateClause.AppendFormat("  where  TargetMarketId = {0}", db.BuildParameterName("TargetMarketId"))
			Else
				sqlUpdateClause.AppendFormat(" where {0}", criteria)
			End If
			sqlUpdateClause.Insert(0, "update p_TargetMarket set ")
			dbCommand = db.GetSqlStringCommand(sqlUpdateClause.ToString)
			' Parameters are added under the same conditions used to build the set clause, so each
			' placeholder in the SQL has exactly one value.
			If Not p_targetmarket.Code Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_targetmarket.Code)
			End If
			If Not p_targetmarket.Name Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_targetmarket.Name)
			End If
			If Not p_targetmarket.Remarks Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_targetmarket.Remarks)
			End If
			If Not p_targetmarket.Status Is Nothing Then
				' Int32.MinValue marks "set this column to NULL", which distinguishes clearing a
				' value from leaving it unchanged (Nothing).
				If p_targetmarket.Status.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_targetmarket.Status)
				End If
			End If
			If Not p_targetmarket.CreatedBy Is Nothing Then
				If p_targetmarket.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_targetmarket.CreatedBy)
				End If
			End If
			If Not p_targetmarket.CreatedOn Is Nothing Then
				If p_targetmarket.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_targetmarket.CreatedOn)
				End If
			End If
			If Not p_targetmarket.LastModifiedBy Is Nothing Then
				If p_targetmarket.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_targetmarket.LastModifiedBy)
				End If
			End If
			If Not p_targetmarket.LastModifiedOn Is Nothing Then
				If p_targetmarket.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_targetmarket.LastModifiedOn)
				End If
			End If
			' The key parameter is bound only when the SQL uses it, that is, when no criteria were
			' given.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TargetMarketId"), DbType.Int32, p_targetmarket.TargetMarketId)
			End If
			Dim results As Int32
			Try
				If transaction Is Nothing Then
					results = db.ExecuteNonQuery(dbCommand)
				Else
					results = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, only a connection opened for this call is closed; a transaction's
				' connection is left to its owner.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
			Return results
		End Function
		#End Region

		#Region "Delete Methods"
		''' <summary>
		''' The row is deleted by p_targetmarket.TargetMarketId; the result is the number of rows
		''' removed, 0 when no row has that key.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal p_targetmarket As p_TargetMarket) As Int32
			Return Delete(p_targetmarket, Nothing, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction) As Int32
			Return Delete(p_targetmarket, Nothing, transaction, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal p_targetmarket As p_TargetMarket, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(p_targetmarket, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' p_targetmarket is passed as Nothing, which works only because a non-empty criteria stops
		''' the worker from reading its key.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' When criteria is empty, p_targetmarket must not be Nothing, because its TargetMarketId
		''' provides the only where condition.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal p_targetmarket As p_TargetMarket, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlDeleteClause As New StringBuilder
			sqlDeleteClause.AppendFormat("delete from p_TargetMarket")
			' Either branch always yields a where clause, so an empty criteria never deletes the
			' whole table; it falls back to the key match.
			If String.IsNullOrEmpty(criteria) Then
				sqlDeleteClause.AppendFormat(" where TargetMarketId =  {0}", db.BuildParameterName("TargetMarketId"))
			Else
				sqlDeleteClause.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlDeleteClause.ToString())
			' This check must match the one above, so the parameter is present exactly when its
			' placeholder is in the SQL.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TargetMarketId"), DbType.Int32, p_targetmarket.TargetMarketId)
			End If
			Dim results As Int32
			Try
				If transaction Is Nothing Then
					results = db.ExecuteNonQuery(dbCommand)
				Else
					results = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
			Return results
		End Function
		#End Region

		#Region "Retrieve Methods"
		''' <summary>
		''' Returns every row when criteria is empty; otherwise the criteria text follows "where"
		''' and must be valid SQL for this table.
		''' </summary>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_TargetMarket)
			Dim selectClause As String = "select * from p_TargetMarket"
			If Not String.IsNullOrEmpty(criteria) Then
				selectClause += " where " + criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				' The reader holds the connection while BuildList runs, and the Finally block
				' closes it even when building the list throws.
				dataReader = CType(db.ExecuteReader(CommandType.Text, selectClause), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed only if ExecuteReader succeeded and it is still open, so a
				' failed query does not cause a second error here.
				If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try

		End Function

		Public Overloads Shared Function Retrieve() As List(Of p_TargetMarket)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of p_TargetMarket)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Returns Nothing when no row matches, and otherwise the first row.
		''' </summary>
		Public Overloads Shared Function RetrieveByKey(ByVal targetmarketid As Int32, ByVal connectionStringName As String) As p_TargetMarket
			' The key is formatted into the criteria text, so targetmarketid 42 produces
			' "TargetMarketId = 42", which is then read through Retrieve.
			Dim listPOS As List(Of p_TargetMarket) = Retrieve(String.Format("TargetMarketId = {0}", targetmarketid), connectionStringName)
			If listPOS.Count = 0 Then
				Return Nothing
			End If
			Return listPOS(0)
		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal targetmarketid As Int32) As p_TargetMarket
			Return RetrieveByKey(targetmarketid, String.Empty)
		End Function

		''' <summary>
		''' Reads each row into a new p_TargetMarket by column name, so the select must include all
		''' nine columns; a NULL column leaves that property at its default.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_TargetMarket)
			Dim listp_targetmarket As New List(Of p_TargetMarket)
			Dim p_targetmarket As p_TargetMarket
			While dataReader.Read()
				p_targetmarket = New p_TargetMarket
				' IsDBNull is checked before each CType, because converting DBNull to Int32,
				' String or DateTime would throw.
				If Not IsDBNull(dataReader("TargetMarketId")) Then
					p_targetmarket.TargetMarketId = CType(dataReader("TargetMarketId"), Int32)
				End If
				If Not IsDBNull(dataReader("Code")) Then
					p_targetmarket.Code = CType(dataReader("Code"), String)
				End If
				If Not IsDBNull(dataReader("Name")) Then
					p_targetmarket.Name = CType(dataReader("Name"), String)
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					p_targetmarket.Remarks = CType(dataReader("Remarks"), String)
				End If
				If Not IsDBNull(dataReader("Status")) Then
					p_targetmarket.Status = CType(dataReader("Status"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					p_targetmarket.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					p_targetmarket.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					p_targetmarket.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					p_targetmarket.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				listp_targetmarket.Add(p_targetmarket)
			End While
			Return listp_targetmarket
		End Function
		#End Region

		''' <summary>
		''' Returns Nothing, not an empty list, when the table has no rows, so callers must check
		''' for Nothing before using the result.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_TargetMarket)
			If dt.Rows.Count = 0 Then
				Return Nothing
			Else
				Dim TList As New List(Of p_TargetMarket)
				Dim m_p_targetmarket As New p_TargetMarket
				' The property list is read once and reused for every row; each property name must
				' name a column in dt, or dr(pInfo.Name) throws.
				Dim pInfoList As System.Reflection.PropertyInfo() = m_p_targetmarket.GetType.GetProperties
				For Each dr As DataRow In dt.Rows
					m_p_targetmarket = New p_TargetMarket
					For Each pInfo As System.Reflection.PropertyInfo In pInfoList
						' A DBNull cell sets the property to Nothing, which a Nullable property
						' stores as no value.
						If dr(pInfo.Name) Is DBNull.Value Then
							pInfo.SetValue(m_p_targetmarket, Nothing, Nothing)
						Else
							pInfo.SetValue(m_p_targetmarket, dr(pInfo.Name), Nothing)
						End If
					Next
					TList.Add(m_p_targetmarket)
				Next
				m_p_targetmarket = Nothing
				pInfoList = Nothing
				Return TList
			End If
		End Function

		''' <summary>
		''' Returns Nothing for an empty list, and the column set is taken from the first item's
		''' type.
		''' </summary>
		Public Shared Function ToDataTable(ByVal p_targetmarketList As List(Of p_TargetMarket)) As DataTable
			If p_targetmarketList.Count = 0 Then
				Return Nothing
			Else
				Dim pInfoList As System.Reflection.PropertyInfo() = p_targetmarketList(0).GetType.GetProperties
				Dim DtReturn As New DataTable()
				For inCnt As Integer = 0 To pInfoList.Length - 1
					Dim oProperty As System.Reflection.PropertyInfo = pInfoList(inCnt)
					' DataColumn cannot use a Nullable type, so for generic properties the
					' underlying type name is taken out of the brackets.
					If oProperty.PropertyType.IsGenericType Then
						' For Nullable(Of Int32), ToString gives
						' "System.Nullable`1[System.Int32]"; the text from "[" with brackets
						' removed is "System.Int32", which Type.GetType resolves without throwing
						' and ignoring case.
						DtReturn.Columns.Add(New DataColumn(oProperty.Name, Type.GetType(oProperty.PropertyType.ToString.Substring(oProperty.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						DtReturn.Columns.Add(New DataColumn(oProperty.Name, oProperty.PropertyType))
					End If
				Next
				Dim drNewRow As DataRow
				For inCntr As Integer = 0 To p_targetmarketList.Count - 1
					Dim m_p_targetmarket As p_TargetMarket = p_targetmarketList(inCntr)
					drNewRow = DtReturn.NewRow
					For Each pInfo As System.Reflection.PropertyInfo In pInfoList
						' A property holding Nothing is written as DBNull, because a DataRow cell
						' cannot hold Nothing for a typed column.
						If pInfo.GetValue(m_p_targetmarket, Nothing) Is Nothing Then
							drNewRow(pInfo.Name) = DBNull.Value
						Else
							drNewRow(pInfo.Name) = pInfo.GetValue(m_p_targetmarket, Nothing)
						End If
					Next
					DtReturn.Rows.Add(drNewRow)
				Next
				drNewRow = Nothing
				pInfoList = Nothing
				Return DtReturn
			End If
		End Function

	End Class
End Namespace
