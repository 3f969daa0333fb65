Imports System

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports System.Collections.Generic

Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.SqlClient

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Shared methods that map t_AppraisalOption objects to rows of the t_AppraisalOption table and
	''' back. Every public entry point funnels into one full-argument Insert, Update, Delete or
	''' Retrieve overload. That overload picks the database from the given connection string name
	''' or, when the name is null or empty, from ConfigManager.ConnectionStringName.
	''' </summary>
	Public Class t_AppraisalOptionDalc
		#Region "Insert Methods"

        ''' <summary>
        ''' The convenience overloads pass Nothing for the transaction and String.Empty for the
        ''' connection name. Where the caller supplies no ByRef variable they pass a literal 0, so
        ''' the generated key lands in a temporary and is lost; callers that need the new id must
        ''' use an overload taking t_AppraisalOptionId.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption)
            Insert(t_appraisaloption, Nothing, String.Empty, 0)
        End Sub

        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption, ByVal connectionStringName As String)
            Insert(t_appraisaloption, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Passing the caller's variable ByRef through to the full overload is what lets the new
        ''' identity value reach the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption, ByRef t_AppraisalOptionId As Integer)
            Insert(t_appraisaloption, Nothing, String.Empty, t_AppraisalOptionId)
        End Sub

        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption, ByVal connectionStringName As String, ByRef t_AppraisalOptionId As Integer)
            Insert(t_appraisaloption, Nothing, connectionStringName, t_AppraisalOptionId)
        End Sub

        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction, ByRef t_AppraisalOptionId As Integer)
            Insert(t_appraisaloption, transaction, String.Empty, t_AppraisalOptionId)
        End Sub

        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(t_appraisaloption, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction)
            Insert(t_appraisaloption, transaction, String.Empty, 0)
        End Sub

		''' <summary>
		''' Inserts a record into the t_AppraisalOption table.
		''' </summary>
        Public Shared Sub Insert(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef t_AppraisalOptionId As Integer)
            ' Builds one parameterized INSERT over the six data columns, runs it as a scalar query
            ' and writes the returned identity into t_AppraisalOptionId. The key column itself is
            ' never inserted, so the table must generate it.
            Dim db As Database

            ' A null or empty name falls back to the configured default connection string; every
            ' full overload below repeats this rule.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            ' create the DbCommand
            Dim sqlCommand As New StringBuilder()
            sqlCommand.Append("insert into t_AppraisalOption(")
            
			sqlCommand.Append("[Description], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			
			sqlCommand.Append(") values( ")
			' Placeholder names come from db.BuildParameterName, so they carry the provider's
			' prefix and match the names used when the parameters are added below. Their order
			' must follow the column list above.
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("Description"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			
			' Appended to the same batch so that the scalar result is the identity created by this
			' insert; it comes back as a numeric value that CInt converts to Integer.
			sqlCommand.Append(" select scope_identity()")
			
			' The command is created from the finished text, and parameters are attached
			' afterwards under the same built names as the placeholders.
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())			

            ' One variable is reused for every parameter value; each branch assigns it before it
            ' is added, so no value carries over from one column to the next.
            Dim paramValue As Object
            If Not t_appraisaloption.Description Is Nothing Then
                paramValue = t_appraisaloption.Description
            Else
                ' A Nothing string is sent as DBNull so the column receives NULL rather than an
                ' unset parameter.
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, paramValue)

            If Not t_appraisaloption.Remarks Is Nothing Then
                paramValue = t_appraisaloption.Remarks
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)

            If Not t_appraisaloption.CreatedBy Is Nothing Then
                paramValue = t_appraisaloption.CreatedBy
            Else
                paramValue = System.DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            ' A date that is Nothing or equal to DateTime.MinValue is stored as NULL, so MinValue
            ' acts as an unset marker here. CreatedBy and LastModifiedBy map only Nothing to NULL,
            ' so Int32.MinValue would be inserted as an ordinary number.
            If Not t_appraisaloption.CreatedOn Is Nothing AndAlso t_appraisaloption.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = t_appraisaloption.CreatedOn
            Else
                paramValue = System.DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If Not t_appraisaloption.LastModifiedBy Is Nothing Then
                paramValue = t_appraisaloption.LastModifiedBy
            Else
                paramValue = System.DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            If Not t_appraisaloption.LastModifiedOn Is Nothing AndAlso t_appraisaloption.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = t_appraisaloption.LastModifiedOn
            Else
                paramValue = System.DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the first column of the first row, which here is the
                    ' scope_identity result appended to the batch.
                    t_AppraisalOptionId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' With a transaction the command runs on the transaction's connection, which
                    ' the caller owns and must commit or roll back.
                    t_AppraisalOptionId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given, so a caller's
                ' transaction keeps its open connection across several calls.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

		#End Region 'Insert Methods

		#Region "Update Methods"

		''' <summary>
		''' Updates a record in the t_AppraisalOption table.
		''' </summary>
        Public Shared Function Update(ByVal t_appraisaloption As t_AppraisalOption) As Integer
            ' The overloads without criteria pass Nothing, so the full overload updates the row
            ' whose t_AppraisalOptionId matches the object's key.
            Return Update(t_appraisaloption, Nothing, Nothing, String.Empty)
        End Function

		''' <summary>
		''' Updates a record in the t_AppraisalOption table.
		''' </summary>
        Public Shared Function Update(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction) As Integer
            Return Update(t_appraisaloption, Nothing, transaction, String.Empty)
        End Function		
		
		''' <summary>
		''' Updates a record in the t_AppraisalOption table.
		''' </summary>
		Public Shared Function Update(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(t_appraisaloption, Nothing, transaction, connectionStringName)
        End Function
		
		''' <summary>
		''' Updates a record in the t_AppraisalOption table.
		''' </summary>
        Public Shared Function Update(ByVal t_appraisaloption As t_AppraisalOption, ByVal criteria As String) As Integer
            ' With criteria, that text becomes the where clause and the object's key is ignored,
            ' so every matching row receives the same values.
            Return Update(t_appraisaloption, criteria, Nothing, String.Empty)
        End Function

		''' <summary>
		''' Updates a record in the t_AppraisalOption table.
		''' </summary>
		Public Shared Function Update(ByVal t_appraisaloption As t_AppraisalOption, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(t_appraisaloption, criteria, Nothing, connectionStringName)
        End Function

		''' <summary>
		''' Updates a record in the t_AppraisalOption table.
		''' </summary>
		Public Shared Function Update(ByVal t_appraisaloption As t_AppraisalOption, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(t_appraisaloption, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the t_AppraisalOption table.
		''' </summary>
		Public Shared Function Update(ByVal t_appraisaloption As t_AppraisalOption, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Builds a partial UPDATE in which only properties that are not Nothing appear in the
            ' set clause, so a Nothing property leaves its column unchanged instead of clearing
            ' it. Returns the affected row count reported by ExecuteNonQuery.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            ' create the DbCommand
            Dim sqlCommand As New StringBuilder()

			
            ' Each block adds ", " only when the builder already holds text, which gives a
            ' comma-separated list with no leading comma. For example, with only Remarks and
            ' LastModifiedOn set, the clause becomes "Remarks = …, LastModifiedOn = …" using those
            ' two parameter names.
            If Not t_appraisaloption.Description Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
            End If

            If Not t_appraisaloption.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If Not t_appraisaloption.CreatedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If Not t_appraisaloption.CreatedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If Not t_appraisaloption.LastModifiedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If Not t_appraisaloption.LastModifiedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            ' When every property is Nothing there is nothing to set, so no statement runs and the
            ' result is 0, the same value as an update that matched no rows.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' The where clause is appended first and the "update … set" prefix is inserted at
            ' position 0 afterwards. This order lets the emptiness test above see only set items.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  t_AppraisalOptionId = {0}", db.BuildParameterName("t_AppraisalOptionId"))
            Else
                ' Criteria is raw SQL text appended as given; it must be a valid condition on this
                ' table, and no parameter is bound for it.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update t_AppraisalOption set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' These checks must mirror the set-clause checks above exactly, so that every
            ' placeholder in the text has one matching parameter and no extra parameter is added.
            If Not t_appraisaloption.Description Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, t_appraisaloption.Description)
            End If
            If Not t_appraisaloption.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, t_appraisaloption.Remarks)
            End If
            If Not t_appraisaloption.CreatedBy Is Nothing Then
                ' Unlike Insert, Update writes NULL in two ways. Int32.MinValue on CreatedBy or
                ' LastModifiedBy clears the column, and so does DateTime.MinValue on the dates,
                ' because Nothing here means leave the column unchanged.
                If t_appraisaloption.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_appraisaloption.CreatedBy)
                End If
            End If
            If Not t_appraisaloption.CreatedOn Is Nothing Then
                If t_appraisaloption.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_appraisaloption.CreatedOn)
                End If
            End If
            If Not t_appraisaloption.LastModifiedBy Is Nothing Then
                If t_appraisaloption.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_appraisaloption.LastModifiedBy)
                End If
            End If
            If Not t_appraisaloption.LastModifiedOn Is Nothing Then
                If t_appraisaloption.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_appraisaloption.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only when the default key-based where clause was used.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("t_AppraisalOptionId"), DbType.Int32, t_appraisaloption.t_AppraisalOptionId)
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
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

		#End Region 'Update Methods

		#Region "Delete Methods"

		''' <summary>
		''' Deletes a record from the t_AppraisalOption table.
		''' </summary>
        Public Shared Function Delete(ByVal t_appraisaloption As t_AppraisalOption) As Integer
            ' Overloads taking an object delete by its key, while those taking only criteria pass
            ' Nothing for the object.
            Return Delete(t_appraisaloption, Nothing, Nothing, String.Empty)
        End Function

		''' <summary>
		''' Deletes a record from the t_AppraisalOption table.
		''' </summary>
        Public Shared Function Delete(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction) As Integer
            Return Delete(t_appraisaloption, Nothing, transaction, String.Empty)
        End Function
		
		''' <summary>
		''' Deletes a record from the t_AppraisalOption table.
		''' </summary>
		Public Shared Function Delete(ByVal t_appraisaloption As t_AppraisalOption, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(t_appraisaloption, Nothing, transaction, connectionStringName)
        End Function
		
		''' <summary>
		''' Deletes records from the t_AppraisalOption table that match the criteria.
		''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

		''' <summary>
		''' Deletes records from the t_AppraisalOption table that match the criteria.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

		''' <summary>
		''' Deletes a record from the t_AppraisalOption table by its key, or the records that match the criteria.
		''' </summary>
        Public Shared Function Delete(ByVal t_appraisaloption As t_AppraisalOption, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Deletes by key when criteria is null or empty, otherwise by the criteria text, and
            ' returns the affected row count. When criteria is empty the object must not be
            ' Nothing, because its key is read to bind the parameter.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            ' create the DbCommand
            Dim sqlCommand As New StringBuilder()
            ' Example: with empty criteria and an object whose key is 12, the statement removes
            ' rows whose t_AppraisalOptionId equals the bound value 12.
            sqlCommand.AppendFormat("delete from t_AppraisalOption")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where t_AppraisalOptionId =  {0}", db.BuildParameterName("t_AppraisalOptionId"))
            Else
                ' With criteria, no key parameter is bound, so the object argument is never read
                ' and may be Nothing.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("t_AppraisalOptionId"), DbType.Int32, t_appraisaloption.t_AppraisalOptionId)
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
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

		#End Region 'Delete Methods

        #Region "GetByCriteria Methods"
            ''' <summary>
            ''' Runs "select * from t_AppraisalOption", adding " where " and the criteria when
            ''' criteria is given, and maps the rows through BuildList. A null or empty criteria
            ''' returns all rows, and a query with no rows yields an empty list rather than Nothing.
            ''' </summary>
            Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_AppraisalOption)
                Dim sqlquery As String = "select * from t_AppraisalOption"
                If Not String.IsNullOrEmpty(criteria)  Then
                    sqlquery += " where " & criteria
                End If

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim dataReader As DbDataReader = Nothing
                Try
                    ' BuildList reads the reader to its end before the Finally block closes it.
                    ' The reader is closed even if BuildList throws part way.
                    dataReader = db.ExecuteReader(CommandType.Text, sqlquery)
                    Return BuildList(dataReader)
                Catch ex As Exception
                    Throw ex
                Finally
                    ' The reader stays Nothing when ExecuteReader itself fails, so this check
                    ' avoids a second exception in the Finally block.
                    If Not dataReader Is Nothing Then
                        If Not dataReader.IsClosed Then
                            dataReader.Close()
                        End If
                    End If
                End Try
        End Function

        Public Shared Function Retrieve() As List(Of t_AppraisalOption)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_AppraisalOption)
            Return Retrieve(criteria, String.Empty)
        End Function

            Public Shared Function RetrieveByKey(ByVal t_appraisaloptionid As Integer, ByVal connectionStringName As String) As t_AppraisalOption
                ' The key is formatted into the criteria text, e.g. 7 gives "t_AppraisalOptionId =
                ' 7". Only the first row of the result is returned, and Nothing when no row
                ' matches.
                Dim t_appraisaloptionList As List(Of t_AppraisalOption) = Retrieve(String.Format("t_AppraisalOptionId = {0}", t_appraisaloptionid), connectionStringName)
                If t_appraisaloptionList.Count = 0 Then
                    Return Nothing
                End If

                Return t_appraisaloptionList(0)
            End Function

            Public Shared Function RetrieveByKey(ByVal t_appraisaloptionid As Integer) As t_AppraisalOption
                Return RetrieveByKey(t_appraisaloptionid, String.Empty)
            End Function


        #End Region

        #Region "BuildList"

        ''' <summary>
        ''' Reads rows until Read returns False and creates one object per row. Columns are looked
        ''' up by name, so the result set must contain all seven columns.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_AppraisalOption)
            Dim returnList As New List(Of t_AppraisalOption)
            Dim obj As t_AppraisalOption
            While dataReader.Read()
                obj = New t_AppraisalOption
                    ' A NULL column skips the assignment, leaving the property at the value a
                    ' newly constructed t_AppraisalOption has.
                    If Not IsDBNull(dataReader("t_AppraisalOptionId")) Then
                        ' CInt, CStr and CDate convert the boxed provider values; a value these
                        ' conversions cannot handle raises an exception that propagates out of
                        ' Retrieve.
                        obj.t_AppraisalOptionId = CInt(dataReader("t_AppraisalOptionId"))
                    End If
                    If Not IsDBNull(dataReader("Description")) Then
                        obj.Description = CStr(dataReader("Description"))
                    End If
                    If Not IsDBNull(dataReader("Remarks")) Then
                        obj.Remarks = CStr(dataReader("Remarks"))
                    End If
                    If Not IsDBNull(dataReader("CreatedBy")) Then
                        obj.CreatedBy = CInt(dataReader("CreatedBy"))
                    End If
                    If Not IsDBNull(dataReader("CreatedOn")) Then
                        obj.CreatedOn = CDate(dataReader("CreatedOn"))
                    End If
                    If Not IsDBNull(dataReader("LastModifiedBy")) Then
                        obj.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                    End If
                    If Not IsDBNull(dataReader("LastModifiedOn")) Then
                        obj.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                    End If

                returnList.Add(obj)
            End While
            Return returnList
        End Function

		#End Region 'BuildList Method


			''' <summary>
			''' This method create the list of t_AppraisalOption objects and fill that list 
			''' for each row in DataTable. 
			''' </summary>
			Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_AppraisalOption)
				' An empty table yields Nothing, not an empty list, so callers must test for
				' Nothing.
				If dt.Rows.Count = 0 Then
					Return Nothing
				End If

				Dim t_appraisaloptionList As List(Of t_AppraisalOption) = New List(Of t_AppraisalOption)()
				' This first instance is created only to read the property list; each row below
				' gets its own new object.
				Dim t_appraisaloption As t_AppraisalOption = New t_AppraisalOption()

				'holds the properties of the entity.
				Dim propertyInfoCollection As PropertyInfo() = t_appraisaloption.[GetType]().GetProperties()

				Dim rowIndex As Integer
				For rowIndex = 0 To dt.Rows.Count - 1

					Dim dr As DataRow = dt.Rows(rowIndex)

					t_appraisaloption = New t_AppraisalOption()

					Dim propertyInfo As PropertyInfo
					' Every public property of t_AppraisalOption is filled from the column of the
					' same name, so the table needs a column for each property. A missing column
					' makes the row indexer throw.
					For Each propertyInfo In propertyInfoCollection

						If dr(propertyInfo.Name) Is DBNull.Value Then
							propertyInfo.SetValue(t_appraisaloption, Nothing, Nothing)
						Else
							' The column value is assigned as-is with no conversion, so its type
							' must be assignable to the property or SetValue throws.
							propertyInfo.SetValue(t_appraisaloption, dr(propertyInfo.Name), Nothing)
						End If

					Next

					t_appraisaloptionList.Add(t_appraisaloption)

				Next

				t_appraisaloption = Nothing
				propertyInfoCollection = Nothing

				Return t_appraisaloptionList
			End Function


			''' <summary>
			''' This method create the DataTable object and fill that DataTable with list of
			''' the t_AppraisalOption objects. 
			''' </summary>
            Public Shared Function ToDataTable(ByVal t_appraisaloptionList As List(Of t_AppraisalOption)) As DataTable
                ' An empty list yields Nothing; the list itself must not be Nothing, since Count
                ' is read at once.
                If t_appraisaloptionList.Count = 0 Then
                    Return Nothing
                End If

                ' Columns are taken from the runtime type of the first item, so every item is
                ' expected to expose the same properties.
                Dim t_appraisaloption As t_AppraisalOption = t_appraisaloptionList.Item(0)

                'holds the properties of the entity.
                Dim propertyInfoCollection As PropertyInfo() = t_appraisaloption.GetType().GetProperties()

                Dim dt As DataTable = New DataTable()

                Dim colIndex As Integer = 0

                While colIndex < propertyInfoCollection.Length

                    Dim propertyInfo As PropertyInfo = propertyInfoCollection(colIndex)

                      ' DataColumn cannot take a Nullable type, so for a generic property type the
                      ' type argument is extracted from its name. For
                      ' "System.Nullable`1[System.Int32]", the text from "[" onward is
                      ' "[System.Int32]", and stripping the brackets leaves "System.Int32".
                      ' Type.GetType then resolves that name case-insensitively and returns
                      ' Nothing instead of throwing when it is not found.
                      If propertyInfo.PropertyType.IsGenericType Then
            dt.Columns.Add(New DataColumn(propertyInfo.Name,System.Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
      Else
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
      End if
                    colIndex += 1
                End While

                Dim rowIndex As Integer = 0
                Dim dr As DataRow

                While rowIndex < t_appraisaloptionList.Count

                    t_appraisaloption = t_appraisaloptionList(rowIndex)

                    dr = dt.NewRow()

                    For Each propertyInfo As PropertyInfo In propertyInfoCollection
                        ' Nothing becomes DBNull because a DataRow represents a missing field with
                        ' DBNull.
                        If propertyInfo.GetValue(t_appraisaloption, Nothing) Is Nothing Then
                            dr(propertyInfo.Name) = DBNull.Value
                        Else
                            dr(propertyInfo.Name) = propertyInfo.GetValue(t_appraisaloption, Nothing)
                        End If
                    Next

                    ' Each filled row is added in list order, so row i of the table corresponds to
                    ' item i of the list.
                    dt.Rows.Add(dr)
                    rowIndex += 1
                End While

                dr = Nothing
                propertyInfoCollection = Nothing
                t_appraisaloption = Nothing

                Return dt
            End Function
	End Class
End Namespace
