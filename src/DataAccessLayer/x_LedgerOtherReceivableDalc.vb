Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

Namespace DataAccessLayer

	''' <summary>
	''' A data access class for the table x_LedgerOtherReceivable.
	''' </summary>
	Public Class x_LedgerOtherReceivableDalc
		#Region "Insert"

		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable)
		      Insert(x_ledgerotherreceivable, Nothing, string.Empty, 0)
		End Sub
		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		''' <param name="connectionStringName">The connection string name to use when connecting to the database.</param>
		Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
		      ByVal connectionStringName As String)
		      Insert(x_ledgerotherreceivable, Nothing, connectionStringName, 0)
		End Sub
		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		''' <param name="LedgerOtherReceivableId">The value of the LedgerOtherReceivableId column for the inserted row.</param>
		Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
		      ByRef LedgerOtherReceivableId as Integer)
		      Insert(x_ledgerotherreceivable, Nothing, string.Empty, LedgerOtherReceivableId)
		End Sub
		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		''' <param name="connectionStringName">The connection string name to use when connecting to the database.</param>
		''' <param name="LedgerOtherReceivableId">The value of the LedgerOtherReceivableId column for the inserted row.</param>
		Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
		      ByVal connectionStringName As String,
		      ByRef LedgerOtherReceivableId as Integer)
		      Insert(x_ledgerotherreceivable, Nothing, connectionStringName, LedgerOtherReceivableId)
		End Sub
		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		''' <param name="transaction">The transaction to execute within.</param>
		''' <param name="LedgerOtherReceivableId">The value of the LedgerOtherReceivableId column for the inserted row.</param>
		Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
		      ByVal transaction As DbTransaction,
		      ByRef LedgerOtherReceivableId as Integer)
		      Insert(x_ledgerotherreceivable, transaction, string.Empty, LedgerOtherReceivableId)
		End Sub
		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		''' <param name="transaction">The transaction to execute within.</param>
		''' <param name="connectionStringName">The connection string name to use when connecting to the database.</param>
		Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
		      ByVal transaction As DbTransaction,
		      ByVal connectionStringName As String)
		      Insert(x_ledgerotherreceivable, transaction, connectionStringName, 0)
		End Sub
		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		''' <param name="transaction">The transaction to execute within.</param>
	Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
		    ByVal transaction As DbTransaction)
		    Insert(x_ledgerotherreceivable, transaction, string.Empty, 0)
		   End Sub

		''' <summary>
		''' Persists a new instance of <see cref="x_LedgerOtherReceivable"/> class.
		''' </summary>
		''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to insert</param>
		''' <param name="transaction">The transaction to execute within.</param>
		''' <param name="connectionStringName">The connection string name to use when connecting to the database.</param>
		''' <param name="LedgerOtherReceivableId">The value of the LedgerOtherReceivableId column for the inserted row.</param>
	Public	 Shared Sub Insert(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal transaction As DbTransaction,
	      ByVal connectionStringName As String,
	      ByRef LedgerOtherReceivableId as Integer)
		Dim db As Database

		If (string.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim commandWrapper As DbCommand
		Dim insertSql As New StringBuilder
		insertSql.Append("insert into x_LedgerOtherReceivable(")
		insertSql.Append( _
			"[AccountId], [OtherReceivableId], [TransactionId], [LedgerId], [TransactionDate], [TransactionType], " & _
			"[ModeOfTransactionCode], [TransactionAmount], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], " & _
			"[LastModifiedBy], [LastModifiedOn]")
		insertSql.Append(") values( ")
		insertSql.AppendFormat("{0}", db.BuildParameterName("AccountId"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("OtherReceivableId"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("TransactionId"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("LedgerId"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("ModeOfTransactionCode"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		insertSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		insertSql.Append(")")
		insertSql.Append(" select scope_identity()")
		commandWrapper = db.GetSqlStringCommand(insertSql.ToString)

		Dim paramValue As object
		If x_ledgerotherreceivable.AccountId.HasValue Then
		  paramValue = x_ledgerotherreceivable.AccountId
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("AccountId"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.OtherReceivableId.HasValue Then
		  paramValue = x_ledgerotherreceivable.OtherReceivableId
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("OtherReceivableId"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.TransactionId.HasValue Then
		  paramValue = x_ledgerotherreceivable.TransactionId
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionId"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.LedgerId.HasValue Then
		  paramValue = x_ledgerotherreceivable.LedgerId
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("LedgerId"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.TransactionDate.HasValue Then
		  paramValue = x_ledgerotherreceivable.TransactionDate
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionDate"), _
			DbType.DateTime, paramValue)
		If x_ledgerotherreceivable.TransactionType.HasValue Then
		  paramValue = x_ledgerotherreceivable.TransactionType
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionType"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.ModeOfTransactionCode.HasValue Then
		  paramValue = x_ledgerotherreceivable.ModeOfTransactionCode
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("ModeOfTransactionCode"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.TransactionAmount.HasValue Then
		  paramValue = x_ledgerotherreceivable.TransactionAmount
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionAmount"), _
			DbType.Decimal, paramValue)
		If x_ledgerotherreceivable.EnteredBy.HasValue Then
		  paramValue = x_ledgerotherreceivable.EnteredBy
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("EnteredBy"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.PassedBy.HasValue Then
		  paramValue = x_ledgerotherreceivable.PassedBy
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("PassedBy"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.CreatedBy.HasValue Then
		  paramValue = x_ledgerotherreceivable.CreatedBy
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("CreatedBy"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.CreatedOn.HasValue Then
		  paramValue = x_ledgerotherreceivable.CreatedOn
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("CreatedOn"), _
			DbType.DateTime, paramValue)
		If x_ledgerotherreceivable.LastModifiedBy.HasValue Then
		  paramValue = x_ledgerotherreceivable.LastModifiedBy
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("LastModifiedBy"), _
			DbType.Int32, paramValue)
		If x_ledgerotherreceivable.LastModifiedOn.HasValue Then
		  paramValue = x_ledgerotherreceivable.LastModifiedOn
		Else
		  paramValue = DBNull.Value
		End if

		db.AddInParameter(commandWrapper, db.BuildParameterName("LastModifiedOn"), _
			DbType.DateTime, paramValue)

		Try
			' ' execute the command
			If transaction Is Nothing Then
				LedgerOtherReceivableId = CType(db.ExecuteScalar(commandWrapper), Integer)
			Else
				LedgerOtherReceivableId = CType(db.ExecuteScalar(commandWrapper, transaction), Integer)
		   	End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not commandWrapper.Connection Is Nothing Then
					If commandWrapper.Connection.State = ConnectionState.Open Then
						commandWrapper.Connection.Close()
					End If
				End If
			End If
		End Try
	End Sub
#End Region

#Region "Update"

	''' <summary>
	''' Updates a record in the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to update.</param>
	''' <returns>A count of the number of records updated.</returns>
	''' <remarks>This method uses the values on LedgerOtherReceivableId property, to indentify the object that needs to be 
	''' updated</remarks>
	Public Shared Function Update(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable) As Integer

	   Return Update(x_ledgerotherreceivable, Nothing, Nothing, string.Empty)
	End Function

	''' <summary>
	''' Updates a record in the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to update.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <returns>A count of the number of records updated.</returns>
	Public Shared Function Update(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal transaction As DbTransaction) As Integer

	       Return Update(x_ledgerotherreceivable, Nothing, transaction, string.Empty)

	End Function

	''' <summary>
	''' Updates a record in the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to update.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <param name="connectionStringName">The connection string to use when connecting to the database.</param>
	''' <returns>A count of the number of records updated.</returns>
	Public Shared Function Update(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal transaction As DbTransaction,
	      ByVal connectionStringName As String) As Integer

	       Return Update(x_ledgerotherreceivable, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Updates a record in the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to update.</param>
	''' <returns>A count of the number of records updated.</returns>
	''' <remarks>This method is unique in the sense that the entity can mentioned the value of the key but the design can
	'''           contain some other properties selected by the user. This gives the user flexibility to update multiple records matching the key. 
	'''           to other values defined in the entity.</remarks>
	Public Shared Function Update(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
			ByVal criteria As String) As Integer

	   Return Update(x_ledgerotherreceivable, criteria, Nothing, string.Empty)
	End Function
	''' <summary>
	''' Updates a record in the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to update.</param>
	''' <param name="connectionStringName">The connection string to use when connecting to the database.</param>
	''' <returns>A count of the number of records updated.</returns>
	''' <remarks>This method is unique in the sense that the entity can mentioned the value of the key but the design can
	'''           contain some other properties selected by the user. This gives the user flexibility to update multiple records matching the key. 
	'''           to other values defined in the entity.</remarks>
	Public Shared Function Update(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
			ByVal criteria As String,
			ByVal connectionStringName As String) As Integer

	   Return Update(x_ledgerotherreceivable, criteria, Nothing, connectionStringName)
	End Function
	''' <summary>
	''' Updates a record in the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to update.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <returns>A count of the number of records updated.</returns>
	''' <remarks>This method is unique in the sense that the entity can mentioned the value of the key but the design can
	'''           contain some other properties selected by the user. This gives the user flexibility to update multiple records matching the key. 
	'''           to other values defined in the entity.</remarks>
	Public Shared Function Update(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal criteria As String,
	      ByVal transaction As DbTransaction) As Integer

	       Return Update(x_ledgerotherreceivable, criteria, transaction, string.Empty)

	End Function

	''' <summary>
	''' Updates a record in the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to update.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <param name="connectionStringName">The connection string to use when connecting to the database.</param>
	''' <returns>A count of the number of records updated.</returns>
	''' <remarks>This method is unique in the sense that the entity can mentioned the value of the key but the design can
	'''           contain some other properties selected by the user. This gives the user flexibility to update multiple records matching the key. 
	'''           to other values defined in the entity.</remarks>
	Public	 Shared Function Update(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal criteria As String,
	      ByVal transaction As DbTransaction,
	      ByVal connectionStringName As String) As Integer
		Dim db As Database

		If (string.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim commandWrapper As DbCommand
		Dim updateSql As New StringBuilder


		If x_ledgerotherreceivable.AccountId.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
		End If

		If x_ledgerotherreceivable.OtherReceivableId.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("OtherReceivableId = {0}", db.BuildParameterName("OtherReceivableId"))
		End If

		If x_ledgerotherreceivable.TransactionId.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("TransactionId = {0}", db.BuildParameterName("TransactionId"))
		End If

		If x_ledgerotherreceivable.LedgerId.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("LedgerId = {0}", db.BuildParameterName("LedgerId"))
		End If

		If x_ledgerotherreceivable.TransactionDate.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
		End If

		If x_ledgerotherreceivable.TransactionType.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
		End If

		If x_ledgerotherreceivable.ModeOfTransactionCode.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("ModeOfTransactionCode = {0}", db.BuildParameterName("ModeOfTransactionCode"))
		End If

		If x_ledgerotherreceivable.TransactionAmount.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
		End If

		If x_ledgerotherreceivable.EnteredBy.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
		End If

		If x_ledgerotherreceivable.PassedBy.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
		End If

		If x_ledgerotherreceivable.CreatedBy.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If x_ledgerotherreceivable.CreatedOn.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If x_ledgerotherreceivable.LastModifiedBy.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If x_ledgerotherreceivable.LastModifiedOn.HasValue Then
		   If Not String.IsNullOrEmpty(updateSql.ToString()) Then
			   updateSql.Append(", ")
		   End If

		   updateSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		
		If updateSql.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			updateSql.AppendFormat("  where  LedgerOtherReceivableId = {0}", db.BuildParameterName("LedgerOtherReceivableId"))
		Else
			updateSql.AppendFormat(" where {0}", criteria)
		End if

		updateSql.Insert(0, "update x_LedgerOtherReceivable set ")

		commandWrapper = db.GetSqlStringCommand(updateSql.ToString())


		If x_ledgerotherreceivable.AccountId.HasValue Then
		   If x_ledgerotherreceivable.AccountId.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("AccountId"), DbType.Int32, x_ledgerotherreceivable.AccountId)
		   End If
		End If

		If x_ledgerotherreceivable.OtherReceivableId.HasValue Then
		   If x_ledgerotherreceivable.OtherReceivableId.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("OtherReceivableId"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("OtherReceivableId"), DbType.Int32, x_ledgerotherreceivable.OtherReceivableId)
		   End If
		End If

		If x_ledgerotherreceivable.TransactionId.HasValue Then
		   If x_ledgerotherreceivable.TransactionId.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionId"), DbType.Int32, x_ledgerotherreceivable.TransactionId)
		   End If
		End If

		If x_ledgerotherreceivable.LedgerId.HasValue Then
		   If x_ledgerotherreceivable.LedgerId.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("LedgerId"), DbType.Int32, x_ledgerotherreceivable.LedgerId)
		   End If
		End If

		If x_ledgerotherreceivable.TransactionDate.HasValue Then
		   If x_ledgerotherreceivable.TransactionDate.Value = DateTime.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_ledgerotherreceivable.TransactionDate)
		   End If
		End If

		If x_ledgerotherreceivable.TransactionType.HasValue Then
		   If x_ledgerotherreceivable.TransactionType.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionType"), DbType.Int32, x_ledgerotherreceivable.TransactionType)
		   End If
		End If

		If x_ledgerotherreceivable.ModeOfTransactionCode.HasValue Then
		   If x_ledgerotherreceivable.ModeOfTransactionCode.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_ledgerotherreceivable.ModeOfTransactionCode)
		   End If
		End If

		If x_ledgerotherreceivable.TransactionAmount.HasValue Then
		   If x_ledgerotherreceivable.TransactionAmount.Value = Decimal.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_ledgerotherreceivable.TransactionAmount)
		   End If
		End If

		If x_ledgerotherreceivable.EnteredBy.HasValue Then
		   If x_ledgerotherreceivable.EnteredBy.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("EnteredBy"), DbType.Int32, x_ledgerotherreceivable.EnteredBy)
		   End If
		End If

		If x_ledgerotherreceivable.PassedBy.HasValue Then
		   If x_ledgerotherreceivable.PassedBy.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("PassedBy"), DbType.Int32, x_ledgerotherreceivable.PassedBy)
		   End If
		End If

		If x_ledgerotherreceivable.CreatedBy.HasValue Then
		   If x_ledgerotherreceivable.CreatedBy.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ledgerotherreceivable.CreatedBy)
		   End If
		End If

		If x_ledgerotherreceivable.CreatedOn.HasValue Then
		   If x_ledgerotherreceivable.CreatedOn.Value = DateTime.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ledgerotherreceivable.CreatedOn)
		   End If
		End If

		If x_ledgerotherreceivable.LastModifiedBy.HasValue Then
		   If x_ledgerotherreceivable.LastModifiedBy.Value = Integer.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ledgerotherreceivable.LastModifiedBy)
		   End If
		End If

		If x_ledgerotherreceivable.LastModifiedOn.HasValue Then
		   If x_ledgerotherreceivable.LastModifiedOn.Value = DateTime.MinValue Then
			db.AddInParameter(commandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
		   Else
			db.AddInParameter(commandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ledgerotherreceivable.LastModifiedOn)
		   End If
		End If

		If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(commandWrapper, db.BuildParameterName("LedgerOtherReceivableId"), DbType.Int32, x_ledgerotherreceivable.LedgerOtherReceivableId)
		End if

		Try
			' ' execute the command
			Dim results as Integer 
			If transaction Is Nothing Then
				results = db.ExecuteNonQuery(commandWrapper)
			Else
				results = db.ExecuteNonQuery(commandWrapper, transaction)
		   	End If

			Return results
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not commandWrapper.Connection Is Nothing Then
					If commandWrapper.Connection.State = ConnectionState.Open Then
						commandWrapper.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

	#End Region

#Region "Delete"

	''' <summary>
	''' Deletes a record from the x_LedgerOtherReceivable table by its primary key.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to delete.</param>
	''' <returns>A count of the number of records deleted.</returns>
	''' <remarks>This method uses the values on LedgerOtherReceivableId property, to indentify the object that needs to be 
	''' deleted</remarks>
	Public Shared Function Delete(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable) As Integer


	   Return Delete(x_ledgerotherreceivable, Nothing, Nothing, string.Empty)

	End Function

	''' <summary>
	'''  Deletes a record from the x_LedgerOtherReceivable table by its primary key.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to delete.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <returns>A count of the number of records deleted.</returns>
	Public	 Shared Function Delete(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal transaction As DbTransaction) As Integer


	   Return Delete(x_ledgerotherreceivable, Nothing, transaction, string.Empty)

	End Function

	''' <summary>
	'''  Deletes a record from the x_LedgerOtherReceivable table by its primary key.
	''' </summary>
	''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to delete.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <param name="connectionStringName">The connection string name to use when connecting to the database.</param>
	''' <returns>A count of the number of records deleted.</returns>
	Public	 Shared Function Delete(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal transaction As DbTransaction,
	      ByVal connectionStringName As String) As Integer


	   Return Delete(x_ledgerotherreceivable, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Deletes records from the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="criteria">A custom criteria to delete the records in the x_LedgerOtherReceivable table.</param>
	''' <returns>A count of the number of records deleted.</returns>
	Public	 Shared Function Delete(ByVal criteria As String) As Integer


	   Return Delete(Nothing, criteria, Nothing, string.Empty)

	End Function

	''' <summary>
	''' Deletes records from the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="criteria">A custom criteria to delete the records in the x_LedgerOtherReceivable table.</param>
	''' <param name="connectionStringName">The connection string name to use when connecting to the database.</param>
	''' <returns>A count of the number of records deleted.</returns>
	Public	 Shared Function Delete(ByVal criteria As String,
	      ByVal connectionStringName As String) As Integer


	   Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Deletes records from the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="criteria">A custom criteria to delete the records in the x_LedgerOtherReceivable table.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <returns>A count of the number of records deleted.</returns>
	Public	 Shared Function Delete(ByVal criteria As String,
	      ByVal transaction As DbTransaction) As Integer


	   Return Delete(Nothing, criteria, transaction, string.Empty)

	End Function

	''' <summary>
	''' Deletes records from the x_LedgerOtherReceivable table.
	''' </summary>
     ''' <param name="x_ledgerotherreceivable">The x_LedgerOtherReceivable record to delete.</param>
	''' <param name="criteria">A custom criteria to delete the records in the x_LedgerOtherReceivable table.</param>
	''' <param name="transaction">The transaction to execute within.</param>
	''' <param name="connectionStringName">The connection string name to use when connecting to the database.</param>
	''' <returns>A count of the number of records deleted.</returns>
	Public	 Shared Function Delete(ByVal x_ledgerotherreceivable As x_LedgerOtherReceivable,
	      ByVal criteria As String,
	      ByVal transaction As DbTransaction,
	      ByVal connectionStringName As String) As Integer

		Dim db As Database

		If (string.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim commandWrapper As DbCommand
		Dim deleteSql As New StringBuilder

		deleteSql.AppendFormat("delete from x_LedgerOtherReceivable")
		If String.IsNullOrEmpty(criteria) Then
			deleteSql.AppendFormat(" where LedgerOtherReceivableId =  {0}", db.BuildParameterName("LedgerOtherReceivableId"))
		Else
			deleteSql.AppendFormat(" where {0}", criteria)
		End If

		commandWrapper = db.GetSqlStringCommand(deleteSql.ToString())

		 If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(commandWrapper, db.BuildParameterName("LedgerOtherReceivableId"), DbType.Int32, x_ledgerotherreceivable.LedgerOtherReceivableId)
		End If

		Try
			' ' execute the command
			Dim results as Integer 
			If transaction Is Nothing Then
				results = db.ExecuteNonQuery(commandWrapper)
			Else
				results = db.ExecuteNonQuery(commandWrapper, transaction)
		   	End If

			Return results
		Catch ex As Exception
			Throw ex
		Finally
		    If transaction Is Nothing Then
			     If Not commandWrapper.Connection Is Nothing Then
				     If commandWrapper.Connection.State = ConnectionState.Open Then
						commandWrapper.Connection.Close()
				     End If
			     End If
		     End If
		End Try
End Function

#End Region

#Region "Select"

		''' <summary>
		'''  Selects records from the x_LedgerOtherReceivable table.
		''' </summary>
		''' <param name="criteria">A custom criteria to select the records in the x_LedgerOtherReceivable table.</param>
		''' <param name="connectionStringName">The name of the connection string for the desired database instance.</param>
		''' <returns>A generic list of x_LedgerOtherReceivable instances.</returns>
		Public	 Shared Function	Retrieve(ByVal criteria As String ,
	    ByVal connectionStringName As String) As List(Of x_LedgerOtherReceivable)

		Dim sql As String = "select * from x_LedgerOtherReceivable"

		If Not string.IsNullOrEmpty(criteria) Then
			sql += " where " & criteria
		End If

		Dim db As Database

		If (string.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try
			dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If Not dataReader Is Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	'''  Selects all records from the x_LedgerOtherReceivable table.
	''' </summary>
	''' <returns>A generic list of x_LedgerOtherReceivable instances.</returns>
	Public	 Shared Function	Retrieve() As List(Of x_LedgerOtherReceivable)

		Return Retrieve(string.Empty, string.Empty)
		 
	End Function


	''' <summary>
	'''  Selects records from the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="criteria">A custom criteria to select the records in the x_LedgerOtherReceivable table.</param>
	''' <returns>A generic list of x_LedgerOtherReceivable instances.</returns>
	Public	 Shared Function	Retrieve(ByVal criteria As String) As List(Of x_LedgerOtherReceivable)

		Return Retrieve(criteria, string.Empty)
		 
	End Function


		''' <summary>
		''' Selects a single record from the x_LedgerOtherReceivable table.
		''' </summary>
		''' <param name="ledgerotherreceivableid">The LedgerOtherReceivableId of the record.</param>
		''' <param name="connectionStringName">The name of the connection string for the desired database instance.</param>
	Public	 Shared Function	RetrieveByKey(ByVal ledgerotherreceivableid As Integer,
	    ByVal connectionStringName As String) As x_LedgerOtherReceivable

		Dim results As List(Of x_LedgerOtherReceivable) = Retrieve(string.Format("LedgerOtherReceivableId = {0}", ledgerotherreceivableid), connectionStringName)

		If results.Count = 0 Then
			Return Nothing
		Else
			Return results(0)
		End If
	End Function


	''' <summary>
	'''  Selects a single record from the x_LedgerOtherReceivable table.
	''' </summary>
	''' <param name="ledgerotherreceivableid">The LedgerOtherReceivableId of the record.</param>
	Public	 Shared Function	RetrieveByKey(ByVal ledgerotherreceivableid As Integer) As x_LedgerOtherReceivable

		Return RetrieveByKey(ledgerotherreceivableid, string.Empty)
		
	End Function


		''' <summary>
		'''  Constructs a list of <see cref="x_LedgerOtherReceivable"/> objects from a <see cref="DbDataReader"/> instance.
		''' </summary>
		''' <param name="dataReader">The <see cref="DbDataReader"/> instance used to create the instances.</param>
		''' <returns>A list of <see cref="x_LedgerOtherReceivable"/> objects from a <see cref="DbDataReader"/> instance.</returns>
	Private	 Shared Function	 BuildList(ByVal dataReader As DbDataReader) As List(Of x_LedgerOtherReceivable)

		Dim resultList As List(Of x_LedgerOtherReceivable) = New List(Of x_LedgerOtherReceivable)()
		Dim ledgerotherreceivable As x_LedgerOtherReceivable

		While (dataReader.Read())
			ledgerotherreceivable = New x_LedgerOtherReceivable

  		    If  Not IsDBNull(dataReader("LedgerOtherReceivableId")) Then _
			    ledgerotherreceivable.LedgerOtherReceivableId = CInt(dataReader("LedgerOtherReceivableId"))

  		    If  Not IsDBNull(dataReader("AccountId")) Then _
			    ledgerotherreceivable.AccountId = CInt(dataReader("AccountId"))

  		    If  Not IsDBNull(dataReader("OtherReceivableId")) Then _
			    ledgerotherreceivable.OtherReceivableId = CInt(dataReader("OtherReceivableId"))

  		    If  Not IsDBNull(dataReader("TransactionId")) Then _
			    ledgerotherreceivable.TransactionId = CInt(dataReader("TransactionId"))

  		    If  Not IsDBNull(dataReader("LedgerId")) Then _
			    ledgerotherreceivable.LedgerId = CInt(dataReader("LedgerId"))

  		    If  Not IsDBNull(dataReader("TransactionDate")) Then _
			    ledgerotherreceivable.TransactionDate = CDate(dataReader("TransactionDate"))

  		    If  Not IsDBNull(dataReader("TransactionType")) Then _
			    ledgerotherreceivable.TransactionType = CInt(dataReader("TransactionType"))

  		    If  Not IsDBNull(dataReader("ModeOfTransactionCode")) Then _
			    ledgerotherreceivable.ModeOfTransactionCode = CInt(dataReader("ModeOfTransactionCode"))

  		    If  Not IsDBNull(dataReader("TransactionAmount")) Then _
			    ledgerotherreceivable.TransactionAmount = CDec(dataReader("TransactionAmount"))

  		    If  Not IsDBNull(dataReader("EnteredBy")) Then _
			    ledgerotherreceivable.EnteredBy = CInt(dataReader("EnteredBy"))

  		    If  Not IsDBNull(dataReader("PassedBy")) Then _
			    ledgerotherreceivable.PassedBy = CInt(dataReader("PassedBy"))

  		    If  Not IsDBNull(dataReader("CreatedBy")) Then _
			    ledgerotherreceivable.CreatedBy = CInt(dataReader("CreatedBy"))

  		    If  Not IsDBNull(dataReader("CreatedOn")) Then _
			    ledgerotherreceivable.CreatedOn = CDate(dataReader("CreatedOn"))

  		    If  Not IsDBNull(dataReader("LastModifiedBy")) Then _
			    ledgerotherreceivable.LastModifiedBy = CInt(dataReader("LastModifiedBy"))

  		    If  Not IsDBNull(dataReader("LastModifiedOn")) Then _
			    ledgerotherreceivable.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

  		    resultList.Add(ledgerotherreceivable)
		End While

		Return resultList
	End Function


	''' <summary>
	''' Converts from datatable to list of objects
	''' </summary>
	''' <param name="dt">The DataTable to be converted.</param>
	''' <returns>A list of x_LedgerOtherReceivable objects.</returns>
	Public	 Shared Function ToListOfObjects(ByVal dt As DataTable) As List(of x_LedgerOtherReceivable)

		Dim dr As DataRow
		If dt.Rows.Count = 0 then
			Return Nothing
		End If
		
		Dim x_ledgerotherreceivableList As new List(of x_LedgerOtherReceivable)()
		
		Dim item As x_LedgerOtherReceivable = new x_LedgerOtherReceivable()
		Dim columnsName() As PropertyInfo = item.GetType.GetProperties()
		
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			item = new x_LedgerOtherReceivable()
			For Each columnName As PropertyInfo In columnsName
				If  dr(columnName.Name) Is DBNull.Value Then
					columnName.SetValue(item, Nothing, Nothing)
				else
					columnName.SetValue(item, dr(columnName.Name), Nothing)
				End If
			next
			x_ledgerotherreceivableList.Add(item)
		Next

		item = Nothing
		columnsName = Nothing
		Return x_ledgerotherreceivableList
	End function

		''' <summary>
		''' Converts from List of Objects to Datatable
		''' </summary>
		''' <param name="x_ledgerotherreceivableList">The list of x_LedgerOtherReceivable to be converted.</param>
		''' <returns>A datatable of x_LedgerOtherReceivable objects</returns>		
	public	 shared Function ToDataTable(byval x_ledgerotherreceivableList as List(Of x_LedgerOtherReceivable)) As DataTable

		Dim dt As DataTable 
		Dim dr As DataRow

		If x_ledgerotherreceivableList.count=0 Then 
			Return Nothing
		End If

		Dim columnsName() As PropertyInfo = x_ledgerotherreceivableList(0).GetType.GetProperties()

		dt = New DataTable()

		For i As Integer = 0 To columnsName.Length - 1
			If  columnsName(i).PropertyType.IsGenericType Then ' if nullable type
				dt.Columns.Add(New DataColumn(columnsName(i).Name, Type.GetType(columnsName(i).PropertyType.ToString().Substring(columnsName(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), false, true)))
			Else
				dt.Columns.Add(New DataColumn(columnsName(i).Name, columnsName(i).PropertyType))
			End if
		Next

		For rowIndex As Integer = 0 To x_ledgerotherreceivableList.Count - 1
			Dim item As x_LedgerOtherReceivable = x_ledgerotherreceivableList(rowIndex)
			dr = dt.NewRow()
			For j As Integer = 0 To columnsName.Length - 1
				If  columnsName(j).GetValue(item, Nothing) Is Nothing Then
					dr(columnsName(j).Name) = DBNull.Value
				Else
					dr(columnsName(j).Name) = columnsName(j).GetValue(item, Nothing)

				End If

			Next

			dt.Rows.Add(dr)
		Next

		dr = nothing
		columnsName = nothing
		Return dt
	End function
#End Region

End Class

End Namespace
