#Region "Namespace"

Imports System
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection

Imports Pelravia.Bank.Model




Namespace DataAccessLayer
#End Region

		''' <summary>
		''' Reads and writes rows of the r_RatioFormulaChild table for r_RatioFormulaChild objects
		''' through an Enterprise Library Database. The Database is created from the given
		''' connection string name, or from ConfigManager.ConnectionStringName when that name is
		''' null or empty. Each family of overloads passes its defaults to one full method. That
		''' method builds SQL text with provider-formatted parameter names, binds the nullable
		''' properties, runs the command with or without the caller's transaction, and closes the
		''' command's connection only when no transaction was given. Retrieve turns reader rows into
		''' objects through BuildList, and any criteria string is appended verbatim after "where".
		''' ToListOfObjects and ToDataTable use reflection to convert between DataTables and lists,
		''' matching column names to property names.
		''' </summary>
		Public Class r_RatioFormulaChildDalc


				#Region " Insert Overloads "

				''' <summary>
				''' Passing Nothing for the ByRef Integer makes VB bind a temporary zero, so
				''' overloads without an id argument throw away the identity value generated by the
				''' insert.
				''' </summary>
				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild)
						Insert(r_ratioformulachild, Nothing, String.Empty, Nothing)
				End Sub 'insert

				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal connectionStringName As String)
						Insert(r_ratioformulachild, Nothing, connectionStringName, Nothing)
				End Sub 'insert

				''' <summary>
				''' The caller's variable receives the identity value of the inserted row.
				''' </summary>
				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild, ByRef RatioFormulaChildId As Integer)
						Insert(r_ratioformulachild, Nothing, String.Empty, RatioFormulaChildId)
				End Sub 'insert

				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal connectionStringName As String, ByRef RatioFormulaChildId As Integer)
						Insert(r_ratioformulachild, Nothing, connectionStringName, RatioFormulaChildId)
				End Sub 'insert

				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction, ByRef RatioFormulaChildId As Integer)
						Insert(r_ratioformulachild, transaction, String.Empty, RatioFormulaChildId)
				End Sub 'insert

				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
						Insert(r_ratioformulachild, transaction, connectionStringName, Nothing)
				End Sub 'insert

				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction)
						Insert(r_ratioformulachild, transaction, String.Empty, Nothing)
				End Sub 'insert

				''' <summary>
				''' Inserts the three non-identity columns and writes the database-generated key
				''' into RatioFormulaChildId. The key is the database's own, so any
				''' RatioFormulaChildId already set on the object is ignored.
				''' </summary>
				Public Overloads Shared Sub Insert(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RatioFormulaChildId As Integer)
						Dim db As Database
						' An empty name selects the configured default connection, so callers can
						' pass String.Empty to mean "default".
						If String.IsNullOrEmpty(connectionStringName) Then
								db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
						Else
								db = DatabaseFactory.CreateDatabase(connectionStringName)
						End If
					
						Dim sqlCommand As String = String.Empty
						Dim cmd As DbCommand
						Dim val As Object = Nothing

						Dim sqlBuilder As New StringBuilder
						sqlBuilder.Append("insert into r_RatioFormulaChild(")
						sqlBuilder.Append("[RatioFormulaId], [ApplicableDate], [FormulaValue]")
						sqlBuilder.Append(") values( ")
						sqlBuilder.AppendFormat("{0}", db.BuildParameterName("RatioFormulaId"))
						sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
						sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("FormulaValue"))
						sqlBuilder.Append(")")
						' The trailing "select scope_identity()" runs in the same batch, so
						' ExecuteScalar returns the identity created by this insert rather than
						' the first column of an inserted row.
						sqlBuilder.Append(" select scope_identity()")
	
						sqlCommand = sqlBuilder.ToString()
						cmd = db.GetSqlStringCommand(sqlCommand)
				
						' A property left as Nothing is sent as DBNull, which stores NULL in that
						' column.
						If r_ratioformulachild.RatioFormulaId IsNot Nothing Then
								val = r_ratioformulachild.RatioFormulaId
						Else
								val = DBNull.Value
						End If
				
						db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaId"), DbType.Int32, val)
	
						' DateTime.MinValue is treated as "no date", the same way Update treats
						' it, so it is stored as NULL and never as the minimum date.
						If r_ratioformulachild.ApplicableDate IsNot Nothing AndAlso r_ratioformulachild.ApplicableDate.Value <> DateTime.MinValue Then
								val = r_ratioformulachild.ApplicableDate
						Else
								val = DBNull.Value
						End If
				
						db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, val)
	
						If r_ratioformulachild.FormulaValue IsNot Nothing Then
								val = r_ratioformulachild.FormulaValue
						Else
								val = DBNull.Value
						End If
				
						db.AddInParameter(cmd, db.BuildParameterName("FormulaValue"), DbType.Decimal, val)
	
				
						Try
								'execute the command
								If transaction Is Nothing Then
										' scope_identity() comes back as a numeric value, and CInt
										' narrows it to the Integer key.
										RatioFormulaChildId = CInt(db.ExecuteScalar(cmd))
								Else
										RatioFormulaChildId = CInt(db.ExecuteScalar(cmd, transaction))
								End If
	
						Catch ex As Exception
								Throw ex
						Finally
								' When a transaction is supplied its connection belongs to the
								' caller and must stay open for later commands. Only a connection
								' that is still attached and open is closed here.
								If transaction Is Nothing Then
										If cmd.Connection IsNot Nothing Then
												If cmd.Connection.State = ConnectionState.Open Then
														cmd.Connection.Close()
												End If
										End If
								End If
						End Try
				End Sub 'insert

		#End Region

		#Region " Update Overloads "

        ''' <summary>
        ''' Without criteria, the row is matched on the object's RatioFormulaChildId.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal r_ratioformulachild As r_RatioFormulaChild) As Integer
            Return Update(r_ratioformulachild, Nothing, Nothing, String.Empty)
        End Function 'Update

        Public Overloads Shared Function Update(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction) As Integer
            Return Update(r_ratioformulachild, Nothing, transaction, String.Empty)
        End Function 'Update

        Public Overloads Shared Function Update(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(r_ratioformulachild, Nothing, transaction, connectionStringName)
        End Function

		Public Overloads Shared Function Update(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal criteria As String) As Integer
			Return Update(r_ratioformulachild, criteria, Nothing, String.Empty)
		End Function 'Update

		Public Overloads Shared Function Update(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(r_ratioformulachild, criteria, Nothing, connectionStringName)
		End Function

        Public Overloads Shared Function Update(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(r_ratioformulachild, criteria, transaction, String.Empty)
        End Function 'Update

		''' <summary>
		''' Builds the SET list only from properties that are not Nothing, so a property left as
		''' Nothing keeps its current column value. It returns the number of rows the statement
		''' changed.
		''' </summary>
		Public Overloads Shared Function Update(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim sqlCommand As String = String.Empty
			Dim cmd As DbCommand
			Dim rowsAffected As Integer

			Dim sqlBuilder As New StringBuilder
			' A comma goes before every assignment except the first. For example, with
			' RatioFormulaId 5, ApplicableDate Nothing and FormulaValue 2.5, the list becomes
			' "RatioFormulaId = @RatioFormulaId, FormulaValue = @FormulaValue" under SQL Server
			' parameter naming.
			If r_ratioformulachild.RatioFormulaId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("RatioFormulaId = {0}", db.BuildParameterName("RatioFormulaId"))
			End If
			If r_ratioformulachild.ApplicableDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
			End If
			If r_ratioformulachild.FormulaValue IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("FormulaValue = {0}", db.BuildParameterName("FormulaValue"))
			End If

			' If all three properties are Nothing there is nothing to set, so 0 is returned and no
			' connection is used.
			If sqlBuilder.Length = 0 Then
				Return 0
			End If

			' A non-empty criteria string replaces the key match entirely and may change many rows
			' at once.
			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat("  where  RatioFormulaChildId = {0}", db.BuildParameterName("RatioFormulaChildId"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is inserted only after the SET list is built, so the
			' emptiness check above sees just the assignments.
			sqlBuilder.Insert(0, "update r_RatioFormulaChild set ")
			sqlCommand = sqlBuilder.ToString()
			cmd = db.GetSqlStringCommand(sqlCommand)

			' Because Nothing means "leave unchanged", each type's MinValue acts as the request to
			' write NULL. For example, FormulaValue = Decimal.MinValue produces FormulaValue =
			' NULL.
			If r_ratioformulachild.RatioFormulaId IsNot Nothing Then
				If r_ratioformulachild.RatioFormulaId = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaId"), DbType.Int32, r_ratioformulachild.RatioFormulaId)
				End If
			End If
			If r_ratioformulachild.ApplicableDate IsNot Nothing Then
				If r_ratioformulachild.ApplicableDate = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, r_ratioformulachild.ApplicableDate)
				End If
			End If
			If r_ratioformulachild.FormulaValue IsNot Nothing Then
				If r_ratioformulachild.FormulaValue = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("FormulaValue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("FormulaValue"), DbType.Decimal, r_ratioformulachild.FormulaValue)
				End If
			End If

			' The key parameter is bound only when the where clause was built around it. With
			' criteria, RatioFormulaChildId is not read.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaChildId"), DbType.Int32, r_ratioformulachild.RatioFormulaChildId)
			End If

			Try
				'execute the command
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(cmd)
				Else
					rowsAffected = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try

			' Returns the statement's affected-row count, which is 0 when nothing matched.
			Return rowsAffected
		End Function 'Update

		#End Region

		#Region " Delete Overloads "

        ''' <summary>
        ''' The criteria-only overloads pass Nothing for the object, which is valid only because the
        ''' criteria path never reads it.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal r_ratioformulachild As r_RatioFormulaChild) As Integer
            Return Delete(r_ratioformulachild, Nothing, Nothing, String.Empty)
        End Function 'Delete

        Public Overloads Shared Function Delete(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction) As Integer
            Return Delete(r_ratioformulachild, Nothing, transaction, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(r_ratioformulachild, Nothing, transaction, connectionStringName)
        End Function 'Delete

        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
	
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function 'Delete

        ''' <summary>
        ''' Deletes the object's row by key, or every row matching the criteria when criteria is not
        ''' empty.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal r_ratioformulachild As r_RatioFormulaChild, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
			Dim sqlCommand As String = String.Empty
			Dim cmd As DbCommand
			Dim rowsAffected As Integer

			Dim sqlBuilder As New StringBuilder

            sqlBuilder.AppendFormat("delete from r_RatioFormulaChild")

			' Empty criteria means the delete is by key, so r_ratioformulachild must then be
			' non-null because its key is read below.
			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat(" where RatioFormulaChildId =  {0}", db.BuildParameterName("RatioFormulaChildId"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = sqlBuilder.ToString()
			cmd = db.GetSqlStringCommand(sqlCommand)

            If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaChildId"), DbType.Int32, r_ratioformulachild.RatioFormulaChildId)
            End If

			Try
				'execute the command
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(cmd)
				Else
					rowsAffected = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try

			' Returns the count reported by ExecuteNonQuery, which is 0 when no row matched.
			Return rowsAffected
		End Function 'Delete

	#End Region

	#Region " Retrieve Overloads "


	    ''' <summary>
	    ''' Runs "select *" with an optional where clause. The reader is fully drained into a list
	    ''' before the finally block closes it, so the returned objects don't depend on an open
	    ''' connection.
	    ''' </summary>
	    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of r_RatioFormulaChild)

            Dim db As Database
            Dim dr As DbDataReader
            Dim sqlCommand As String = "select * from r_RatioFormulaChild"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dr = Nothing

            Try
                'execute the command
                dr = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' BuildList reads to the end inside the Try, so the reader is still open while the
                ' rows are being materialised.
                Return BuildList(dr)
            Catch ex As Exception
				Throw ex
            Finally
                ' The reader is closed even when BuildList throws, which releases its connection.
                If dr IsNot Nothing Then
                    If Not (dr.IsClosed) Then
                        dr.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Loads every row of the table on the default connection.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of r_RatioFormulaChild)
            Return Retrieve(String.Empty, String.Empty)
        End Function


		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of r_RatioFormulaChild)
			Return Retrieve(criteria, String.Empty)
	End Function

		''' <summary>
		''' Formats the integer key straight into the criteria. For example, 42 becomes "select *
		''' from r_RatioFormulaChild where RatioFormulaChildId = 42". It returns the first row
		''' found, or Nothing when none matches.
		''' </summary>
		Public Overloads Shared Function RetrieveByKey(ByVal ratioformulachildid As Integer, ByVal connectionStringName As String) As r_RatioFormulaChild

			Dim objList As List(Of r_RatioFormulaChild) = Retrieve(String.Format("RatioFormulaChildId = {0}", ratioformulachildid), connectionStringName)
			If objList.Count = 0 Then
				Return Nothing
			Else
				Return objList.Item(0)
			End If

		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal ratioformulachildid As Integer) As r_RatioFormulaChild

			Return RetrieveByKey(ratioformulachildid, String.Empty)

		End Function

		#End Region

		#Region " Private Build List and Build Method(s) "


		''' <summary>
		''' Creates one object per row. A NULL column leaves the matching property as Nothing. All
		''' four named columns must be present in the result, because each one is looked up by name.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of r_RatioFormulaChild)
			Dim r_ratioformulachildList As New List(Of r_RatioFormulaChild)
			Dim r_ratioformulachild As r_RatioFormulaChild

			While dataReader.Read()
				r_ratioformulachild = New r_RatioFormulaChild()
					If Not Information.IsDBNull(dataReader("RatioFormulaChildId")) Then
							r_ratioformulachild.RatioFormulaChildId = Convert.ToInt32(dataReader("RatioFormulaChildId"))
					End If
					If Not Information.IsDBNull(dataReader("RatioFormulaId")) Then
							r_ratioformulachild.RatioFormulaId = Convert.ToInt32(dataReader("RatioFormulaId"))
					End If
					If Not Information.IsDBNull(dataReader("ApplicableDate")) Then
							r_ratioformulachild.ApplicableDate = Convert.ToDateTime(dataReader("ApplicableDate"))
					End If
					If Not Information.IsDBNull(dataReader("FormulaValue")) Then
							r_ratioformulachild.FormulaValue = Convert.ToDecimal(dataReader("FormulaValue"))
					End If
				r_ratioformulachildList.Add(r_ratioformulachild)
			End While

			Return r_ratioformulachildList

		End Function


		#End Region

		#Region "To List Overloads"
		'''<summary>
		'''  Returns List of  objects from 
		'''  the DataTable object
		'''</summary>
		Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of r_RatioFormulaChild)
			' An empty table yields Nothing, not an empty list, so callers must check for Nothing
			' before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim objlist As New List(Of r_RatioFormulaChild)
			Dim obj As r_RatioFormulaChild
			Dim row As DataRow

			Dim properties As PropertyInfo() = Nothing
			obj = New r_RatioFormulaChild
			' The property list is read once from a throwaway instance and reused for every row.
			properties = obj.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1 Step 1
				row = dt.Rows(i)
				obj = New r_RatioFormulaChild()
				For Each objProperty As PropertyInfo In properties
				' Every public property needs a column of the same name. Each non-null value is
				' assigned as it is, so the column's type must be assignable to the property type.
				If row(objProperty.Name) Is DBNull.Value Then
				objProperty.SetValue(obj, Nothing, Nothing)
				Else
				objProperty.SetValue(obj, row(objProperty.Name), Nothing)
				End If
				Next
				objlist.Add(obj)
			Next
			obj = Nothing
			properties = Nothing
			Return objlist
		End Function

		'''<summary>
		'''  Returns DataTable object initialzed from 
		'''  the  object
		'''</summary>
		Public Overloads Shared Function ToDataTable(ByVal r_ratioformulachildList As List(Of r_RatioFormulaChild)) As DataTable
			' An empty list yields Nothing, and the property list is taken from the first item.
			If r_ratioformulachildList.Count = 0 Then
				Return Nothing
			End If
			Dim obj As r_RatioFormulaChild
			Dim datatableObj As DataTable = Nothing
			Dim dataRowObj As DataRow = Nothing
			Dim properties As PropertyInfo() = r_ratioformulachildList(0).GetType().GetProperties()
			datatableObj = New DataTable()
			Dim counter As Integer = 0
			While counter < properties.Length
				Dim objProperty As PropertyInfo = properties(counter)
				' Nullable properties get their column type from the type name. For example,
				' "System.Nullable`1[System.Int32]" is cut at "[" to give "[System.Int32]", the
				' brackets are stripped to leave "System.Int32", and Type.GetType resolves it
				' case-insensitively without throwing.
				If objProperty.PropertyType.IsGenericType Then
				datatableObj.Columns.Add(New DataColumn(objProperty.Name, Type.GetType(objProperty.PropertyType.ToString().Substring(objProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
				datatableObj.Columns.Add(New DataColumn(objProperty.Name, objProperty.PropertyType))
				End If
				counter = counter + 1
			End While
			counter = 0
			While counter < r_ratioformulachildList.Count
				obj = r_ratioformulachildList.Item(counter)
				dataRowObj = datatableObj.NewRow()
				Dim rowCounter As Integer = 0
				While rowCounter < properties.Length
				Dim objProperty As PropertyInfo = properties(rowCounter)
				' Nothing becomes DBNull, because a DataRow cells cannot hold Nothing for a typed
				' column.
				If objProperty.GetValue(obj, Nothing)  Is Nothing Then
				dataRowObj(objProperty.Name) = DBNull.Value
				Else
				dataRowObj(objProperty.Name) = objProperty.GetValue(obj, Nothing)
				End If
				rowCounter = rowCounter + 1
				End While
				datatableObj.Rows.Add(dataRowObj)
				counter = counter + 1
			End While
			dataRowObj = Nothing
			properties = Nothing
			Return datatableObj
		End Function
		#End Region

		End Class

End Namespace
