Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the p_ApplicantAddressType table. The insert, update, delete
	''' and retrieve methods each build their own Database, run one SQL statement and map rows to or
	''' from p_ApplicantAddressType objects. The last two methods only convert between object lists
	''' and DataTables through reflection.
	''' </summary>
	Public Class p_ApplicantAddressTypeDalc

#Region "Insert Method(s)"

		''' <summary>
		''' Each short Insert overload passes its arguments to the four-argument Insert. An empty
		''' connection string name selects the configured default, and a Nothing transaction runs
		''' the statement on its own connection. Overloads that pass the literal 0 discard the
		''' generated identity.
		''' </summary>
		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType)
			Insert(p_applicantaddresstype, Nothing, String.Empty, 0)
		End Sub

		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal connectionStringName As String)
			Insert(p_applicantaddresstype, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' The caller's variable is passed ByRef down the chain, so it receives the identity value
		''' produced by the insert.
		''' </summary>
		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByRef ApplicantAddressTypeId As Int32)
			Insert(p_applicantaddresstype, Nothing, String.Empty, ApplicantAddressTypeId)
		End Sub

		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal connectionStringName As String, ByRef ApplicantAddressTypeId As Int32)
			Insert(p_applicantaddresstype, Nothing, connectionStringName, ApplicantAddressTypeId)
		End Sub

		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction, ByRef ApplicantAddressTypeId As Int32)
			Insert(p_applicantaddresstype, transaction, String.Empty, ApplicantAddressTypeId)
		End Sub

		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(p_applicantaddresstype, transaction, connectionStringName, 0)
		End Sub

		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction)
			Insert(p_applicantaddresstype, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts all nine data columns and leaves the identity column to the database. Missing
		''' values are written as NULL. The new row's identity is returned through
		''' ApplicantAddressTypeId, read from the scalar result of the same batch.
		''' </summary>
		Public Shared Sub Insert(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ApplicantAddressTypeId As Int32)
			Dim db As Database
			' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Every
			' method in this class repeats this rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			'// Create the SQL Statement
			Dim sql As New StringBuilder()
			sql.Append("insert into p_ApplicantAddressType(")
			' The column list is fixed, so every insert supplies all nine parameters, and each
			' value must be a real value or DBNull.Value. Omitting one would leave a placeholder
			' with no parameter.
			sql.Append("[Code], [Name], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sql.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so the same name must be
			' used here and in AddInParameter below. On SQL Server, Code becomes @Code.
			sql.AppendFormat("{0}", db.BuildParameterName("Code"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sql.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Status"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.Append(")")

			' scope_identity() runs in the same batch and scope as the insert. ExecuteScalar
			' therefore returns the identity this statement generated, not one generated by a
			' trigger or another session.
			sql.Append(" select scope_identity()")
			cmd = db.GetSqlStringCommand(sql.ToString())

			' val is reused for each parameter in turn. A Nothing string or an empty Nullable is
			' replaced by DBNull.Value, because ADO.NET does not send Nothing as SQL NULL.
			Dim val As Object
			If p_applicantaddresstype.Code IsNot Nothing Then
				val = p_applicantaddresstype.Code
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, val)
			If p_applicantaddresstype.Name IsNot Nothing Then
				val = p_applicantaddresstype.Name
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, val)
			If p_applicantaddresstype.SeqNo.HasValue Then
				val = p_applicantaddresstype.SeqNo
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), DbType.Int32, val)
			If p_applicantaddresstype.Remarks IsNot Nothing Then
				val = p_applicantaddresstype.Remarks
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, val)
			If p_applicantaddresstype.Status.HasValue Then
				val = p_applicantaddresstype.Status
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, val)
			If p_applicantaddresstype.CreatedBy.HasValue Then
				val = p_applicantaddresstype.CreatedBy
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
			' DateTime.MinValue is treated like an unset date here and stored as NULL. A CreatedOn
			' of New DateTime(), whose value is DateTime.MinValue, therefore inserts NULL rather
			' than that date.
			If p_applicantaddresstype.CreatedOn.HasValue AndAlso p_applicantaddresstype.CreatedOn.Value <> DateTime.MinValue Then
				val = p_applicantaddresstype.CreatedOn
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
			If p_applicantaddresstype.LastModifiedBy.HasValue Then
				val = p_applicantaddresstype.LastModifiedBy
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
			If p_applicantaddresstype.LastModifiedOn.HasValue AndAlso p_applicantaddresstype.LastModifiedOn.Value <> DateTime.MinValue Then
				val = p_applicantaddresstype.LastModifiedOn
			Else
				val = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

			' When a transaction is supplied, the command is enlisted in it, so the insert commits
			' or rolls back with the caller's other work.
			Try
				If transaction Is Nothing Then
					' CInt converts the scalar result, which arrives as a decimal from
					' scope_identity, to Int32.
					ApplicantAddressTypeId = CInt(db.ExecuteScalar(cmd))
				Else
					ApplicantAddressTypeId = CInt(db.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when no transaction was given. With a
				' transaction, the connection belongs to the transaction's owner and must stay
				' open until that owner commits or rolls back.
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

		End Sub

#End Region

#Region "Update Method(s)"

		''' <summary>
		''' Update overloads without criteria pass Nothing as criteria, so the row is matched by the
		''' object's ApplicantAddressTypeId.
		''' </summary>
		Public Shared Function Update(ByVal p_applicantaddresstype As p_ApplicantAddressType) As Integer
			Dim returnValue As Int32 = Update(p_applicantaddresstype, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function
		Public Shared Function Update(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Int32 = Update(p_applicantaddresstype, Nothing, transaction, String.Empty)
			Return returnValue
		End Function
		Public Shared Function Update(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim returnValue As Int32 = Update(p_applicantaddresstype, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Overloads taking criteria match rows with that text instead of the key, so one call can
		''' change many rows.
		''' </summary>
		Public Shared Function Update(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal criteria As String) As Integer
			Dim returnValue As Int32 = Update(p_applicantaddresstype, criteria, Nothing, String.Empty)
			Return returnValue
		End Function
		Public Shared Function Update(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim returnValue As Int32 = Update(p_applicantaddresstype, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		Public Shared Function Update(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Int32 = Update(p_applicantaddresstype, criteria, transaction, String.Empty)
			Return returnValue
		End Function


		''' <summary>
		''' Builds an UPDATE whose SET list holds only the fields the object has values for, then
		''' runs it and returns the number of rows affected. Fields that are Nothing, or Nullables
		''' without a value, are left unchanged in the database.
		''' </summary>
		Public Shared Function Update(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			'// Create the SQL Statement
			Dim sql As New StringBuilder()
			' A comma is added only when the builder already holds a clause, so the first field
			' present never gets a leading separator. Strings are included only when not Nothing,
			' so this method cannot set a string column to NULL. An empty string writes an empty
			' value.
			If p_applicantaddresstype.Code IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If
			If p_applicantaddresstype.Name IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If
			If p_applicantaddresstype.SeqNo.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
			End If
			If p_applicantaddresstype.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			If p_applicantaddresstype.Status.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If
			If p_applicantaddresstype.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			' Unlike Insert, a CreatedOn equal to DateTime.MinValue still joins the SET list. Its
			' parameter is later sent as DBNull.Value, which clears the column.
			If p_applicantaddresstype.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If p_applicantaddresstype.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If p_applicantaddresstype.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' If no field has a value, the method returns 0 without opening a connection. This
			' avoids issuing an UPDATE with an empty SET list.
			If sql.Length = 0 Then
				Return 0
			End If

			' With no criteria the WHERE clause uses the key parameter. Otherwise criteria is
			' appended verbatim as SQL text, so it must be a complete, valid condition on this
			' table's columns.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  ApplicantAddressTypeId = {0}", db.BuildParameterName("ApplicantAddressTypeId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			' The statement prefix is inserted last because the SET list had to be built first to
			' know whether it was empty. For example, Name = "Home" and SeqNo = 2 with no criteria
			' gives: update p_ApplicantAddressType set Name = @Name, SeqNo = @SeqNo  where
			' ApplicantAddressTypeId = @ApplicantAddressTypeId.
			sql.Insert(0, "update p_ApplicantAddressType set ")
			cmd = db.GetSqlStringCommand(sql.ToString())

			' Parameters are added under exactly the same conditions as the SET clauses above, so
			' every placeholder gets one value. Changing one list without the other breaks the
			' command.
			If p_applicantaddresstype.Code IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, p_applicantaddresstype.Code)
			End If
			If p_applicantaddresstype.Name IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, p_applicantaddresstype.Name)
			End If
			If p_applicantaddresstype.SeqNo.HasValue Then
				' Int32.MinValue marks a value that should become NULL. For example, SeqNo =
				' Int32.MinValue produces SeqNo = @SeqNo with DBNull.Value, clearing the column.
				' Status, CreatedBy and LastModifiedBy follow the same rule.
				If p_applicantaddresstype.SeqNo.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), DbType.Int32, p_applicantaddresstype.SeqNo)
				End If
			End If
			If p_applicantaddresstype.Remarks IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_applicantaddresstype.Remarks)
			End If
			If p_applicantaddresstype.Status.HasValue Then
				If p_applicantaddresstype.Status.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_applicantaddresstype.Status)
				End If
			End If
			If p_applicantaddresstype.CreatedBy.HasValue Then
				If p_applicantaddresstype.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_applicantaddresstype.CreatedBy)
				End If
			End If
			If p_applicantaddresstype.CreatedOn.HasValue Then
				If p_applicantaddresstype.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_applicantaddresstype.CreatedOn)
				End If
			End If
			If p_applicantaddresstype.LastModifiedBy.HasValue Then
				If p_applicantaddresstype.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_applicantaddresstype.LastModifiedBy)
				End If
			End If
			If p_applicantaddresstype.LastModifiedOn.HasValue Then
				If p_applicantaddresstype.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_applicantaddresstype.LastModifiedOn)
				End If
			End If
			' The key parameter exists only when the key-based WHERE was written. With criteria,
			' the object's ApplicantAddressTypeId is ignored.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ApplicantAddressTypeId"), DbType.Int32, p_applicantaddresstype.ApplicantAddressTypeId)
			End If

			' ExecuteNonQuery returns the count of rows changed. The result is 0 when the key or
			' criteria matched nothing.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

		End Function

#End Region

#Region "Delete Method(s)"

		''' <summary>
		''' These Delete overloads remove the row whose key equals the object's
		''' ApplicantAddressTypeId.
		''' </summary>
		Public Shared Function Delete(ByVal p_applicantaddresstype As p_ApplicantAddressType) As Integer
			Dim returnValue As Int32 = Delete(p_applicantaddresstype, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function
		Public Shared Function Delete(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction) As Int32
			Dim returnValue As Integer = Delete(p_applicantaddresstype, Nothing, transaction, String.Empty)
			Return returnValue
		End Function
		Public Shared Function Delete(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim returnValue As Integer = Delete(p_applicantaddresstype, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the object. Their criteria must therefore be
		''' non-empty, because an empty criteria makes the method read the key from the object.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue
		End Function
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes either the row matching the object's key or every row matching the raw criteria
		''' text. It returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal p_applicantaddresstype As p_ApplicantAddressType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sql As New StringBuilder()

			sql.AppendFormat("delete from p_ApplicantAddressType")

			' Criteria, when present, is inserted verbatim after where. Any valid condition works,
			' and a condition that is always true deletes every row.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where ApplicantAddressTypeId =  {0}", db.BuildParameterName("ApplicantAddressTypeId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			Dim cmd As DbCommand = db.GetSqlStringCommand(sql.ToString())

			' The key parameter is bound only on the key path, matching the placeholder written
			' above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ApplicantAddressTypeId"), DbType.Int32, p_applicantaddresstype.ApplicantAddressTypeId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert and Update, the connection is closed only when this method owns it,
				' that is, when no transaction was passed.
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

		End Function

#End Region

#Region "Retrieve Method(s)"

		''' <summary>
		''' Returns every row of the table, or only those matching criteria, as a list. When nothing
		''' matches, the list is empty, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_ApplicantAddressType)
			Dim sqlQuery As String = "select * from p_ApplicantAddressType"

			' criteria is concatenated directly into the query text. For example, "Status = 1"
			' produces select * from p_ApplicantAddressType where Status = 1.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim readerTemp As DbDataReader = Nothing
			Try
				' The query runs outside any transaction. select * means BuildList depends on
				' every column it reads by name being present.
				readerTemp = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlQuery), DbDataReader)
				' BuildList reads the reader to the end before the Finally block closes it, so the
				' returned list is complete before the connection is released.
				Return BuildList(readerTemp)
			Catch ex As Exception
				Throw ex
			Finally
				If readerTemp IsNot Nothing AndAlso readerTemp.IsClosed = False Then
					readerTemp.Close()
				End If
			End Try

		End Function

		Public Shared Function Retrieve() As List(Of p_ApplicantAddressType)
			Dim returnList As List(Of p_ApplicantAddressType) = Retrieve(String.Empty, String.Empty)
			Return returnList
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_ApplicantAddressType)
			Dim returnList As List(Of p_ApplicantAddressType) = Retrieve(criteria, String.Empty)
			Return returnList
		End Function

		''' <summary>
		''' Formats the integer key into a criteria string. For example, key 7 gives
		''' "ApplicantAddressTypeId = 7". The first row found is returned, or Nothing when the list
		''' is empty.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal applicantaddresstypeid As Int32, ByVal connectionStringName As String) As p_ApplicantAddressType
			Dim p_applicantaddresstypeList As List(Of p_ApplicantAddressType) = Retrieve(String.Format("ApplicantAddressTypeId = {0}", applicantaddresstypeid), connectionStringName)
			If p_applicantaddresstypeList.Count = 0 Then
				Return Nothing
			Else
				Return p_applicantaddresstypeList(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal applicantaddresstypeid As Int32) As p_ApplicantAddressType
			Dim returnValue As p_ApplicantAddressType = RetrieveByKey(applicantaddresstypeid, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Creates one object per reader row. Each of the ten columns is looked up by name and cast
		''' to the property's type, so a column whose database type differs from the cast throws
		''' InvalidCastException.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_ApplicantAddressType)
			Dim p_applicantaddresstypeList As New List(Of p_ApplicantAddressType)
			Dim p_applicantaddresstype As p_ApplicantAddressType

			While dataReader.Read()
				p_applicantaddresstype = New p_ApplicantAddressType()
				' A DBNull column leaves the property at its default: Nothing for strings and
				' Nullables, and 0 for the key.
				If Not IsDBNull(dataReader("ApplicantAddressTypeId")) Then
					p_applicantaddresstype.ApplicantAddressTypeId = CType(dataReader("ApplicantAddressTypeId"), Int32)
				End If
				If Not IsDBNull(dataReader("Code")) Then
					p_applicantaddresstype.Code = CType(dataReader("Code"), String)
				End If
				If Not IsDBNull(dataReader("Name")) Then
					p_applicantaddresstype.Name = CType(dataReader("Name"), String)
				End If
				If Not IsDBNull(dataReader("SeqNo")) Then
					p_applicantaddresstype.SeqNo = CType(dataReader("SeqNo"), Int32)
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					p_applicantaddresstype.Remarks = CType(dataReader("Remarks"), String)
				End If
				If Not IsDBNull(dataReader("Status")) Then
					p_applicantaddresstype.Status = CType(dataReader("Status"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					p_applicantaddresstype.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					p_applicantaddresstype.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					p_applicantaddresstype.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					p_applicantaddresstype.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				p_applicantaddresstypeList.Add(p_applicantaddresstype)
			End While

			Return p_applicantaddresstypeList

		End Function

#End Region


#Region "ToListOfObjects Method(s)"

		''' <summary>
		''' Converts each DataRow to an object by copying every public property from the column of
		''' the same name. The table must have a column for each property name, and its values must
		''' be assignable to the property types.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_ApplicantAddressType)

			' An empty table returns Nothing, unlike Retrieve, which returns an empty list.
			' Callers must check for Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim p_applicantaddresstypeList As New List(Of p_ApplicantAddressType)
			Dim p_applicantaddresstype As New p_ApplicantAddressType()
			Dim dr As DataRow
			' The property list is read once, from a throwaway instance, and reused for every row.
			Dim pInfoList() As Reflection.PropertyInfo = p_applicantaddresstype.GetType().GetProperties()

			For i As Int32 = 0 To dt.Rows.Count - 1 Step 1
				dr = dt.Rows(i)
				p_applicantaddresstype = New p_ApplicantAddressType()
				For Each column As Reflection.PropertyInfo In pInfoList
					' dr(column.Name) throws if the table lacks a column named after a property.
					' DBNull is mapped to Nothing so that Nullable and string properties end up
					' unset.
					If dr(column.Name) Is DBNull.Value Then
						column.SetValue(p_applicantaddresstype, Nothing, Nothing)
					Else
						column.SetValue(p_applicantaddresstype, dr(column.Name), Nothing)
					End If
				Next
				p_applicantaddresstypeList.Add(p_applicantaddresstype)
			Next
			' The locals are cleared only after the last object has been added, so the returned
			' list is unaffected.
			p_applicantaddresstype = Nothing
			pInfoList = Nothing
			Return p_applicantaddresstypeList
		End Function

#End Region

#Region "ToDataTable Method(s)"

		''' <summary>
		''' Builds a DataTable with one column per public property of the first element's type and
		''' one row per element. An empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal p_applicantaddresstypeList As List(Of p_ApplicantAddressType)) As DataTable

			If p_applicantaddresstypeList.Count = 0 Then
				Return Nothing
			End If

			' Column types come from the first element, so every element is expected to share that
			' type's properties.
			Dim pInfoList() As Reflection.PropertyInfo = p_applicantaddresstypeList(0).GetType().GetProperties()
			Dim dt As New DataTable()
			Dim i As Int32 = 0

			While i < pInfoList.Length
				' DataColumn cannot take a Nullable type, so the inner type name is extracted from
				' the type's string form. For example, System.Nullable`1[System.Int32] becomes
				' System.Int32 after cutting at "[" and removing both brackets. Type.GetType is
				' called with throwOnError False and ignoreCase True.
				If pInfoList(i).PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pInfoList(i).Name, Type.GetType(pInfoList(i).PropertyType.ToString().Substring(pInfoList(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pInfoList(i).Name, pInfoList(i).PropertyType))
				End If
				i = i + 1
			End While


			i = 0
			Dim dr As DataRow
			Dim p_applicantaddresstype As p_ApplicantAddressType
			While i < p_applicantaddresstypeList.Count
				p_applicantaddresstype = p_applicantaddresstypeList(i)
				dr = dt.NewRow
				For Each column As Reflection.PropertyInfo In pInfoList
					' A property returning Nothing, including a Nullable with no value, is stored
					' as DBNull.Value, because a DataRow does not accept Nothing for a typed
					' column.
					If column.GetValue(p_applicantaddresstype, Nothing) Is Nothing Then
						dr(column.Name) = DBNull.Value
					Else
						dr(column.Name) = column.GetValue(p_applicantaddresstype, Nothing)
					End If
				Next
				' Rows are added in list order, so row i of the table corresponds to element i of
				' the list.
				dt.Rows.Add(dr)
				i = i + 1
			End While
			dr = Nothing
			pInfoList = Nothing
			Return dt

		End Function

#End Region

	End Class
End Namespace
