Imports System.Text
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


Namespace DataAccessLayer
	''' <summary>
	''' Maps rows of the x_SavingInterestVerification table to x_SavingInterestVerification objects,
	''' using SQL built in code and run through Enterprise Library's Database. Each group of
	''' overloads (Insert, Update, Delete, Retrieve, RetrieveByKey) only fills in defaults and
	''' forwards to one full version. That version picks the database from a connection string name,
	''' falling back to ConfigManager.ConnectionStringName when the name is empty, then builds the
	''' statement, binds parameters and executes it. When a DbTransaction is passed, the command
	''' runs inside it and its connection stays open; without one, the command's connection is
	''' closed afterwards. Retrieve reads rows through BuildList, while ToListOfObjects and
	''' ToDataTable convert between lists and DataTables by reflecting over the entity's properties.
	''' </summary>
	Public Class x_SavingInterestVerificationDalc
	
		''' <summary>
		''' Uses the default connection and no transaction, and throws away the generated key by
		''' passing a local variable as the ByRef id.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification)
			Dim SavingInterestVerificationId As Integer = 0
			Insert(x_savinginterestverification, Nothing, String.Empty, SavingInterestVerificationId)
		End Sub
		
		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification,ByVal connectionStringName As String)
			Dim SavingInterestVerificationId As Integer = 0
			Insert(x_savinginterestverification, Nothing, connectionStringName, SavingInterestVerificationId)
		End Sub

		''' <summary>
		''' The new row's identity is written back into SavingInterestVerificationId after the
		''' insert completes.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification, ByRef SavingInterestVerificationId as Integer)
			Insert(x_savinginterestverification, Nothing, String.Empty, SavingInterestVerificationId)
		End Sub
		
		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification,ByVal connectionStringName As String, ByRef SavingInterestVerificationId as Integer)
			Insert(x_savinginterestverification, Nothing, connectionStringName, SavingInterestVerificationId)
		End Sub

		''' <summary>
		''' The insert joins the caller's transaction, so the caller stays responsible for
		''' committing it and for its connection.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal transaction As System.Data.Common.DbTransaction, ByRef SavingInterestVerificationId as Integer)
			Insert(x_savinginterestverification, transaction, String.Empty, SavingInterestVerificationId)
		End Sub
    
		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal transaction As System.Data.Common.DbTransaction,ByVal connectionStringName As String)
			Dim SavingInterestVerificationId As Integer = 0
			Insert(x_savinginterestverification, transaction, connectionStringName, SavingInterestVerificationId)
		End Sub

		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal transaction As System.Data.Common.DbTransaction)
			Dim SavingInterestVerificationId As Integer = 0
			Insert(x_savinginterestverification, transaction, String.Empty, SavingInterestVerificationId)
		End Sub
    
		''' <summary>
		''' Full insert that every other Insert overload reaches. It writes the twelve data columns
		''' and returns the database-generated key through the ByRef argument.
		''' SavingInterestVerificationId is not in the column list, so its value on the entity is
		''' ignored here. An empty or Nothing connectionStringName selects the configured default
		''' database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef SavingInterestVerificationId as Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim command As DbCommand
			Dim tempParameter As Object
			' Builds one batch: an INSERT with one named parameter per column, followed by SELECT
			' scope_identity(). With a SQL Server database, this gives text like "insert into
			' x_SavingInterestVerification([AccountId], ...) values( @AccountId, ...) select
			' scope_identity()".
			Dim sqlInsertCommand As New StringBuilder
			sqlInsertCommand.Append("insert into x_SavingInterestVerification(")
			sqlInsertCommand.Append("[AccountId], [FromDate], [ToDate], [AccountHeadId], [CalculateDate], [Remarks], [Source], [InterestAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlInsertCommand.Append(") values( ")
			sqlInsertCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CalculateDate"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Source"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlInsertCommand.Append(")")
			
			' scope_identity() returns the identity produced by this insert in the same scope, so
			' ExecuteScalar can read the new key from the first column of the first row.
			sqlInsertCommand.Append(" select scope_identity()")
			
			command = db.GetSqlStringCommand(sqlInsertCommand.ToString())	
			
			' Integer and decimal properties become NULL only when they are Nothing. Any other
			' value, Integer.MinValue included, is written as it is.
			If x_savinginterestverification.AccountId IsNot Nothing Then
				tempParameter = x_savinginterestverification.AccountId
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, tempParameter)
			
			' Dates are sent as NULL both when they are Nothing and when they hold
			' DateTime.MinValue, so an unset DateTime default never reaches the column.
			If x_savinginterestverification.FromDate IsNot Nothing AndAlso x_savinginterestverification.FromDate.Value <> DateTime.MinValue Then
				tempParameter = x_savinginterestverification.FromDate
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, tempParameter)
			
			If x_savinginterestverification.ToDate IsNot Nothing AndAlso x_savinginterestverification.ToDate.Value <> DateTime.MinValue Then
				tempParameter = x_savinginterestverification.ToDate
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, tempParameter)
			
			If x_savinginterestverification.AccountHeadId IsNot Nothing Then
				tempParameter = x_savinginterestverification.AccountHeadId
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, tempParameter)
			
			If x_savinginterestverification.CalculateDate IsNot Nothing AndAlso x_savinginterestverification.CalculateDate.Value <> DateTime.MinValue Then
				tempParameter = x_savinginterestverification.CalculateDate
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CalculateDate"), DbType.DateTime, tempParameter)
			
			' A Nothing string is stored as NULL, and an empty string is stored as an empty
			' string.
			If x_savinginterestverification.Remarks IsNot Nothing Then
				tempParameter = x_savinginterestverification.Remarks
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, tempParameter)
			
			If x_savinginterestverification.Source IsNot Nothing Then
				tempParameter = x_savinginterestverification.Source
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Source"), DbType.String, tempParameter)
			
			If x_savinginterestverification.InterestAmount IsNot Nothing Then
				tempParameter = x_savinginterestverification.InterestAmount
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("InterestAmount"), DbType.Decimal, tempParameter)
			
			If x_savinginterestverification.CreatedBy IsNot Nothing Then
				tempParameter = x_savinginterestverification.CreatedBy
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, tempParameter)
			
			If x_savinginterestverification.CreatedOn IsNot Nothing AndAlso x_savinginterestverification.CreatedOn.Value <> DateTime.MinValue Then
				tempParameter = x_savinginterestverification.CreatedOn
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempParameter)
			
			If x_savinginterestverification.LastModifiedBy IsNot Nothing Then
				tempParameter = x_savinginterestverification.LastModifiedBy
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempParameter)
			
			If x_savinginterestverification.LastModifiedOn IsNot Nothing AndAlso x_savinginterestverification.LastModifiedOn.Value <> DateTime.MinValue Then
				tempParameter = x_savinginterestverification.LastModifiedOn
			Else
				tempParameter = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempParameter)
			
			' scope_identity() comes back as a numeric value, and CInt narrows it to Integer. If
			' the scalar came back as DBNull, CInt would throw.
			Try
				If transaction Is Nothing Then
					SavingInterestVerificationId = CInt(db.ExecuteScalar(command))
				Else
					SavingInterestVerificationId = CInt(db.ExecuteScalar(command, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when this method owns it. With a transaction,
				' the connection belongs to the caller and must stay open so the transaction can
				' continue.
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
						AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' These Update overloads pass Nothing as the criteria, so the row is found by the entity's
		''' SavingInterestVerificationId.
		''' </summary>
		Public Shared Function Update(ByVal x_savinginterestverification As x_SavingInterestVerification) As Integer
			Dim retVal As Integer = Update(x_savinginterestverification, Nothing, Nothing, string.Empty)
			return retVal
		End Function
    
		Public Shared Function Update(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim retVal As Integer = Update(x_savinginterestverification, Nothing, transaction, String.Empty)
			return retVal
		End Function
		
		Public Shared Function Update(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Update(x_savinginterestverification, Nothing, transaction, connectionStringName)
			return retVal
		End Function

		''' <summary>
		''' With a criteria string, the update hits every row matching that raw WHERE text, and the
		''' entity's key is not used.
		''' </summary>
		Public Shared Function Update(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal criteria As String) As Integer
			Dim retVal As Integer = Update(x_savinginterestverification, criteria, Nothing, String.Empty)
			return retVal
		End Function
		
		Public Shared Function Update(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Update(x_savinginterestverification, criteria, Nothing, connectionStringName)
			return retVal
		End Function
    
		Public Shared Function Update(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim retVal As Integer = Update(x_savinginterestverification, criteria, transaction, String.Empty)
			return retVal
		End Function
    
		''' <summary>
		''' Full update that every Update overload reaches. It returns the number of rows affected,
		''' or 0 without contacting the database when no property is set. A property that is Nothing
		''' means the column is left unchanged. A property holding its type's MinValue sentinel
		''' means the column is set to NULL.
		''' </summary>
		Public Shared Function Update(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim command As DbCommand
			Dim sqlCommand As New StringBuilder()
			
			' The SET list is built only from non-Nothing properties. A separator is added only
			' once something is already in the buffer. Example: if only Remarks and InterestAmount
			' are set, the buffer becomes "Remarks = @Remarks, InterestAmount = @InterestAmount"
			' on SQL Server.
			If x_savinginterestverification.AccountId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If
			
			If x_savinginterestverification.FromDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
			End If
			
			If x_savinginterestverification.ToDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
			End If
			
			If x_savinginterestverification.AccountHeadId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			
			If x_savinginterestverification.CalculateDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CalculateDate = {0}", db.BuildParameterName("CalculateDate"))
			End If
			
			If x_savinginterestverification.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			
			If x_savinginterestverification.Source IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Source = {0}", db.BuildParameterName("Source"))
			End If
			
			If x_savinginterestverification.InterestAmount IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
			End If
			
			If x_savinginterestverification.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			
			If x_savinginterestverification.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			
			If x_savinginterestverification.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			
			If x_savinginterestverification.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			
			' Nothing to assign: without this check, the statement would become "update ... set
			' where ...", which is invalid SQL.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' The default WHERE matches the entity's key through a bound parameter. Any other
			' criteria text is pasted into the statement as it stands.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  SavingInterestVerificationId = {0}", db.BuildParameterName("SavingInterestVerificationId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			
			' The "update ... set " prefix is inserted in front only after the SET list and WHERE
			' clause exist, because the empty check above needs the buffer to hold just the
			' assignments.
			sqlCommand.Insert(0, "update x_SavingInterestVerification set ")
			
			command = db.GetSqlStringCommand(sqlCommand.ToString())
			
			' Parameters are added under exactly the same conditions as the SET entries above, so
			' every placeholder in the text has a matching parameter. A change to one block must
			' be mirrored in the other.
			If x_savinginterestverification.AccountId IsNot Nothing Then
				' Integer.MinValue acts as a request to clear the column: it is sent as DBNull
				' instead of the number.
				If x_savinginterestverification.AccountId.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, x_savinginterestverification.AccountId)
				End If
			End If
			
			If x_savinginterestverification.FromDate IsNot Nothing Then
				' DateTime.MinValue likewise clears the date column to NULL.
				If x_savinginterestverification.FromDate.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, x_savinginterestverification.FromDate)
				End If
			End If
			
			If x_savinginterestverification.ToDate IsNot Nothing Then
				If x_savinginterestverification.ToDate.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, x_savinginterestverification.ToDate)
				End If
			End If
			
			If x_savinginterestverification.AccountHeadId IsNot Nothing Then
				If x_savinginterestverification.AccountHeadId.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_savinginterestverification.AccountHeadId)
				End If
			End If
			
			If x_savinginterestverification.CalculateDate IsNot Nothing Then
				If x_savinginterestverification.CalculateDate.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CalculateDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CalculateDate"), DbType.DateTime, x_savinginterestverification.CalculateDate)
				End If
			End If
			
			' Strings have no sentinel, so there is no way to set Remarks or Source to NULL
			' through Update. An empty string is written as an empty string.
			If x_savinginterestverification.Remarks IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, x_savinginterestverification.Remarks)
			End If
			
			If x_savinginterestverification.Source IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("Source"), DbType.String, x_savinginterestverification.Source)
			End If
			
			If x_savinginterestverification.InterestAmount IsNot Nothing Then
				' Decimal.MinValue is the sentinel that clears InterestAmount to NULL.
				If x_savinginterestverification.InterestAmount.Value = Decimal.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("InterestAmount"), DbType.Decimal, x_savinginterestverification.InterestAmount)
				End If
			End If
			
			If x_savinginterestverification.CreatedBy IsNot Nothing Then
				If x_savinginterestverification.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_savinginterestverification.CreatedBy)
				End If
			End If
			
			If x_savinginterestverification.CreatedOn IsNot Nothing Then
				If x_savinginterestverification.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_savinginterestverification.CreatedOn)
				End If
			End If
			
			If x_savinginterestverification.LastModifiedBy IsNot Nothing Then
				If x_savinginterestverification.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_savinginterestverification.LastModifiedBy)
				End If
			End If
			
			If x_savinginterestverification.LastModifiedOn IsNot Nothing Then
				If x_savinginterestverification.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_savinginterestverification.LastModifiedOn)
				End If
			End If
			
			' The key parameter is bound only when the default WHERE clause was used. The criteria
			' path has no key placeholder.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("SavingInterestVerificationId"), DbType.Int32, x_savinginterestverification.SavingInterestVerificationId)
			End If
			
			Try
				Dim retVal As Integer
				' ExecuteNonQuery returns the affected row count, which callers can use to detect
				' that no row matched. For example, it returns 0 when the key does not exist.
				If transaction Is Nothing Then
					retVal = db.ExecuteNonQuery(command)
				Else
					retVal = db.ExecuteNonQuery(command, transaction)
				End If
				Return retVal
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
						AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' These overloads delete by the entity's key, so the entity must not be Nothing.
		''' </summary>
		Public Shared Function Delete(ByVal x_savinginterestverification As x_SavingInterestVerification) As Integer
			Dim retVal As Integer = Delete(x_savinginterestverification, Nothing, Nothing, string.Empty)
			return retVal
		End Function
		
		Public Shared Function Delete(ByVal x_savinginterestverification As x_SavingInterestVerification,ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim retVal As Integer = Delete(x_savinginterestverification, Nothing, transaction, String.Empty)
			return retVal
		End Function
		
		Public Shared Function Delete(ByVal x_savinginterestverification As x_SavingInterestVerification,ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Delete(x_savinginterestverification, Nothing, transaction, connectionStringName)
			return retVal
		End Function

		''' <summary>
		''' Criteria-only deletes pass Nothing for the entity, because the entity is read only when
		''' the criteria is empty. The criteria must therefore be non-empty.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim retVal As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return retVal
		End Function
		
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return retVal
		End Function
		
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim retVal As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return retVal
		End Function
		
		''' <summary>
		''' Full delete that every Delete overload reaches. When criteria is empty, it removes the
		''' row whose SavingInterestVerificationId matches the entity. Otherwise it removes every
		''' row matching the raw WHERE text. It returns the number of rows deleted.
		''' </summary>
		Public Shared Function Delete(ByVal x_savinginterestverification As x_SavingInterestVerification, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim command As DbCommand
			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from x_SavingInterestVerification")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where SavingInterestVerificationId =  {0}", db.BuildParameterName("SavingInterestVerificationId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			
			command = db.GetSqlStringCommand(sqlCommand.ToString())
			
			' Bound only for the key path, which matches the placeholder added to the WHERE clause
			' above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("SavingInterestVerificationId"), DbType.Int32, x_savinginterestverification.SavingInterestVerificationId)
			End If
			
			Try
				Dim retVal As Integer
				If transaction Is Nothing Then
					retVal = db.ExecuteNonQuery(command)
				Else
					retVal = db.ExecuteNonQuery(command, transaction)
				End If
				Return retVal
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert and Update, the connection is closed only when no caller
				' transaction owns it.
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
						AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
		
		End Function

		''' <summary>
		''' Returns every row when criteria is empty. Otherwise it appends the criteria text
		''' unchanged as the WHERE clause, for example "AccountId = 5". An empty result gives an
		''' empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_SavingInterestVerification)
			Dim query As String = "select * from x_SavingInterestVerification"
			If Not String.IsNullOrEmpty(criteria) Then
				query += " where " + criteria
			End If
			
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dataReader as DbDataReader = Nothing
			Try
				' The reader is always closed in Finally, even when BuildList throws partway
				' through the rows.
				dataReader = db.ExecuteReader(CommandType.Text, query)
				Dim x_savinginterestverificationList As List(Of x_SavingInterestVerification) = BuildList(dataReader)
				return x_savinginterestverificationList	
			Catch ex as Exception
				Throw ex 
			Finally 
				If (Not (dataReader Is nothing) AndAlso Not (dataReader.IsClosed)) Then
					dataReader.Close()
				End If
			End Try	
		End Function

		''' <summary>
		''' Loads the whole table from the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_SavingInterestVerification)
			Dim retVal As List(Of x_SavingInterestVerification) = Retrieve(String.Empty, String.Empty)
			return retVal
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_SavingInterestVerification)
			Dim retVal As List(Of x_SavingInterestVerification) = Retrieve(criteria, String.Empty)
			return retVal	
		End Function

		''' <summary>
		''' Formats the integer key into a criteria string and reuses Retrieve. Returns Nothing when
		''' no row matches, and the first row otherwise.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal savinginterestverificationid As Integer, ByVal connectionStringName As String) As x_SavingInterestVerification
			Dim x_savinginterestverificationList As List(Of x_SavingInterestVerification) = Retrieve(String.Format("SavingInterestVerificationId = {0}", savinginterestverificationid), connectionStringName)
			If x_savinginterestverificationList.Count = 0 Then
				return Nothing
			End If
			Return x_savinginterestverificationList(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal savinginterestverificationid As Integer) As x_SavingInterestVerification	
			Dim retVal As x_SavingInterestVerification = RetrieveByKey(savinginterestverificationid, String.Empty)
			return retVal
		End Function

		''' <summary>
		''' Creates one entity per row, reading columns by name. Each column it names must be
		''' present in the reader, which "select *" ensures. A DBNull column leaves that property at
		''' its default instead of assigning a value.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_SavingInterestVerification)
			Dim x_savinginterestverificationList As List(Of x_SavingInterestVerification) = new List(Of x_SavingInterestVerification)()
			Dim item As x_SavingInterestVerification
			Do While dataReader.Read()
				item = new x_SavingInterestVerification()

				If  Not IsDBNull(dataReader("SavingInterestVerificationId")) Then 
					item.SavingInterestVerificationId = CType(dataReader("SavingInterestVerificationId"), System.Int32)
				End If
				If  Not IsDBNull(dataReader("AccountId")) Then 
					item.AccountId = CType(dataReader("AccountId"), System.Int32)
				End If
				If  Not IsDBNull(dataReader("FromDate")) Then 
					item.FromDate = CType(dataReader("FromDate"), System.DateTime)
				End If
				If  Not IsDBNull(dataReader("ToDate")) Then 
					item.ToDate = CType(dataReader("ToDate"), System.DateTime)
				End If
				If  Not IsDBNull(dataReader("AccountHeadId")) Then 
					item.AccountHeadId = CType(dataReader("AccountHeadId"), System.Int32)
				End If
				If  Not IsDBNull(dataReader("CalculateDate")) Then 
					item.CalculateDate = CType(dataReader("CalculateDate"), System.DateTime)
				End If
				If  Not IsDBNull(dataReader("Remarks")) Then 
					item.Remarks = CType(dataReader("Remarks"), System.String)
				End If
				If  Not IsDBNull(dataReader("Source")) Then 
					item.Source = CType(dataReader("Source"), System.String)
				End If
				If  Not IsDBNull(dataReader("InterestAmount")) Then 
					item.InterestAmount = CType(dataReader("InterestAmount"), System.Decimal)
				End If
				If  Not IsDBNull(dataReader("CreatedBy")) Then 
					item.CreatedBy = CType(dataReader("CreatedBy"), System.Int32)
				End If
				If  Not IsDBNull(dataReader("CreatedOn")) Then 
					item.CreatedOn = CType(dataReader("CreatedOn"), System.DateTime)
				End If
				If  Not IsDBNull(dataReader("LastModifiedBy")) Then 
					item.LastModifiedBy = CType(dataReader("LastModifiedBy"), System.Int32)
				End If
				If  Not IsDBNull(dataReader("LastModifiedOn")) Then 
					item.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.DateTime)
				End If
				
				x_savinginterestverificationList.Add(item)
			Loop
			Return x_savinginterestverificationList
		End Function


		''' <summary>
		''' Builds entities from a DataTable by copying each column whose name equals a property
		''' name. Every property needs a column of that name, and the column value must be
		''' assignable to the property's type. An empty table returns Nothing, not an empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As System.Data.DataTable) As List(Of x_SavingInterestVerification)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim dtRow As DataRow
			Dim x_savinginterestverificationList As List(Of x_SavingInterestVerification) = new List(Of x_SavingInterestVerification)()
			Dim item As x_SavingInterestVerification = new x_SavingInterestVerification()
			' The property list is read once from a throwaway instance and reused for every row.
			Dim props() As System.Reflection.PropertyInfo = item.GetType().GetProperties()
			For dataRowIndex As Integer = 0 To dt.Rows.Count - 1
				dtRow = dt.Rows(dataRowIndex)
				item = New x_SavingInterestVerification()
				For Each pi As System.Reflection.PropertyInfo In props
					' DBNull becomes Nothing. That fits the Nullable and String properties this
					' code writes Nothing into elsewhere.
					if dtRow(pi.Name) Is DBNull.Value Then
						pi.SetValue(item, Nothing, Nothing)
					Else
						pi.SetValue(item, dtRow(pi.Name), Nothing)
					End If
				Next pi
				x_savinginterestverificationList.Add(item)
			Next dataRowIndex
			item = Nothing
			props = Nothing
			Return x_savinginterestverificationList
		End Function
		
		''' <summary>
		''' Builds a DataTable with one column per entity property and one row per item. An empty
		''' list returns Nothing. Column types come from the first item's runtime type.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_savinginterestverificationList As List(Of x_SavingInterestVerification)) As DataTable
			If x_savinginterestverificationList.Count = 0 Then
				Return Nothing
			End If
			Dim dtRow As DataRow
			Dim props() As System.Reflection.PropertyInfo = x_savinginterestverificationList(0).GetType().GetProperties()
			Dim dt As New DataTable()
			For indexer As Integer = 0 To props.Length - 1
				Dim pi As System.Reflection.PropertyInfo = props(indexer)
				' DataColumn cannot take a Nullable type, so the underlying type is taken from the
				' type's name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
				' stripped of brackets, giving "System.Int32". Type.GetType is then called without
				' throwing and ignoring case.
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New System.Data.DataColumn(pi.Name,System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""),false,true)))
				Else
					dt.Columns.Add(New System.Data.DataColumn(pi.Name,pi.PropertyType ))
				End If
			Next
			For rowIndexer As Integer = 0 To x_savinginterestverificationList.Count - 1 
				Dim item As x_SavingInterestVerification = x_savinginterestverificationList(rowIndexer)
				dtRow = dt.NewRow()
				For cellIndexer As Integer = 0 To props.Length - 1
					Dim pi as System.Reflection.PropertyInfo = props(cellIndexer)
					' A Nothing property is stored as DBNull, because a DataRow cell cannot hold
					' Nothing for a typed column.
					if pi.GetValue(item, Nothing) Is Nothing Then
						dtRow(pi.Name) = DBNull.Value
					Else
						dtRow(pi.Name) = pi.GetValue(item, Nothing)
					End If
				Next
				dt.Rows.Add(dtRow)
			Next
			dtRow = Nothing
			props = Nothing
			Return dt
		End Function

	End Class
End Namespace
