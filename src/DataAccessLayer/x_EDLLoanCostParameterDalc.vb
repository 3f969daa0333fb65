' Reads and writes rows of the x_EDLLoanCostParameter table as x_EDLLoanCostParameter model
' objects, using Enterprise Library Database objects and SQL text built at run time. Each
' operation has thin overloads that fill in defaults (no transaction, empty connection-string
' name, no criteria) and forward to one full method. When no connection-string name is given, that
' full method picks the configured default connection. Insert, Update and Delete run either on
' their own connection, which is closed afterward, or inside a DbTransaction the caller passes and
' still owns. Retrieve and RetrieveByKey turn query rows into models through BuildList, while
' ToListOfObjects and ToDataTable convert between DataTables and model lists by reflection over
' the model's public properties.
#Region "Namespace"
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Holds only Shared members and no fields, so there is no shared state; every call creates its
	''' own Database from a connection-string name, and calls share a connection only when the
	''' caller passes the same transaction.
	''' </summary>
	Public Class x_EDLLoanCostParameterDalc
#Region "Methods"

#Region "Insert Method"

		''' <summary>
		''' Inserts with the default connection and no transaction; the generated key is written
		''' into a literal 0 and lost, so use an overload with a ByRef EDLLoanCostParameterId to get
		''' the new key back.
		''' </summary>
		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter)
			Insert(x_edlloancostparameter, Nothing, String.Empty, 0)
		End Sub


		''' <summary>
		''' Insert Method for table 'x_EDLLoanCostParameter'
		''' </summary>
		''' <param name="x_edlloancostparameter">Model object of type 'x_EDLLoanCostParameter'.</param>
		''' <param name="connectionStringName">Connection String Name of database.</param>
		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal connectionStringName As String)
			' Same as above but against the named connection string; the generated key is again
			' discarded.
			Insert(x_edlloancostparameter, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' The new identity value comes back through the ByRef argument, which is handed on ByRef
		''' to the full overload.
		''' </summary>
		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByRef EDLLoanCostParameterId As Int32)
			Insert(x_edlloancostparameter, Nothing, String.Empty, EDLLoanCostParameterId)
		End Sub

		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal connectionStringName As String, ByRef EDLLoanCostParameterId As Int32)
			Insert(x_edlloancostparameter, Nothing, connectionStringName, EDLLoanCostParameterId)
		End Sub

		''' <summary>
		''' Runs inside the caller's transaction on that transaction's connection; the caller must
		''' commit or roll back, and the key is returned ByRef.
		''' </summary>
		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction, ByRef EDLLoanCostParameterId As Int32)
			Insert(x_edlloancostparameter, transaction, String.Empty, EDLLoanCostParameterId)
		End Sub
		''' <summary>
		''' With a transaction present the command runs on the transaction's connection, so the
		''' connection-string name here only chooses the Database object that builds the command and
		''' its parameter names.
		''' </summary>
		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(x_edlloancostparameter, transaction, connectionStringName, 0)
		End Sub

		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction)
			Insert(x_edlloancostparameter, transaction, String.Empty, 0)
		End Sub


		''' <summary>
		''' Insert Method for table 'x_EDLLoanCostParameter'
		''' </summary>
		''' <param name="x_edlloancostparameter">Model object of type 'x_EDLLoanCostParameter'.</param>
		''' <param name="transaction">Transaction object.</param>
		''' <param name="connectionStringName">Connection String Name of database.</param>
		Public Shared Sub Insert(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EDLLoanCostParameterId As Int32)
			' A Nothing or empty name falls back to ConfigManager.ConnectionStringName; Update,
			' Delete and Retrieve apply the same rule.
			Dim connString As String
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				connString = ConfigManager.ConnectionStringName
				db = DatabaseFactory.CreateDatabase(connString)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommand As String
			Dim sqlCommandBuilder As StringBuilder

			'  Start building Insert Command
			sqlCommandBuilder = New StringBuilder()
			' The column order must match the order of the placeholders appended below;
			' EDLLoanCostParameterId is not listed because its value is produced by the database
			' and read back through scope_identity.
			sqlCommandBuilder.Append("insert into x_EDLLoanCostParameter(")
			sqlCommandBuilder.Append("[Code], [Description], [SequenceNo], [IsEnabled], [IsReadOnly], [IsBold], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommandBuilder.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, e.g. @Code on SQL Server;
			' the same call names the parameters added later, which keeps each placeholder and its
			' parameter identical.
			sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("Code"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("Description"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("SequenceNo"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("IsEnabled"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("IsReadOnly"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommandBuilder.Append(")")
			' Putting select scope_identity() in the same batch returns the identity created by
			' this insert in this scope, and ExecuteScalar reads it as the first column of the
			' first row.
			sqlCommandBuilder.Append(" select scope_identity()")

			sqlCommand = sqlCommandBuilder.ToString()
			' End building Insert Command


			dbCommand = db.GetSqlStringCommand(sqlCommand)


			'  Start building parameters for insert command
			Dim parameterValue As Object

			' A Nothing string is stored as NULL; an empty string is stored as an empty string,
			' not as NULL.
			If Not (x_edlloancostparameter.Code Is Nothing) Then
				parameterValue = x_edlloancostparameter.Code
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, parameterValue)

			If Not (x_edlloancostparameter.Description Is Nothing) Then
				parameterValue = x_edlloancostparameter.Description
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, parameterValue)

			' A Nullable integer without a value is stored as NULL; unlike Update, Insert does not
			' treat Int32.MinValue as a NULL marker and stores it as the number itself.
			If (x_edlloancostparameter.SequenceNo.HasValue) Then
				parameterValue = x_edlloancostparameter.SequenceNo
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, parameterValue)

			If (x_edlloancostparameter.IsEnabled.HasValue) Then
				parameterValue = x_edlloancostparameter.IsEnabled
			Else
				parameterValue = DBNull.Value
			End If

			' IsEnabled, IsReadOnly and IsBold are bound as DbType.Int32, so these flags travel as
			' integers rather than as DbType.Boolean.
			db.AddInParameter(dbCommand, db.BuildParameterName("IsEnabled"), DbType.Int32, parameterValue)

			If (x_edlloancostparameter.IsReadOnly.HasValue) Then
				parameterValue = x_edlloancostparameter.IsReadOnly
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("IsReadOnly"), DbType.Int32, parameterValue)

			If (x_edlloancostparameter.IsBold.HasValue) Then
				parameterValue = x_edlloancostparameter.IsBold
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, parameterValue)

			If (x_edlloancostparameter.CreatedBy.HasValue) Then
				parameterValue = x_edlloancostparameter.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

			' A date equal to DateTime.MinValue is stored as NULL, the same marker Update uses for
			' dates, so a default DateTime never reaches the column.
			If (x_edlloancostparameter.CreatedOn.HasValue AndAlso x_edlloancostparameter.CreatedOn.Value <> DateTime.MinValue) Then
				parameterValue = x_edlloancostparameter.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

			If (x_edlloancostparameter.LastModifiedBy.HasValue) Then
				parameterValue = x_edlloancostparameter.LastModifiedBy
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

			If (x_edlloancostparameter.LastModifiedOn.HasValue AndAlso x_edlloancostparameter.LastModifiedOn.Value <> DateTime.MinValue) Then
				parameterValue = x_edlloancostparameter.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

			'  End building parameters for insert command

			If transaction Is Nothing Then
				Try
					' scope_identity comes back as a decimal, so CType converts it to Int32 before
					' it is written to the ByRef argument; e.g. a decimal 17 becomes the Int32 17.
					EDLLoanCostParameterId = CType(db.ExecuteScalar(dbCommand), Int32)
				Catch ex As Exception
					Throw ex
				Finally
					If transaction Is Nothing Then
						' Closes the command's connection only if one is still attached and open
						' after the call, so a connection opened for this insert is not left open.
						If ((Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
							dbCommand.Connection.Close()
						End If
					End If
				End Try
			Else
				Try
					' There is no Finally here because the connection belongs to the transaction
					' and must stay open until the caller commits or rolls back.
					EDLLoanCostParameterId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
				Catch ex As Exception
					Throw ex
				End Try
			End If

		End Sub

#End Region

#Region "Update Method"


		''' <summary>
		''' Updates the row whose EDLLoanCostParameterId equals the model's key, on the default
		''' connection with no transaction, and returns the number of rows changed.
		''' </summary>
		Public Shared Function Update(ByVal x_edlloancostparameter As x_EDLLoanCostParameter) As Integer
			Return Update(x_edlloancostparameter, Nothing, Nothing, String.Empty)
		End Function



		Public Shared Function Update(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction) As Integer
			Return Update(x_edlloancostparameter, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_edlloancostparameter, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' A non-empty criteria replaces the key condition, so every row it matches receives the
		''' same new values and the model's key is ignored.
		''' </summary>
		Public Shared Function Update(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal criteria As String) As Integer

			Return Update(x_edlloancostparameter, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Update(x_edlloancostparameter, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_edlloancostparameter, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Update Method for table 'x_EDLLoanCostParameter'
		''' </summary>
		''' <param name="x_edlloancostparameter">Model object of type 'x_EDLLoanCostParameter'.</param>
		''' <param name="criteria">Update criteria, if given then it overrides condition formed with key fields.</param>
		''' <returns>An integer representing the count of rows updated.</returns>
		Public Shared Function Update(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim connString As String
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				connString = ConfigManager.ConnectionStringName
				db = DatabaseFactory.CreateDatabase(connString)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			' Start building the updateCommand
			Dim sqlCommand As String = String.Empty
			' Only properties that are not Nothing appear in the SET list, so Nothing means "leave
			' this column as it is". If every property is Nothing, no statement is sent and 0 is
			' returned.
			Dim sqlCommandBuilder As New StringBuilder()

			If Not (x_edlloancostparameter.Code Is Nothing) Then
				' A separator is added only once the SET list already holds text, so the items
				' come out comma-joined with no leading comma; e.g. with only Code and IsBold set
				' the list is "Code = @Code, IsBold = @IsBold".
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If
			If Not (x_edlloancostparameter.Description Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
			End If
			If x_edlloancostparameter.SequenceNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
			End If
			If x_edlloancostparameter.IsEnabled IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("IsEnabled = {0}", db.BuildParameterName("IsEnabled"))
			End If
			If x_edlloancostparameter.IsReadOnly IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("IsReadOnly = {0}", db.BuildParameterName("IsReadOnly"))
			End If
			If x_edlloancostparameter.IsBold IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
			End If
			If x_edlloancostparameter.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			' A CreatedOn of DateTime.MinValue still enters the SET list here; the parameter step
			' below binds it as NULL.
			If x_edlloancostparameter.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_edlloancostparameter.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_edlloancostparameter.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCommandBuilder.Length = 0 Then
				Return 0
			End If

			' Without criteria the update targets the model's key, e.g. key 5 gives "where
			' EDLLoanCostParameterId = @EDLLoanCostParameterId" with 5 bound below; with criteria,
			' its text is placed after where exactly as given and no key parameter is added.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandBuilder.AppendFormat("  where  EDLLoanCostParameterId = {0}", db.BuildParameterName("EDLLoanCostParameterId"))
			Else
				sqlCommandBuilder.AppendFormat(" where {0}", criteria)
			End If
			' The update prefix is inserted at position 0 only after the SET list is complete,
			' because the emptiness tests above rely on the builder holding nothing but SET items.
			sqlCommandBuilder.Insert(0, "update x_EDLLoanCostParameter set ")
			sqlCommand = sqlCommandBuilder.ToString()
			' End building the updateCommand

			' Start building the dbCommand
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' Start building parameters to be added with the dbCommand
			If Not (x_edlloancostparameter.Code Is Nothing) Then
				' Code and Description are bound as given; no marker value turns them into NULL
				' during an update.
				db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, x_edlloancostparameter.Code)
			End If
			If Not (x_edlloancostparameter.Description Is Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, x_edlloancostparameter.Description)
			End If
			If x_edlloancostparameter.SequenceNo IsNot Nothing Then
				' Int32.MinValue serves as the marker for writing NULL, since Nothing already
				' means leave unchanged; e.g. SequenceNo = Int32.MinValue puts NULL into the
				' SequenceNo column.
				If (x_edlloancostparameter.SequenceNo = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, x_edlloancostparameter.SequenceNo)
				End If
			End If
			If x_edlloancostparameter.IsEnabled IsNot Nothing Then
				If (x_edlloancostparameter.IsEnabled = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsEnabled"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsEnabled"), DbType.Int32, x_edlloancostparameter.IsEnabled)
				End If
			End If
			If x_edlloancostparameter.IsReadOnly IsNot Nothing Then
				If (x_edlloancostparameter.IsReadOnly = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsReadOnly"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsReadOnly"), DbType.Int32, x_edlloancostparameter.IsReadOnly)
				End If
			End If
			If x_edlloancostparameter.IsBold IsNot Nothing Then
				If (x_edlloancostparameter.IsBold = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, x_edlloancostparameter.IsBold)
				End If
			End If
			If x_edlloancostparameter.CreatedBy IsNot Nothing Then
				If (x_edlloancostparameter.CreatedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_edlloancostparameter.CreatedBy)
				End If
			End If
			If x_edlloancostparameter.CreatedOn IsNot Nothing Then
				' DateTime.MinValue plays the same role for dates and writes NULL to CreatedOn.
				If (x_edlloancostparameter.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_edlloancostparameter.CreatedOn)
				End If
			End If
			If x_edlloancostparameter.LastModifiedBy IsNot Nothing Then
				If (x_edlloancostparameter.LastModifiedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_edlloancostparameter.LastModifiedBy)
				End If
			End If
			If x_edlloancostparameter.LastModifiedOn IsNot Nothing Then
				If (x_edlloancostparameter.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_edlloancostparameter.LastModifiedOn)
				End If
			End If
			' The key parameter is bound only when the key condition was used, matching the where
			' clause built above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanCostParameterId"), DbType.Int32, x_edlloancostparameter.EDLLoanCostParameterId)
			End If
			' End building parameters to be added with the dbCommand

			' End building the dbCommand

			Dim affectedRows As Integer

			If transaction Is Nothing Then
				Try
					' Returns the affected-row count reported by the provider, which is 0 when no
					' row matches.
					affectedRows = db.ExecuteNonQuery(dbCommand)
				Catch ex As Exception
					Throw ex
				Finally
					If ((Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End Try
			Else
				' Inside a transaction the connection is left open, and it stays under the
				' caller's control.
				affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
			End If

			Return affectedRows

		End Function

#End Region

#Region "Delete Method"

		''' <summary>
		''' Deletes the row whose EDLLoanCostParameterId equals the model's key and returns the
		''' number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal x_edlloancostparameter As x_EDLLoanCostParameter) As Integer
			Return Delete(x_edlloancostparameter, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction) As Integer

			Return Delete(x_edlloancostparameter, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Delete(x_edlloancostparameter, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing as the model, so criteria must be non-empty; an
		''' empty value takes the key branch and reads the key from the Nothing model, which throws
		''' NullReferenceException.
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
		''' Delete Method for table 'x_EDLLoanCostParameter'
		''' </summary>
		''' <param name="x_edlloancostparameter">Model object of type 'x_EDLLoanCostParameter'.</param>
		''' <param name="criteria">Delete criteria, if given then it overrides condition formed with key fields.</param>
		''' <returns>An integer representing the count of rows deleted.</returns>
		Public Shared Function Delete(ByVal x_edlloancostparameter As x_EDLLoanCostParameter, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


			Dim connString As String
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				connString = ConfigManager.ConnectionStringName
				db = DatabaseFactory.CreateDatabase(connString)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommand As String
			Dim sqlCommandBuilder As New StringBuilder()
			sqlCommandBuilder.AppendFormat("delete from x_EDLLoanCostParameter")
			' As in Update, criteria replaces the key condition and is inserted as SQL text; e.g.
			' criteria "IsEnabled = 0" deletes every row whose IsEnabled is 0.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandBuilder.AppendFormat(" where EDLLoanCostParameterId =  {0}", db.BuildParameterName("EDLLoanCostParameterId"))
			Else
				sqlCommandBuilder.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = sqlCommandBuilder.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' Binds the key only for the key condition, so a model is needed only when no criteria
			' is given.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanCostParameterId"), DbType.Int32, x_edlloancostparameter.EDLLoanCostParameterId)
			End If

			Dim affectedRows As Integer

			If transaction Is Nothing Then
				Try
					affectedRows = db.ExecuteNonQuery(dbCommand)
				Catch ex As Exception
					Throw ex
				Finally
					' Closes a connection still attached to the command after a delete run without
					' a transaction.
					If ((Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End Try
			Else
				affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
			End If

			Return affectedRows

		End Function

#End Region

#Region "Retrieve Method"

		''' <summary>
		''' Builds "select * from x_EDLLoanCostParameter" and adds " where " plus the criteria when
		''' it is given, so empty criteria returns every row; BuildList reads columns by name, so
		''' the result must include every column it reads.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.x_EDLLoanCostParameter)

			Dim commandText As String = "select * from x_EDLLoanCostParameter"
			If Not String.IsNullOrEmpty(criteria) Then
				commandText += " where " + criteria
			End If

			Dim connString As String
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				connString = ConfigManager.ConnectionStringName
				db = DatabaseFactory.CreateDatabase(connString)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
				' BuildList consumes the whole reader before returning, and the Finally closes the
				' reader whether reading succeeds or throws.
				dataReader = db.ExecuteReader(CommandType.Text, commandText)
				Dim x_edlloancostparameterList As List(Of Model.x_EDLLoanCostParameter) = BuildList(dataReader)
				Return x_edlloancostparameterList
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing Then
					If (Not dataReader.IsClosed) Then dataReader.Close()
				End If
			End Try

		End Function

		Public Shared Function Retrieve() As List(Of Model.x_EDLLoanCostParameter)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.x_EDLLoanCostParameter)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Formats the key into criteria text, e.g. 42 gives "EDLLoanCostParameterId = 42"; returns
		''' Nothing when no row matches and otherwise the first row returned.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal edlloancostparameterid As Int32, ByVal connectionStringName As String) As x_EDLLoanCostParameter

			Dim x_edlloancostparameterList As List(Of Model.x_EDLLoanCostParameter) = Retrieve(String.Format("EDLLoanCostParameterId = {0}", edlloancostparameterid), connectionStringName)

			If x_edlloancostparameterList.Count = 0 Then
				Return Nothing
			End If

			Return x_edlloancostparameterList(0)

		End Function

		Public Shared Function RetrieveByKey(ByVal edlloancostparameterid As Int32) As x_EDLLoanCostParameter
			Return RetrieveByKey(edlloancostparameterid, String.Empty)
		End Function

#End Region


		''' <summary>
		''' Builds a List of 'x_EDLLoanCostParameter' object.
		''' </summary>
		''' <param name="dataReader">The input data reader.</param>
		''' <returns>A List of x_EDLLoanCostParameter.</returns>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Model.x_EDLLoanCostParameter)
			' Creates one model per row read; a DBNull column leaves that property as the
			' constructor set it, and each CType requires the column to hold the CLR type named,
			' e.g. SequenceNo must convert to Int32.
			Dim x_edlloancostparameterList As New List(Of Model.x_EDLLoanCostParameter)
			Dim x_edlloancostparameter As x_EDLLoanCostParameter
			Do While dataReader.Read()
				x_edlloancostparameter = New x_EDLLoanCostParameter()

				If Not IsDBNull(dataReader("EDLLoanCostParameterId")) Then x_edlloancostparameter.EDLLoanCostParameterId = CType(dataReader("EDLLoanCostParameterId"), Int32)
				If Not IsDBNull(dataReader("Code")) Then x_edlloancostparameter.Code = CType(dataReader("Code"), String)
				If Not IsDBNull(dataReader("Description")) Then x_edlloancostparameter.Description = CType(dataReader("Description"), String)
				If Not IsDBNull(dataReader("SequenceNo")) Then x_edlloancostparameter.SequenceNo = CType(dataReader("SequenceNo"), Int32)
				If Not IsDBNull(dataReader("IsEnabled")) Then x_edlloancostparameter.IsEnabled = CType(dataReader("IsEnabled"), Int32)
				If Not IsDBNull(dataReader("IsReadOnly")) Then x_edlloancostparameter.IsReadOnly = CType(dataReader("IsReadOnly"), Int32)
				If Not IsDBNull(dataReader("IsBold")) Then x_edlloancostparameter.IsBold = CType(dataReader("IsBold"), Int32)
				If Not IsDBNull(dataReader("CreatedBy")) Then x_edlloancostparameter.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				If Not IsDBNull(dataReader("CreatedOn")) Then x_edlloancostparameter.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then x_edlloancostparameter.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then x_edlloancostparameter.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				x_edlloancostparameterList.Add(x_edlloancostparameter)
			Loop
			Return x_edlloancostparameterList
		End Function


		''' <summary>
		''' Converts DataTable to List of 'x_EDLLoanCostParameter'.
		''' </summary>
		''' <param name="dt">The DataTable of x_EDLLoanCostParameter.</param>
		''' <returns>A List of x_EDLLoanCostParameter.</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.x_EDLLoanCostParameter)


			' An empty table gives Nothing rather than an empty list, so callers must check for
			' Nothing before using the result.
			If dt.Rows.Count = 0 Then Return Nothing

			Dim x_edlloancostparameterList As New List(Of Model.x_EDLLoanCostParameter)
			Dim x_edlloancostparameter As x_EDLLoanCostParameter
			Dim dr As DataRow
			x_edlloancostparameter = New x_EDLLoanCostParameter()

			' Property metadata is read once from this first instance and reused for every row;
			' the instance itself is replaced inside the loop.
			Dim propertyInfos() As PropertyInfo = x_edlloancostparameter.[GetType]().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)

				x_edlloancostparameter = New x_EDLLoanCostParameter()


				' Every public property of the model must have a column of the same name in the
				' table, or the DataRow lookup throws; values are assigned as stored, so each
				' column's type must be assignable to its property.
				For Each pi As PropertyInfo In propertyInfos
					If (dr(pi.Name) Is DBNull.Value) Then
						' DBNull becomes Nothing, which leaves a Nullable property without a
						' value.
						pi.SetValue(x_edlloancostparameter, Nothing, Nothing)
					Else
						pi.SetValue(x_edlloancostparameter, dr(pi.Name), Nothing)
					End If
				Next

				x_edlloancostparameterList.Add(x_edlloancostparameter)
			Next

			x_edlloancostparameter = Nothing
			propertyInfos = Nothing

			Return x_edlloancostparameterList
		End Function

		''' <summary>
		''' Converts List of 'x_EDLLoanCostParameter' to DataTable.
		''' </summary>
		''' <param name="x_edlloancostparameterList">The List of x_EDLLoanCostParameter.</param>
		''' <returns>A DataTable of x_EDLLoanCostParameter.</returns>
		Public Shared Function ToDataTable(ByVal x_edlloancostparameterList As List(Of Model.x_EDLLoanCostParameter)) As DataTable

			' An empty list gives Nothing rather than an empty table.
			If x_edlloancostparameterList.Count = 0 Then Return Nothing

			' Columns come from the first item's runtime properties and are then used for every
			' item in the list.
			Dim propertyInfos() As PropertyInfo = x_edlloancostparameterList(0).[GetType]().GetProperties()

			Dim table As New DataTable()
			Dim dr As DataRow
			Dim i As Integer = 0
			Dim x_edlloancostparameter As x_EDLLoanCostParameter

			While i < propertyInfos.Length
				Dim p As PropertyInfo = propertyInfos(i)
				' For a generic type such as Nullable(Of Int32), ToString gives
				' "System.Nullable`1[System.Int32]"; the text from "[" with brackets removed is
				' "System.Int32", which Type.GetType resolves case-insensitively without throwing,
				' so the column gets the underlying type instead of the Nullable wrapper.
				If p.PropertyType.IsGenericType Then
					table.Columns.Add(New DataColumn(p.Name, Type.[GetType](p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					table.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
				i += 1
			End While

			i = 0
			While i < x_edlloancostparameterList.Count
				x_edlloancostparameter = x_edlloancostparameterList(i)
				dr = table.NewRow()
				For Each pi As PropertyInfo In propertyInfos
					' A Nothing property value, including a Nullable with no value, is written as
					' DBNull.Value so the row accepts it.
					If (pi.GetValue(x_edlloancostparameter, Nothing) Is Nothing) Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(x_edlloancostparameter, Nothing)
					End If
				Next

				' The row is added only after every property has been copied into it.
				table.Rows.Add(dr)
				i += 1
			End While
			dr = Nothing
			propertyInfos = Nothing
			Return table
		End Function

#End Region

	End Class
End Namespace
