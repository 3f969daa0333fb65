Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Linq
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql


Namespace DataAccessLayer

		''' <summary>
		''' Static data-access helper for the b_CustomizedReportSubreports table. Each operation has
		''' a family of overloads that fill in defaults (no transaction, an empty connection string
		''' name, a throwaway key variable) and forward to one full overload that does the work, so
		''' behaviour changes belong in those full overloads. Statements are built as SQL text with
		''' Enterprise Library Database parameters, and any criteria string is appended verbatim
		''' after "where".
		''' </summary>
		Public Class b_CustomizedReportSubreportsDalc

#Region " Insert Method "
			''' <summary>
			''' Inserts a record into the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to insert</param>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports)
				' The full overload writes the new key into this local, and this overload then
				' drops it; callers who need the key use one of the ByRef overloads.
				Dim customizedreportsubreportid As Integer = 0
				Insert(b_customizedreportsubreports, Nothing, String.Empty, customizedreportsubreportid)
			End Sub

			''' <summary>
			''' Inserts a record into the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to insert</param>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal connectionStringName As String)
				Dim customizedreportsubreportid As Integer = 0
				Insert(b_customizedreportsubreports, Nothing, connectionStringName, customizedreportsubreportid)
			End Sub
			''' <summary>
			''' Inserts a record into the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to insert</param>
			''' <param name="customizedreportsubreportid">Returns the newly inserted b_CustomizedReportSubreportId</param>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByRef CustomizedReportSubreportId As Integer)
				Insert(b_customizedreportsubreports, Nothing, String.Empty, CustomizedReportSubreportId)
			End Sub

			''' <summary>
			''' Lets the caller choose a named connection string and still receive the identity of
			''' the new row through the ByRef argument.
			''' </summary>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal connectionStringName As String, ByRef CustomizedReportSubreportId As Integer)
				Insert(b_customizedreportsubreports, Nothing, connectionStringName, CustomizedReportSubreportId)
			End Sub

			''' <summary>
			''' Inserts a record into the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to insert</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			''' <param name="customizedreportsubreportid">Returns the newly inserted b_CustomizedReportSubreportId</param>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction, ByRef CustomizedReportSubreportId As Integer)
				Insert(b_customizedreportsubreports, transaction, String.Empty, CustomizedReportSubreportId)
			End Sub
			''' <summary>
			''' Inserts a record into the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to insert</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
				' With a transaction, the insert joins the caller's unit of work, but the new key
				' is still discarded here.
				Dim customizedreportsubreportid As Integer = 0
				Insert(b_customizedreportsubreports, transaction, connectionStringName, customizedreportsubreportid)
			End Sub

			''' <summary>
			''' Inserts a record into the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to insert</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction)
				Dim customizedreportsubreportid As Integer = 0
				Insert(b_customizedreportsubreports, transaction, String.Empty, customizedreportsubreportid)
			End Sub
			''' <summary>
			''' Inserts a record into the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to insert</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			''' <param name="customizedreportsubreportid">Returns the newly inserted b_CustomizedReportSubreportId</param>
			Public Shared Sub Insert(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CustomizedReportSubreportId As Integer)
				' An empty or Nothing connection string name falls back to the name configured in
				' ConfigManager; otherwise the named entry is used. Update, Delete and Retrieve
				' start with the same selection.
				Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If
				Dim cmd As DbCommand
				Dim sqlCommand As New StringBuilder
				Dim value As Object
				' The INSERT and "select scope_identity()" run as one batch, so ExecuteScalar
				' returns the identity generated by this insert in the current scope. The key
				' column is not in the column list because scope_identity supplies its value.
				sqlCommand.Append("insert into b_CustomizedReportSubreports(")
				sqlCommand.Append("[CustomizedReportId], [SubReportFileName], [DataTableIndex]")
				sqlCommand.Append(") values( ")
				' BuildParameterName adds the provider's prefix, for example "@CustomizedReportId"
				' on SQL Server, so these placeholders match the names passed to AddInParameter
				' below.
				sqlCommand.AppendFormat("{0}", db.BuildParameterName("CustomizedReportId"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SubReportFileName"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DataTableIndex"))
				sqlCommand.Append(")")
				sqlCommand.Append(" select scope_identity()")

				cmd = db.GetSqlStringCommand(sqlCommand.ToString())
				' A Nullable without a value, or a Nothing file name, is sent as DBNull so the
				' column stores NULL. Unlike Update, Int32.MinValue gets no special handling here
				' and is stored as given.
				If (b_customizedreportsubreports.CustomizedReportId.HasValue) Then
					value = b_customizedreportsubreports.CustomizedReportId
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, value)
				If (Not (b_customizedreportsubreports.SubReportFileName) Is Nothing) Then
					value = b_customizedreportsubreports.SubReportFileName
				Else
					value = DBNull.Value
				End If
				' Three parameters are added in the same order as the column list, and each one is
				' always added, so the placeholders and values stay matched.
				db.AddInParameter(cmd, db.BuildParameterName("SubReportFileName"), DbType.[String], value)
				If (b_customizedreportsubreports.DataTableIndex.HasValue) Then
					value = b_customizedreportsubreports.DataTableIndex
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("DataTableIndex"), DbType.Int32, value)


				Try
					If (transaction Is Nothing) Then
						' scope_identity() comes back as a decimal, and CType narrows it to
						' Integer; for example, a new identity of 42 sets the ByRef argument to
						' 42.
						CustomizedReportSubreportId = CType(db.ExecuteScalar(cmd), Integer)
					Else
						CustomizedReportSubreportId = CType(db.ExecuteScalar(cmd, transaction), Integer)
					End If
				Catch ex As Exception
					Throw ex
				Finally
					' The connection is closed only when no transaction was passed. With a
					' transaction, the connection belongs to the caller, who still needs it open
					' to run further commands and to commit or roll back.
					If (transaction Is Nothing) Then
						If Not (cmd.Connection Is Nothing) Then
							If (cmd.Connection.State = ConnectionState.Open) Then
								cmd.Connection.Close()
							End If
						End If
					End If
				End Try
			End Sub

#End Region

#Region " Update Method "
			''' <summary>
			''' Updates a record in the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to update</param>
			Public Shared Function Update(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports) As Integer
				' Nothing criteria routes to the primary-key where clause, so the model's
				' CustomizedReportSubreportId chooses the row to update.
				Dim rowsAffected As Integer = Update(b_customizedreportsubreports, Nothing, Nothing, string.Empty)
				Return rowsAffected
			End Function

			''' <summary>
			''' Updates a record in the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to update</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			Public Shared Function Update(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction) As Integer
				Dim rowsAffected As Integer = Update(b_customizedreportsubreports, Nothing, transaction, string.Empty)
				Return rowsAffected
			End Function

			''' <summary>
			''' Nothing criteria is passed here, so the key where clause is used even when both a
			''' transaction and a connection name are supplied.
			''' </summary>
			Public Shared Function Update(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
				Dim rowsAffected As Integer = Update(b_customizedreportsubreports, Nothing, transaction, connectionStringName)
				Return rowsAffected
			End Function

			''' <summary>
			''' Updates a record in the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to update</param>
			Public Shared Function Update(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal criteria As String) As Integer
				' The criteria overloads apply one set of column values to every row the clause
				' matches, for example every subreport of one report.
				Dim rowsAffected As Integer = Update(b_customizedreportsubreports, criteria, Nothing, string.Empty)
				Return rowsAffected
			End Function

			Public Shared Function Update(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal criteria As String, ByVal connectionStringName As String) As Integer
				Dim rowsAffected As Integer = Update(b_customizedreportsubreports, criteria, Nothing, connectionStringName)
				Return rowsAffected
			End Function

			''' <summary>
			''' Updates a record in the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to update</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			Public Shared Function Update(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
				Dim rowsAffected As Integer = Update(b_customizedreportsubreports, criteria, transaction, string.Empty)
				Return rowsAffected
			End Function
			''' <summary>
			''' Updates a record in the b_CustomizedReportSubreports table.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to update</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			Public Shared Function Update(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
				Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

				Dim cmd As DbCommand
				Dim sqlCommand As New StringBuilder
				' The SET list holds only columns that have a value. A Nullable without a value,
				' or a Nothing string, means "leave unchanged", so SubReportFileName cannot be set
				' to NULL through this method. A comma is added whenever the builder already holds
				' an entry.
				If (b_customizedreportsubreports.CustomizedReportId.HasValue) Then
					If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
						sqlCommand.Append(", ")
					End If
					sqlCommand.AppendFormat("CustomizedReportId = {0}", db.BuildParameterName("CustomizedReportId"))
				End If
				If (Not (b_customizedreportsubreports.SubReportFileName) Is Nothing) Then
					If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
						sqlCommand.Append(", ")
					End If
					sqlCommand.AppendFormat("SubReportFileName = {0}", db.BuildParameterName("SubReportFileName"))
				End If
				If (b_customizedreportsubreports.DataTableIndex.HasValue) Then
					If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
						sqlCommand.Append(", ")
					End If
					sqlCommand.AppendFormat("DataTableIndex = {0}", db.BuildParameterName("DataTableIndex"))
				End If

				' When no column has a value, no statement is sent and 0 rows affected is
				' reported.
				If sqlCommand.Length = 0 Then
					Return 0
				End If

				If String.IsNullOrEmpty(criteria) Then
					sqlCommand.AppendFormat("  where  CustomizedReportSubreportId = {0}", db.BuildParameterName("CustomizedReportSubreportId"))
				Else
					sqlCommand.AppendFormat(" where {0}", criteria)
				End If

				' The "update ... set" prefix is inserted only now because the comma checks above
				' depend on the builder holding nothing but the SET list. For example, with only
				' DataTableIndex set and no criteria the text becomes "update
				' b_CustomizedReportSubreports set DataTableIndex = @DataTableIndex  where
				' CustomizedReportSubreportId = @CustomizedReportSubreportId".
				sqlCommand.Insert(0, "update b_CustomizedReportSubreports set ")

				cmd = db.GetSqlStringCommand(sqlCommand.ToString())
				' Parameters are added under exactly the same conditions as the SET entries above.
				' Otherwise a placeholder would lack its value, or an unused parameter would be
				' sent. Int32.MinValue works as a marker that writes NULL into the column, since a
				' missing value already means "don't touch".
				If (b_customizedreportsubreports.CustomizedReportId.HasValue) Then
					If (b_customizedreportsubreports.CustomizedReportId = Int32.MinValue) Then
						db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, DBNull.Value)
					Else
						db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, b_customizedreportsubreports.CustomizedReportId)
					End If
				End If
				If (Not (b_customizedreportsubreports.SubReportFileName) Is Nothing) Then
					db.AddInParameter(cmd, db.BuildParameterName("SubReportFileName"), DbType.[String], b_customizedreportsubreports.SubReportFileName)
				End If
				If (b_customizedreportsubreports.DataTableIndex.HasValue) Then
					If (b_customizedreportsubreports.DataTableIndex = Int32.MinValue) Then
						db.AddInParameter(cmd, db.BuildParameterName("DataTableIndex"), DbType.Int32, DBNull.Value)
					Else
						db.AddInParameter(cmd, db.BuildParameterName("DataTableIndex"), DbType.Int32, b_customizedreportsubreports.DataTableIndex)
					End If
				End If
				' The key parameter is bound only for the key where clause. A caller-supplied
				' criteria must carry its own literal values, because no other parameters are
				' added for it.
				If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportSubreportId"), DbType.Int32, b_customizedreportsubreports.CustomizedReportSubreportId)
				End If


				Try
					If (transaction Is Nothing) Then
						' The provider's rows-affected count is returned, and the Finally block
						' still runs after the Return.
						Return db.ExecuteNonQuery(cmd)
					Else
						Return db.ExecuteNonQuery(cmd, transaction)
					End If
				Catch ex As Exception
					Throw ex
				Finally
					If (transaction Is Nothing) Then
						If Not (cmd.Connection Is Nothing) Then
							If (cmd.Connection.State = ConnectionState.Open) Then
								cmd.Connection.Close()
							End If
						End If
					End If
				End Try
			End Function

#End Region

#Region " Delete Method "

			''' <summary>
			''' Deletes a record from the b_CustomizedReportSubreports table by its primary key.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to delete</param>
			Public Shared Function Delete(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports) As Integer
				' This is a delete by key: criteria is Nothing, so the record's
				' CustomizedReportSubreportId selects the row.
				Dim rowsAffected As Integer = Delete(b_customizedreportsubreports, Nothing, Nothing, String.Empty)
				Return rowsAffected
			End Function

			''' <summary>
			''' Deletes a record from the b_CustomizedReportSubreports table by its primary key.
			''' </summary>
			''' <param name="b_customizedreportsubreports">b_CustomizedReportSubreports to delete</param>
			''' <param name="transaction"><see cref="DbTransaction"/> object to use</param>
			Public Shared Function Delete(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction) As Integer
				Dim rowsAffected As Integer = Delete(b_customizedreportsubreports, Nothing, transaction, String.Empty)
				Return rowsAffected
			End Function

			Public Shared Function Delete(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
				Dim rowsAffected As Integer = Delete(b_customizedreportsubreports, Nothing, transaction, connectionStringName)
				Return rowsAffected
			End Function

			''' <summary>
			''' Passes Nothing as the record, so criteria must be non-empty. An empty criteria falls
			''' back to the key where clause, which reads the key from that Nothing record.
			''' </summary>
			Public Shared Function Delete(ByVal criteria As String) As Integer
				Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
				Return rowsAffected
			End Function

			Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
				Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
				Return rowsAffected
			End Function

			Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
				Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
				Return rowsAffected
			End Function

			Public Shared Function Delete(ByVal b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
				Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

				Dim cmd As DbCommand
				Dim sqlCommand As New StringBuilder
				' Without criteria, the statement deletes the row whose key matches the record.
				' With criteria, every matching row is removed; for example, "CustomizedReportId =
				' 5" removes all subreports of report 5.
				sqlCommand.AppendFormat("delete from b_CustomizedReportSubreports")
				If String.IsNullOrEmpty(criteria) Then
					sqlCommand.AppendFormat(" where CustomizedReportSubreportId =  {0}", db.BuildParameterName("CustomizedReportSubreportId"))
				Else
					sqlCommand.AppendFormat(" where {0}", criteria)
				End If

				cmd = db.GetSqlStringCommand(sqlCommand.ToString())
				If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportSubreportId"), DbType.Int32, b_customizedreportsubreports.CustomizedReportSubreportId)
				End If

				' The count is kept outside the Try so the connection can be closed in Finally
				' before the result is returned.
				Dim result As Integer
				Try
					If (transaction Is Nothing) Then
						result = db.ExecuteNonQuery(cmd)
					Else
						result = db.ExecuteNonQuery(cmd, transaction)
					End If

				Catch ex As Exception
					Throw ex
				Finally
					If (transaction Is Nothing) Then
						If Not (cmd.Connection Is Nothing) Then
							If (cmd.Connection.State = ConnectionState.Open) Then
								cmd.Connection.Close()
							End If
						End If
					End If
				End Try

				Return result

			End Function

#End Region

#Region " Retrieve(string criteria) Method "
			''' <summary>
			''' Retrieves a list of b_CustomizedReportSubreports objects based on the specified criteria.
			''' </summary>
			''' <param name="criteria">A criteria specifying the records to return.</param>
			''' <returns>A generic list of b_CustomizedReportSubreports objects.</returns>
			Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)

				' select * is read by column name in BuildList. Column order does not matter, but
				' all four column names must appear in the result.
				Dim sqlCmd As String = "select * from b_CustomizedReportSubreports"
				If Not String.IsNullOrEmpty(criteria) Then
					sqlCmd += " where " + criteria
				End If
				Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If
				Dim reader As DbDataReader = Nothing
				Try
					' Return evaluates BuildList, which runs the whole read loop before Finally
					' closes the reader, so the list is complete before the reader goes away. If
					' ExecuteReader throws, reader stays Nothing and Finally skips the close.
					reader = db.ExecuteReader(CommandType.Text, sqlCmd)
					Return BuildList(reader)
				Catch ex As Exception
					Throw ex
				Finally
					If Not (reader Is Nothing) Then
						If Not (reader.IsClosed) Then
							reader.Close()
						End If
					End If
				End Try

			End Function

			''' <summary>
			''' Retrieves a list of b_CustomizedReportSubreports objects.
			''' </summary>
			''' <returns>A generic list of b_CustomizedReportSubreports objects.</returns>
			Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)
				' Empty criteria adds no where clause, so every row of the table is returned,
				' using the default connection.
				Return Retrieve(String.Empty, String.Empty)
			End Function

			''' <summary>
			''' Retrieves a list of b_CustomizedReportSubreports objects based on the specified criteria.
			''' </summary>
			''' <returns>A generic list of b_CustomizedReportSubreports objects.</returns>
			Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)
				Return Retrieve(criteria, String.Empty)
			End Function

#End Region

#Region " RetrieveByKey Method "
			''' <summary>
			''' Retrieves a single b_CustomizedReportSubreports object by its primary key.
			''' </summary>
			''' <param name="customizedreportsubreportid">customizedreportsubreportid of the record to get</param>
			''' <returns>A <see cref="Pelravia.Bank.Model.b_CustomizedReportSubreports"/> object.</returns>
			Public Shared Function RetrieveByKey(ByVal customizedreportsubreportid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_CustomizedReportSubreports
				' The key is formatted into the criteria; for example, 7 gives
				' "CustomizedReportSubreportId = 7". An empty result returns Nothing, and
				' otherwise the first row is returned.
				Dim lst As List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports) = Retrieve(String.Format("CustomizedReportSubreportId = {0}", customizedreportsubreportid), connectionStringName)
				If lst.Count = 0 Then
					Return Nothing
				End If
				Return lst(0)
			End Function

			Public Shared Function RetrieveByKey(ByVal customizedreportsubreportid As Integer) As Pelravia.Bank.Model.b_CustomizedReportSubreports
				Return RetrieveByKey(customizedreportsubreportid, String.Empty)
			End Function

			''' <summary>
			''' Retrieves a list of b_CustomizedReportSubreports objects based on the specified criteria.
			''' </summary>
			''' <param name="dataReader">DbDataReader instance</param>
			''' <returns>A generic list of b_CustomizedReportSubreports objects.</returns>
			Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)
				' One new model object is built per row read. Columns holding DBNull are skipped,
				' so those properties keep whatever value a fresh instance has.
				Dim generics As New List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)
				Dim b_customizedreportsubreports As Pelravia.Bank.Model.b_CustomizedReportSubreports
				While dataReader.Read()
					b_customizedreportsubreports = New Pelravia.Bank.Model.b_CustomizedReportSubreports

					If Not IsDBNull(dataReader("CustomizedReportSubreportId")) Then
						b_customizedreportsubreports.CustomizedReportSubreportId = CType(dataReader("CustomizedReportSubreportId"), Integer)
					End If
					If Not IsDBNull(dataReader("CustomizedReportId")) Then
						b_customizedreportsubreports.CustomizedReportId = CType(dataReader("CustomizedReportId"), Integer)
					End If
					If Not IsDBNull(dataReader("SubReportFileName")) Then
						b_customizedreportsubreports.SubReportFileName = CType(dataReader("SubReportFileName"), String)
					End If
					If Not IsDBNull(dataReader("DataTableIndex")) Then
						b_customizedreportsubreports.DataTableIndex = CType(dataReader("DataTableIndex"), Integer)
					End If

					generics.Add(b_customizedreportsubreports)
				End While

				Return generics
			End Function

#End Region

#Region " ToListOfObjects Method "

			''' <summary>
			''' An empty table returns Nothing rather than an empty list, so callers must check for
			''' Nothing.
			''' </summary>
			Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)
				If dt.Rows.Count = 0 Then
					Return Nothing
				End If

				Dim tco As Pelravia.Bank.Model.b_CustomizedReportSubreports
				Dim tcoList As New List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)
				tco = New Pelravia.Bank.Model.b_CustomizedReportSubreports
				' Properties are read once from a throwaway instance and reused for every row.
				' Every public property needs a column of the same name in dt, because a missing
				' column makes the DataRow indexer throw.
				Dim properties As System.Reflection.PropertyInfo() = tco.[GetType]().GetProperties()
				Dim dr As DataRow
				For i As Integer = 0 To dt.Rows.Count - 1
					dr = dt.Rows(i)
					tco = New Pelravia.Bank.Model.b_CustomizedReportSubreports
					For Each pi As System.Reflection.PropertyInfo In properties
						If dr(pi.Name) Is DBNull.Value Then
							pi.SetValue(tco, Nothing, Nothing)
						Else
							' The cell value is assigned without conversion, so each column's type
							' must be one the property accepts; for example, an Int32 cell suits a
							' Nullable(Of Integer) property.
							pi.SetValue(tco, dr(pi.Name), Nothing)
						End If
					Next
					tcoList.Add(tco)
				Next
				tco = Nothing
				properties = Nothing

				Return tcoList
			End Function

#End Region

#Region " ToDataTable Method "

			Public Shared Function ToDataTable(ByVal b_customizedreportsubreportsList As List(Of Pelravia.Bank.Model.b_CustomizedReportSubreports)) As DataTable
				' An empty list returns Nothing. The table schema comes from the first element's
				' runtime type, and every later element is read with those same properties.
				If b_customizedreportsubreportsList.Count = 0 Then
					Return Nothing
				End If

				Dim properties As System.Reflection.PropertyInfo() = b_customizedreportsubreportsList(0).[GetType]().GetProperties()
				Dim dt As New DataTable()
				Dim i As Integer = 0
				While i < properties.Length
					Dim pi As System.Reflection.PropertyInfo = properties(i)
					' DataColumn does not accept Nullable types, so generic property types are
					' unwrapped from their type name. For example,
					' "System.Nullable`1[System.Int32]" is cut from "[" to give "[System.Int32]",
					' the brackets are removed to give "System.Int32", and that name is resolved
					' case-insensitively without throwing on failure.
					If pi.PropertyType.IsGenericType Then
						dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
					End If
					i += 1
				End While

				Dim tco As Pelravia.Bank.Model.b_CustomizedReportSubreports
				Dim dr As DataRow
				i = 0
				While i < b_customizedreportsubreportsList.Count
					tco = b_customizedreportsubreportsList(i)
					dr = dt.NewRow()
					For Each pi As System.Reflection.PropertyInfo In properties
						' A Nothing property value is written as DBNull, so the row holds a
						' DataTable-style null instead of Nothing.
						If pi.GetValue(tco, Nothing) Is Nothing Then
							dr(pi.Name) = DBNull.Value
						Else
							dr(pi.Name) = pi.GetValue(tco, Nothing)
						End If
					Next
					dt.Rows.Add(dr)
					i += 1
				End While
				dr = Nothing
				properties = Nothing

				Return dt
			End Function

#End Region

		End Class


End Namespace
