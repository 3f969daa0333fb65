Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Data.Common

Namespace DataAccessLayer
	''' <Summary>
	''' MiveRia class for l_ItemTransaction
	''' </Summary>
	Public Class l_ItemTransactionDalc
	

		#Region "Insert Methods"
			''' <Summary>
			''' Inserts a record into the l_ItemTransaction table.
			''' </Summary> 
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction)

			' The new key is captured into this local and then dropped, so callers of this
			' overload cannot learn it. The overloads with a ByRef ItemTransactionId return it. An
			' empty connection name makes the full overload use the configured default connection.
			Dim ItemTransactionId As Decimal = 0
			Insert(l_itemtransaction, CType(Nothing, DbTransaction), String.Empty, ItemTransactionId)
		End Sub
	
		''' <Summary>
		''' Inserts a record into the l_ItemTransaction table.
		''' A connectionString parameter is provided 
		''' </Summary> 
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction, connectionStringName As String)
		
			' Same as the parameterless form but with a named connection. A Nothing or empty name
			' still selects the configured default, because the full overload tests it with
			' String.IsNullOrEmpty.
			Dim ItemTransactionId As Decimal = 0
			Insert(l_itemtransaction, CType(Nothing, DbTransaction), connectionStringName, ItemTransactionId)
		End Sub

		''' <Summary>
		''' Inserts a record into the l_ItemTransaction table.
		''' </Summary>
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction, ByRef ItemTransactionId As Decimal)
			' Passing Nothing as the transaction makes the full overload execute on a connection
			' of its own and close it afterwards. The identity value is written into the caller's
			' ItemTransactionId.
			Insert(l_itemtransaction, CType(Nothing, DbTransaction), String.Empty, ItemTransactionId)
		
		End Sub

		''' <Summary>
		''' Inserts a record into the l_ItemTransaction table.
		''' A connectionString parameter is provided 
		''' </Summary>
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction, connectionStringName As String, ByRef ItemTransactionId As Decimal)

			Insert(l_itemtransaction, CType(Nothing, DbTransaction), connectionStringName, ItemTransactionId)
		End Sub

		''' <Summary>
		''' Inserts a record into the l_ItemTransaction table.
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction, ByRef ItemTransactionId As Decimal)
			' Enlists the insert in the caller's transaction. The full overload then leaves the
			' connection open so the caller can run further commands and commit or roll back.
			Insert(l_itemtransaction, transaction, String.Empty, ItemTransactionId)
        End Sub

		''' <Summary>
		''' Inserts a record into the l_ItemTransaction table.
		''' A connectionString parameter is provided 
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction, connectionStringName As String)
			' Runs inside the given transaction on the named connection but discards the generated
			' key.
			Dim ItemTransactionId As Decimal = 0
			Insert(l_itemtransaction, transaction, connectionStringName, ItemTransactionId)
		End Sub

		
		''' <Summary>
		''' Inserts a record into the l_ItemTransaction table.
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction)
			Dim ItemTransactionId As Decimal = 0

			Insert(l_itemtransaction, transaction, String.Empty, ItemTransactionId)
		End Sub

	
		''' <Summary>
		''' Inserts a record into the l_ItemTransaction table.
		''' A connectionString parameter is provided 
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Sub Insert(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction, connectionStringName As String, ByRef ItemTransactionId As Decimal)
			' Resolves the database through the Enterprise Library factory. A Nothing or empty
			' name falls back to ConfigManager.ConnectionStringName. Any other name must match a
			' configured connection string, or CreateDatabase fails before any SQL is built.
			Dim myDatabase As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim l_itemtransactionCommand As DbCommand
			
			' Builds one batch: the insert followed by select scope_identity(), so ExecuteScalar
			' returns the identity produced by this insert in the same scope. The column list and
			' the placeholder list must keep the same order and length. Adding a column means
			' editing both and the parameter block below. With a provider whose parameter prefix
			' is @, the text reads insert into l_ItemTransaction([EmployeeId], ...) values(
			' @EmployeeId, @Description, ...) select scope_identity().
			Dim colNames As New StringBuilder()
			colNames.Append("insert into l_ItemTransaction(")
	
			' ItemTransactionId is not listed because the database generates it; scope_identity()
			' reads it back.
			colNames.Append("[EmployeeId], [Description], [UserID], [ItemID], [DateOfIssues], [IssuesForNoOfDays], [RenewalDate], [ActualReturnDate], [ExtensionGiven], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")		
			colNames.Append(") values( ")
			colNames.AppendFormat("{0}", myDatabase.BuildParameterName("EmployeeId"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("Description"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("UserID"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("ItemID"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("DateOfIssues"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("IssuesForNoOfDays"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("RenewalDate"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("ActualReturnDate"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("ExtensionGiven"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("CreatedBy"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("CreatedOn"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("LastModifyBy"))
			colNames.AppendFormat(", {0}", myDatabase.BuildParameterName("LastModifiedOn"))
			colNames.Append(")")			
			' No semicolon separates the two statements. SQL Server accepts the batch as two
			' statements, and the single value of the second one is what ExecuteScalar returns.
			colNames.Append(" select scope_identity()")

			l_itemtransactionCommand = myDatabase.GetSqlStringCommand(colNames.ToString())
	
			' Every column gets a parameter even when its property is Nothing, because the values
			' list names all thirteen placeholders unconditionally. A Nothing property becomes
			' DBNull.Value, so that column is stored as NULL.
			Dim parameterValue As Object
			If l_itemtransaction.EmployeeId IsNot Nothing Then
				parameterValue = l_itemtransaction.EmployeeId
			Else
				parameterValue = DBNull.Value
			End If
			' EmployeeId, CreatedBy and LastModifyBy are sent as Int32, while UserID, ItemID and
			' IssuesForNoOfDays are sent as Decimal. Each DbType must agree with the property and
			' column types, and the same pairs recur in Update.
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("EmployeeId"), DbType.Int32, parameterValue)
			If l_itemtransaction.Description IsNot Nothing Then
				parameterValue = l_itemtransaction.Description
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("Description"), DbType.String, parameterValue)
			If l_itemtransaction.UserID IsNot Nothing Then
				parameterValue = l_itemtransaction.UserID
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("UserID"), DbType.Decimal, parameterValue)
			If l_itemtransaction.ItemID IsNot Nothing Then
				parameterValue = l_itemtransaction.ItemID
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ItemID"), DbType.Decimal, parameterValue)
			' For dates, DateTime.MinValue counts as unset and is stored as NULL, just like
			' Nothing. Numeric fields get no sentinel check in this method, so EmployeeId =
			' Integer.MinValue would be inserted as that number, whereas Update turns it into
			' NULL.
			If l_itemtransaction.DateOfIssues IsNot Nothing AndAlso l_itemtransaction.DateOfIssues.Value <> DateTime.MinValue Then
				parameterValue = l_itemtransaction.DateOfIssues
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("DateOfIssues"), DbType.DateTime, parameterValue)
			If l_itemtransaction.IssuesForNoOfDays IsNot Nothing Then
				parameterValue = l_itemtransaction.IssuesForNoOfDays
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("IssuesForNoOfDays"), DbType.Decimal, parameterValue)
			If l_itemtransaction.RenewalDate IsNot Nothing AndAlso l_itemtransaction.RenewalDate.Value <> DateTime.MinValue Then
				parameterValue = l_itemtransaction.RenewalDate
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("RenewalDate"), DbType.DateTime, parameterValue)
			If l_itemtransaction.ActualReturnDate IsNot Nothing AndAlso l_itemtransaction.ActualReturnDate.Value <> DateTime.MinValue Then
				parameterValue = l_itemtransaction.ActualReturnDate
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ActualReturnDate"), DbType.DateTime, parameterValue)
			' ExtensionGiven is handled as a date: it is sent with DbType.DateTime under the same
			' MinValue rule.
			If l_itemtransaction.ExtensionGiven IsNot Nothing AndAlso l_itemtransaction.ExtensionGiven.Value <> DateTime.MinValue Then
				parameterValue = l_itemtransaction.ExtensionGiven
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ExtensionGiven"), DbType.DateTime, parameterValue)
			If l_itemtransaction.CreatedBy IsNot Nothing Then
				parameterValue = l_itemtransaction.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
			If l_itemtransaction.CreatedOn IsNot Nothing AndAlso l_itemtransaction.CreatedOn.Value <> DateTime.MinValue Then
				parameterValue = l_itemtransaction.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
			If l_itemtransaction.LastModifyBy IsNot Nothing Then
				parameterValue = l_itemtransaction.LastModifyBy
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("LastModifyBy"), DbType.Int32, parameterValue)
			If l_itemtransaction.LastModifiedOn IsNot Nothing AndAlso l_itemtransaction.LastModifiedOn.Value <> DateTime.MinValue Then
				parameterValue = l_itemtransaction.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
			' Without a transaction, ExecuteScalar runs on a connection the Database object opens
			' itself; with one, the command runs on that transaction's connection. CDec converts
			' the scalar from scope_identity(). If the conversion fails, the exception is raised
			' before ItemTransactionId is assigned, so the caller's variable keeps its old value.
			Try

				If transaction Is Nothing Then
					ItemTransactionId = CDec(myDatabase.ExecuteScalar(l_itemtransactionCommand))
				Else
					ItemTransactionId = CDec(myDatabase.ExecuteScalar(l_itemtransactionCommand, transaction))
				End If
				
			Catch ex As Exception
			
				' Exceptions go back to the caller and nothing is rolled back here. With a
				' supplied transaction, the caller decides whether to roll back.
				Throw ex
			Finally
				' Cleanup touches the connection only when this method owns it. With a caller
				' transaction, the connection must stay open for later commands and the commit.
				' The Nothing check covers a command that never received a connection.
				If transaction Is Nothing Then
					If l_itemtransactionCommand.Connection IsNot Nothing Then
						If l_itemtransactionCommand.Connection.State = ConnectionState.Open Then
							l_itemtransactionCommand.Connection.Close()
						End If
					End If
				End If
			End Try



		End Sub

		#End Region

		#Region "Update Methods"


		''' <Summary>
		''' Updates a record in the l_ItemTransaction table.
		''' </Summary>
		Public Shared Function Update(l_itemtransaction As l_ItemTransaction) As Integer
			' Passing Nothing as criteria makes the full overload match the row on the entity's
			' ItemTransactionId.
			Update = Update(l_itemtransaction, CType(Nothing,string) , CType(Nothing,DbTransaction), String.Empty)		
		End Function

		''' <Summary>
		''' Updates a record in the l_ItemTransaction table.
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Function Update(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction) As Integer
			' Runs the key-based update inside the caller's transaction, leaving its connection
			' open.
			Update = Update(l_itemtransaction, CType(Nothing, String), transaction, String.Empty)	
		End Function

		''' <Summary>
		''' Updates a record in the l_ItemTransaction table.
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Function Update(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction, connectionStringName As String) As Integer
			Update = Update(l_itemtransaction, CType(Nothing, String), transaction, connectionStringName)	
		End Function


		''' <Summary>
		''' Updates a record in the l_ItemTransaction table.
		''' </Summary>
		Public Shared Function Update(l_itemtransaction As l_ItemTransaction, criteria As String) As Integer
			' Non-empty criteria are used verbatim as the WHERE clause, so they can match many
			' rows and the entity's ItemTransactionId is ignored. The result is the number of rows
			' affected.
			Update = Update(l_itemtransaction, criteria, CType(Nothing,DbTransaction), String.Empty)
		End Function

		''' <Summary>
		''' Updates a record in the l_ItemTransaction table.
		''' </Summary>
		Public Shared Function Update(l_itemtransaction As l_ItemTransaction, criteria As String, connectionStringName As String) As Integer
			Update = Update(l_itemtransaction, criteria, CType(Nothing,DbTransaction), connectionStringName)
		End Function

		''' <Summary>
		''' Updates a record in the l_ItemTransaction table. Creates and executes a DbCommand object
		''' with the provided criteria. 
		''' </Summary>
		Public Shared Function Update(l_itemtransaction As l_ItemTransaction, criteria As String, transaction As DbTransaction) As Integer
			Update = Update(l_itemtransaction, criteria, transaction, String.Empty)		
		End Function

		''' <Summary>
		''' Updates a record in the l_ItemTransaction table. Creates and executes a DbCommand object
		''' with the provided criteria. 
		''' </Summary>
		Public Shared Function Update(l_itemtransaction As l_ItemTransaction, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			' Resolves the connection exactly as Insert does: an empty name means
			' ConfigManager.ConnectionStringName.
			Dim myDatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
	
			Dim l_itemtransactionCommand As DbCommand
			
			' Builds only the SET list. A column is included exactly when its property is not
			' Nothing, so Nothing means leave unchanged rather than set to NULL. A comma goes
			' before each assignment after the first, based on whether the builder already holds
			' text. Example: EmployeeId = 5, Description Nothing and RenewalDate =
			' DateTime.MinValue give EmployeeId = @EmployeeId, RenewalDate = @RenewalDate for an
			' @-prefix provider.
			Dim colNames As New StringBuilder()
			If l_itemtransaction.EmployeeId IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("EmployeeId = {0}", myDatabase.BuildParameterName("EmployeeId"))
			End If
			If l_itemtransaction.Description IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("Description = {0}", myDatabase.BuildParameterName("Description"))
			End If
			If l_itemtransaction.UserID IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("UserID = {0}", myDatabase.BuildParameterName("UserID"))
			End If
			If l_itemtransaction.ItemID IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("ItemID = {0}", myDatabase.BuildParameterName("ItemID"))
			End If
			If l_itemtransaction.DateOfIssues IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("DateOfIssues = {0}", myDatabase.BuildParameterName("DateOfIssues"))
			End If
			If l_itemtransaction.IssuesForNoOfDays IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("IssuesForNoOfDays = {0}", myDatabase.BuildParameterName("IssuesForNoOfDays"))
			End If
			If l_itemtransaction.RenewalDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("RenewalDate = {0}", myDatabase.BuildParameterName("RenewalDate"))
			End If
			If l_itemtransaction.ActualReturnDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("ActualReturnDate = {0}", myDatabase.BuildParameterName("ActualReturnDate"))
			End If
			If l_itemtransaction.ExtensionGiven IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("ExtensionGiven = {0}", myDatabase.BuildParameterName("ExtensionGiven"))
			End If
			If l_itemtransaction.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("CreatedBy = {0}", myDatabase.BuildParameterName("CreatedBy"))
			End If
			If l_itemtransaction.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("CreatedOn = {0}", myDatabase.BuildParameterName("CreatedOn"))
			End If
			If l_itemtransaction.LastModifyBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("LastModifyBy = {0}", myDatabase.BuildParameterName("LastModifyBy"))
			End If
			If l_itemtransaction.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(colNames.ToString()) Then
					colNames.Append(", ")			
				End If
				colNames.AppendFormat("LastModifiedOn = {0}", myDatabase.BuildParameterName("LastModifiedOn"))
			End If
	
			' If no property was set there is nothing to update, so 0 is returned without opening
			' a connection. This test must run before the update prefix is inserted; afterwards
			' the builder would never be empty.
			If colNames.Length = 0 Then
				Return 0
			End If

			' With no criteria, the row is matched on the key placeholder, which is bound later
			' from the entity. Otherwise the criteria text is appended as-is and no key parameter
			' is added.
			If String.IsNullOrEmpty(criteria) Then
				colNames.AppendFormat("  where  ItemTransactionId = {0}", myDatabase.BuildParameterName("ItemTransactionId"))
			Else
				colNames.AppendFormat(" where {0}", criteria)
			End If
	
			' The statement head is prepended only now, after the emptiness check. For the example
			' above this gives update l_ItemTransaction set EmployeeId = @EmployeeId, RenewalDate
			' = @RenewalDate  where  ItemTransactionId = @ItemTransactionId.
			colNames.Insert(0, "update l_ItemTransaction set ")
			
			l_itemtransactionCommand = myDatabase.GetSqlStringCommand(colNames.ToString())
	
			' Parameters are added under the same conditions as the SET assignments, so every
			' placeholder gets a value and no unused parameter is added. A property holding its
			' type's MinValue (Integer.MinValue, Decimal.MinValue or DateTime.MinValue) is how a
			' caller writes NULL: the column stays in the SET list and is bound to DBNull.Value.
			' In the example, RenewalDate becomes NULL.
			If l_itemtransaction.EmployeeId IsNot Nothing Then
				If l_itemtransaction.EmployeeId.Value = Integer.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("EmployeeId"), DbType.Int32, l_itemtransaction.EmployeeId)
				End If
			End If
			' Description has no sentinel. Any non-Nothing string, including an empty one, is
			' written as given, so this method cannot set that column to NULL.
			If l_itemtransaction.Description IsNot Nothing Then
			myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("Description"), DbType.String, l_itemtransaction.Description)
			End If
			If l_itemtransaction.UserID IsNot Nothing Then
				If l_itemtransaction.UserID.Value = Decimal.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("UserID"), DbType.Decimal, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("UserID"), DbType.Decimal, l_itemtransaction.UserID)
				End If
			End If
			If l_itemtransaction.ItemID IsNot Nothing Then
				If l_itemtransaction.ItemID.Value = Decimal.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ItemID"), DbType.Decimal, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ItemID"), DbType.Decimal, l_itemtransaction.ItemID)
				End If
			End If
			If l_itemtransaction.DateOfIssues IsNot Nothing Then
				If l_itemtransaction.DateOfIssues.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("DateOfIssues"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("DateOfIssues"), DbType.DateTime, l_itemtransaction.DateOfIssues)
				End If
			End If
			If l_itemtransaction.IssuesForNoOfDays IsNot Nothing Then
				If l_itemtransaction.IssuesForNoOfDays.Value = Decimal.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("IssuesForNoOfDays"), DbType.Decimal, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("IssuesForNoOfDays"), DbType.Decimal, l_itemtransaction.IssuesForNoOfDays)
				End If
			End If
			If l_itemtransaction.RenewalDate IsNot Nothing Then
				If l_itemtransaction.RenewalDate.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("RenewalDate"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("RenewalDate"), DbType.DateTime, l_itemtransaction.RenewalDate)
				End If
			End If
			If l_itemtransaction.ActualReturnDate IsNot Nothing Then
				If l_itemtransaction.ActualReturnDate.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ActualReturnDate"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ActualReturnDate"), DbType.DateTime, l_itemtransaction.ActualReturnDate)
				End If
			End If
			If l_itemtransaction.ExtensionGiven IsNot Nothing Then
				If l_itemtransaction.ExtensionGiven.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ExtensionGiven"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ExtensionGiven"), DbType.DateTime, l_itemtransaction.ExtensionGiven)
				End If
			End If
			If l_itemtransaction.CreatedBy IsNot Nothing Then
				If l_itemtransaction.CreatedBy.Value = Integer.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("CreatedBy"), DbType.Int32, l_itemtransaction.CreatedBy)
				End If
			End If
			If l_itemtransaction.CreatedOn IsNot Nothing Then
				If l_itemtransaction.CreatedOn.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, l_itemtransaction.CreatedOn)
				End If
			End If
			If l_itemtransaction.LastModifyBy IsNot Nothing Then
				If l_itemtransaction.LastModifyBy.Value = Integer.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("LastModifyBy"), DbType.Int32, l_itemtransaction.LastModifyBy)
				End If
			End If
			If l_itemtransaction.LastModifiedOn IsNot Nothing Then
				If l_itemtransaction.LastModifiedOn.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, l_itemtransaction.LastModifiedOn)
				End If
			End If
	
			' The key is bound only when the WHERE clause uses it. It is read from the entity's
			' ItemTransactionId, so for a key update that property must hold the target row's key.
			If String.IsNullOrEmpty(criteria) Then
				myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ItemTransactionId"), DbType.Decimal, l_itemtransaction.ItemTransactionId)
			End If
	
			' ExecuteNonQuery's affected-row count becomes the function result. For a key update,
			' 0 means no row had that key.
			Try

				If transaction Is Nothing Then
					Update = myDatabase.ExecuteNonQuery(l_itemtransactionCommand)
				Else
					Update = myDatabase.ExecuteNonQuery(l_itemtransactionCommand, transaction)
				End If
			Catch ex As Exception
				' The exception propagates unchanged in type; the caller's transaction, if any, is
				' left for the caller to roll back.
				Throw ex
			Finally
				' Same ownership rule as in Insert: the connection is closed here only when no
				' transaction was supplied.
				If transaction Is Nothing Then
					If l_itemtransactionCommand.Connection IsNot Nothing Then		  
						If l_itemtransactionCommand.Connection.State = ConnectionState.Open Then
							l_itemtransactionCommand.Connection.Close()
						End If
					End If
				End If
			  
			End Try


		End Function
		
		#End Region
		
		#Region "Delete Methods"

		''' <Summary>
		''' Deletes a record from the l_ItemTransaction table by its primary key.
		''' </Summary>
		Public Shared Function Delete(l_itemtransaction As l_ItemTransaction) As Integer
			' Deletes by the entity's ItemTransactionId; no other property of the entity is read.
			Delete = Delete(l_itemtransaction, CType(Nothing, string),CType(Nothing, DbTransaction), String.Empty)
		End Function


		''' <Summary>
		''' Deletes a record from the l_ItemTransaction table by its primary key.
		''' A transaction object is provided
		''' </Summary>
		Public Shared Function Delete(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction) As Integer
			Delete = Delete(l_itemtransaction, CType(Nothing, String),transaction, String.Empty)	
		End Function


		''' <Summary>
		''' Deletes a record from the l_ItemTransaction table by its primary key.
		''' A transaction object is provided
		''' </Summary>
		Public Shared Function Delete(l_itemtransaction As l_ItemTransaction, transaction As DbTransaction, connectionStringName As String) As Integer
			Delete = Delete(l_itemtransaction, CType(Nothing, String),transaction, connectionStringName)		
		End Function

		
		''' <Summary>
		''' Deletes the records from the l_ItemTransaction table that match the criteria.
		''' </Summary>
		Public Shared Function Delete(criteria As String) As Integer
			' Passes Nothing for the entity, so this overload needs non-empty criteria. With empty
			' criteria, the full overload would read ItemTransactionId from a Nothing entity.
			Delete = Delete(Nothing,criteria, CType(Nothing, DbTransaction), String.Empty)
		End Function

		''' <Summary>
		''' Deletes the records from the l_ItemTransaction table that match the criteria.
		''' </Summary>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Delete = Delete(Nothing,criteria, CType(Nothing, DbTransaction), connectionStringName)	
		End Function

		''' <Summary>
		''' Deletes the records from the l_ItemTransaction table that match the criteria.
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Delete = Delete(Nothing,criteria, transaction, String.Empty)	
		End Function

		''' <Summary>
		''' Deletes records from the l_ItemTransaction table by primary key or by criteria.
		''' A transaction object is provided.
		''' </Summary>
		Public Shared Function Delete(l_itemtransaction As l_ItemTransaction, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			' Connection resolution mirrors Insert and Update.
			Dim myDatabase As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim l_itemtransactionCommand As DbCommand

			' With empty criteria the statement is delete from l_ItemTransaction where
			' ItemTransactionId =  @ItemTransactionId. Otherwise the criteria text follows where
			' unchanged and may match any number of rows, or all of them.
			Dim colNames As New StringBuilder()
			colNames.AppendFormat("delete from l_ItemTransaction")

			If String.IsNullOrEmpty(criteria) Then
				colNames.AppendFormat(" where ItemTransactionId =  {0}", myDatabase.BuildParameterName("ItemTransactionId"))
			Else
				colNames.AppendFormat(" where {0}", criteria)
			End If


			l_itemtransactionCommand = myDatabase.GetSqlStringCommand(colNames.ToString())


			' The key is bound only for the primary-key form, matching the placeholder added
			' above. This reads the entity, so it must not be Nothing on this path.
			If String.IsNullOrEmpty(criteria) Then
				myDatabase.AddInParameter(l_itemtransactionCommand, myDatabase.BuildParameterName("ItemTransactionId"), DbType.Decimal, l_itemtransaction.ItemTransactionId)
			End If

			' The result is the number of rows deleted. Without a transaction the delete commits
			' on its own, and with one it is undone if the caller rolls back.
			Try

				If transaction Is Nothing Then
					Delete = myDatabase.ExecuteNonQuery(l_itemtransactionCommand)
				Else
					Delete = myDatabase.ExecuteNonQuery(l_itemtransactionCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Closes the connection only when this method opened it, that is, when no
				' transaction was given.
				If transaction Is Nothing Then
				If l_itemtransactionCommand.Connection IsNot Nothing Then		  
						If l_itemtransactionCommand.Connection.State = ConnectionState.Open Then
						l_itemtransactionCommand.Connection.Close()
					End If
				End If
				End If
			
			End Try


		End Function
		
		#End Region
		
		#Region "Retrieve Methods"

		''' <Summary>
		''' Retrieves the records from the l_ItemTransaction table that match the criteria 
		''' </Summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of l_ItemTransaction)
			' Criteria text, when present, is appended unchanged after where, so it must be a
			' complete SQL condition. Nothing or empty criteria return every row. Because of
			' select *, BuildList depends on column names, not their order.
			Dim sql As String = "select * from l_ItemTransaction"
	
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " & criteria
			End If

			Dim myDatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' BuildList consumes the whole reader before the Finally block closes it. Outside a
			' transaction, Enterprise Library's ExecuteReader opens the reader with
			' CommandBehavior.CloseConnection, so closing the reader also releases its connection.
			Dim returnList As List(Of l_ItemTransaction) = Nothing
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(myDatabase.ExecuteReader(CommandType.Text, sql), DbDataReader)
				returnList = BuildList(dataReader)
				
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
			
			' On success the list is never Nothing; a query that matches no rows yields an empty
			' list.
			Return returnList
		End Function


		''' <Summary>
		''' Retrieves all records from the l_ItemTransaction table 
		''' </Summary>
		Public Shared Function Retrieve() As List(Of l_ItemTransaction)
			' Empty criteria and an empty connection name: every row, from the default connection.
			Return Retrieve(String.Empty, String.Empty)
		End Function


		''' <Summary>
		''' Retrieves the records from the l_ItemTransaction table that match the criteria 
		''' </Summary>
		Public Shared Function Retrieve(criteria As String) As List(Of l_ItemTransaction)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <Summary>
		''' Retrieves a record from the l_ItemTransaction table by its primary key 
		''' </Summary>
		Public Shared Function RetrieveByKey(itemtransactionid As Decimal, connectionStringName As String) As l_ItemTransaction
			' The key is formatted into a criteria string and run through Retrieve; for example,
			' 42 becomes ItemTransactionId = 42. The first matching row is returned, or Nothing
			' when no row matches.
			Dim l_itemtransactions As List(Of l_ItemTransaction) = Retrieve(String.Format("ItemTransactionId = {0}", itemtransactionid), connectionStringName)
			If l_itemtransactions.Count = 0 Then
				Return Nothing
			Else
				Return l_itemtransactions(0)
			End If
		End Function

		''' <Summary>
		''' Retrieves a record from the l_ItemTransaction table by its primary key 
		''' </Summary>
		Public Shared Function RetrieveByKey(itemtransactionid As Decimal) As l_ItemTransaction
			Return RetrieveByKey(itemtransactionid, String.Empty)
		End Function

		''' <Summary>
		''' Populates a list of l_ItemTransaction objects from a DbDataReader object.
		''' </Summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of l_ItemTransaction)
			' Reads columns by name, so column order does not matter. Every named column,
			' ReturnDate included, must be present in the result, or the reader's indexer throws.
			' A DBNull column is skipped, leaving that property at the value the constructor gave
			' it.
			Dim returnList As New List(Of l_ItemTransaction)
			Dim l_itemtransaction As l_ItemTransaction

			While dataReader.Read()
				' A new object for each row, so list entries never share state.
				l_itemtransaction = New l_ItemTransaction()
				' ItemTransactionId is read as Decimal, the same type the Insert overloads return
				' and RetrieveByKey accepts.
				If Not IsDBNull(dataReader("ItemTransactionId")) Then l_itemtransaction.ItemTransactionId = CType(dataReader("ItemTransactionId"), Decimal)
				If Not IsDBNull(dataReader("EmployeeId")) Then l_itemtransaction.EmployeeId = CType(dataReader("EmployeeId"), Integer)
				If Not IsDBNull(dataReader("Description")) Then l_itemtransaction.Description = CType(dataReader("Description"), String)
				If Not IsDBNull(dataReader("UserID")) Then l_itemtransaction.UserID = CType(dataReader("UserID"), Decimal)
				If Not IsDBNull(dataReader("ItemID")) Then l_itemtransaction.ItemID = CType(dataReader("ItemID"), Decimal)
				If Not IsDBNull(dataReader("DateOfIssues")) Then l_itemtransaction.DateOfIssues = CType(dataReader("DateOfIssues"), DateTime)
				If Not IsDBNull(dataReader("IssuesForNoOfDays")) Then l_itemtransaction.IssuesForNoOfDays = CType(dataReader("IssuesForNoOfDays"), Decimal)
				If Not IsDBNull(dataReader("ReturnDate")) Then l_itemtransaction.ReturnDate = CType(dataReader("ReturnDate"), DateTime)
				If Not IsDBNull(dataReader("RenewalDate")) Then l_itemtransaction.RenewalDate = CType(dataReader("RenewalDate"), DateTime)
				If Not IsDBNull(dataReader("ActualReturnDate")) Then l_itemtransaction.ActualReturnDate = CType(dataReader("ActualReturnDate"), DateTime)
				If Not IsDBNull(dataReader("ExtensionGiven")) Then l_itemtransaction.ExtensionGiven = CType(dataReader("ExtensionGiven"), DateTime)
				If Not IsDBNull(dataReader("CreatedBy")) Then l_itemtransaction.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				If Not IsDBNull(dataReader("CreatedOn")) Then l_itemtransaction.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifyBy")) Then l_itemtransaction.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then l_itemtransaction.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				returnList.Add(l_itemtransaction)
			End While


			Return returnList
		End Function

		#End Region
		
		#Region "ToModelList/ToDataTable"
	
		''' <summary>
		''' Converts a DataTable to a list of l_ItemTransaction objects.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of l_ItemTransaction)

			' An empty table returns Nothing rather than an empty list, unlike Retrieve, so
			' callers must check for Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim l_itemtransactionList As New List(Of l_ItemTransaction)
	
			' This first instance only supplies the property list through reflection; every row
			' gets its own new object.
			Dim l_itemtransactionObject As New l_ItemTransaction()
			Dim props() As System.Reflection.PropertyInfo = l_itemtransactionObject.[GetType]().GetProperties()
	
			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(i)
				l_itemtransactionObject = New l_ItemTransaction()
					
				' Every public property must have a column of the same name in the table, or
				' dr(pi.Name) throws. Values are assigned as stored in the row, so each column's
				' runtime type must be assignable to its property; for example, a Decimal column
				' suits a Decimal? property. DBNull becomes Nothing.
				For Each pi As System.Reflection.PropertyInfo In props

					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(l_itemtransactionObject, Nothing, Nothing)
					Else
						pi.SetValue(l_itemtransactionObject, dr(pi.Name), Nothing)
					End If
				Next
					
				l_itemtransactionList.Add(l_itemtransactionObject)
			Next
			l_itemtransactionObject = Nothing
			props = Nothing
			Return l_itemtransactionList
		End Function

		''' <summary>
		''' Converts a list of l_ItemTransaction objects to a DataTable.
		''' </summary>
		Public Shared Function ToDataTable(l_itemtransactionList As List(Of l_ItemTransaction)) As DataTable

			' An empty list yields Nothing rather than an empty table. The schema comes from the
			' first element's runtime type, so all elements are expected to share it.
			If l_itemtransactionList.Count = 0 Then
				Return Nothing
			End If

			Dim props() As System.Reflection.PropertyInfo = l_itemtransactionList(0).[GetType]().GetProperties()
	
			Dim dt As New DataTable()
			Dim dr As DataRow
					
			Dim index As Integer = 0
			While index < props.Length
				Dim pi As System.Reflection.PropertyInfo = props(index)
				' DataColumn does not accept Nullable(Of T) as its type, so for generic properties
				' the type argument is recovered from the type's name.
				' System.Nullable`1[System.Decimal] is cut at [ to [System.Decimal], the brackets
				' are stripped, and Type.GetType resolves System.Decimal case-insensitively
				' without throwing. Non-generic types such as String are used directly.
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
				index += 1
			End While
				
			' Rows are filled in list order. A Nothing property value, including a Nullable with
			' no value, becomes DBNull.Value. Any other value is stored under the column named
			' after the property.
			index = 0
			While index < l_itemtransactionList.Count
				Dim l_itemtransaction As l_ItemTransaction = l_itemtransactionList(index)
				dr = dt.NewRow()
	
				For Each pi As System.Reflection.PropertyInfo In props
					If pi.GetValue(l_itemtransaction, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(l_itemtransaction, Nothing)
					End If
				Next
	
				dt.Rows.Add(dr)
				index += 1
			End While
			dr = Nothing
			props = Nothing
			Return dt
		End Function

		#End Region
        
	End Class
	
End Namespace
