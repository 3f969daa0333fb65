' Maps rows of the r_RatioFormulaAccountHead table to and from model objects through Enterprise
' Library's Database abstraction, offering insert, partial update, delete, select and DataTable
' conversion as shared methods. Each public overload fills in defaults and forwards to one
' full-argument worker per operation. That worker picks the configured default connection string
' when none is given, builds parameterised SQL text and runs it either on its own or inside a
' caller's DbTransaction. Reads go through Retrieve, which hands its data reader to BuildList to
' build model objects; RetrieveByKey is Retrieve with a key filter. No state is kept between
' calls, so calls need no particular order. Optional criteria strings are pasted into the SQL as
' written.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Holds no fields; every method is Shared and obtains a Database from DatabaseFactory within
	''' the call, so the class needs no setup before use.
	''' </summary>
	Public Class r_RatioFormulaAccountHeadDalc
	

#Region "Insert Overloads"
		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead)
            ' The new key is written into this local and then dropped; callers that need the
            ' generated id use the overloads with a ByRef RatioFormulaAccountHeadId.
            Dim RatioFormulaAccountHeadId As Integer = 0
			Insert(r_ratioformulaaccounthead, Nothing, String.Empty, RatioFormulaAccountHeadId)
		End Sub

		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal connectionStringName As String)
            Dim RatioFormulaAccountHeadId As Integer = 0
			Insert(r_ratioformulaaccounthead, Nothing, connectionStringName, RatioFormulaAccountHeadId)
		End Sub

		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database and returns its new RatioFormulaAccountHeadId.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByRef RatioFormulaAccountHeadId As Integer)
			' A Nothing transaction and an empty connection name mean a command that runs on its
			' own against the default connection.
			Insert(r_ratioformulaaccounthead, Nothing, String.Empty, RatioFormulaAccountHeadId)
		End Sub

		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database and returns its new RatioFormulaAccountHeadId.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal connectionStringName As String, ByRef RatioFormulaAccountHeadId As Integer)
			Insert(r_ratioformulaaccounthead, Nothing, connectionStringName, RatioFormulaAccountHeadId)
		End Sub

		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database using a transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction, ByRef RatioFormulaAccountHeadId As Integer)
			Insert(r_ratioformulaaccounthead, transaction, String.Empty, RatioFormulaAccountHeadId)
		End Sub
	
		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database using a transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim RatioFormulaAccountHeadId As Integer = 0
			Insert(r_ratioformulaaccounthead, transaction, connectionStringName, RatioFormulaAccountHeadId)
		End Sub

		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database using a transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction)
            Dim RatioFormulaAccountHeadId As Integer = 0
			Insert(r_ratioformulaaccounthead, transaction, String.Empty, RatioFormulaAccountHeadId)
		End Sub

		''' <summary>
		''' Inserts a r_RatioFormulaAccountHead into the database using a transaction and returns its new RatioFormulaAccountHeadId.
		''' </summary>
		Public Shared Sub Insert(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RatioFormulaAccountHeadId As Integer)

			' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so every
			' overload passing String.Empty uses the application's default database.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim value As Object
			Dim sqlCommand As New StringBuilder()
			' The column list and the values list below must stay in the same order, six entries
			' each; RatioFormulaAccountHeadId is left out and its value comes back from
			' scope_identity() instead.
			sqlCommand.Append("insert into r_RatioFormulaAccountHead(")
				sqlCommand.Append("[RatioFormulaId], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
				' BuildParameterName adds the provider's parameter prefix, so on SQL Server the
				' text reads values( @RatioFormulaId, @AccountHeadId, ... ); the same call names
				' the parameters added below, which keeps placeholders and parameters matched.
				sqlCommand.AppendFormat("{0}", db.BuildParameterName("RatioFormulaId"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
				sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			
			' Batched into the same command after the insert, scope_identity() returns the
			' identity value created in this scope, which ExecuteScalar reads as the first column
			' of the first row.
			sqlCommand.Append(" select scope_identity()")

		
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

					' Insert writes a Nothing property as NULL and always sends all six columns.
					' Unlike Update, only DateTime.MinValue is checked here, and sent as NULL.
					If r_ratioformulaaccounthead.RatioFormulaId IsNot Nothing Then
						value = r_ratioformulaaccounthead.RatioFormulaId
					Else
						value = DBNull.Value
					End If
						' Parameters are bound by name, so the order of AddInParameter calls need
						' not follow the text, but each name must match a placeholder built above.
						db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaId"), DbType.Int32, value)
					If r_ratioformulaaccounthead.AccountHeadId IsNot Nothing Then
						value = r_ratioformulaaccounthead.AccountHeadId
					Else
						value = DBNull.Value
					End If
						db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)
					If r_ratioformulaaccounthead.CreatedBy IsNot Nothing Then
						value = r_ratioformulaaccounthead.CreatedBy
					Else
						value = DBNull.Value
					End If
						db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
					' AndAlso stops before .Value when CreatedOn is Nothing; evaluating .Value on
					' an empty nullable would throw InvalidOperationException.
					If r_ratioformulaaccounthead.CreatedOn IsNot Nothing AndAlso r_ratioformulaaccounthead.CreatedOn.Value <> DateTime.MinValue Then
						value = r_ratioformulaaccounthead.CreatedOn
					Else
						value = DBNull.Value
					End If
						db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
					If r_ratioformulaaccounthead.LastModifiedBy IsNot Nothing Then
						value = r_ratioformulaaccounthead.LastModifiedBy
					Else
						value = DBNull.Value
					End If
						db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
					If r_ratioformulaaccounthead.LastModifiedOn IsNot Nothing AndAlso r_ratioformulaaccounthead.LastModifiedOn.Value <> DateTime.MinValue Then
						value = r_ratioformulaaccounthead.LastModifiedOn
					Else
						value = DBNull.Value
					End If
						db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

			Try
				If transaction Is Nothing Then
					' scope_identity() yields a numeric value that CInt converts to Integer; a
					' DBNull result would make CInt throw instead of returning a key.
					RatioFormulaAccountHeadId = CInt(db.ExecuteScalar(dbCommand))
				Else
					' Runs on the transaction's connection, so the insert commits or rolls back
					' together with the caller's other work in that transaction.
					RatioFormulaAccountHeadId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Only a call made without a transaction owns its connection and closes it here if
				' it is still open; with a transaction the connection is left open for the caller
				' to commit or roll back.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try


		End Sub
#End Region

#Region "Update Overloads"
		''' <summary>
		''' Updates a r_RatioFormulaAccountHead in the database.
		''' </summary>
		Public Shared Function Update(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead) As Integer
			' Empty criteria routes to the key-based WHERE clause, so the entity's
			' RatioFormulaAccountHeadId selects the single row to change.
			Return Update(r_ratioformulaaccounthead, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a r_RatioFormulaAccountHead in the database using a transaction.
		''' </summary>
		Public Shared Function Update(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction) As Integer
			Return Update(r_ratioformulaaccounthead, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a r_RatioFormulaAccountHead in the database using a transaction.
		''' </summary>
		Public Shared Function Update(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(r_ratioformulaaccounthead, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a r_RatioFormulaAccountHead in the database.
		''' </summary>
		Public Shared Function Update(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal criteria As String) As Integer
			' With criteria, the WHERE clause is the given text and the entity's
			' RatioFormulaAccountHeadId is ignored, so every matching row gets the same SET
			' values.
			Return Update(r_ratioformulaaccounthead, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a r_RatioFormulaAccountHead in the database.
		''' </summary>
		Public Shared Function Update(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(r_ratioformulaaccounthead, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a r_RatioFormulaAccountHead in the database using a transaction.
		''' </summary>
		Public Shared Function Update(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(r_ratioformulaaccounthead, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a r_RatioFormulaAccountHead in the database using a transaction.
		''' </summary>
		Public Shared Function Update(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
		
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()

					' Only properties that are not Nothing enter the SET list, so Nothing means
					' leave that column unchanged; a comma is added only when something already
					' precedes it. Example: with only AccountHeadId and LastModifiedOn set, the
					' list is AccountHeadId = @AccountHeadId, LastModifiedOn = @LastModifiedOn.
					If r_ratioformulaaccounthead.RatioFormulaId IsNot Nothing Then
							If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
							sqlCommand.Append(", ")
						End If
						sqlCommand.AppendFormat("RatioFormulaId = {0}", db.BuildParameterName("RatioFormulaId"))
					End If

					If r_ratioformulaaccounthead.AccountHeadId IsNot Nothing Then
							If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
							sqlCommand.Append(", ")
						End If
						sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
					End If

					If r_ratioformulaaccounthead.CreatedBy IsNot Nothing Then
							If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
							sqlCommand.Append(", ")
						End If
						sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
					End If

					If r_ratioformulaaccounthead.CreatedOn IsNot Nothing Then
							If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
							sqlCommand.Append(", ")
						End If
						sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
					End If

					If r_ratioformulaaccounthead.LastModifiedBy IsNot Nothing Then
							If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
							sqlCommand.Append(", ")
						End If
						sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
					End If

					If r_ratioformulaaccounthead.LastModifiedOn IsNot Nothing Then
							If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
							sqlCommand.Append(", ")
						End If
						sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
					End If


			' When all six properties are Nothing the SET list is empty; returning 0 here avoids
			' sending an update with no assignments and reports no rows affected without touching
			' the database.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' Continuing the example, the key path appends where RatioFormulaAccountHeadId =
			' @RatioFormulaAccountHeadId; criteria such as RatioFormulaId = 3 instead updates
			' every row it matches.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  RatioFormulaAccountHeadId = {0}", db.BuildParameterName("RatioFormulaAccountHeadId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			' The update prefix is inserted last because the length check above relies on the
			' builder holding only the SET list.
			sqlCommand.Insert(0, "update r_RatioFormulaAccountHead set ")

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
	
					' This pass repeats the IsNot Nothing tests of the text pass, so each
					' placeholder gets exactly one parameter; changing a test in one pass and not
					' the other leaves a placeholder unbound or a parameter unused.
					If r_ratioformulaaccounthead.RatioFormulaId IsNot Nothing Then
						' Integer.MinValue is the sentinel for writing NULL: a property set to
						' Integer.MinValue clears the column, whereas Nothing leaves it untouched.
						If r_ratioformulaaccounthead.RatioFormulaId.Value = Integer.MinValue Then
							db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaId"), DbType.Int32, DBNull.Value)
						Else
							db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaId"), DbType.Int32, r_ratioformulaaccounthead.RatioFormulaId)
						End If
					End If

					If r_ratioformulaaccounthead.AccountHeadId IsNot Nothing Then
						If r_ratioformulaaccounthead.AccountHeadId.Value = Integer.MinValue Then
							db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
						Else
							db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, r_ratioformulaaccounthead.AccountHeadId)
						End If
					End If

					If r_ratioformulaaccounthead.CreatedBy IsNot Nothing Then
						If r_ratioformulaaccounthead.CreatedBy.Value = Integer.MinValue Then
							db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
						Else
							db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, r_ratioformulaaccounthead.CreatedBy)
						End If
					End If

					If r_ratioformulaaccounthead.CreatedOn IsNot Nothing Then
						' Date.MinValue plays the same role for the date columns, so a CreatedOn
						' of Date.MinValue stores NULL.
						If r_ratioformulaaccounthead.CreatedOn.Value = Date.MinValue Then
							db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
						Else
							db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, r_ratioformulaaccounthead.CreatedOn)
						End If
					End If

					If r_ratioformulaaccounthead.LastModifiedBy IsNot Nothing Then
						If r_ratioformulaaccounthead.LastModifiedBy.Value = Integer.MinValue Then
							db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
						Else
							db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, r_ratioformulaaccounthead.LastModifiedBy)
						End If
					End If

					If r_ratioformulaaccounthead.LastModifiedOn IsNot Nothing Then
						If r_ratioformulaaccounthead.LastModifiedOn.Value = Date.MinValue Then
							db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
						Else
							db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, r_ratioformulaaccounthead.LastModifiedOn)
						End If
					End If

			' The key parameter is bound only on the key path, matching the placeholder added
			' there; criteria text carries no parameters of its own.
			If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaAccountHeadId"), DbType.Int32, r_ratioformulaaccounthead.RatioFormulaAccountHeadId)
			End If

			Try
				If transaction Is Nothing Then
					' Returns the row count reported by ExecuteNonQuery; 0 means no row matched
					' the key or the criteria.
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
		
#End Region

#Region "Delete Overloads"
		''' <summary>
		''' Deletes a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function Delete(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead) As Integer
			' Deletes by the entity's key, so the entity must not be Nothing on this path.
			Return Delete(r_ratioformulaaccounthead, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a r_RatioFormulaAccountHead from the database using a transaction.
		''' </summary>
		Public Shared Function Delete(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction) As Integer
			Return Delete(r_ratioformulaaccounthead, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a r_RatioFormulaAccountHead from the database using a transaction.
		''' </summary>
		Public Shared Function Delete(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(r_ratioformulaaccounthead, Nothing, transaction, connectionStringName)
		End Function
		

		''' <summary>
		''' Criteria-only overloads pass Nothing for the entity, so criteria must be non-empty; an
		''' empty string would take the key path and read the key from Nothing.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Deletes a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function Delete(ByVal r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
		
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()

			' Example: the key path yields delete from r_RatioFormulaAccountHead where
			' RatioFormulaAccountHeadId = @RatioFormulaAccountHeadId, while criteria
			' RatioFormulaId = 3 yields delete from r_RatioFormulaAccountHead where RatioFormulaId
			' = 3.
			sqlCommand.AppendFormat("delete from r_RatioFormulaAccountHead")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where RatioFormulaAccountHeadId =  {0}", db.BuildParameterName("RatioFormulaAccountHeadId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			If String.IsNullOrEmpty(criteria) Then
				' The entity is read only when criteria is empty, which is why the criteria
				' overloads can pass Nothing for it.
				db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaAccountHeadId"), DbType.Int32, r_ratioformulaaccounthead.RatioFormulaAccountHeadId)
			End If

			Try
				If transaction Is Nothing Then
					' The result is the number of rows deleted, which can exceed 1 when criteria
					' match several rows.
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
#End Region

		''' <summary>
		''' Retrieves a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)
			' select * returns every column; BuildList reads columns by name, so the table must
			' have the seven columns it expects, while extra columns are ignored.
			Dim sqlCommand As String = "select * from r_RatioFormulaAccountHead"
			' Empty criteria returns the whole table; otherwise criteria is appended as written as
			' the WHERE condition.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand = sqlCommand & " where " & criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' This overload of ExecuteReader takes no transaction, so Retrieve runs outside
				' any transaction passed to the insert, update or delete methods.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' Closing in Finally releases the reader whether BuildList finishes or throws; the
				' IsClosed check skips a reader that is already closed.
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal ratioformulaaccountheadid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.r_RatioFormulaAccountHead
			' The integer is formatted straight into the criteria, so a key of 42 produces select
			' * from r_RatioFormulaAccountHead where RatioFormulaAccountHeadId = 42.
			Dim r_ratioformulaaccountheadList As List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead) = Retrieve(String.Format("RatioFormulaAccountHeadId = {0}", ratioformulaaccountheadid), connectionStringName)
			' No match returns Nothing rather than throwing; if several rows matched, only the
			' first in reader order would be returned.
			If r_ratioformulaaccountheadList.Count = 0 Then
				Return Nothing
			End If
			Return r_ratioformulaaccountheadList(0)
		End Function

		''' <summary>
		''' Retrieves a r_RatioFormulaAccountHead from the database.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal ratioformulaaccountheadid As Integer) As Pelravia.Bank.Model.r_RatioFormulaAccountHead
			Return RetrieveByKey(ratioformulaaccountheadid, String.Empty)
		End Function

	

		''' <summary>
		''' Builds a r_RatioFormulaAccountHead collection.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)
			Dim r_ratioformulaaccountheadList As New List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)()
			Dim r_ratioformulaaccounthead As Pelravia.Bank.Model.r_RatioFormulaAccountHead
			
			' Builds one new model object per row; a DBNull column leaves the matching property at
			' its default, which is Nothing for the nullable properties.
			While dataReader.Read()
				r_ratioformulaaccounthead = New Pelravia.Bank.Model.r_RatioFormulaAccountHead()
				' CInt and CDate convert the boxed column values; each column is looked up by
				' name, so the order of these reads does not depend on the column order of select
				' *.
				If Not IsDBNull(dataReader("RatioFormulaAccountHeadId")) Then r_ratioformulaaccounthead.RatioFormulaAccountHeadId = CInt(dataReader("RatioFormulaAccountHeadId"))
				If Not IsDBNull(dataReader("RatioFormulaId")) Then r_ratioformulaaccounthead.RatioFormulaId = CInt(dataReader("RatioFormulaId"))
				If Not IsDBNull(dataReader("AccountHeadId")) Then r_ratioformulaaccounthead.AccountHeadId = CInt(dataReader("AccountHeadId"))
				If Not IsDBNull(dataReader("CreatedBy")) Then r_ratioformulaaccounthead.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then r_ratioformulaaccounthead.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifiedBy")) Then r_ratioformulaaccounthead.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then r_ratioformulaaccounthead.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				r_ratioformulaaccountheadList.Add(r_ratioformulaaccounthead)
			End While

			Return r_ratioformulaaccountheadList
		End Function


	
	
		''' <summary>
		''' ToListOfObject method using datarows from a datatable.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)
            ' An empty table returns Nothing, not an empty list, so callers must test for Nothing
            ' before using the result.
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If
            Dim objList As New List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)()
            ' This first instance only supplies the property list through reflection; a fresh
            ' instance is created for each row below.
            Dim objEntity As New Pelravia.Bank.Model.r_RatioFormulaAccountHead()
            Dim objProperties() As System.Reflection.PropertyInfo = objEntity.[GetType]().GetProperties()
            For counter As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(counter)
                objEntity = New Pelravia.Bank.Model.r_RatioFormulaAccountHead()
                For Each objPropertyInfo As System.Reflection.PropertyInfo In objProperties
                    ' Each public property of the model needs a column of the same name in dt, or
                    ' the row indexer throws; DBNull becomes Nothing, and other values are
                    ' assigned as they are, so column types must be assignable to the property
                    ' types.
                    If (dr(objPropertyInfo.Name) Is DBNull.Value) Then
                        objPropertyInfo.SetValue(objEntity, Nothing, Nothing)
                    Else
                        objPropertyInfo.SetValue(objEntity, dr(objPropertyInfo.Name), Nothing)
                    End If
                Next
                objList.Add(objEntity)
            Next
            objEntity = Nothing
            objProperties = Nothing
            Return objList
		End Function
		''' <summary>
		''' ToDataTable method using a List of r_RatioFormulaAccountHead objects.
		''' </summary>
		Public Shared Function ToDataTable(ByVal r_ratioformulaaccountheadList As List(Of Pelravia.Bank.Model.r_RatioFormulaAccountHead)) As DataTable
            ' An empty list returns Nothing rather than an empty table with columns.
            If (r_ratioformulaaccountheadList.Count = 0) Then
                Return Nothing
            End If
            ' Properties are read from the runtime type of the first item and used for every item,
            ' giving one column per property.
            Dim objProperties() As System.Reflection.PropertyInfo = r_ratioformulaaccountheadList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim counter As Integer = 0
            While counter < objProperties.Length
                Dim objPropertyInfo As System.Reflection.PropertyInfo = objProperties(counter)
                ' DataColumn cannot take a Nullable type, so the type argument is pulled out of
                ' the type's text. Example: Nullable(Of Integer) prints as
                ' System.Nullable`1[System.Int32]; the substring from [ is [System.Int32],
                ' stripping brackets leaves System.Int32, and Type.GetType resolves it without
                ' throwing and ignoring case.
                If (objPropertyInfo.PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn(objPropertyInfo.Name, Type.GetType(objPropertyInfo.PropertyType.ToString().Substring(objPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(objPropertyInfo.Name, objPropertyInfo.PropertyType))
                End If
                counter += 1
            End While
            Dim dr As DataRow
            counter = 0
            While counter < r_ratioformulaaccountheadList.Count
                Dim objEntity As Pelravia.Bank.Model.r_RatioFormulaAccountHead = r_ratioformulaaccountheadList(counter)
                dr = dt.NewRow()
                For Each objPropertyInfo As System.Reflection.PropertyInfo In objProperties
                    ' Nothing is stored as DBNull.Value, the value a DataRow uses for a missing
                    ' field, so empty nullable properties become empty cells.
                    If (objPropertyInfo.GetValue(objEntity, Nothing) Is Nothing) Then
                        dr(objPropertyInfo.Name) = DBNull.Value
                    Else
                        dr(objPropertyInfo.Name) = objPropertyInfo.GetValue(objEntity, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table corresponds to item i of the
                ' list.
                dt.Rows.Add(dr)
                counter += 1
            End While
            dr = Nothing
            objProperties = Nothing
            Return dt
		End Function


	End Class
End Namespace
