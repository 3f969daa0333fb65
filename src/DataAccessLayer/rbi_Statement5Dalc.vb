#Region " Imports "

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region


Namespace DataAccessLayer
	Public Class rbi_Statement5Dalc

		''' <summary>
		''' Every overload without a ByRef StatementId passes a local zero and throws away the key
		''' that the full Insert writes back. Empty connectionStringName and a Nothing transaction
		''' mean "use the configured default" and "run on its own connection".
		''' </summary>
		Public Shared Sub Insert(ByVal rbi_statement5 As rbi_Statement5)
			Dim StatementId As Integer = 0
			Insert(rbi_statement5, Nothing, String.Empty, StatementId)
		End Sub
		
		Public Shared Sub Insert(ByVal  rbi_statement5 As rbi_Statement5, connectionStringName As String)
			Dim StatementId As Integer = 0
			Insert(rbi_statement5, Nothing, connectionStringName, StatementId)
		End Sub
				
				
		''' <summary>
		''' The caller's StatementId variable gets the identity value generated for the new row once
		''' the call returns.
		''' </summary>
		Public Shared Sub Insert(ByVal rbi_statement5 As rbi_Statement5, ByRef StatementId As Integer)
			Insert(rbi_statement5, Nothing, String.Empty, StatementId)
		End Sub
		
		Public Shared Sub Insert(ByVal  rbi_statement5 As rbi_Statement5, connectionStringName As String, ByRef StatementId As Integer)
			Insert(rbi_statement5, Nothing, connectionStringName, StatementId)
		End Sub
		
		
		Public Shared Sub Insert(ByVal rbi_statement5 As rbi_Statement5,  transaction As DbTransaction, ByRef StatementId As Integer)
			Insert(rbi_statement5, transaction, String.Empty, StatementId)
		End Sub
		
		Public Shared Sub Insert(ByVal  rbi_statement5 As rbi_Statement5, transaction As DbTransaction, connectionStringName As String)
			Dim StatementId As Integer = 0
			Insert(rbi_statement5, transaction, connectionStringName, StatementId)
		End Sub

		Public Shared Sub Insert(ByVal rbi_statement5 As rbi_Statement5, ByVal transaction As DbTransaction)
			Dim StatementId As Integer = 0
			Insert(rbi_statement5, transaction, String.Empty, StatementId)
		End Sub

		''' <summary>
		''' Builds one parameterised INSERT batch that also selects the new identity, binds all
		''' seven columns, runs it with or without the caller's transaction, and writes the
		''' generated key into StatementId.
		''' </summary>
		Public Shared Sub Insert(ByVal rbi_statement5 As rbi_Statement5, transaction As DbTransaction, connectionStringName As String, ByRef StatementId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. The
			' Update, Delete and Retrieve paths choose their Database the same way.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder
			dim objValue as Object

			' The column list and the placeholder list must stay in the same order. Columns and
			' placeholders are matched by position, while parameters are matched to placeholders
			' by name.
			sqlQuery.Append("insert into rbi_Statement5(")
			sqlQuery.Append("[BlockNo], [Caption], [ParentStatementId], [SequenceNo], [IsBold], [IsFormula], [ParamValue]")
			sqlQuery.Append(") values( ")
			' BuildParameterName adds the provider's prefix. On SQL Server, "BlockNo" becomes
			' "@BlockNo", and the same call is used again when the parameter is added, so the
			' names match.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("BlockNo"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Caption"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ParentStatementId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("SequenceNo"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsFormula"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ParamValue"))
			sqlQuery.Append(")")
			' The select runs in the same batch and scope as the insert. scope_identity()
			' therefore returns the key generated by this insert, not a key from a trigger or from
			' another session.
			sqlQuery.Append(" select scope_identity()") ' For Fetching Primary Key from Database

			' The command is created before any parameters are attached. AddInParameter needs the
			' command instance.
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			' Insert always binds all seven parameters. An unset nullable value or a Nothing
			' string becomes DBNull, so the column is stored as NULL. For example, a BlockNo with
			' no value sends NULL, and BlockNo = 3 sends 3.
			If rbi_statement5.BlockNo.HasValue Then objValue = rbi_statement5.BlockNo Else objValue = DBNull.Value
			db.AddInParameter(dbCommand, db.BuildParameterName("BlockNo"), System.Data.DbType.Int32, objValue)
			If rbi_statement5.Caption IsNot Nothing Then objValue = rbi_statement5.Caption Else objValue = DBNull.Value
			db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), System.Data.DbType.String, objValue)
			If rbi_statement5.ParentStatementId.HasValue Then objValue = rbi_statement5.ParentStatementId Else objValue = DBNull.Value
			db.AddInParameter(dbCommand, db.BuildParameterName("ParentStatementId"), System.Data.DbType.Int32, objValue)
			If rbi_statement5.SequenceNo.HasValue Then objValue = rbi_statement5.SequenceNo Else objValue = DBNull.Value
			db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), System.Data.DbType.Int32, objValue)
			If rbi_statement5.IsBold.HasValue Then objValue = rbi_statement5.IsBold Else objValue = DBNull.Value
			db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), System.Data.DbType.Int32, objValue)
			If rbi_statement5.IsFormula.HasValue Then objValue = rbi_statement5.IsFormula Else objValue = DBNull.Value
			db.AddInParameter(dbCommand, db.BuildParameterName("IsFormula"), System.Data.DbType.Int32, objValue)
			If rbi_statement5.ParamValue IsNot Nothing Then objValue = rbi_statement5.ParamValue Else objValue = DBNull.Value
			db.AddInParameter(dbCommand, db.BuildParameterName("ParamValue"), System.Data.DbType.String, objValue)

			' With no transaction, the Database object supplies and manages the connection. With a
			' transaction, the command runs on that transaction's connection, so the insert
			' commits or rolls back together with the caller's other work.
			Try
			    If (transaction Is Nothing) Then
					StatementId = CInt(db.ExecuteScalar(dbCommand)) ' For  Fetching Primary key from database
			    Else
					StatementId = CInt(db.ExecuteScalar(dbCommand, transaction)) ' For  Fetching Primary key from database
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. A transaction's
				' connection belongs to the caller and must stay open until the caller commits or
				' rolls back.
				If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub

		''' <summary>
		''' The overloads forward to the full Update. A Nothing criteria means the row is located by
		''' the entity's StatementId.
		''' </summary>
		Public Shared Function Update(ByVal  rbi_statement5 As rbi_Statement5) As Integer
			Return Update(rbi_statement5, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal rbi_statement5 As rbi_Statement5, ByVal transaction As DbTransaction) As Integer
			Return Update(rbi_statement5, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal  rbi_statement5 As rbi_Statement5, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(rbi_statement5, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(ByVal  rbi_statement5 As rbi_Statement5, criteria As String) As Integer
			Return Update(rbi_statement5, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal  rbi_statement5 As rbi_Statement5, criteria As String, connectionStringName As String) As Integer
			Return Update(rbi_statement5, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal  rbi_statement5 As rbi_Statement5, criteria As String, transaction As DbTransaction) As Integer
			Return Update(rbi_statement5, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds a partial UPDATE that sets only the fields holding a value. It returns the number
		''' of affected rows, or 0 when nothing was set.
		''' </summary>
		Public Shared Function Update(ByVal  rbi_statement5 As rbi_Statement5, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder

			' A field that is Nothing is left out of SET, so its column keeps its current value.
			' The ", " separator is added only when the builder already holds a clause. For
			' example, BlockNo = 3 and SequenceNo = 5 with the other fields unset give "BlockNo =
			' @BlockNo, SequenceNo = @SequenceNo".
			If (rbi_statement5.BlockNo IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("BlockNo = {0}", db.BuildParameterName("BlockNo"))
			End If
			If (rbi_statement5.Caption IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
			End If
			If (rbi_statement5.ParentStatementId IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ParentStatementId = {0}", db.BuildParameterName("ParentStatementId"))
			End If
			If (rbi_statement5.SequenceNo IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
			End If
			If (rbi_statement5.IsBold IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
			End If
			If (rbi_statement5.IsFormula IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsFormula = {0}", db.BuildParameterName("IsFormula"))
			End If
			If (rbi_statement5.ParamValue IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ParamValue = {0}", db.BuildParameterName("ParamValue"))
			End If
			' When no field is set there is nothing to update. The method returns 0 without
			' opening a connection, and the caller sees the same result as a match of zero rows.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' An empty criteria targets one row through the StatementId parameter. Otherwise the
			' criteria text is appended as the WHERE clause exactly as given, and no StatementId
			' parameter is bound.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  StatementId = {0}", db.BuildParameterName("StatementId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			' The SET list is built first, so the empty check above can use the builder's length.
			' The "update ... set" prefix is then put in front of it.
			sqlQuery.Insert(0, "update rbi_Statement5 set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			' Parameters are added under the same conditions as their SET clauses, so every
			' placeholder has exactly one value. For the integer fields, Integer.MinValue writes
			' NULL to the column. Any other value, such as BlockNo = 7, is written as given.
			If (rbi_statement5.BlockNo IsNot Nothing) Then
				If (rbi_statement5.BlockNo.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("BlockNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("BlockNo"), DbType.Int32, rbi_statement5.BlockNo)
				End If
			End If
			' A string field cannot be cleared to NULL here, because Nothing leaves it out of the
			' update. An empty string is still written.
			If (rbi_statement5.Caption IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, rbi_statement5.Caption)
			End If
			If (rbi_statement5.ParentStatementId IsNot Nothing) Then
				If (rbi_statement5.ParentStatementId.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, rbi_statement5.ParentStatementId)
				End If
			End If
			If (rbi_statement5.SequenceNo IsNot Nothing) Then
				If (rbi_statement5.SequenceNo.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, rbi_statement5.SequenceNo)
				End If
			End If
			If (rbi_statement5.IsBold IsNot Nothing) Then
				If (rbi_statement5.IsBold.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, rbi_statement5.IsBold)
				End If
			End If
			If (rbi_statement5.IsFormula IsNot Nothing) Then
				If (rbi_statement5.IsFormula.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsFormula"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsFormula"), DbType.Int32, rbi_statement5.IsFormula)
				End If
			End If
			If (rbi_statement5.ParamValue IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ParamValue"), DbType.String, rbi_statement5.ParamValue)
			End If
			' This mirrors the WHERE choice above. The key parameter exists only when the default
			' "StatementId = @StatementId" condition was used.
			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement5.StatementId)
			End If

			' ExecuteNonQuery returns the affected-row count. Without criteria this is 1 when the
			' key exists and 0 when it does not.
			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function

		Public Shared Function Delete (ByVal  rbi_statement5 As rbi_Statement5) As Integer
			Return Delete(rbi_statement5, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal  rbi_statement5 As rbi_Statement5, transaction As DbTransaction) As Integer
			Return Delete(rbi_statement5, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal rbi_statement5 As rbi_Statement5, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(rbi_statement5, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria-only overloads pass Nothing for the entity. That works because the entity
		''' is read only when criteria is empty.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes either the row whose StatementId matches the entity or every row matching the
		''' criteria text, and returns how many rows were removed.
		''' </summary>
		Public Shared Function Delete (ByVal  rbi_statement5 As rbi_Statement5, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder
			sqlQuery.AppendFormat("delete from rbi_Statement5")
			' Non-empty criteria becomes the WHERE clause as given. A condition such as "BlockNo =
			' 2" deletes every row in that block.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where StatementId =  {0}", db.BuildParameterName("StatementId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			' The entity is dereferenced only on this path, so with empty criteria it must not be
			' Nothing.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement5.StatementId)
			End If

			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Reads rows from rbi_Statement5, optionally filtered by raw criteria text, and maps each
		''' row to an entity through BuildList.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of rbi_Statement5)
			Dim sqlQuery As String = "select * from rbi_Statement5"
			' An empty criteria leaves the query without a WHERE clause, so every row in the table
			' is returned.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery &= " where " & criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As IDataReader = Nothing
			
			Try
				' BuildList reads the reader to the end before returning. The Finally block then
				' closes the reader, which also releases the connection that ExecuteReader opened.
				dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlQuery), IDataReader)
				Return BuildList(dataReader)
			Catch e As Exception
				Throw e
			Finally
				' The reader may still be Nothing if ExecuteReader failed, so it is checked before
				' it is closed.
				If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of rbi_Statement5)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(criteria As String) As List(Of rbi_Statement5)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Uses Retrieve with a key condition. For example, statementid 42 gives "StatementId =
		''' 42". The method returns Nothing when no row matches, otherwise the first row returned.
		''' </summary>
		Public Shared Function RetrieveByKey(statementid As Integer, connectionStringName As String) As rbi_Statement5
			Dim rbi_statement5List As List(Of rbi_Statement5) = Retrieve(String.Format("StatementId = {0}", statementid), connectionStringName)

			If (rbi_statement5List.Count = 0) Then
				Return Nothing
			End If
			Return rbi_statement5List(0)
		End Function

		Public Shared Function RetrieveByKey(statementid As Integer) As rbi_Statement5
			Return RetrieveByKey( statementid, String.Empty)
		End Function

		''' <summary>
		''' Copies one entity per reader row, taking the columns by name. A DBNull column leaves its
		''' property at the default of a new object.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of rbi_Statement5)
			Dim rbi_statement5List As New List(Of rbi_Statement5)
			Dim rbi_statement5 As rbi_Statement5
			Do While dataReader.Read()
				rbi_statement5 = New rbi_Statement5()
				' CInt and CStr convert the boxed column values. The integer columns must hold
				' values that fit in an Int32.
				If Not IsDBNull(dataReader("StatementId")) Then rbi_statement5.StatementId = CInt(dataReader("StatementId"))
				If Not IsDBNull(dataReader("BlockNo")) Then rbi_statement5.BlockNo = CInt(dataReader("BlockNo"))
				If Not IsDBNull(dataReader("Caption")) Then rbi_statement5.Caption = CStr(dataReader("Caption"))
				If Not IsDBNull(dataReader("ParentStatementId")) Then rbi_statement5.ParentStatementId = CInt(dataReader("ParentStatementId"))
				If Not IsDBNull(dataReader("SequenceNo")) Then rbi_statement5.SequenceNo = CInt(dataReader("SequenceNo"))
				If Not IsDBNull(dataReader("IsBold")) Then rbi_statement5.IsBold = CInt(dataReader("IsBold"))
				If Not IsDBNull(dataReader("IsFormula")) Then rbi_statement5.IsFormula = CInt(dataReader("IsFormula"))
				If Not IsDBNull(dataReader("ParamValue")) Then rbi_statement5.ParamValue = CStr(dataReader("ParamValue"))
				rbi_statement5List.Add(rbi_statement5)
			Loop
			Return rbi_statement5List
		End Function

        ''' <summary>
        ''' Maps DataTable rows to entities through reflection instead of fixed column names. A
        ''' table with zero rows returns Nothing, not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rbi_Statement5)
            Dim row As DataRow

            Dim columnName As String
            Dim propertyInfo As Reflection.PropertyInfo
            Dim propertyInfos() As Reflection.PropertyInfo


            Dim rbi_statement5List As List(Of rbi_Statement5)
            Dim rbi_statement5 As rbi_Statement5

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            rbi_statement5List = New List(Of rbi_Statement5)

            rbi_statement5 = New rbi_Statement5
            ' The property list is read once from a throwaway instance and reused for every row.
            ' It contains every public property of the type, inherited ones included.
            propertyInfos = rbi_statement5.GetType().GetProperties()

            For j As Integer = 0 To dt.Rows.Count - 1

                row = dt.Rows(j)
                rbi_statement5 = New rbi_Statement5

                ' Each public property needs a column with the same name in dt, or the DataRow
                ' indexer throws. The cell value is assigned as it is, so the column's type must
                ' be assignable to the property's type.
                For i As Integer = 0 To propertyInfos.Length - 1
                    propertyInfo = propertyInfos(i)
                    columnName = propertyInfo.Name

                    ' A DBNull cell becomes Nothing, which leaves a nullable property empty.
                    If row(columnName) Is DBNull.Value Then
                        propertyInfo.SetValue(rbi_statement5, Nothing, Nothing)
                    Else
                        propertyInfo.SetValue(rbi_statement5, row(columnName), Nothing)
                    End If

                Next
                rbi_statement5List.Add(rbi_statement5)

            Next j

            rbi_statement5 = Nothing
            propertyInfos = Nothing

            Return rbi_statement5List
        End Function

		''' <summary>
		''' Builds a DataTable with one column per public property and one row per entity. An empty
		''' list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal rbi_statement5List As List(Of rbi_Statement5)) As DataTable

			If rbi_statement5List.Count = 0 Then
				Return Nothing
			End If

			Dim propertyInfos() As Reflection.PropertyInfo
			' The column set comes from the runtime type of the first element, and every later
			' element is read with those same PropertyInfo objects.
			propertyInfos = rbi_statement5List(0).GetType().GetProperties()

			Dim dataTable As DataTable = New DataTable()
			Dim row As DataRow

			For i As Integer = 0 To propertyInfos.Length - 1
				Dim columnName As Reflection.PropertyInfo = propertyInfos(i)
				' A DataColumn cannot be typed as Nullable(Of T), so the inner type name is taken
				' from the type's text. "System.Nullable`1[System.Int32]" becomes "System.Int32",
				' which Type.GetType then looks up ignoring case and without throwing.
				If columnName.PropertyType.IsGenericType Then
					dataTable.Columns.Add(New DataColumn(columnName.Name, Type.GetType(columnName.PropertyType.ToString.Substring(columnName.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dataTable.Columns.Add(New DataColumn(columnName.Name, columnName.PropertyType))
				End If
			Next

			For k As Integer = 0 To rbi_statement5List.Count - 1
				Dim propertyInfo As Reflection.PropertyInfo

				Dim rbi_statement5 As rbi_Statement5 = rbi_statement5List(k)
				row = dataTable.NewRow()
				For j As Integer = 0 To propertyInfos.Length - 1
					propertyInfo = propertyInfos(j)
					' A Nothing property value, such as an unset nullable, is stored as DBNull.
					' The DataRow then reports the cell as null.
					If propertyInfo.GetValue(rbi_statement5, Nothing) Is Nothing Then
						row(propertyInfo.Name) = DBNull.Value
					Else
						row(propertyInfo.Name) = propertyInfo.GetValue(rbi_statement5, Nothing)
					End If
				Next

				dataTable.Rows.Add(row)
			Next

            row = Nothing
            propertyInfos = Nothing

			Return dataTable
		End Function

	End Class
End Namespace
