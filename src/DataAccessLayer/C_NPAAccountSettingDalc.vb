Imports System.Data.SqlClient
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

	''' <summary>
	''' The data access layer class for <see cref="c_NPAAccountSetting"/>	
	''' </summary>
	Public Class c_NPAAccountSettingDalc


		#Region "Save Method"

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting)
			' Passes a literal 0 into the ByRef identity slot of the core Insert, so the key
			' generated by scope_identity() is computed and then discarded. A caller that needs
			' the new NPAAccountSettingId must use one of the overloads that take it ByRef. The
			' empty connection name makes the core method fall back to
			' ConfigManager.ConnectionStringName, and Nothing means no transaction.
			Insert(c_npaaccountsetting, Nothing, String.Empty, 0)
		End Sub

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting, connectionStringName As String)
			' Inserts through the named connection string with no transaction. As in the
			' parameterless overload, the new identity is written into a literal 0 and so never
			' reaches the caller.
			Insert(c_npaaccountsetting, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting, ByRef NPAAccountSettingId As Integer)
			' Forwards the caller's own ByRef variable, not a copy, so when the core Insert
			' assigns the scope_identity() result, the value flows back out to the caller. The
			' value the variable held on entry is ignored: the core method only writes it.
			Insert(c_npaaccountsetting, Nothing, String.Empty, NPAAccountSettingId)
		End Sub

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting, connectionStringName As String, ByRef NPAAccountSettingId As Integer)
			' Same identity round trip as the overload above, but the database is created from the
			' given connection string name. An empty or Nothing name still falls back to the
			' configured default.
			Insert(c_npaaccountsetting, Nothing, connectionStringName, NPAAccountSettingId)
		End Sub

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		''' <param name="transaction">The transaction to be used for database operation.</param>
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction, ByRef NPAAccountSettingId As Integer)
			' Runs the insert as part of the caller's transaction and hands back the new key
			' through the ByRef argument. The transaction's commit or rollback stays with the
			' caller, and the connection is not closed here afterwards.
			Insert(c_npaaccountsetting, transaction, String.Empty, NPAAccountSettingId)
		End Sub

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		''' <param name="transaction">The transaction to be used for database operation.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction, connectionStringName As String)
			' Transactional insert that discards the generated identity, because a literal 0 fills
			' the ByRef slot.
			Insert(c_npaaccountsetting, transaction, connectionStringName, 0)
		End Sub

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		''' <param name="transaction">The transaction to be used for database operation.</param>
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction)
			' Transactional insert on the default connection name; the generated identity is
			' discarded.
			Insert(c_npaaccountsetting, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Saves data into the database 
		''' </summary>		
		''' <param name="transaction">The transaction to be used for database operation.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Sub Insert(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction, connectionStringName As String, ByRef NPAAccountSettingId As Integer)

			' Every Insert overload ends here. A Nothing or empty connectionStringName selects
			' ConfigManager.ConnectionStringName; any other value is used as the configured name
			' passed to DatabaseFactory.CreateDatabase.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			' Single scratch slot reused for every column. Each column block below overwrites it
			' before the matching AddInParameter call, so no value carries over from one column to
			' the next.
			Dim oPreviousValue As Object

			Dim sql As New StringBuilder
			' Builds one parameterised INSERT followed by a SELECT in the same batch.
			' NPAAccountSettingId is left out of the column list because the database generates it
			' and the trailing scope_identity() reads it back.
			sql.Append("insert into c_NPAAccountSetting(")
			' The 27 column names here must stay in the same order and count as the 27
			' placeholders appended below. Adding, removing or reordering a column means changing
			' this list, the placeholder list and the parameter blocks together.
			sql.Append("[AccountId], [PrincipalOverdue], [InterestOverdue], [NPADefaultDate], [OverdueDefaultdate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [NPAClassMasterId], [NoOfInstallmentsOverdue], [MiscelenousOverdue], [Balance], [SecurityAmount], [SecuredAmount], [SecuredPercentage], [SecuredProvision], [UnSecuredAmount], [UnSecuredPercentage], [UnSecuredProvision], [IsModified], [AccountHeadId], [NPACalculationDate], [IsPAAccount], [ProvActMaintained], [ActionTakenForRecovery], [NPADefaultOnDate]")
			sql.Append(") values( ")
			' Only the first placeholder has no leading comma; every later one is prefixed with
			' ",". BuildParameterName gives the provider-specific name (for SQL Server,
			' "@AccountId"). The text and the parameters added later both use that call, so their
			' names agree.
			sql.AppendFormat("{0}", db.BuildParameterName("AccountId"))
			sql.AppendFormat(",{0}", db.BuildParameterName("PrincipalOverdue"))
			sql.AppendFormat(",{0}", db.BuildParameterName("InterestOverdue"))
			sql.AppendFormat(",{0}", db.BuildParameterName("NPADefaultDate"))
			sql.AppendFormat(",{0}", db.BuildParameterName("OverdueDefaultdate"))
			sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sql.AppendFormat(",{0}", db.BuildParameterName("NPAClassMasterId"))
			sql.AppendFormat(",{0}", db.BuildParameterName("NoOfInstallmentsOverdue"))
			sql.AppendFormat(",{0}", db.BuildParameterName("MiscelenousOverdue"))
			sql.AppendFormat(",{0}", db.BuildParameterName("Balance"))
			sql.AppendFormat(",{0}", db.BuildParameterName("SecurityAmount"))
			sql.AppendFormat(",{0}", db.BuildParameterName("SecuredAmount"))
			sql.AppendFormat(",{0}", db.BuildParameterName("SecuredPercentage"))
			sql.AppendFormat(",{0}", db.BuildParameterName("SecuredProvision"))
			sql.AppendFormat(",{0}", db.BuildParameterName("UnSecuredAmount"))
			sql.AppendFormat(",{0}", db.BuildParameterName("UnSecuredPercentage"))
			sql.AppendFormat(",{0}", db.BuildParameterName("UnSecuredProvision"))
			sql.AppendFormat(",{0}", db.BuildParameterName("IsModified"))
			sql.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
			sql.AppendFormat(",{0}", db.BuildParameterName("NPACalculationDate"))
			sql.AppendFormat(",{0}", db.BuildParameterName("IsPAAccount"))
			sql.AppendFormat(",{0}", db.BuildParameterName("ProvActMaintained"))
			sql.AppendFormat(",{0}", db.BuildParameterName("ActionTakenForRecovery"))
			sql.AppendFormat(",{0}", db.BuildParameterName("NPADefaultOnDate"))
			sql.Append(")")
			' Placed in the same command text so that ExecuteScalar returns the identity created
			' by this INSERT's own scope. Identity values generated elsewhere, such as inserts
			' made by triggers into other tables, do not change it.
			sql.Append(" select scope_identity()")

			' The command is created from the finished text; parameters are attached to it
			' afterwards, one per placeholder.
			sqlCommand = db.GetSqlStringCommand(sql.ToString())

			' A Nothing property value becomes DBNull.Value. ADO.NET treats a parameter whose
			' Value is Nothing as not supplied, whereas DBNull sends an explicit SQL NULL.
			If (c_npaaccountsetting.AccountId Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.AccountId
			End If
			' For integer and decimal columns, Insert maps only Nothing to NULL. A value such as
			' Integer.MinValue is sent as is here, while Update turns that same value into NULL.
			db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, oPreviousValue)

			If (c_npaaccountsetting.PrincipalOverdue Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.PrincipalOverdue
			End If
			' Decimal columns follow the same rule: Nothing becomes NULL, and every other value,
			' including zero, is written unchanged.
			db.AddInParameter(sqlCommand, db.BuildParameterName("PrincipalOverdue"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.InterestOverdue Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.InterestOverdue
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("InterestOverdue"), DbType.Decimal, oPreviousValue)

			' Date columns get an extra rule: both Nothing and DateTime.MinValue (1 January 0001)
			' become NULL, so a date left at its default is stored as "no date". For example,
			' NPADefaultDate = #1/1/0001# is inserted as NULL, while NPADefaultDate = #3/31/2020#
			' is inserted as that date.
			If (c_npaaccountsetting.NPADefaultDate Is Nothing OrElse c_npaaccountsetting.NPADefaultDate.Value = DateTime.MinValue) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.NPADefaultDate
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("NPADefaultDate"), DbType.DateTime, oPreviousValue)

			' Same Nothing-or-MinValue-to-NULL rule as the other date columns.
			If (c_npaaccountsetting.OverdueDefaultdate Is Nothing OrElse c_npaaccountsetting.OverdueDefaultdate.Value = DateTime.MinValue) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.OverdueDefaultdate
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("OverdueDefaultdate"), DbType.DateTime, oPreviousValue)

			' Integer column; only Nothing becomes NULL.
			If (c_npaaccountsetting.CreatedBy Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.CreatedBy
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oPreviousValue)

			' CreatedOn is taken from the object as supplied; the insert does not fill in a
			' timestamp itself, so a Nothing or MinValue CreatedOn is stored as NULL.
			If (c_npaaccountsetting.CreatedOn Is Nothing OrElse c_npaaccountsetting.CreatedOn.Value = DateTime.MinValue) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.CreatedOn
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oPreviousValue)

			If (c_npaaccountsetting.LastModifiedBy Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.LastModifiedBy
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oPreviousValue)

			' Same date rule; LastModifiedOn is stored exactly as the caller set it.
			If (c_npaaccountsetting.LastModifiedOn Is Nothing OrElse c_npaaccountsetting.LastModifiedOn.Value = DateTime.MinValue) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.LastModifiedOn
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oPreviousValue)

			If (c_npaaccountsetting.NPAClassMasterId Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.NPAClassMasterId
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("NPAClassMasterId"), DbType.Int32, oPreviousValue)

			If (c_npaaccountsetting.NoOfInstallmentsOverdue Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.NoOfInstallmentsOverdue
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("NoOfInstallmentsOverdue"), DbType.Int32, oPreviousValue)

			If (c_npaaccountsetting.MiscelenousOverdue Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.MiscelenousOverdue
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("MiscelenousOverdue"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.Balance Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.Balance
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("Balance"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.SecurityAmount Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.SecurityAmount
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("SecurityAmount"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.SecuredAmount Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.SecuredAmount
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredAmount"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.SecuredPercentage Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.SecuredPercentage
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredPercentage"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.SecuredProvision Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.SecuredProvision
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredProvision"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.UnSecuredAmount Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.UnSecuredAmount
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredAmount"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.UnSecuredPercentage Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.UnSecuredPercentage
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredPercentage"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.UnSecuredProvision Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.UnSecuredProvision
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, oPreviousValue)

			' Boolean column; Nothing becomes NULL, and True and False are written as given.
			If (c_npaaccountsetting.IsModified Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.IsModified
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("IsModified"), DbType.Boolean, oPreviousValue)

			If (c_npaaccountsetting.AccountHeadId Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.AccountHeadId
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, oPreviousValue)

			' Same Nothing-or-MinValue-to-NULL rule as the other date columns.
			If (c_npaaccountsetting.NPACalculationDate Is Nothing OrElse c_npaaccountsetting.NPACalculationDate.Value = DateTime.MinValue) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.NPACalculationDate
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("NPACalculationDate"), DbType.DateTime, oPreviousValue)

			If (c_npaaccountsetting.IsPAAccount Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.IsPAAccount
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("IsPAAccount"), DbType.Boolean, oPreviousValue)

			If (c_npaaccountsetting.ProvActMaintained Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.ProvActMaintained
			End If
			' ProvActMaintained is bound as a Decimal parameter, matching its CDec read in
			' BuildList.
			db.AddInParameter(sqlCommand, db.BuildParameterName("ProvActMaintained"), DbType.Decimal, oPreviousValue)

			If (c_npaaccountsetting.ActionTakenForRecovery Is Nothing) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.ActionTakenForRecovery
			End If
			' String column: only Nothing becomes NULL, so an empty string is stored as an empty
			' string, not as NULL.
			db.AddInParameter(sqlCommand, db.BuildParameterName("ActionTakenForRecovery"), DbType.String, oPreviousValue)

			' Last of the 27 parameters; it pairs with the final placeholder in the VALUES list.
			If (c_npaaccountsetting.NPADefaultOnDate Is Nothing OrElse c_npaaccountsetting.NPADefaultOnDate.Value = DateTime.MinValue) Then
				oPreviousValue = DBNull.Value
			Else
				oPreviousValue = c_npaaccountsetting.NPADefaultOnDate
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("NPADefaultOnDate"), DbType.DateTime, oPreviousValue)

			' ExecuteScalar returns the first column of the first row, which is the
			' scope_identity() value. CInt narrows that numeric result into the Integer that is
			' written to the ByRef argument. With a transaction, the overload that takes it runs
			' the command on the transaction's connection.
			Try
				If (transaction Is Nothing) Then
					NPAAccountSettingId = CInt(db.ExecuteScalar(sqlCommand))
				Else
					NPAAccountSettingId = CInt(db.ExecuteScalar(sqlCommand, transaction))
				End If
			Catch ex As Exception
				' The exception is rethrown to the caller; the Finally block below still runs
				' before it leaves the method.
				Throw ex
			Finally
				' The connection is closed only when this method was not given a transaction. A
				' transaction's connection belongs to the caller and must stay open for later
				' commands and for the commit or rollback.
				If (transaction Is Nothing) Then
					If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		#End Region

		#Region "Update Method"

		''' <summary>
		''' Updates data into the database 
		''' </summary>		
		Public Shared Function Update(c_npaaccountsetting As c_NPAAccountSetting) As Integer
			' Nothing criteria makes the core Update build "where NPAAccountSettingId =
			' @NPAAccountSettingId" and take the key from the object's NPAAccountSettingId. The
			' result is the number of rows affected, or 0 when nothing was sent.
			Dim returnValue As Integer = Update(c_npaaccountsetting, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates data into the database 
		''' </summary>		
		''' <param name="transaction">The transaction to be used for database operation.</param>
		Public Shared Function Update(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction) As Integer
			' Key-based update inside the caller's transaction, on the default connection name.
			Dim returnValue As Integer = Update(c_npaaccountsetting, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates data into the database 
		''' </summary>		
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function Update(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction, connectionStringName As String) As Integer
			' Key-based update inside the caller's transaction; the connection string name chooses
			' which configured database object is built.
			Dim returnValue As Integer = Update(c_npaaccountsetting, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Updates data into the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down 
		''' the data to be updated in the table.</param>
		Public Shared Function Update(c_npaaccountsetting As c_NPAAccountSetting, criteria As String) As Integer
			' The criteria text becomes the whole WHERE clause, and the object's
			' NPAAccountSettingId is then not bound or used. One call can change many rows, since
			' every matching row receives the same SET values.
			Dim returnValue As Integer = Update(c_npaaccountsetting, criteria, Nothing, String.Empty)
			Return returnValue
		End Function


		''' <summary>
		''' Updates data into the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down the data to be updated in the table.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function Update(c_npaaccountsetting As c_NPAAccountSetting, criteria As String, connectionStringName As String) As Integer
			' Criteria-based update on a named connection, with no transaction.
			Dim returnValue As Integer = Update(c_npaaccountsetting, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Updates data into the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down the data to be updated in the table.</param>
		''' <param name="transaction">The transaction to be used for database operation.</param>
		Public Shared Function Update(c_npaaccountsetting As c_NPAAccountSetting, criteria As String, transaction As DbTransaction) As Integer
			' Criteria-based update inside the caller's transaction.
			Dim returnValue As Integer = Update(c_npaaccountsetting, criteria, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates data into the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down the data to be updated in the table.</param>
		''' <param name="transaction">The transaction to be used for database operation.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function Update(c_npaaccountsetting As c_NPAAccountSetting, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			' Every Update overload ends here. The connection name is resolved as in Insert: an
			' empty or Nothing name selects the ConfigManager default.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			' The builder first collects only the "column = @param" assignments. The "update ...
			' set " prefix is inserted at the front later, once it is known that at least one
			' assignment exists.
			Dim sql As New StringBuilder

			' A Nothing property means "leave this column unchanged": it adds no assignment here
			' and no parameter below, which is what makes this a partial update. For example, an
			' object with only Balance and IsModified set produces "Balance = @Balance, IsModified
			' = @IsModified".
			If (c_npaaccountsetting.AccountId Is Nothing) Then
			Else
				' A comma is written only when the builder already holds an assignment, so the
				' list never starts with a separator.
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If
			If (c_npaaccountsetting.PrincipalOverdue Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("PrincipalOverdue = {0}", db.BuildParameterName("PrincipalOverdue"))
			End If
			If (c_npaaccountsetting.InterestOverdue Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("InterestOverdue = {0}", db.BuildParameterName("InterestOverdue"))
			End If
			' Dates are tested only for Nothing at this stage. A Date.MinValue still produces an
			' assignment here, and the parameter section later binds NULL for it.
			If (c_npaaccountsetting.NPADefaultDate Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("NPADefaultDate = {0}", db.BuildParameterName("NPADefaultDate"))
			End If
			If (c_npaaccountsetting.OverdueDefaultdate Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("OverdueDefaultdate = {0}", db.BuildParameterName("OverdueDefaultdate"))
			End If
			If (c_npaaccountsetting.CreatedBy Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If (c_npaaccountsetting.CreatedOn Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If (c_npaaccountsetting.LastModifiedBy Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If (c_npaaccountsetting.LastModifiedOn Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If (c_npaaccountsetting.NPAClassMasterId Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("NPAClassMasterId = {0}", db.BuildParameterName("NPAClassMasterId"))
			End If
			If (c_npaaccountsetting.NoOfInstallmentsOverdue Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("NoOfInstallmentsOverdue = {0}", db.BuildParameterName("NoOfInstallmentsOverdue"))
			End If
			If (c_npaaccountsetting.MiscelenousOverdue Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("MiscelenousOverdue = {0}", db.BuildParameterName("MiscelenousOverdue"))
			End If
			If (c_npaaccountsetting.Balance Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
			End If
			If (c_npaaccountsetting.SecurityAmount Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("SecurityAmount = {0}", db.BuildParameterName("SecurityAmount"))
			End If
			If (c_npaaccountsetting.SecuredAmount Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("SecuredAmount = {0}", db.BuildParameterName("SecuredAmount"))
			End If
			If (c_npaaccountsetting.SecuredPercentage Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("SecuredPercentage = {0}", db.BuildParameterName("SecuredPercentage"))
			End If
			If (c_npaaccountsetting.SecuredProvision Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("SecuredProvision = {0}", db.BuildParameterName("SecuredProvision"))
			End If
			If (c_npaaccountsetting.UnSecuredAmount Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("UnSecuredAmount = {0}", db.BuildParameterName("UnSecuredAmount"))
			End If
			If (c_npaaccountsetting.UnSecuredPercentage Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("UnSecuredPercentage = {0}", db.BuildParameterName("UnSecuredPercentage"))
			End If
			If (c_npaaccountsetting.UnSecuredProvision Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("UnSecuredProvision = {0}", db.BuildParameterName("UnSecuredProvision"))
			End If
			If (c_npaaccountsetting.IsModified Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("IsModified = {0}", db.BuildParameterName("IsModified"))
			End If
			If (c_npaaccountsetting.AccountHeadId Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If (c_npaaccountsetting.NPACalculationDate Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("NPACalculationDate = {0}", db.BuildParameterName("NPACalculationDate"))
			End If
			If (c_npaaccountsetting.IsPAAccount Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("IsPAAccount = {0}", db.BuildParameterName("IsPAAccount"))
			End If
			If (c_npaaccountsetting.ProvActMaintained Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("ProvActMaintained = {0}", db.BuildParameterName("ProvActMaintained"))
			End If
			If (c_npaaccountsetting.ActionTakenForRecovery Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("ActionTakenForRecovery = {0}", db.BuildParameterName("ActionTakenForRecovery"))
			End If
			' Last optional assignment. After this point the builder is empty only if all 27
			' properties were Nothing.
			If (c_npaaccountsetting.NPADefaultOnDate Is Nothing) Then
			Else
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("NPADefaultOnDate = {0}", db.BuildParameterName("NPADefaultOnDate"))
			End If

			' With no column to change, the method returns 0 without creating a command or
			' touching the database. That result looks the same to a caller as an update that
			' matched no rows.
			If sql.Length = 0 Then
				Return 0
			End If

			' With no criteria, the update targets exactly the row whose key equals the object's
			' NPAAccountSettingId. Otherwise the criteria string is inserted verbatim after "
			' where " and no parameters are bound for it, so any values it compares against must
			' already be written into that text.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  NPAAccountSettingId = {0}", db.BuildParameterName("NPAAccountSettingId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			' Inserting at index 0 turns "Balance = @Balance" into "update c_NPAAccountSetting set
			' Balance = @Balance where ...".
			sql.Insert(0, "update c_NPAAccountSetting set ")
			sqlCommand = db.GetSqlStringCommand(sql.ToString())

			' The parameter section repeats the same 27 Nothing checks in the same order as the
			' SET-list section, so each placeholder written above receives exactly one parameter.
			' Changing the condition in one section without the other would leave a placeholder
			' unbound, or add a parameter that the text never uses.
			If (c_npaaccountsetting.AccountId Is Nothing) Then
			Else
				' Integer.MinValue is the sentinel for "set this column to NULL", because Nothing
				' already means "skip". For example, AccountId = Integer.MinValue yields
				' "AccountId = @AccountId" with @AccountId bound to DBNull.
				If (c_npaaccountsetting.AccountId.Value = Integer.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_npaaccountsetting.AccountId)
				End If
			End If
			If (c_npaaccountsetting.PrincipalOverdue Is Nothing) Then
			Else
				' Decimal.MinValue plays the same clearing role for decimal columns: the column is
				' set to NULL, while any other value, zero included, is written.
				If (c_npaaccountsetting.PrincipalOverdue.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("PrincipalOverdue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("PrincipalOverdue"), DbType.Decimal, c_npaaccountsetting.PrincipalOverdue)
				End If
			End If
			If (c_npaaccountsetting.InterestOverdue Is Nothing) Then
			Else
				If (c_npaaccountsetting.InterestOverdue.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("InterestOverdue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("InterestOverdue"), DbType.Decimal, c_npaaccountsetting.InterestOverdue)
				End If
			End If
			If (c_npaaccountsetting.NPADefaultDate Is Nothing) Then
			Else
				' Date.MinValue clears the date column to NULL; Insert applies the same rule to
				' dates.
				If (c_npaaccountsetting.NPADefaultDate.Value = Date.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPADefaultDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPADefaultDate"), DbType.DateTime, c_npaaccountsetting.NPADefaultDate)
				End If
			End If
			If (c_npaaccountsetting.OverdueDefaultdate Is Nothing) Then
			Else
				If (c_npaaccountsetting.OverdueDefaultdate.Value = Date.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("OverdueDefaultdate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("OverdueDefaultdate"), DbType.DateTime, c_npaaccountsetting.OverdueDefaultdate)
				End If
			End If
			' Integer sentinel again: CreatedBy = Integer.MinValue stores NULL.
			If (c_npaaccountsetting.CreatedBy Is Nothing) Then
			Else
				If (c_npaaccountsetting.CreatedBy.Value = Integer.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_npaaccountsetting.CreatedBy)
				End If
			End If
			If (c_npaaccountsetting.CreatedOn Is Nothing) Then
			Else
				If (c_npaaccountsetting.CreatedOn.Value = Date.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_npaaccountsetting.CreatedOn)
				End If
			End If
			If (c_npaaccountsetting.LastModifiedBy Is Nothing) Then
			Else
				If (c_npaaccountsetting.LastModifiedBy.Value = Integer.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_npaaccountsetting.LastModifiedBy)
				End If
			End If
			If (c_npaaccountsetting.LastModifiedOn Is Nothing) Then
			Else
				If (c_npaaccountsetting.LastModifiedOn.Value = Date.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_npaaccountsetting.LastModifiedOn)
				End If
			End If
			If (c_npaaccountsetting.NPAClassMasterId Is Nothing) Then
			Else
				If (c_npaaccountsetting.NPAClassMasterId.Value = Integer.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPAClassMasterId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPAClassMasterId"), DbType.Int32, c_npaaccountsetting.NPAClassMasterId)
				End If
			End If
			If (c_npaaccountsetting.NoOfInstallmentsOverdue Is Nothing) Then
			Else
				' A count of Integer.MinValue clears the column; a count of 0 is written as 0.
				If (c_npaaccountsetting.NoOfInstallmentsOverdue.Value = Integer.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("NoOfInstallmentsOverdue"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("NoOfInstallmentsOverdue"), DbType.Int32, c_npaaccountsetting.NoOfInstallmentsOverdue)
				End If
			End If
			If (c_npaaccountsetting.MiscelenousOverdue Is Nothing) Then
			Else
				If (c_npaaccountsetting.MiscelenousOverdue.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("MiscelenousOverdue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("MiscelenousOverdue"), DbType.Decimal, c_npaaccountsetting.MiscelenousOverdue)
				End If
			End If
			If (c_npaaccountsetting.Balance Is Nothing) Then
			Else
				If (c_npaaccountsetting.Balance.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("Balance"), DbType.Decimal, c_npaaccountsetting.Balance)
				End If
			End If
			If (c_npaaccountsetting.SecurityAmount Is Nothing) Then
			Else
				If (c_npaaccountsetting.SecurityAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecurityAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecurityAmount"), DbType.Decimal, c_npaaccountsetting.SecurityAmount)
				End If
			End If
			If (c_npaaccountsetting.SecuredAmount Is Nothing) Then
			Else
				If (c_npaaccountsetting.SecuredAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredAmount"), DbType.Decimal, c_npaaccountsetting.SecuredAmount)
				End If
			End If
			If (c_npaaccountsetting.SecuredPercentage Is Nothing) Then
			Else
				If (c_npaaccountsetting.SecuredPercentage.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredPercentage"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredPercentage"), DbType.Decimal, c_npaaccountsetting.SecuredPercentage)
				End If
			End If
			If (c_npaaccountsetting.SecuredProvision Is Nothing) Then
			Else
				If (c_npaaccountsetting.SecuredProvision.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredProvision"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("SecuredProvision"), DbType.Decimal, c_npaaccountsetting.SecuredProvision)
				End If
			End If
			If (c_npaaccountsetting.UnSecuredAmount Is Nothing) Then
			Else
				If (c_npaaccountsetting.UnSecuredAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredAmount"), DbType.Decimal, c_npaaccountsetting.UnSecuredAmount)
				End If
			End If
			If (c_npaaccountsetting.UnSecuredPercentage Is Nothing) Then
			Else
				If (c_npaaccountsetting.UnSecuredPercentage.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredPercentage"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredPercentage"), DbType.Decimal, c_npaaccountsetting.UnSecuredPercentage)
				End If
			End If
			If (c_npaaccountsetting.UnSecuredProvision Is Nothing) Then
			Else
				If (c_npaaccountsetting.UnSecuredProvision.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, c_npaaccountsetting.UnSecuredProvision)
				End If
			End If
			' Boolean has no sentinel here, so any non-Nothing IsModified is written as True or
			' False. This method cannot set the column to NULL.
			If (c_npaaccountsetting.IsModified Is Nothing) Then
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("IsModified"), DbType.Boolean, c_npaaccountsetting.IsModified)
			End If
			If (c_npaaccountsetting.AccountHeadId Is Nothing) Then
			Else
				If (c_npaaccountsetting.AccountHeadId.Value = Integer.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, c_npaaccountsetting.AccountHeadId)
				End If
			End If
			If (c_npaaccountsetting.NPACalculationDate Is Nothing) Then
			Else
				If (c_npaaccountsetting.NPACalculationDate.Value = Date.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPACalculationDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPACalculationDate"), DbType.DateTime, c_npaaccountsetting.NPACalculationDate)
				End If
			End If
			' Same as IsModified: only True or False can be written, and Nothing leaves the column
			' as it is.
			If (c_npaaccountsetting.IsPAAccount Is Nothing) Then
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("IsPAAccount"), DbType.Boolean, c_npaaccountsetting.IsPAAccount)
			End If
			If (c_npaaccountsetting.ProvActMaintained Is Nothing) Then
			Else
				If (c_npaaccountsetting.ProvActMaintained.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("ProvActMaintained"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("ProvActMaintained"), DbType.Decimal, c_npaaccountsetting.ProvActMaintained)
				End If
			End If
			' Any non-Nothing string is written, including an empty string. No value of this
			' property makes the method store NULL.
			If (c_npaaccountsetting.ActionTakenForRecovery Is Nothing) Then
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("ActionTakenForRecovery"), DbType.String, c_npaaccountsetting.ActionTakenForRecovery)
			End If
			If (c_npaaccountsetting.NPADefaultOnDate Is Nothing) Then
			Else
				If (c_npaaccountsetting.NPADefaultOnDate.Value = Date.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPADefaultOnDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("NPADefaultOnDate"), DbType.DateTime, c_npaaccountsetting.NPADefaultOnDate)
				End If
			End If
			' The key parameter is bound only on the path where the WHERE clause references it. A
			' criteria-based update carries no key parameter.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("NPAAccountSettingId"), DbType.Int32, c_npaaccountsetting.NPAAccountSettingId)
			End If

			' ExecuteNonQuery returns the number of rows affected, which is passed straight back.
			' A key-based call that returns 0 means no row had that NPAAccountSettingId.
			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(sqlCommand)
				Else
					Return db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Same rule as Insert: the command's connection is closed only when this method,
				' not a caller's transaction, owns it.
				If (transaction Is Nothing) Then
					If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		#End Region


		#Region "Delete Method"

		''' <summary>
		''' Deletes data from the database for the specified primary key.
		''' </summary>	
		Public Shared Function Delete(c_npaaccountsetting As c_NPAAccountSetting) As Integer
			' Deletes the single row whose key equals the object's NPAAccountSettingId. Only that
			' property is read from the object.
			Dim returnValue As Integer = Delete(c_npaaccountsetting, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes data from the database for the specified primary key.
		''' </summary>	
		''' <param name="transaction">The transaction to be used for database operation.</param>
		Public Shared Function Delete(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction) As Integer
			' Key-based delete inside the caller's transaction, on the default connection name.
			Dim returnValue As Integer = Delete(c_npaaccountsetting, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes data from the database for the specified primary key.
		''' </summary>	
		''' <param name="transaction">The transaction to be used for database operation.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function Delete(c_npaaccountsetting As c_NPAAccountSetting, transaction As DbTransaction, connectionStringName As String) As Integer
			' Key-based delete inside the caller's transaction on a named connection.
			Dim returnValue As Integer = Delete(c_npaaccountsetting, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes data from the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down the data to be deleted in the table.</param>		
		Public Shared Function Delete(criteria As String) As Integer
			' No object is passed, so the criteria must be non-empty. With empty criteria the core
			' Delete takes the key path, and that path reads NPAAccountSettingId from the object.
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes data from the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down the data to be deleted in the table.</param>		
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			' Criteria-based delete on a named connection; every matching row is removed, and the
			' count is returned.
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes data from the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down the data to be deleted in the table.</param>	
		''' <param name="transaction">The transaction to be used for database operation.</param>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			' Criteria-based delete inside the caller's transaction.
			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes data from the database that matches the specified criteria.
		''' </summary>		
		''' <param name="criteria">The criteria expression to narrow down the data to be deleted in the table.</param>	
		''' <param name="transaction">The transaction to be used for database operation.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function Delete(c_npaaccountsetting As c_NPAAccountSetting, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			' Every Delete overload ends here. Connection name resolution matches Insert and
			' Update.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sql As New StringBuilder

			' AppendFormat is given no placeholders here, so it simply appends the statement head.
			sql.AppendFormat("delete from c_NPAAccountSetting")

			' Empty criteria yields "delete from c_NPAAccountSetting where NPAAccountSettingId =
			' @NPAAccountSettingId". Otherwise the criteria text is used verbatim as the WHERE
			' clause, with no parameters.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where NPAAccountSettingId =  {0}", db.BuildParameterName("NPAAccountSettingId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If


			sqlCommand = db.GetSqlStringCommand(sql.ToString())

			If String.IsNullOrEmpty(criteria) Then
				' The key path requires a non-Nothing object, because it reads NPAAccountSettingId
				' from the object.
				db.AddInParameter(sqlCommand, db.BuildParameterName("NPAAccountSettingId"), DbType.Int32, c_npaaccountsetting.NPAAccountSettingId)
			End If

			' Returns the deleted row count reported by ExecuteNonQuery; 0 means nothing matched.
			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(sqlCommand)
				Else
					Return db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Connection cleanup happens only when no transaction was supplied, as in Insert
				' and Update.
				If (transaction Is Nothing) Then
					If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		#End Region

		#Region "Retrieve Methods"

		''' <summary>
		''' Retrieves data from the database and returns a <see cref="List(Of c_NPAAccountSetting)"/>
		''' </summary>		
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of c_NPAAccountSetting)
			' Reads every column. BuildList looks columns up by name rather than by position, so
			' the column order in the table does not matter, but each name it reads must be
			' present.
			Dim sql As String = "select * from c_NPAAccountSetting"
			' The criteria is appended verbatim after " where ". For example, "AccountId = 7"
			' gives "select * from c_NPAAccountSetting where AccountId = 7"; empty criteria
			' returns every row.
			If (Not String.IsNullOrEmpty(criteria)) Then
				sql = (sql + (" where " + criteria))
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' Starts as Nothing so the Finally block can tell whether ExecuteReader got far enough
			' to return a reader that needs closing.
			Dim dataReader As IDataReader = Nothing
			Try
				' Runs outside any transaction. The reader holds its connection while it is open,
				' and closing the reader in Finally is what releases it.
				dataReader = db.ExecuteReader(CommandType.Text, sql)
				' BuildList reads the reader to the end and returns a fully built list before the
				' Finally block closes the reader. The list stays valid after the reader is
				' closed.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (Not dataReader Is Nothing) Then
					If (Not dataReader.IsClosed) Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function


		''' <summary>
		''' Retrieves data from the database and returns a <see cref="List(Of c_NPAAccountSetting)"/>
		''' </summary>		
		Public Shared Function Retrieve() As List(Of c_NPAAccountSetting)
			' Returns every row in the table, using the default connection name.
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves data from the database and returns a <see cref="List(Of c_NPAAccountSetting)"/>
		''' </summary>		
		Public Shared Function Retrieve(criteria As String) As List(Of c_NPAAccountSetting)
			' Filters with the given criteria text on the default connection name.
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves data from the database for the specified primary key.
		''' </summary>		
		''' <param name="connectionStringName">Name of the connection string to be used for database operation.</param>
		Public Shared Function RetrieveByKey(npaaccountsettingid As Integer, connectionStringName As String) As c_NPAAccountSetting
			' Turns the key into criteria text. For example, 42 gives "NPAAccountSettingId = 42",
			' which runs "select * from c_NPAAccountSetting where NPAAccountSettingId = 42". The
			' key is an Integer, so the formatted text can only hold digits and an optional minus
			' sign.
			Dim c_npaaccountsettings As List(Of c_NPAAccountSetting) = Retrieve(String.Format("NPAAccountSettingId = {0}", npaaccountsettingid), connectionStringName)
			' No matching row gives Nothing rather than an exception, so callers must test for
			' Nothing.
			If c_npaaccountsettings.Count = 0 Then
				Return Nothing
			End If
			' Returns only the first row of the list; any further rows that matched the criteria
			' are ignored.
			Return c_npaaccountsettings(0)
		End Function

		''' <summary>
		''' Retrieves data from the database for the specified primary key.
		''' </summary>		
		Public Shared Function RetrieveByKey(npaaccountsettingid As Integer) As c_NPAAccountSetting
			Return RetrieveByKey(npaaccountsettingid, String.Empty)
		End Function

		''' <summary>
		''' Builds the list of objects form the <see cref="IDataReader"/>.
		''' </summary>
		''' <param name="dataReader">The <see cref="IDataReader"/> from which the list is to be built.</param>
		''' <returns>The list of objects built from the <see cref="IDataReader"/></returns>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of c_NPAAccountSetting)
			' Shared by the Retrieve overloads: it turns each row of an open reader into a new
			' c_NPAAccountSetting object.
			Dim c_npaaccountsettings As New List(Of c_NPAAccountSetting)
			Dim c_npaaccountsetting As c_NPAAccountSetting
			' Read advances one row per pass and returns False after the last row, so an empty
			' result yields an empty list, not Nothing.
			While (dataReader.Read())
				c_npaaccountsetting = New c_NPAAccountSetting
				' A NULL column is skipped, and the property keeps whatever value a freshly
				' constructed object has. Every name looked up here must exist in the result set.
				If Not IsDBNull(dataReader("NPAAccountSettingId")) Then
					c_npaaccountsetting.NPAAccountSettingId = CInt(dataReader("NPAAccountSettingId"))
				End If
				If Not IsDBNull(dataReader("AccountId")) Then
					' The CInt, CDec, CDate, CBool and CStr calls convert the boxed database
					' value. A stored value that cannot convert to the target type throws, and
					' that exception escapes through Retrieve.
					c_npaaccountsetting.AccountId = CInt(dataReader("AccountId"))
				End If
				If Not IsDBNull(dataReader("PrincipalOverdue")) Then
					c_npaaccountsetting.PrincipalOverdue = CDec(dataReader("PrincipalOverdue"))
				End If
				If Not IsDBNull(dataReader("InterestOverdue")) Then
					c_npaaccountsetting.InterestOverdue = CDec(dataReader("InterestOverdue"))
				End If
				If Not IsDBNull(dataReader("NPADefaultDate")) Then
					c_npaaccountsetting.NPADefaultDate = CDate(dataReader("NPADefaultDate"))
				End If
				If Not IsDBNull(dataReader("OverdueDefaultdate")) Then
					c_npaaccountsetting.OverdueDefaultdate = CDate(dataReader("OverdueDefaultdate"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					c_npaaccountsetting.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					c_npaaccountsetting.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					c_npaaccountsetting.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					c_npaaccountsetting.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				If Not IsDBNull(dataReader("NPAClassMasterId")) Then
					c_npaaccountsetting.NPAClassMasterId = CInt(dataReader("NPAClassMasterId"))
				End If
				If Not IsDBNull(dataReader("NoOfInstallmentsOverdue")) Then
					c_npaaccountsetting.NoOfInstallmentsOverdue = CInt(dataReader("NoOfInstallmentsOverdue"))
				End If
				If Not IsDBNull(dataReader("MiscelenousOverdue")) Then
					c_npaaccountsetting.MiscelenousOverdue = CDec(dataReader("MiscelenousOverdue"))
				End If
				If Not IsDBNull(dataReader("Balance")) Then
					c_npaaccountsetting.Balance = CDec(dataReader("Balance"))
				End If
				If Not IsDBNull(dataReader("SecurityAmount")) Then
					c_npaaccountsetting.SecurityAmount = CDec(dataReader("SecurityAmount"))
				End If
				If Not IsDBNull(dataReader("SecuredAmount")) Then
					c_npaaccountsetting.SecuredAmount = CDec(dataReader("SecuredAmount"))
				End If
				If Not IsDBNull(dataReader("SecuredPercentage")) Then
					c_npaaccountsetting.SecuredPercentage = CDec(dataReader("SecuredPercentage"))
				End If
				If Not IsDBNull(dataReader("SecuredProvision")) Then
					c_npaaccountsetting.SecuredProvision = CDec(dataReader("SecuredProvision"))
				End If
				If Not IsDBNull(dataReader("UnSecuredAmount")) Then
					c_npaaccountsetting.UnSecuredAmount = CDec(dataReader("UnSecuredAmount"))
				End If
				If Not IsDBNull(dataReader("UnSecuredPercentage")) Then
					c_npaaccountsetting.UnSecuredPercentage = CDec(dataReader("UnSecuredPercentage"))
				End If
				If Not IsDBNull(dataReader("UnSecuredProvision")) Then
					c_npaaccountsetting.UnSecuredProvision = CDec(dataReader("UnSecuredProvision"))
				End If
				If Not IsDBNull(dataReader("IsModified")) Then
					c_npaaccountsetting.IsModified = CBool(dataReader("IsModified"))
				End If
				If Not IsDBNull(dataReader("AccountHeadId")) Then
					c_npaaccountsetting.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If
				If Not IsDBNull(dataReader("NPACalculationDate")) Then
					c_npaaccountsetting.NPACalculationDate = CDate(dataReader("NPACalculationDate"))
				End If
				If Not IsDBNull(dataReader("IsPAAccount")) Then
					c_npaaccountsetting.IsPAAccount = CBool(dataReader("IsPAAccount"))
				End If
				If Not IsDBNull(dataReader("ProvActMaintained")) Then
					c_npaaccountsetting.ProvActMaintained = CDec(dataReader("ProvActMaintained"))
				End If
				If Not IsDBNull(dataReader("ActionTakenForRecovery")) Then
					' CStr keeps the text unchanged; an empty string stays empty and is not
					' treated as NULL.
					c_npaaccountsetting.ActionTakenForRecovery = CStr(dataReader("ActionTakenForRecovery"))
				End If
				If Not IsDBNull(dataReader("NPADefaultOnDate")) Then
					c_npaaccountsetting.NPADefaultOnDate = CDate(dataReader("NPADefaultOnDate"))
				End If
				' The object is added only after all 28 columns have been read, so the list never
				' holds a half-filled object from the current row.
				c_npaaccountsettings.Add(c_npaaccountsetting)
			End While
			Return c_npaaccountsettings
		End Function


		#End Region

		#Region "Helper Methods"

		#End Region

		#Region "Type Converter Methods"

		''' <summary>
		''' Converts the <see cref="DataTable"/> to a list of objects
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of c_NPAAccountSetting)
			' An empty table returns Nothing rather than an empty list, unlike BuildList. A
			' Nothing table throws at this Count check.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim c_npaaccountsettingList As New List(Of c_NPAAccountSetting)
			' This first instance is used only to obtain the type's property list; each row below
			' gets its own new object.
			Dim c_npaaccountsetting As New c_NPAAccountSetting
			' The reflection lookup is done once, and the result is reused for every row.
			Dim properties() As PropertyInfo = c_npaaccountsetting.GetType().GetProperties()
			For Each dr As DataRow In dt.Rows
				c_npaaccountsetting = New c_NPAAccountSetting
				For Each pi As PropertyInfo In properties
					' Every public property, NPAAccountSettingId included, must have a column of
					' the same name in the table; otherwise the DataRow lookup throws.
					If (dr(pi.Name) Is DBNull.Value) Then
						' A NULL cell sets the property to Nothing, which for a nullable property
						' means no value.
						pi.SetValue(c_npaaccountsetting, Nothing, Nothing)
					Else
						' The cell's value goes to SetValue without conversion, so the column's
						' runtime type must be assignable to the property type. For example, an
						' Int64 cell aimed at a nullable Integer property fails.
						pi.SetValue(c_npaaccountsetting, dr(pi.Name), Nothing)
					End If
				Next
				c_npaaccountsettingList.Add(c_npaaccountsetting)
			Next
			' Clearing the local references has no effect on the returned list or on the objects
			' inside it.
			c_npaaccountsetting = Nothing
			properties = Nothing
			Return c_npaaccountsettingList
		End Function

		''' <summary>
		''' Converts the list of objects to <see cref="DataTable"/>
		''' </summary>
		Public Shared Function ToDataTable(c_npaaccountsettingList As List(Of c_NPAAccountSetting)) As DataTable
			' An empty list returns Nothing rather than an empty table, and a Nothing list throws
			' here.
			If c_npaaccountsettingList.Count = 0 Then
				Return Nothing
			End If
			' The columns come from the first element's runtime type, and those same properties
			' are then read from every element.
			Dim properties() As PropertyInfo = c_npaaccountsettingList(0).[GetType]().GetProperties()
			Dim dt As New DataTable
			For i As Integer = 0 To properties.Length - 1 Step 1
				Dim pi As PropertyInfo = properties(i)
				' A nullable property needs its underlying type as the column type. For
				' Nullable(Of Integer), PropertyType.ToString is
				' "System.Nullable`1[System.Int32]". The Substring from "[" gives
				' "[System.Int32]", and removing the brackets leaves "System.Int32". Type.GetType
				' then resolves that name without throwing on failure and ignoring case.
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					' A non-generic property type, such as String, is used directly as the column
					' type.
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
			Next
			Dim dr As DataRow
			For i As Integer = 0 To c_npaaccountsettingList.Count - 1 Step 1
				Dim c_npaaccountsetting As c_NPAAccountSetting = c_npaaccountsettingList(i)
				dr = dt.NewRow
				For j As Integer = 0 To properties.Length - 1 Step 1
					Dim pi As PropertyInfo = properties(j)
					' A Nothing property value is stored as DBNull.Value, the DataTable's marker
					' for a missing value. Otherwise the value read from the property is stored.
					If pi.GetValue(c_npaaccountsetting, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(c_npaaccountsetting, Nothing)
					End If
				Next
				' Each row is added to the table after all of its columns have been filled, so the
				' table holds one row per list element, in list order.
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			properties = Nothing
			' The table has one column per public property and one row per list element.
			Return dt
		End Function

		#End Region

	End Class

End Namespace
