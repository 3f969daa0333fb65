Imports System.Text
Imports System.Data.Common
Imports System.Reflection

Namespace DataAccessLayer
	''' <Summary>
	''' This class is used to perform database/CRUD operation on "x_StatementNo9" table.
	''' </Summary>
	Public Class x_StatementNo9Dalc


#Region "Public Insert Methods"

		''' <Summary>
		''' Inserts a single record into the database.
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param>
		''' </Summary>

		Public Shared Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9)
			Dim StatementNo9Id As Int32 = 0
			Insert(x_statementno9, Nothing, String.Empty, StatementNo9Id)
		End Sub

		''' <Summary>
		''' Inserts a single record into the database.
		''' </Summary>
		''' <remarks>This method accepts connectionstring name is defined in config file.</remarks>
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param> 
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		Public Shared Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal connectionStringName As String)
			Dim StatementNo9Id As Int32 = 0
			Insert(x_statementno9, Nothing, connectionStringName, StatementNo9Id)
		End Sub

		''' <Summary>
		''' Inserts a single record into the database.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param>
		'''<param name="StatementNo9Id">Value of identity field for the inserted record is returned in the same variable.</param>
		Public Shared Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByRef StatementNo9Id As Int32)
			Insert(x_statementno9, Nothing, String.Empty, StatementNo9Id)
		End Sub

		''' <Summary>
		''' Inserts a single record into the database.
		''' </Summary>
		''' <remarks>This method accepts connectionstring name is defined in config file.</remarks>
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param>
		'''<param name="StatementNo9Id">Value of identity field for the inserted record is returned in the same variable.</param>
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		Public Shared Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal connectionStringName As String, ByRef StatementNo9Id As Int32)
			Insert(x_statementno9, Nothing, connectionStringName, StatementNo9Id)
		End Sub

		''' <Summary>
		''' Inserts a single record into the database using the given transaction. It does not commit the transaction.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param> 
		''' <param name="transaction">A valid DbTransaction object.</param>
		'''<param name="StatementNo9Id">Value of identity field for the inserted record is returned in the same variable.</param>
		Public Shared Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal transaction As System.Data.Common.DbTransaction, ByRef StatementNo9Id As Int32)
			Insert(x_statementno9, transaction, String.Empty, StatementNo9Id)
		End Sub

		''' <Summary>
		''' Inserts a single record into the database using the given transaction. It does not commit the transaction.
		''' </Summary>
		''' <remarks>This method accepts DbTransaction instance, representing a transaction to be used for inserting records. It enables the client application to batch statements in a single transaction.</remarks>
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		public shared  Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9,  ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			Dim StatementNo9Id As Int32 = 0
			Insert(x_statementno9, transaction, connectionStringName, StatementNo9Id)
		End Sub

		''' <Summary>
		''' Inserts a single record into the database using the given transaction. It does not commit the transaction.
		''' </Summary>
		''' <remarks>This method accepts DbTransaction instance, representing a transaction to be used for inserting records. It enables the client application to batch statements in a single transaction.</remarks>
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		 Public Shared Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9,  ByVal transaction As System.Data.Common.DbTransaction)
			Dim StatementNo9Id As Int32 = 0
			Insert(x_statementno9, transaction, String.Empty, StatementNo9Id)
		End Sub

		''' <Summary>
		''' Inserts a single record into the database using the given transaction. It does not commit the transaction.
		''' </Summary>
		''' <remarks>This method accepts DbTransaction instance, representing a transaction to be used for inserting records. It enables the client application to batch statements in a single transaction.</remarks>
		''' <param name="x_statementno9">The x_StatementNo9 object to be inserted.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		'''<param name="StatementNo9Id">Value of identity field for the inserted record is returned in the same variable.</param>
		Public Shared  Sub Insert(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9,  ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef StatementNo9Id As Int32)
		 Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            
	If String.IsNullOrEmpty(connectionStringName) Then
		db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
		db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	Dim _sql As StringBuilder = New StringBuilder
	_sql.Append("insert into x_StatementNo9(")
	_sql.Append("[AccountID], [AccountHeadID], [AsOnDate], [Outstanding_Std], [Outstanding_Overdue], [Opening_Intt_receivable_Std], [Opening_Intt_receivable_OD], [Intt_Charged_std_First_HY], [Intt_Charged_OD_First_HY], [Intt_Charged_std_Second_HY], [Intt_Charged_OD_Second_HY], [Intt_Recovered_std_Opening], [Intt_Recovered_OD_Opening], [Intt_Recovered_std_First_HY], [Intt_Recovered_OD_First_HY], [Intt_Recovered_std_Second_HY], [Intt_Recovered_OD_Second_HY], [Intt_Receivable_std_Opening], [Intt_Receivable_OD_Opening], [Intt_Receivable_std_First_HY], [Intt_Receivable_OD_First_HY], [Intt_Receivable_std_Second_HY], [Intt_Receivable_OD_Second_HY]")
	_sql.Append(") values( ")
	_sql.AppendFormat("{0}", db.BuildParameterName("AccountID"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("AccountHeadID"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("AsOnDate"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Outstanding_Std"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Outstanding_Overdue"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Opening_Intt_receivable_Std"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Opening_Intt_receivable_OD"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Charged_std_First_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Charged_OD_First_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Charged_std_Second_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Charged_OD_Second_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Recovered_std_Opening"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Recovered_OD_Opening"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Recovered_std_First_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Recovered_OD_First_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Recovered_std_Second_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Recovered_OD_Second_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Receivable_std_Opening"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Receivable_OD_Opening"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Receivable_std_First_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Receivable_OD_First_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Receivable_std_Second_HY"))
	_sql.AppendFormat(", {0}", db.BuildParameterName("Intt_Receivable_OD_Second_HY"))
	_sql.Append(")")

	_sql.Append(" select scope_identity()")
	
	Dim dbCommand As DbCommand = db.GetSqlStringCommand(_sql.ToString())

	Dim b_AccountID As Object
	If (x_statementno9.AccountID IsNot Nothing) Then
		b_AccountID = x_statementno9.AccountID
	Else
		b_AccountID = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("AccountID"), DbType.Int32, b_AccountID)

	Dim b_AccountHeadID As Object
	If (x_statementno9.AccountHeadID IsNot Nothing) Then
		b_AccountHeadID = x_statementno9.AccountHeadID
	Else
		b_AccountHeadID = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadID"), DbType.Int32, b_AccountHeadID)

	Dim b_AsOnDate As Object
	If (x_statementno9.AsOnDate IsNot Nothing AndAlso x_statementno9.AsOnDate.Value <> DateTime.MinValue) Then
		b_AsOnDate = x_statementno9.AsOnDate
	Else
		b_AsOnDate = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, b_AsOnDate)

	Dim b_Outstanding_Std As Object
	If (x_statementno9.Outstanding_Std IsNot Nothing) Then
		b_Outstanding_Std = x_statementno9.Outstanding_Std
	Else
		b_Outstanding_Std = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Outstanding_Std"), DbType.Decimal, b_Outstanding_Std)

	Dim b_Outstanding_Overdue As Object
	If (x_statementno9.Outstanding_Overdue IsNot Nothing) Then
		b_Outstanding_Overdue = x_statementno9.Outstanding_Overdue
	Else
		b_Outstanding_Overdue = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Outstanding_Overdue"), DbType.Decimal, b_Outstanding_Overdue)

	Dim b_Opening_Intt_receivable_Std As Object
	If (x_statementno9.Opening_Intt_receivable_Std IsNot Nothing) Then
		b_Opening_Intt_receivable_Std = x_statementno9.Opening_Intt_receivable_Std
	Else
		b_Opening_Intt_receivable_Std = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Opening_Intt_receivable_Std"), DbType.Decimal, b_Opening_Intt_receivable_Std)

	Dim b_Opening_Intt_receivable_OD As Object
	If (x_statementno9.Opening_Intt_receivable_OD IsNot Nothing) Then
		b_Opening_Intt_receivable_OD = x_statementno9.Opening_Intt_receivable_OD
	Else
		b_Opening_Intt_receivable_OD = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Opening_Intt_receivable_OD"), DbType.Decimal, b_Opening_Intt_receivable_OD)

	Dim b_Intt_Charged_std_First_HY As Object
	If (x_statementno9.Intt_Charged_std_First_HY IsNot Nothing) Then
		b_Intt_Charged_std_First_HY = x_statementno9.Intt_Charged_std_First_HY
	Else
		b_Intt_Charged_std_First_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_std_First_HY"), DbType.Decimal, b_Intt_Charged_std_First_HY)

	Dim b_Intt_Charged_OD_First_HY As Object
	If (x_statementno9.Intt_Charged_OD_First_HY IsNot Nothing) Then
		b_Intt_Charged_OD_First_HY = x_statementno9.Intt_Charged_OD_First_HY
	Else
		b_Intt_Charged_OD_First_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_OD_First_HY"), DbType.Decimal, b_Intt_Charged_OD_First_HY)

	Dim b_Intt_Charged_std_Second_HY As Object
	If (x_statementno9.Intt_Charged_std_Second_HY IsNot Nothing) Then
		b_Intt_Charged_std_Second_HY = x_statementno9.Intt_Charged_std_Second_HY
	Else
		b_Intt_Charged_std_Second_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_std_Second_HY"), DbType.Decimal, b_Intt_Charged_std_Second_HY)

	Dim b_Intt_Charged_OD_Second_HY As Object
	If (x_statementno9.Intt_Charged_OD_Second_HY IsNot Nothing) Then
		b_Intt_Charged_OD_Second_HY = x_statementno9.Intt_Charged_OD_Second_HY
	Else
		b_Intt_Charged_OD_Second_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_OD_Second_HY"), DbType.Decimal, b_Intt_Charged_OD_Second_HY)

	Dim b_Intt_Recovered_std_Opening As Object
	If (x_statementno9.Intt_Recovered_std_Opening IsNot Nothing) Then
		b_Intt_Recovered_std_Opening = x_statementno9.Intt_Recovered_std_Opening
	Else
		b_Intt_Recovered_std_Opening = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_Opening"), DbType.Decimal, b_Intt_Recovered_std_Opening)

	Dim b_Intt_Recovered_OD_Opening As Object
	If (x_statementno9.Intt_Recovered_OD_Opening IsNot Nothing) Then
		b_Intt_Recovered_OD_Opening = x_statementno9.Intt_Recovered_OD_Opening
	Else
		b_Intt_Recovered_OD_Opening = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_Opening"), DbType.Decimal, b_Intt_Recovered_OD_Opening)

	Dim b_Intt_Recovered_std_First_HY As Object
	If (x_statementno9.Intt_Recovered_std_First_HY IsNot Nothing) Then
		b_Intt_Recovered_std_First_HY = x_statementno9.Intt_Recovered_std_First_HY
	Else
		b_Intt_Recovered_std_First_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_First_HY"), DbType.Decimal, b_Intt_Recovered_std_First_HY)

	Dim b_Intt_Recovered_OD_First_HY As Object
	If (x_statementno9.Intt_Recovered_OD_First_HY IsNot Nothing) Then
		b_Intt_Recovered_OD_First_HY = x_statementno9.Intt_Recovered_OD_First_HY
	Else
		b_Intt_Recovered_OD_First_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_First_HY"), DbType.Decimal, b_Intt_Recovered_OD_First_HY)

	Dim b_Intt_Recovered_std_Second_HY As Object
	If (x_statementno9.Intt_Recovered_std_Second_HY IsNot Nothing) Then
		b_Intt_Recovered_std_Second_HY = x_statementno9.Intt_Recovered_std_Second_HY
	Else
		b_Intt_Recovered_std_Second_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_Second_HY"), DbType.Decimal, b_Intt_Recovered_std_Second_HY)

	Dim b_Intt_Recovered_OD_Second_HY As Object
	If (x_statementno9.Intt_Recovered_OD_Second_HY IsNot Nothing) Then
		b_Intt_Recovered_OD_Second_HY = x_statementno9.Intt_Recovered_OD_Second_HY
	Else
		b_Intt_Recovered_OD_Second_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_Second_HY"), DbType.Decimal, b_Intt_Recovered_OD_Second_HY)

	Dim b_Intt_Receivable_std_Opening As Object
	If (x_statementno9.Intt_Receivable_std_Opening IsNot Nothing) Then
		b_Intt_Receivable_std_Opening = x_statementno9.Intt_Receivable_std_Opening
	Else
		b_Intt_Receivable_std_Opening = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_Opening"), DbType.Decimal, b_Intt_Receivable_std_Opening)

	Dim b_Intt_Receivable_OD_Opening As Object
	If (x_statementno9.Intt_Receivable_OD_Opening IsNot Nothing) Then
		b_Intt_Receivable_OD_Opening = x_statementno9.Intt_Receivable_OD_Opening
	Else
		b_Intt_Receivable_OD_Opening = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_Opening"), DbType.Decimal, b_Intt_Receivable_OD_Opening)

	Dim b_Intt_Receivable_std_First_HY As Object
	If (x_statementno9.Intt_Receivable_std_First_HY IsNot Nothing) Then
		b_Intt_Receivable_std_First_HY = x_statementno9.Intt_Receivable_std_First_HY
	Else
		b_Intt_Receivable_std_First_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_First_HY"), DbType.Decimal, b_Intt_Receivable_std_First_HY)

	Dim b_Intt_Receivable_OD_First_HY As Object
	If (x_statementno9.Intt_Receivable_OD_First_HY IsNot Nothing) Then
		b_Intt_Receivable_OD_First_HY = x_statementno9.Intt_Receivable_OD_First_HY
	Else
		b_Intt_Receivable_OD_First_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_First_HY"), DbType.Decimal, b_Intt_Receivable_OD_First_HY)

	Dim b_Intt_Receivable_std_Second_HY As Object
	If (x_statementno9.Intt_Receivable_std_Second_HY IsNot Nothing) Then
		b_Intt_Receivable_std_Second_HY = x_statementno9.Intt_Receivable_std_Second_HY
	Else
		b_Intt_Receivable_std_Second_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_Second_HY"), DbType.Decimal, b_Intt_Receivable_std_Second_HY)

	Dim b_Intt_Receivable_OD_Second_HY As Object
	If (x_statementno9.Intt_Receivable_OD_Second_HY IsNot Nothing) Then
		b_Intt_Receivable_OD_Second_HY = x_statementno9.Intt_Receivable_OD_Second_HY
	Else
		b_Intt_Receivable_OD_Second_HY = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_Second_HY"), DbType.Decimal, b_Intt_Receivable_OD_Second_HY)

	Try

		If (transaction Is Nothing) Then
			StatementNo9Id = db.ExecuteScalar(dbCommand)
		Else
			StatementNo9Id = db.ExecuteScalar(dbCommand, transaction)
		End If

	Catch ex As Exception
		Throw ex
    Finally
	  ' Close the connection, if a transaction is not supplied by the user.
	  If (transaction Is Nothing) Then
		  If (dbCommand.Connection IsNot Nothing) Then
			If (dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		  End If
	  End If
    End Try
	End Sub

#End Region

#Region "Public Update Method"
		''' <Summary>
		''' Updates a record in the x_StatementNo9 table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be updated.</param>
		public shared Function Update(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9) As Integer
			return Update(x_statementno9, Nothing, Nothing, String.Empty)
		End Function

		''' <Summary>
		''' Updates a record in the table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be updated.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		public shared Function Update(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			return Update(x_statementno9, Nothing, transaction, String.Empty)
		End Function

		''' <Summary>
		''' Updates a record in the table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be updated.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		public shared Function Update(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			return Update(x_statementno9, Nothing, transaction, connectionStringName)
		End Function

		''' <Summary>
		''' Updates a record in the table.
		''' <param name="x_statementno9">The x_StatementNo9 object to be updated.</param>
		''' <param name="criteria">A formatted string that represents the filter criteria for updating records.</param>
		''' </Summary>
		public shared Function Update(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal criteria As String) As Integer
			return Update(x_statementno9, criteria, Nothing, String.Empty)
		End Function

		''' <Summary>
		''' Updates a record in the table.
		''' </Summary>
		''' <remarks>This method accepts connectionstring name is defined in config file.</remarks>
		''' <param name="x_statementno9">The x_StatementNo9 object to be updated.</param>
		''' <param name="criteria">Formatted string that represents the filter criteria for updating records.</param>
		''' <param name="connectionStringName">Name of connection string to be used to update record. It is defined in config file.</param>
		public shared Function Update(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			return Update(x_statementno9, criteria, Nothing, connectionStringName)
		End Function

		''' <Summary>
		''' Updates a record in the table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be updated.</param>
		''' <param name="criteria">Formatted string that represents the filter criteria for updating records.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		public shared Function Update(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			return Update(x_statementno9, criteria, transaction, String.Empty)
		End Function


		''' <Summary>
		''' Updates a record in the x_StatementNo9 table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be updated.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="criteria">Formatted string that represents the filter criteria for updating records.</param>
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		public shared Function Update(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		    Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            
	        If String.IsNullOrEmpty(connectionStringName) Then
		        db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		    Else
		        db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
	        End If
			
			Dim _sql As StringBuilder = New StringBuilder
			
			If (x_statementno9.AccountID IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("AccountID = {0}", db.BuildParameterName("AccountID"))
			End If
			
			If (x_statementno9.AccountHeadID IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("AccountHeadID = {0}", db.BuildParameterName("AccountHeadID"))
			End If
			
			If (x_statementno9.AsOnDate IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("AsOnDate = {0}", db.BuildParameterName("AsOnDate"))
			End If
			
			If (x_statementno9.Outstanding_Std IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Outstanding_Std = {0}", db.BuildParameterName("Outstanding_Std"))
			End If
			
			If (x_statementno9.Outstanding_Overdue IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Outstanding_Overdue = {0}", db.BuildParameterName("Outstanding_Overdue"))
			End If
			
			If (x_statementno9.Opening_Intt_receivable_Std IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Opening_Intt_receivable_Std = {0}", db.BuildParameterName("Opening_Intt_receivable_Std"))
			End If
			
			If (x_statementno9.Opening_Intt_receivable_OD IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Opening_Intt_receivable_OD = {0}", db.BuildParameterName("Opening_Intt_receivable_OD"))
			End If
			
			If (x_statementno9.Intt_Charged_std_First_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Charged_std_First_HY = {0}", db.BuildParameterName("Intt_Charged_std_First_HY"))
			End If
			
			If (x_statementno9.Intt_Charged_OD_First_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Charged_OD_First_HY = {0}", db.BuildParameterName("Intt_Charged_OD_First_HY"))
			End If
			
			If (x_statementno9.Intt_Charged_std_Second_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Charged_std_Second_HY = {0}", db.BuildParameterName("Intt_Charged_std_Second_HY"))
			End If
			
			If (x_statementno9.Intt_Charged_OD_Second_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Charged_OD_Second_HY = {0}", db.BuildParameterName("Intt_Charged_OD_Second_HY"))
			End If
			
			If (x_statementno9.Intt_Recovered_std_Opening IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Recovered_std_Opening = {0}", db.BuildParameterName("Intt_Recovered_std_Opening"))
			End If
			
			If (x_statementno9.Intt_Recovered_OD_Opening IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Recovered_OD_Opening = {0}", db.BuildParameterName("Intt_Recovered_OD_Opening"))
			End If
			
			If (x_statementno9.Intt_Recovered_std_First_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Recovered_std_First_HY = {0}", db.BuildParameterName("Intt_Recovered_std_First_HY"))
			End If
			
			If (x_statementno9.Intt_Recovered_OD_First_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Recovered_OD_First_HY = {0}", db.BuildParameterName("Intt_Recovered_OD_First_HY"))
			End If
			
			If (x_statementno9.Intt_Recovered_std_Second_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Recovered_std_Second_HY = {0}", db.BuildParameterName("Intt_Recovered_std_Second_HY"))
			End If
			
			If (x_statementno9.Intt_Recovered_OD_Second_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Recovered_OD_Second_HY = {0}", db.BuildParameterName("Intt_Recovered_OD_Second_HY"))
			End If
			
			If (x_statementno9.Intt_Receivable_std_Opening IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Receivable_std_Opening = {0}", db.BuildParameterName("Intt_Receivable_std_Opening"))
			End If
			
			If (x_statementno9.Intt_Receivable_OD_Opening IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Receivable_OD_Opening = {0}", db.BuildParameterName("Intt_Receivable_OD_Opening"))
			End If
			
			If (x_statementno9.Intt_Receivable_std_First_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Receivable_std_First_HY = {0}", db.BuildParameterName("Intt_Receivable_std_First_HY"))
			End If
			
			If (x_statementno9.Intt_Receivable_OD_First_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Receivable_OD_First_HY = {0}", db.BuildParameterName("Intt_Receivable_OD_First_HY"))
			End If
			
			If (x_statementno9.Intt_Receivable_std_Second_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Receivable_std_Second_HY = {0}", db.BuildParameterName("Intt_Receivable_std_Second_HY"))
			End If
			
			If (x_statementno9.Intt_Receivable_OD_Second_HY IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(_sql.ToString())) Then
					_sql.Append(", ")
				End If
				_sql.AppendFormat("Intt_Receivable_OD_Second_HY = {0}", db.BuildParameterName("Intt_Receivable_OD_Second_HY"))
			End If
			
			If _sql.Length = 0 Then
				Return 0
			End If

			If (String.IsNullOrEmpty(criteria)) Then
				_sql.AppendFormat("  where  StatementNo9Id = {0}", db.BuildParameterName("StatementNo9Id"))
				Else
				_sql.AppendFormat(" where {0}", criteria)
			End If
			
			_sql.Insert(0, "update x_StatementNo9 set ")

			Dim dbCommand As DbCommand = db.GetSqlStringCommand(_sql.ToString())
	 
			If (x_statementno9.AccountID IsNot Nothing) Then
				If (x_statementno9.AccountID = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountID"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountID"), DbType.Int32, x_statementno9.AccountID)
				End If
			End If
			
			If (x_statementno9.AccountHeadID IsNot Nothing) Then
				If (x_statementno9.AccountHeadID = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadID"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadID"), DbType.Int32, x_statementno9.AccountHeadID)
				End If
			End If
			
			If (x_statementno9.AsOnDate IsNot Nothing) Then
				If (x_statementno9.AsOnDate = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, x_statementno9.AsOnDate)
				End If
			End If
			
			If (x_statementno9.Outstanding_Std IsNot Nothing) Then
				If (x_statementno9.Outstanding_Std = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Outstanding_Std"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Outstanding_Std"), DbType.Decimal, x_statementno9.Outstanding_Std)
				End If
			End If
			
			If (x_statementno9.Outstanding_Overdue IsNot Nothing) Then
				If (x_statementno9.Outstanding_Overdue = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Outstanding_Overdue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Outstanding_Overdue"), DbType.Decimal, x_statementno9.Outstanding_Overdue)
				End If
			End If
			
			If (x_statementno9.Opening_Intt_receivable_Std IsNot Nothing) Then
				If (x_statementno9.Opening_Intt_receivable_Std = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Opening_Intt_receivable_Std"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Opening_Intt_receivable_Std"), DbType.Decimal, x_statementno9.Opening_Intt_receivable_Std)
				End If
			End If
			
			If (x_statementno9.Opening_Intt_receivable_OD IsNot Nothing) Then
				If (x_statementno9.Opening_Intt_receivable_OD = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Opening_Intt_receivable_OD"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Opening_Intt_receivable_OD"), DbType.Decimal, x_statementno9.Opening_Intt_receivable_OD)
				End If
			End If
			
			If (x_statementno9.Intt_Charged_std_First_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Charged_std_First_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_std_First_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_std_First_HY"), DbType.Decimal, x_statementno9.Intt_Charged_std_First_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Charged_OD_First_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Charged_OD_First_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_OD_First_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_OD_First_HY"), DbType.Decimal, x_statementno9.Intt_Charged_OD_First_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Charged_std_Second_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Charged_std_Second_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_std_Second_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_std_Second_HY"), DbType.Decimal, x_statementno9.Intt_Charged_std_Second_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Charged_OD_Second_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Charged_OD_Second_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_OD_Second_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Charged_OD_Second_HY"), DbType.Decimal, x_statementno9.Intt_Charged_OD_Second_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Recovered_std_Opening IsNot Nothing) Then
				If (x_statementno9.Intt_Recovered_std_Opening = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_Opening"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_Opening"), DbType.Decimal, x_statementno9.Intt_Recovered_std_Opening)
				End If
			End If
			
			If (x_statementno9.Intt_Recovered_OD_Opening IsNot Nothing) Then
				If (x_statementno9.Intt_Recovered_OD_Opening = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_Opening"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_Opening"), DbType.Decimal, x_statementno9.Intt_Recovered_OD_Opening)
				End If
			End If
			
			If (x_statementno9.Intt_Recovered_std_First_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Recovered_std_First_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_First_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_First_HY"), DbType.Decimal, x_statementno9.Intt_Recovered_std_First_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Recovered_OD_First_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Recovered_OD_First_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_First_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_First_HY"), DbType.Decimal, x_statementno9.Intt_Recovered_OD_First_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Recovered_std_Second_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Recovered_std_Second_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_Second_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_std_Second_HY"), DbType.Decimal, x_statementno9.Intt_Recovered_std_Second_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Recovered_OD_Second_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Recovered_OD_Second_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_Second_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Recovered_OD_Second_HY"), DbType.Decimal, x_statementno9.Intt_Recovered_OD_Second_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Receivable_std_Opening IsNot Nothing) Then
				If (x_statementno9.Intt_Receivable_std_Opening = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_Opening"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_Opening"), DbType.Decimal, x_statementno9.Intt_Receivable_std_Opening)
				End If
			End If
			
			If (x_statementno9.Intt_Receivable_OD_Opening IsNot Nothing) Then
				If (x_statementno9.Intt_Receivable_OD_Opening = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_Opening"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_Opening"), DbType.Decimal, x_statementno9.Intt_Receivable_OD_Opening)
				End If
			End If
			
			If (x_statementno9.Intt_Receivable_std_First_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Receivable_std_First_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_First_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_First_HY"), DbType.Decimal, x_statementno9.Intt_Receivable_std_First_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Receivable_OD_First_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Receivable_OD_First_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_First_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_First_HY"), DbType.Decimal, x_statementno9.Intt_Receivable_OD_First_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Receivable_std_Second_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Receivable_std_Second_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_Second_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_std_Second_HY"), DbType.Decimal, x_statementno9.Intt_Receivable_std_Second_HY)
				End If
			End If
			
			If (x_statementno9.Intt_Receivable_OD_Second_HY IsNot Nothing) Then
				If (x_statementno9.Intt_Receivable_OD_Second_HY = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_Second_HY"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Intt_Receivable_OD_Second_HY"), DbType.Decimal, x_statementno9.Intt_Receivable_OD_Second_HY)
				End If
			End If
	
			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("StatementNo9Id"), DbType.Int32, x_statementno9.StatementNo9Id)
			End If	
		
			Dim rowsAffected As Integer = 0

			Try

				If (transaction Is Nothing) Then
					 rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex	
			Finally
				' Close the connection, if a transaction is not supplied by the user.
			If (transaction Is Nothing) Then
				  If (dbCommand.Connection IsNot Nothing) Then
					If (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close() 
					 End If
				 End If
			 End If
			
			End Try

			Return rowsAffected 
		End Function


#End Region

#Region "Public Delete Method"
		''' <Summary>
		''' Deletes a record from the x_StatementNo9 table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be deleted.</param>
		public shared Function Delete(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9) As Integer
			return Delete(x_statementno9, Nothing, Nothing, String.Empty)
		End Function

     	''' <Summary>
		''' Deletes a record from the table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be deleted.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		public shared Function Delete(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			return Delete(x_statementno9, Nothing, transaction, String.Empty)
		End Function

		''' <Summary>
		''' Deletes a record from the table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be deleted.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		public shared Function Delete(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			return Delete(x_statementno9, Nothing, transaction, connectionStringName)
		End Function

		''' <Summary>
		''' Deletes records from the table.
		''' <param name="criteria">A formatted string that represents the filter criteria for deleting records.</param>
		''' </Summary>
		public shared Function Delete(ByVal criteria As String) As Integer
			return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

	 ''' <Summary>
		''' Deletes records from the table.
		''' </Summary>
		''' <remarks>This method accepts connectionstring name is defined in config file.</remarks>
		''' <param name="criteria">Formatted string that represents the filter criteria for deleting records.</param>
		''' <param name="connectionStringName">Name of connection string to be used to delete records. It is defined in config file.</param>
		 public shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		 ''' <Summary>
		''' Deletes records from the table.
		''' </Summary>
		''' <param name="criteria">Formatted string that represents the filter criteria for deleting records.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		public shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

	  ''' <Summary>
		''' Deletes records from the x_StatementNo9 table.
		''' </Summary>
		''' <param name="x_statementno9">The x_StatementNo9 object to be deleted.</param>
		''' <param name="criteria">Formatted string that represents the filter criteria for deleting records.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Connection string name is defined in config file.</param>
		public shared Function Delete(ByVal x_statementno9 As Pelravia.Bank.Model.x_StatementNo9, ByVal criteria As String, ByVal  transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		 Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            
	        If String.IsNullOrEmpty(connectionStringName) Then
		       db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		     Else
		        db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
	        End If
			
			Dim _sql As StringBuilder = New StringBuilder
			_sql.AppendFormat("delete from x_StatementNo9")
			If (String.IsNullOrEmpty(criteria)) Then
				_sql.AppendFormat(" where StatementNo9Id =  {0}", db.BuildParameterName("StatementNo9Id"))
				Else
				_sql.AppendFormat(" where {0}", criteria)
			End If

			Dim dbCommand As DbCommand = db.GetSqlStringCommand(_sql.ToString())
	
   			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("StatementNo9Id"), DbType.Int32, x_statementno9.StatementNo9Id)
			End If
			Dim rowsAffected As Integer = 0

			Try

				If (transaction Is Nothing) Then
					 rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' Close the connection, if a transaction is not supplied by the user.
			If (transaction Is Nothing) Then
				  If (dbCommand.Connection IsNot Nothing) Then
							 If (dbCommand.Connection.State = ConnectionState.Open) Then
						   dbCommand.Connection.Close()
					 End If
				 End If
			 End If
			End Try

			Return rowsAffected
		End Function

#End Region


#Region "Public Retrieve Methods"
		''' <Summary>
		''' Returns a list of x_StatementNo9 objects from the database.
		''' </Summary> 
		''' <remarks>This method accepts connectionstring name is defined in config file.</remarks>
		''' <param name="criteria">Formatted string that represents the filter/condition forretrieving records.</param>
		''' <param name="connectionStringName">Name of connection string to be used to retrieve record. It is defined in config file.</param>
		''' <returns>A generic list of x_StatementNo9 objects.</returns>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_StatementNo9)

			Dim _sql As String = "select * from x_StatementNo9"

			If (Not String.IsNullOrEmpty(criteria)) Then
				_sql = String.Concat(_sql, " where ",criteria)
			End If

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		 Else
		  db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dReader As DbDataReader = Nothing
			Try
			
				dReader = db.ExecuteReader(CommandType.Text, _sql)

				Return BuildList(dReader)
			Catch ex As Exception
				Throw ex
			Finally
				If ((dReader IsNot Nothing)  AndAlso (dReader.IsClosed = False)) Then
					 dReader.Close()
				End If
			End Try
		End Function

		''' <Summary>
		''' Returns a list of x_StatementNo9 objects from the database.
		''' </Summary> 
		''' <returns>A generic list of x_StatementNo9 objects.</returns>
		Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_StatementNo9)
			Return Retrieve(string.Empty, string.Empty)
		End Function

		''' <Summary>
		''' Returns a list of x_StatementNo9 objects from the database.
		''' <param name="criteria">Formatted string that represents the filter/condition forretrieving records.</param>
		''' </Summary> 
		''' <returns>A generic list of x_StatementNo9 objects.</returns>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_StatementNo9)
			Return Retrieve(criteria, string.Empty)
		End Function

		''' <Summary>
		''' Returns a single of x_StatementNo9 object.
		''' </Summary> 
	
		''' <returns>The x_StatementNo9 object, or Nothing if no record matches.</returns>
		Public Overloads Shared Function RetrieveByKey(ByVal statementno9id As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_StatementNo9
			Dim _entityList As List(Of Pelravia.Bank.Model.x_StatementNo9) = Retrieve(string.Format("StatementNo9Id = {0}", statementno9id), connectionStringName)
			If (_entityList .Count = 0)  Then
				 Return Nothing
				Else
				 Return _entityList (0)
			End If
		End Function

		''' <Summary>
		''' Returns a single of x_StatementNo9 object.
		''' </Summary> 
	
		''' <returns>The x_StatementNo9 object, or Nothing if no record matches.</returns>
		Public Overloads Shared Function RetrieveByKey(ByVal statementno9id As Integer) As Pelravia.Bank.Model.x_StatementNo9
			Return RetrieveByKey(statementno9id, string.Empty)
		End Function

#End Region

#Region "Public Conversion Methods"

		Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of Pelravia.Bank.Model.x_StatementNo9)
			
			Dim _x_statementno9List As New List(Of Pelravia.Bank.Model.x_StatementNo9)
			While dataReader.Read()
				Dim _x_statementno9 As New Pelravia.Bank.Model.x_StatementNo9()
				if not IsDBNull(dataReader("StatementNo9Id")) Then
					_x_statementno9.StatementNo9Id = dataReader("StatementNo9Id")
				end if
				
				if not IsDBNull(dataReader("AccountID")) Then
					_x_statementno9.AccountID = dataReader("AccountID")
				end if
				
				if not IsDBNull(dataReader("AccountHeadID")) Then
					_x_statementno9.AccountHeadID = dataReader("AccountHeadID")
				end if
				
				if not IsDBNull(dataReader("AsOnDate")) Then
					_x_statementno9.AsOnDate = dataReader("AsOnDate")
				end if
				
				if not IsDBNull(dataReader("Outstanding_Std")) Then
					_x_statementno9.Outstanding_Std = dataReader("Outstanding_Std")
				end if
				
				if not IsDBNull(dataReader("Outstanding_Overdue")) Then
					_x_statementno9.Outstanding_Overdue = dataReader("Outstanding_Overdue")
				end if
				
				if not IsDBNull(dataReader("Opening_Intt_receivable_Std")) Then
					_x_statementno9.Opening_Intt_receivable_Std = dataReader("Opening_Intt_receivable_Std")
				end if
				
				if not IsDBNull(dataReader("Opening_Intt_receivable_OD")) Then
					_x_statementno9.Opening_Intt_receivable_OD = dataReader("Opening_Intt_receivable_OD")
				end if
				
				if not IsDBNull(dataReader("Intt_Charged_std_First_HY")) Then
					_x_statementno9.Intt_Charged_std_First_HY = dataReader("Intt_Charged_std_First_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Charged_OD_First_HY")) Then
					_x_statementno9.Intt_Charged_OD_First_HY = dataReader("Intt_Charged_OD_First_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Charged_std_Second_HY")) Then
					_x_statementno9.Intt_Charged_std_Second_HY = dataReader("Intt_Charged_std_Second_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Charged_OD_Second_HY")) Then
					_x_statementno9.Intt_Charged_OD_Second_HY = dataReader("Intt_Charged_OD_Second_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Recovered_std_Opening")) Then
					_x_statementno9.Intt_Recovered_std_Opening = dataReader("Intt_Recovered_std_Opening")
				end if
				
				if not IsDBNull(dataReader("Intt_Recovered_OD_Opening")) Then
					_x_statementno9.Intt_Recovered_OD_Opening = dataReader("Intt_Recovered_OD_Opening")
				end if
				
				if not IsDBNull(dataReader("Intt_Recovered_std_First_HY")) Then
					_x_statementno9.Intt_Recovered_std_First_HY = dataReader("Intt_Recovered_std_First_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Recovered_OD_First_HY")) Then
					_x_statementno9.Intt_Recovered_OD_First_HY = dataReader("Intt_Recovered_OD_First_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Recovered_std_Second_HY")) Then
					_x_statementno9.Intt_Recovered_std_Second_HY = dataReader("Intt_Recovered_std_Second_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Recovered_OD_Second_HY")) Then
					_x_statementno9.Intt_Recovered_OD_Second_HY = dataReader("Intt_Recovered_OD_Second_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Receivable_std_Opening")) Then
					_x_statementno9.Intt_Receivable_std_Opening = dataReader("Intt_Receivable_std_Opening")
				end if
				
				if not IsDBNull(dataReader("Intt_Receivable_OD_Opening")) Then
					_x_statementno9.Intt_Receivable_OD_Opening = dataReader("Intt_Receivable_OD_Opening")
				end if
				
				if not IsDBNull(dataReader("Intt_Receivable_std_First_HY")) Then
					_x_statementno9.Intt_Receivable_std_First_HY = dataReader("Intt_Receivable_std_First_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Receivable_OD_First_HY")) Then
					_x_statementno9.Intt_Receivable_OD_First_HY = dataReader("Intt_Receivable_OD_First_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Receivable_std_Second_HY")) Then
					_x_statementno9.Intt_Receivable_std_Second_HY = dataReader("Intt_Receivable_std_Second_HY")
				end if
				
				if not IsDBNull(dataReader("Intt_Receivable_OD_Second_HY")) Then
					_x_statementno9.Intt_Receivable_OD_Second_HY = dataReader("Intt_Receivable_OD_Second_HY")
				end if
				
				_x_statementno9List.Add(_x_statementno9)
			End While

			Return _x_statementno9List
		End Function

		public shared Function ToListOfObjects (ByVal dt as System.Data.DataTable) as List(Of Pelravia.Bank.Model.x_StatementNo9)
			If(dt.Rows.Count = 0) Then
				Return Nothing
			End If
			
			Dim dr as DataRow
			Dim i as integer = 0
			
			Dim _entityList as List(Of Pelravia.Bank.Model.x_StatementNo9) = new List(Of Pelravia.Bank.Model.x_StatementNo9)
			Dim _entity as Pelravia.Bank.Model.x_StatementNo9
			
			_entity = new Pelravia.Bank.Model.x_StatementNo9()
			Dim props as PropertyInfo() = _entity.GetType().GetProperties()
		
			
			While(i < dt.Rows.Count)
				 dr = dt.Rows(i)
				_entity = new Pelravia.Bank.Model.x_StatementNo9()
	
				For Each pInfo As PropertyInfo in props
					if(dr(pInfo.Name) Is DBNull.Value) then
						pInfo.SetValue(_entity, Nothing, Nothing)
					Else
						pInfo.SetValue(_entity, dr(pInfo.Name), Nothing)	
					End If
				Next
	   
				_entityList.Add(_entity)
				i = i + 1
			End While
			
			_entity = nothing
			props	= nothing
			Return _entityList
		End Function

		public shared Function ToDataTable(byval x_statementno9List as List(Of Pelravia.Bank.Model.x_StatementNo9)) as DataTable
			If(x_statementno9List.Count = 0) Then
				Return Nothing
			End If
			
			Dim props as PropertyInfo() = x_statementno9List(0).GetType().GetProperties()
			Dim dt as DataTable = new DataTable()
			
			Dim dr as datarow
			For i as integer = 0 To props.Length - 1
				Dim pi as Propertyinfo = props(i)

				if (pi.PropertyType.IsGenericType) Then
					dt.Columns.Add(new DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))   
				Else
				   dt.Columns.Add(new DataColumn(pi.Name, pi.PropertyType))   
				End if
			next
		   
			For i as integer = 0 To x_statementno9List.Count - 1
			Dim item as Pelravia.Bank.Model.x_StatementNo9 = x_statementno9List(i)
			dr = dt.NewRow()
			
				For n as integer = 0 To props.Length - 1
					Dim pi as PropertyInfo = props(n)
	   
					if( pi.GetValue(item, Nothing) Is Nothing) Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) =  pi.GetValue(item, Nothing)
					End If
					
				Next
	
				dt.Rows.Add(dr)
			Next
	
			dr = nothing
			props = nothing
			Return dt 
		End Function
#End Region

	End Class
	
End Namespace
