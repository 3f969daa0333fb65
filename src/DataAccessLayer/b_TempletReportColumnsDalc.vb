#Region "Namespace Reference"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' This class is used for performing minimal database operations on table b_TempletReportColumns.
	''' This class uses the Microsoft Enterprise Library Data Access application block.
	''' </summary>
	Public Class b_TempletReportColumnsDalc

		''' <summary>
		''' Inserts on the default connection with no transaction. The generated key goes into a
		''' local and is then dropped, so callers who need the new TempletColumnsId must use an
		''' overload with the ByRef argument.
		''' </summary>
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns )				
			Dim TempletColumnsId As Integer = 0
			Insert(b_templetreportcolumns, Nothing,String.Empty,TempletColumnsId )
		End Sub	

		''' <summary>
		''' Inserts against the named connection string with no transaction. The generated key is
		''' discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns , ByVal connectionStringName As String )		
			Dim TempletColumnsId As Integer = 0
			Insert(b_templetreportcolumns, Nothing,connectionStringName,TempletColumnsId)
		End Sub	

		''' <summary>
		''' Passing String.Empty as the connection name makes the full Insert fall back to
		''' ConfigManager.ConnectionStringName. The generated key comes back through
		''' TempletColumnsId.
		''' </summary>
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns , ByRef TempletColumnsId As Integer )				
			Insert(b_templetreportcolumns, Nothing,String.Empty,TempletColumnsId  )
		End Sub	

		''' <summary>
		''' Uses the named connection with no transaction. TempletColumnsId receives the identity
		''' value created by this insert.
		''' </summary>
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns , ByVal connectionStringName As String , ByRef TempletColumnsId As Integer )		
			Insert(b_templetreportcolumns, Nothing, connectionStringName,TempletColumnsId)
		End Sub	

		''' <summary>
		''' Runs the insert inside the caller's transaction on the default connection. The caller
		''' owns commit, rollback and closing, because the full Insert closes the connection only
		''' when no transaction is given.
		''' </summary>
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction, ByRef TempletColumnsId As Integer )	
			Insert(b_templetreportcolumns, transaction, String.Empty,TempletColumnsId )
		End Sub		

		''' <summary>
		''' Runs inside the caller's transaction with a named connection string. The generated key
		''' is discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String )		
			Dim TempletColumnsId As Integer = 0
			Insert(b_templetreportcolumns, transaction, connectionStringName,TempletColumnsId )
		End Sub	

		''' <summary>
		''' Runs inside the caller's transaction on the default connection. The generated key is
		''' discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction)		
			Dim TempletColumnsId As Integer = 0
			Insert(b_templetreportcolumns, transaction, String.Empty,TempletColumnsId )
		End Sub		

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' This method inserts a record into the b_TempletReportColumns table.
		''' </summary>
		''' <param name="b_templetreportcolumns">A Model class object of type b_TempletReportColumns for which a record needs to be inserted.</param>
		''' ----------------------------------------------------------------------------- 		
		Public Shared Sub Insert(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TempletColumnsId As Integer )	
			' Every full method here chooses its database the same way. A Nothing or empty name
			' selects ConfigManager.ConnectionStringName, and any other text is passed to
			' DatabaseFactory as a configured connection name.
			Dim db As Database		
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)		
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)	
			End If
			Dim dbCommand As DbCommand			
			Dim sqlQuery As StringBuilder = New StringBuilder()	
			' The statement is one batch: an INSERT with one named placeholder per column,
			' followed by "select scope_identity()". This lets ExecuteScalar return the identity
			' value created in the same scope. TempletColumnsId is not in the column list; its
			' value is the one scope_identity reads back.
			sqlQuery.Append("insert into b_TempletReportColumns(")		
			sqlQuery.Append("[TempletReportId], [ColumnName], [PrintOrder], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")							
			sqlQuery.Append(") values( ")	
			' BuildParameterName adds the provider's prefix, so on SQL Server the values read
			' "@TempletReportId, @ColumnName, ...". The same call is repeated when each parameter
			' is added below, which keeps placeholder and parameter names identical.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("TempletReportId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ColumnName"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PrintOrder"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")	
			sqlQuery.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			' One Object holder is reused for every column. It is set either to the model value or
			' to DBNull.Value, so unset properties are written as SQL NULL rather than left
			' without a parameter value.
			Dim DbParamter As Object
						
			If b_templetreportcolumns.TempletReportId.HasValue Then
				DbParamter = b_templetreportcolumns.TempletReportId
			Else
				DbParamter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportId"), DbType.Int32, DbParamter)
			
			' ColumnName is a String, so Nothing rather than HasValue marks it as unset. An empty
			' string is still inserted as an empty string.
			If Not b_templetreportcolumns.ColumnName Is Nothing Then
				DbParamter = b_templetreportcolumns.ColumnName
			Else
				DbParamter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ColumnName"), DbType.String, DbParamter)
			
			If b_templetreportcolumns.PrintOrder.HasValue Then
				DbParamter = b_templetreportcolumns.PrintOrder
			Else
				DbParamter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PrintOrder"), DbType.Int32, DbParamter)
			
			If b_templetreportcolumns.CreatedBy.HasValue Then
				DbParamter = b_templetreportcolumns.CreatedBy
			Else
				DbParamter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DbParamter)
			
			' A date counts as unset both when it has no value and when it holds
			' DateTime.MinValue. A default-initialised date is therefore stored as NULL rather
			' than as year 1, which SQL Server's datetime type cannot hold.
			If b_templetreportcolumns.CreatedOn.HasValue AndAlso b_templetreportcolumns.CreatedOn.Value <> DateTime.MinValue Then
				DbParamter = b_templetreportcolumns.CreatedOn
			Else
				DbParamter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DbParamter)
			
			If b_templetreportcolumns.LastModifiedBy.HasValue Then
				DbParamter = b_templetreportcolumns.LastModifiedBy
			Else
				DbParamter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DbParamter)
			
			If b_templetreportcolumns.LastModifiedOn.HasValue AndAlso b_templetreportcolumns.LastModifiedOn.Value <> DateTime.MinValue Then
				DbParamter = b_templetreportcolumns.LastModifiedOn
			Else
				DbParamter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DbParamter)


			' ExecuteScalar returns the scope_identity value, which SQL Server types as decimal.
			' CInt converts it to Integer, so an identity above Int32.MaxValue would overflow
			' here.
			Try	
				If transaction Is Nothing Then
					TempletColumnsId = CInt(db.ExecuteScalar(dbCommand))
				Else
					TempletColumnsId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If		
			Catch ex As Exception
				Throw ex
			Finally	
				' The connection is closed only when no transaction was passed. A transaction's
				' connection stays open so further statements can join the same transaction.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub 

		''' <summary>
		''' With no criteria and no transaction, the row is matched by the model's TempletColumnsId.
		''' </summary>
		Public Shared Function Update(ByVal b_templetreportcolumns As b_TempletReportColumns) As Integer
			Return Update(b_templetreportcolumns, Nothing, Nothing, String.Empty)	
		End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction on the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction) As Integer
            Return Update(b_templetreportcolumns, Nothing, transaction, String.Empty)
        End Function

		''' <summary>
		''' Key-based update inside the caller's transaction on the named connection string.
		''' </summary>
		Public Shared Function Update(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(b_templetreportcolumns, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria text replaces the key match and is appended verbatim after "where", so it
		''' must be valid SQL for this table and may affect many rows. In this case the model's
		''' TempletColumnsId is ignored.
		''' </summary>
		Public Shared Function Update(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal criteria As String) As Integer
			Return Update(b_templetreportcolumns, criteria, Nothing, String.Empty)	
		End Function

        ''' <summary>
        ''' Criteria-based update on the named connection, with no transaction.
        ''' </summary>
        Public Shared Function Update(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_templetreportcolumns, criteria, Nothing, connectionStringName)
        End Function

		''' <summary>
		''' Criteria-based update inside the caller's transaction on the default connection.
		''' </summary>
		Public Shared Function Update(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(b_templetreportcolumns, criteria, transaction, String.Empty)
		End Function

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' This method updates a record in the b_TempletReportColumns table.
		''' </summary>
		''' <param name="b_templetreportcolumns">A Model class object of type b_TempletReportColumns for which a record needs to be updated.</param>
		''' ----------------------------------------------------------------------------- 	
        Public Shared Function Update(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Returns the affected-row count reported by ExecuteNonQuery. It returns 0 without
            ' contacting the database when the model carries no set fields.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            ' The SET list is built only from fields the model carries: nullable properties with
            ' HasValue, plus a non-Nothing ColumnName. A comma goes before each term whenever the
            ' builder already holds text. For example, with only ColumnName and PrintOrder set on
            ' SQL Server, the builder becomes "ColumnName = @ColumnName, PrintOrder =
            ' @PrintOrder", and all other columns keep their stored values.
            Dim sqlQuery As New StringBuilder()
            If b_templetreportcolumns.TempletReportId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TempletReportId = {0}", db.BuildParameterName("TempletReportId"))

            End If
            If Not b_templetreportcolumns.ColumnName Is Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ColumnName = {0}", db.BuildParameterName("ColumnName"))

            End If
            If b_templetreportcolumns.PrintOrder.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("PrintOrder = {0}", db.BuildParameterName("PrintOrder"))

            End If
            If b_templetreportcolumns.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

            End If
            ' Unlike Insert, a CreatedOn of DateTime.MinValue still enters the SET list here. It
            ' is turned into NULL later, when its parameter is added.
            If b_templetreportcolumns.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

            End If
            If b_templetreportcolumns.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

            End If
            If b_templetreportcolumns.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

            End If

            ' With no set fields no UPDATE statement can be formed, so the method returns 0 before
            ' building a command.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' The key match uses a named parameter, whose value is added after the SET parameters.
            ' Supplied criteria text is pasted in unchanged and adds no parameter.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  TempletColumnsId = {0}", db.BuildParameterName("TempletColumnsId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set " prefix is inserted at position 0 only at this point, because
            ' the comma logic above needs the builder to stay empty until the first SET term. An
            ' example result is "update b_TempletReportColumns set PrintOrder = @PrintOrder  where
            ' TempletColumnsId = @TempletColumnsId".
            sqlQuery.Insert(0, "update b_TempletReportColumns set ")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Parameters are added under exactly the same conditions as the SET terms, so every
            ' placeholder gets a value and no extra parameter is sent. Int32.MinValue works as a
            ' marker that clears a column: a TempletReportId of Int32.MinValue writes NULL instead
            ' of the number.
            If b_templetreportcolumns.TempletReportId.HasValue Then
                If b_templetreportcolumns.TempletReportId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportId"), DbType.Int32, b_templetreportcolumns.TempletReportId)
                End If
            End If
            ' ColumnName has no clearing marker. Update can set it to any string, including an
            ' empty one, but cannot set it to NULL; Nothing leaves the stored value unchanged.
            If Not b_templetreportcolumns.ColumnName Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ColumnName"), DbType.String, b_templetreportcolumns.ColumnName)
            End If
            If b_templetreportcolumns.PrintOrder.HasValue Then
                If b_templetreportcolumns.PrintOrder.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrintOrder"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrintOrder"), DbType.Int32, b_templetreportcolumns.PrintOrder)
                End If
            End If
            If b_templetreportcolumns.CreatedBy.HasValue Then
                If b_templetreportcolumns.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_templetreportcolumns.CreatedBy)
                End If
            End If
            ' DateTime.MinValue is the clearing marker for dates, so CreatedOn = DateTime.MinValue
            ' writes NULL to the column.
            If b_templetreportcolumns.CreatedOn.HasValue Then
                If b_templetreportcolumns.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_templetreportcolumns.CreatedOn)
                End If
            End If
            If b_templetreportcolumns.LastModifiedBy.HasValue Then
                If b_templetreportcolumns.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templetreportcolumns.LastModifiedBy)
                End If
            End If
            If b_templetreportcolumns.LastModifiedOn.HasValue Then
                If b_templetreportcolumns.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templetreportcolumns.LastModifiedOn)
                End If
            End If

            ' This parameter is added only in the key-match case, mirroring the WHERE choice
            ' above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TempletColumnsId"), DbType.Int32, b_templetreportcolumns.TempletColumnsId)
            End If

            ' Connection handling matches Insert: the connection is closed here only when no
            ' transaction was passed.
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
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
        ''' <summary>
        ''' Deletes the row whose TempletColumnsId equals the model's key, on the default connection
        ''' with no transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal b_templetreportcolumns As b_TempletReportColumns) As Integer
            Return Delete(b_templetreportcolumns, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_templetreportcolumns, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction on the named connection string.
        ''' </summary>
        Public Shared Function Delete(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_templetreportcolumns, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass Nothing for the model, so criteria must be non-empty.
        ''' With empty criteria, the full Delete takes the key path and reads the key from a Nothing
        ''' model.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Criteria-based delete on the named connection string, with no transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' This method deletes records from the b_TempletReportColumns table by the primary key or by criteria.
        ''' </summary>
        ''' <param name="b_templetreportcolumns">Model class object of type b_TempletReportColumns for which a record needs to be deleted.</param>
        ''' ----------------------------------------------------------------------------- 
        Public Shared Function Delete(ByVal b_templetreportcolumns As b_TempletReportColumns, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            ' The statement takes one of two forms. The first is "delete from
            ' b_TempletReportColumns where TempletColumnsId = @TempletColumnsId", with the model's
            ' key as its only parameter. The second appends the criteria text verbatim and may
            ' remove any number of rows; the returned count shows how many were removed.
            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from b_TempletReportColumns")
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where TempletColumnsId =  {0}", db.BuildParameterName("TempletColumnsId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


            ' The key parameter is added only when the WHERE clause above uses the placeholder, so
            ' placeholder and parameter always match.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TempletColumnsId"), DbType.Int32, b_templetreportcolumns.TempletColumnsId)
            End If

            ' The connection is closed here only when this method used its own connection; a
            ' transaction's connection is left open for the caller.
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
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function 
	

		''' <summary>
		''' With no criteria, Retrieve returns every row of the table on the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of b_TempletReportColumns)
			Return Retrieve(String.Empty,String.Empty)
		End Function

		''' <summary>
		''' Filters with the given criteria on the default connection.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_TempletReportColumns)
			Return Retrieve(criteria,String.Empty)
		End Function

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' This method selects the records from the b_TempletReportColumns table that match the criteria.
		''' </summary>
		''' <param name="criteria">Criteria can be defined using columns of the b_TempletReportColumns table.<example>TempletReportId = 2 and PrintOrder = 3</example></param>
		''' ----------------------------------------------------------------------------- 
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_TempletReportColumns)
			' Criteria are appended after " where " unchanged and without parameters. For example,
			' "PrintOrder > 2" yields "select * from b_TempletReportColumns where PrintOrder > 2",
			' while empty criteria select all rows.
			Dim sqlQuery As String = "select * from b_TempletReportColumns"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery &= " where " & criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
		
			' The reader is declared outside the Try so that Finally can close it even when
			' BuildList throws partway through. BuildList never closes it, so releasing the reader
			' depends on this block.
			Dim dataReader As DbDataReader = Nothing
			Try
				' Reads have no transaction overload; each query runs through the chosen database
				' on a connection the library provides for the reader.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				Return BuildList(dataReader)	
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function


		Public Shared Function RetrieveByKey(ByVal templetcolumnsid As Integer) As b_TempletReportColumns
			Return RetrieveByKey(templetcolumnsid,String.Empty)
		End Function

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' This method selects a record from the b_TempletReportColumns table by its primary key.
		''' </summary>
		''' ----------------------------------------------------------------------------- 
		Public Shared Function RetrieveByKey(ByVal templetcolumnsid As Integer, ByVal connectionStringName As String) As b_TempletReportColumns
			' The key is formatted directly into the criteria, so 42 gives "TempletColumnsId =
			' 42", and the lookup reuses Retrieve. Because the value is an Integer, the text is
			' always a plain number. The method returns Nothing when no row matches and takes only
			' the first row if several do.
			Dim b_templetreportcolumnsList As List(Of b_TempletReportColumns) = Retrieve(String.Format("TempletColumnsId = {0}", templetcolumnsid), connectionStringName)
			If b_templetreportcolumnsList.Count = 0 Then
				Return Nothing
			Else
				Return b_templetreportcolumnsList(0)
			End If
		End Function

		''' <summary>
		''' Each row is mapped by column name, so the result set must contain all eight columns read
		''' here. NULL columns are skipped, which leaves those properties at whatever the model's
		''' constructor sets. Rows keep the reader's order, and an empty result gives an empty list
		''' rather than Nothing.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_TempletReportColumns)
			Dim b_templetreportcolumnsList As List(Of b_TempletReportColumns) = New List(Of b_TempletReportColumns)
			Do While dataReader.Read()
				Dim b_templetreportcolumns As B_TempletReportColumns = New b_TempletReportColumns()
				If Not IsDBNull(dataReader("TempletColumnsId")) Then
					b_templetreportcolumns.TempletColumnsId = CType(dataReader("TempletColumnsId"), Integer)
				End If
				If Not IsDBNull(dataReader("TempletReportId")) Then
					b_templetreportcolumns.TempletReportId = CType(dataReader("TempletReportId"), Integer)
				End If
				If Not IsDBNull(dataReader("ColumnName")) Then
					b_templetreportcolumns.ColumnName = CType(dataReader("ColumnName"), String)
				End If
				If Not IsDBNull(dataReader("PrintOrder")) Then
					b_templetreportcolumns.PrintOrder = CType(dataReader("PrintOrder"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					b_templetreportcolumns.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					b_templetreportcolumns.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					b_templetreportcolumns.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					b_templetreportcolumns.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				b_templetreportcolumnsList.Add(b_templetreportcolumns)
			Loop

			Return b_templetreportcolumnsList
		End Function


		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of b_TempletReportColumns)
            ' An empty table gives Nothing, not an empty list, unlike BuildList, so callers must
            ' check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim b_templetreportcolumnslist As List(Of b_TempletReportColumns)
            b_templetreportcolumnslist = New List(Of b_TempletReportColumns)
            Dim b_templetreportcolumns As New b_TempletReportColumns()
            Dim dr As DataRow
            ' Property metadata is read once from a throwaway instance and reused for every row.
            ' Each property returned by GetProperties needs a DataTable column of the same name,
            ' because dr(pi.Name) fails for a missing column. Every property also needs a setter,
            ' since each one is assigned.
            Dim pis As PropertyInfo() = b_templetreportcolumns.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                b_templetreportcolumns = New b_TempletReportColumns()
                For Each pi As PropertyInfo In pis
                    ' DBNull becomes Nothing, which leaves a nullable property without a value.
                    ' Other values are assigned as stored, so each column's type must already
                    ' match its property, because SetValue does not convert; for example, an Int64
                    ' column cannot fill an Integer property.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(b_templetreportcolumns, Nothing, Nothing)
                    Else
                        pi.SetValue(b_templetreportcolumns, dr(pi.Name), Nothing)
                    End If
                Next
                b_templetreportcolumnslist.Add(b_templetreportcolumns)
            Next
            b_templetreportcolumns = Nothing
            pis = Nothing
            Return b_templetreportcolumnslist
		End Function


		Public Shared Function ToDataTable(ByVal b_templetreportcolumnsList As List(Of b_TempletReportColumns)) As DataTable
            ' An empty list gives Nothing rather than an empty table. The column layout is taken
            ' from the first item's runtime type.
            If b_templetreportcolumnsList.Count = 0 Then
                Return Nothing
            End If

            Dim pis As PropertyInfo() = b_templetreportcolumnsList.Item(0).GetType().GetProperties()

            Dim dt As DataTable = New DataTable
            For i = 0 To pis.Length - 1
                Dim pi = pis(i)
                ' DataColumn does not accept Nullable types, so the underlying type is recovered
                ' from the type name. For Nullable(Of Integer), ToString gives
                ' "System.Nullable`1[System.Int32]", the text from "[" onward is "[System.Int32]",
                ' and removing the brackets leaves "System.Int32". Type.GetType then resolves that
                ' name case-insensitively without throwing.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next

            Dim b_templetreportcolumns As b_TempletReportColumns = Nothing
            Dim dr As DataRow
            For i = 0 To b_templetreportcolumnsList.Count - 1
                b_templetreportcolumns = b_templetreportcolumnsList(i)
                dr = dt.NewRow()
                For j = 0 To pis.Length - 1
                    Dim pi = pis(j)
                    ' Nothing values, including nullables without a value, become DBNull so the
                    ' typed column accepts them. All other values are stored as the property
                    ' returns them.
                    If pi.GetValue(b_templetreportcolumns, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(b_templetreportcolumns, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            pis = Nothing
            Return dt
		End Function
	End Class
End Namespace
