#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Reflection
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Maps p_LoanAnnexColHeading objects to and from rows of the p_LoanAnnexColHeading table,
	''' using Enterprise Library Database objects and SQL text assembled at run time. Each public
	''' overload fills in defaults and forwards to one full worker method for Insert, Update, Delete
	''' or RetrieveByKey. Each worker opens a Database either from the named connection string or
	''' from ConfigManager.ConnectionStringName. When a DbTransaction is passed, the command runs on
	''' that transaction and the connection is left for the caller to close; otherwise the worker
	''' closes it. Retrieve feeds a data reader into BuildList, while ToListOfObjects and
	''' ToDataTable convert between objects and DataTables by reflection.
	''' </summary>
	Public Class p_LoanAnnexColHeadingDalc

#Region " Insert Methods "


		''' <summary>
		''' The shorter Insert overloads pass a literal 0 for the new key, so the generated identity
		''' is discarded; callers who need the key must use an overload with a ByRef
		''' LoanAnnexColHeadingId, which passes their variable through.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading)
			Insert(p_loanannexcolheading, Nothing, String.Empty, 0)
		End Sub

		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal connectionStringName As String)
			Insert(p_loanannexcolheading, Nothing, connectionStringName, 0)
		End Sub

		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByRef LoanAnnexColHeadingId As Integer)
			Insert(p_loanannexcolheading, Nothing, String.Empty, LoanAnnexColHeadingId)
		End Sub

		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal connectionStringName As String, ByRef LoanAnnexColHeadingId As Integer)
			Insert(p_loanannexcolheading, Nothing, connectionStringName, LoanAnnexColHeadingId)
		End Sub

		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction, ByRef LoanAnnexColHeadingId As Integer)
			Insert(p_loanannexcolheading, transaction, String.Empty, LoanAnnexColHeadingId)
		End Sub

		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(p_loanannexcolheading, transaction, connectionStringName, 0)
		End Sub

		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction)
			Insert(p_loanannexcolheading, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Adds one row from every mapped property except the key and returns the identity value
		''' produced by the database through the ByRef LoanAnnexColHeadingId. If the insert fails,
		''' the exception propagates and the ByRef argument keeps its old value.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanAnnexColHeadingId As Integer)

			Dim db As Database
			' An empty or Nothing name falls back to the configured default connection string; the
			' same choice is made in Update, Delete and Retrieve.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()

			' The column list and the values list must stay in the same order, because each
			' placeholder is matched to its column only by position.
			sqlCommand.Append("insert into p_LoanAnnexColHeading(")
			sqlCommand.Append("[LoanAnnexId], [ColHeadingId], [Caption], [SeqNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			' BuildParameterName applies the provider's parameter prefix, so the same name must be
			' used again when the value is added; for SQL Server the placeholder becomes
			' @LoanAnnexId.
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("LoanAnnexId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ColHeadingId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Caption"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()") 'Select Scope_Identity() in sqlserver 2005 and Select  @@Identity() in sqlserver 2000

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			' Each Nothing property is sent as DBNull, so the column is stored as NULL rather than
			' being omitted from the insert.
			Dim value As Object
			If p_loanannexcolheading.LoanAnnexId IsNot Nothing Then
				value = p_loanannexcolheading.LoanAnnexId
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, value)


			If p_loanannexcolheading.ColHeadingId IsNot Nothing Then
				value = p_loanannexcolheading.ColHeadingId
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ColHeadingId"), DbType.Int32, value)


			If p_loanannexcolheading.Caption IsNot Nothing Then
				value = p_loanannexcolheading.Caption
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, value)


			If p_loanannexcolheading.SeqNo IsNot Nothing Then
				value = p_loanannexcolheading.SeqNo
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, value)


			If p_loanannexcolheading.CreatedBy IsNot Nothing Then
				value = p_loanannexcolheading.CreatedBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)


			' For dates, DateTime.MinValue is also treated as empty: a CreatedOn of 0001-01-01 is
			' stored as NULL, the same as an unset value.
			If p_loanannexcolheading.CreatedOn IsNot Nothing AndAlso p_loanannexcolheading.CreatedOn.Value <> DateTime.MinValue Then
				value = p_loanannexcolheading.CreatedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)


			If p_loanannexcolheading.LastModifiedBy IsNot Nothing Then
				value = p_loanannexcolheading.LastModifiedBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)


			If p_loanannexcolheading.LastModifiedOn IsNot Nothing AndAlso p_loanannexcolheading.LastModifiedOn.Value <> DateTime.MinValue Then
				value = p_loanannexcolheading.LastModifiedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)


			' ExecuteScalar returns the first column of the first result set, which is the
			' scope_identity() value from the trailing select; CInt converts it to Integer, for
			' example an identity of 57 sets LoanAnnexColHeadingId to 57.
			Try
				If transaction Is Nothing Then
					LoanAnnexColHeadingId = CInt(db.ExecuteScalar(dbCommand))
				Else
					LoanAnnexColHeadingId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was supplied; a transaction's
				' connection belongs to the caller and must stay open until they commit or roll
				' back.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try


		End Sub

#End Region

#Region " Update Methods "

		''' <summary>
		''' Overloads without criteria update the single row whose LoanAnnexColHeadingId matches the
		''' object's key, and they return the number of rows affected.
		''' </summary>
		Public Shared Function Update(ByVal p_loanannexcolheading As p_LoanAnnexColHeading) As Integer
			Return Update(p_loanannexcolheading, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction) As Integer
			Return Update(p_loanannexcolheading, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(p_loanannexcolheading, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' With criteria, the text replaces the key match and may affect many rows; the same set
		''' values are written to every row it selects.
		''' </summary>
		Public Shared Function Update(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal criteria As String) As Integer
			Return Update(p_loanannexcolheading, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(p_loanannexcolheading, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(p_loanannexcolheading, criteria, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()

			' A comma is added before each assignment except the first, by checking whether the
			' builder is still empty.
			If p_loanannexcolheading.LoanAnnexId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("LoanAnnexId = {0}", db.BuildParameterName("LoanAnnexId"))
			End If

			If p_loanannexcolheading.ColHeadingId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("ColHeadingId = {0}", db.BuildParameterName("ColHeadingId"))
			End If

			If p_loanannexcolheading.Caption IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
			End If

			If p_loanannexcolheading.SeqNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
			End If

			If p_loanannexcolheading.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If p_loanannexcolheading.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If p_loanannexcolheading.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If p_loanannexcolheading.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' When no property is set there is nothing to update, so 0 rows is returned without
			' opening a connection or running any command.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' Criteria is appended verbatim as SQL text, with no parameters added for it, so it
			' must be a complete condition that the database can parse.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  LoanAnnexColHeadingId = {0}", db.BuildParameterName("LoanAnnexColHeadingId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is inserted last because the SET list had to be built
			' first to know whether any update is needed.
			sqlCommand.Insert(0, "update p_LoanAnnexColHeading set ")

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

			' Parameters are added under the same conditions as the SET clauses above, so every
			' placeholder in the text has exactly one matching parameter; the two blocks must
			' change together.
			If p_loanannexcolheading.LoanAnnexId IsNot Nothing Then
				If p_loanannexcolheading.LoanAnnexId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, p_loanannexcolheading.LoanAnnexId)
				End If
			End If

			If p_loanannexcolheading.ColHeadingId IsNot Nothing Then
				If p_loanannexcolheading.ColHeadingId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ColHeadingId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ColHeadingId"), DbType.Int32, p_loanannexcolheading.ColHeadingId)
				End If
			End If

			' Caption has no sentinel; an empty string is written as an empty string, and NULL
			' cannot be written through this method.
			If p_loanannexcolheading.Caption IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, p_loanannexcolheading.Caption)
			End If

			If p_loanannexcolheading.SeqNo IsNot Nothing Then
				If p_loanannexcolheading.SeqNo.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_loanannexcolheading.SeqNo)
				End If
			End If

			If p_loanannexcolheading.CreatedBy IsNot Nothing Then
				If p_loanannexcolheading.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannexcolheading.CreatedBy)
				End If
			End If

			' Unlike Insert, a CreatedOn of Date.MinValue is not skipped here; it is placed in the
			' SET list and bound as DBNull, so it clears the column.
			If p_loanannexcolheading.CreatedOn IsNot Nothing Then
				If p_loanannexcolheading.CreatedOn.Value = Date.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannexcolheading.CreatedOn)
				End If
			End If

			If p_loanannexcolheading.LastModifiedBy IsNot Nothing Then
				If p_loanannexcolheading.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannexcolheading.LastModifiedBy)
				End If
			End If

			If p_loanannexcolheading.LastModifiedOn IsNot Nothing Then
				If p_loanannexcolheading.LastModifiedOn.Value = Date.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannexcolheading.LastModifiedOn)
				End If
			End If

			' The key parameter is added only when the default where clause was used, because in
			' that case the text contains the key placeholder.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, p_loanannexcolheading.LoanAnnexColHeadingId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region " Delete Methods "

		''' <summary>
		''' Entity overloads delete by the object's LoanAnnexColHeadingId, and each returns the
		''' number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal p_loanannexcolheading As p_LoanAnnexColHeading) As Integer
			Return Delete(p_loanannexcolheading, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction) As Integer
			Return Delete(p_loanannexcolheading, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(p_loanannexcolheading, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the entity, so they depend on a non-empty
		''' criteria; with empty criteria the worker would read the key from a Nothing object.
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

		''' <summary>
		''' Builds a delete either by key or by raw criteria text and returns the number of rows
		''' affected; 0 means nothing matched.
		''' </summary>
		Public Shared Function Delete(ByVal p_loanannexcolheading As p_LoanAnnexColHeading, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()

			sqlCommand.AppendFormat("delete from p_LoanAnnexColHeading")
			' The same either-or rule as in Update applies: the placeholder is in the text only
			' when criteria is empty, and the parameter block below repeats that test.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where LoanAnnexColHeadingId =  {0}", db.BuildParameterName("LoanAnnexColHeadingId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, p_loanannexcolheading.LoanAnnexColHeadingId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region " Retrieve Methods "

		''' <summary>
		''' Runs "select *" with an optional raw where clause and materialises every row through
		''' BuildList; when nothing matches it returns an empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanAnnexColHeading)
			Dim sqlCommand As String = "select * from p_LoanAnnexColHeading"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' The reader is declared before the Try so that the Finally block can close it even
			' when ExecuteReader or BuildList throws.
			Dim dataReader As DbDataReader = Nothing
			Try
				' ExecuteReader with CommandType.Text and no transaction uses a reader tied to its
				' connection, so closing the reader in Finally also releases that connection.
				dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try

		End Function

		Public Shared Function Retrieve() As List(Of p_LoanAnnexColHeading)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanAnnexColHeading)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Formats the integer key into criteria text and returns the first match, or Nothing if no
		''' row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal loanannexcolheadingid As Integer, ByVal connectionStringName As String) As p_LoanAnnexColHeading
            Dim p_loanannexcolheadingList As List(Of p_LoanAnnexColHeading) = Retrieve(String.Format("LoanAnnexColHeadingId = {0}", loanannexcolheadingid), connectionStringName)

            If p_loanannexcolheadingList.Count = 0 Then
                Return Nothing
            Else
                Return p_loanannexcolheadingList(0)
            End If

		End Function

		Public Shared Function RetrieveByKey(ByVal loanannexcolheadingid As Integer) As p_LoanAnnexColHeading
			Return RetrieveByKey(loanannexcolheadingid, String.Empty)
		End Function

		''' <summary>
		''' Reads the reader forward to the end, creating one object per row. Columns are looked up
		''' by name, so the select must include all nine columns. A NULL column leaves the matching
		''' property at its default value instead of assigning DBNull.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanAnnexColHeading)
			Dim p_loanannexcolheadingList As New List(Of p_LoanAnnexColHeading)
			Dim p_loanannexcolheading As p_LoanAnnexColHeading

			While dataReader.Read()
				p_loanannexcolheading = New p_LoanAnnexColHeading()
				' IsDBNull must be checked before each conversion because CType on DBNull.Value
				' throws an InvalidCastException.
				If Not IsDBNull(dataReader("LoanAnnexColHeadingId")) Then
					p_loanannexcolheading.LoanAnnexColHeadingId = CInt(dataReader("LoanAnnexColHeadingId"))
				End If
				If Not IsDBNull(dataReader("LoanAnnexId")) Then
					p_loanannexcolheading.LoanAnnexId = CType(dataReader("LoanAnnexId"), Int32)
				End If
				If Not IsDBNull(dataReader("ColHeadingId")) Then
					p_loanannexcolheading.ColHeadingId = CType(dataReader("ColHeadingId"), Int32)
				End If
				If Not IsDBNull(dataReader("Caption")) Then
					p_loanannexcolheading.Caption = CType(dataReader("Caption"), String)
				End If
				If Not IsDBNull(dataReader("SeqNo")) Then
					p_loanannexcolheading.SeqNo = CType(dataReader("SeqNo"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					p_loanannexcolheading.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					p_loanannexcolheading.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					p_loanannexcolheading.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					p_loanannexcolheading.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				p_loanannexcolheadingList.Add(p_loanannexcolheading)
			End While

			Return p_loanannexcolheadingList
		End Function

#End Region

#Region "Convert To List Of Object and DataTable"
		''' <summary>
		''' To be used when you need to convert a datatable to List of bussiness object.
		''' </summary>
		''' <param name="dt">The DataTable to be converted</param>
		''' <returns>List of business objects</returns>
		''' <remarks>
		''' Basically, it will compare the properties of the bussiness object to the column header of the datatable. If matches
		''' it will assign the corresponding data to the specific bussiness object. Else it will have a default value based on
		''' the defined value of the specific bussiness object.
		''' </remarks>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanAnnexColHeading)
			' An empty table returns Nothing, not an empty list, so callers must check for Nothing
			' before iterating over the result.
			If dt.Rows.Count = 0 Then Return Nothing

			Dim listOfObjects As New List(Of p_LoanAnnexColHeading)
			Dim row As DataRow
			Dim obj As New p_LoanAnnexColHeading
			' The property list is read once from a throwaway instance and reused for every row;
			' each row then gets its own new object.
			Dim properties() As PropertyInfo = obj.GetType.GetProperties()

			For count As Integer = 0 To dt.Rows.Count - 1
				row = dt.Rows(count)
				obj = New p_LoanAnnexColHeading()
				For Each pInfo As PropertyInfo In properties
					' Each public property is matched to the column with the same name; DBNull
					' becomes Nothing, and any other value is assigned as stored, so its type must
					' be assignable to the property type.
					If row(pInfo.Name) Is DBNull.Value Then
						pInfo.SetValue(obj, Nothing, Nothing)
					Else
						pInfo.SetValue(obj, row(pInfo.Name), Nothing)
					End If
				Next
				listOfObjects.Add(obj)
			Next
			obj = Nothing
			properties = Nothing

			Return listOfObjects
		End Function

		''' <summary>
		''' To be used when you need to convert a list of bussiness object to datatable
		''' </summary>
		''' <param name="p_loanannexcolheadingList">The list of business objects to be converted</param>
		''' <returns>A filled DataTable</returns>
		Public Shared Function ToDataTable(ByVal p_loanannexcolheadingList As List(Of p_LoanAnnexColHeading)) As DataTable
			' An empty list returns Nothing rather than an empty DataTable; the schema is taken
			' from the runtime type of the first element.
			If p_loanannexcolheadingList.Count = 0 Then Return Nothing

			Dim dt As New DataTable
			Dim properties() As PropertyInfo = p_loanannexcolheadingList(0).GetType.GetProperties()

			For Each pInfo As PropertyInfo In properties
				' DataColumn cannot take a Nullable type, so the inner type is taken from the type
				' name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
				' "[System.Int32]", the brackets are removed to leave "System.Int32", and
				' Type.GetType resolves it case-insensitively.
				If pInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString.Substring(pInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
				End If
			Next

			Dim dr As DataRow
			For Each p_loanannexcolheading As p_LoanAnnexColHeading In p_loanannexcolheadingList
				dr = dt.NewRow
				For Each pInfo As PropertyInfo In properties
					' A Nothing property value is stored as DBNull in the row, so the nullable
					' properties can be restored through ToListOfObjects.
					If pInfo.GetValue(p_loanannexcolheading, Nothing) Is Nothing Then
						dr(pInfo.Name) = DBNull.Value
					Else
						dr(pInfo.Name) = pInfo.GetValue(p_loanannexcolheading, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			properties = Nothing

			Return dt
		End Function

#End Region

	End Class
End Namespace
