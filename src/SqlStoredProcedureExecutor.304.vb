' Runs reporting stored procedures and hands their result sets back as DataSets. Most procedures
' get up to four shared overloads; the shorter ones pass Nothing for the transaction and/or the
' connection string name and forward to the longest one, which does the work. That overload picks
' a database by name or by the configured default, and binds inputs, sending DBNull for missing
' values. It then runs the command with or without the caller's transaction and copies the return
' code and error text back into the ByRef arguments. It closes the connection only when it was not
' given a transaction.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
	
	#Region "Custom Functions"
	
		''' <summary>
		''' Full form for this procedure. The transaction may be Nothing. return_value and [error]
		''' are ByRef: after a successful run they receive the procedure's return code and error
		''' text. Each is overwritten only when the database sent a non-null value back; otherwise
		''' it keeps whatever the caller passed in.
		''' </summary>
		Public Shared Function pr_x_r_OBCIBCRealised(ByVal transaction As DbTransaction,ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_ibcobcflag As Nullable(Of Boolean), ByVal p_drawnbank As String, ByVal p_place As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean),ByVal connectionStringName As String) As DataSet
			Dim db As Database
			' String.IsNullOrEmpty treats Nothing and "" alike, so both use
			' ConfigManager.ConnectionStringName. Any other text, such as a named reporting
			' database, is handed to DatabaseFactory unchanged.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			' The command text is the procedure name. Every parameter name added below must match
			' the procedure's own parameter names, or the call fails at execution time.
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_OBCIBCRealised")

			' A ReturnValue parameter only receives the procedure's integer return code after
			' execution, so the return_value passed here does not affect the call.
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' For a Nullable, IsNot Nothing is false when it has no value. An empty p_asondate
			' therefore sends DBNull, so the procedure sees SQL NULL rather than a default date.
			If p_asondate IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
			Else
				db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			If p_ibcobcflag IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ibcobcflag)
			Else
				db.AddParameter(dbCommand, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			If p_drawnbank IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_drawnBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_drawnbank)
			Else
				db.AddParameter(dbCommand, "@p_drawnBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			' AddParameter takes no size, so the length is set afterwards through the command's
			' Parameters collection by name. This declares the AnsiString parameter as 100
			' characters wide.
			dbCommand.Parameters("@p_drawnBank").Size = 100
			If p_place IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_place", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_place)
			Else
				db.AddParameter(dbCommand, "@p_place", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			dbCommand.Parameters("@p_place").Size = 100
			' [error] goes in as InputOutput, so whatever text the caller holds is sent and the
			' procedure's text comes back in the same parameter. A returned string needs an
			' explicit size, and 4000 bounds how much the procedure can return.
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			' debug follows the same Nullable rule as the other inputs. Nothing sends DBNull and
			' leaves the procedure to decide what an absent flag means.
			If debug IsNot Nothing Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				' The timeout comes from configuration and is set per command, so every procedure
				' in this class shares the same limit.
				dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
				Dim returnDataSet As DataSet
				' Without a transaction the Database object opens its own connection for this
				' call. With one, the command runs on the transaction's connection and joins that
				' unit of work.
				If transaction Is Nothing Then
					returnDataSet = db.ExecuteDataSet(dbCommand)
				Else
					returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If
	
				' Output and return values are only readable after ExecuteDataSet has finished
				' reading the results. A DBNull leaves the ByRef argument untouched. For example,
				' a procedure ending with RETURN 0 sets return_value to 0.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				' The error text is copied back only if the procedure left the parameter non-null.
				' A caller that passed "" still sees "" when the procedure writes nothing.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
				End If

				Return returnDataSet
			Catch ex As Exception
				' Any failure from building the command or executing it goes to the caller, and
				' the Finally block below still runs first.
				Throw ex
			Finally
				' The connection is closed only when this method owned it, meaning no transaction
				' was given. A transaction's connection belongs to the caller and must stay open
				' so the caller can commit or roll back. The Connection and State checks avoid
				' acting on a command that never got a connection or is already closed.
				If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
	
		''' <summary>
		''' Shortest form: no transaction, and Nothing as connection name, so the full overload
		''' falls back to the configured default connection string.
		''' </summary>
		Public Shared Function pr_x_r_OBCRealisationBill(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

			Return pr_x_r_OBCRealisationBill(Nothing ,return_value,p_fromdate,p_todate,[error],debug,Nothing)
		End Function
		''' <summary>
		''' Uses a named connection string without a transaction. Passing Nothing or "" here behaves
		''' exactly like the shortest overload.
		''' </summary>
		Public Shared Function pr_x_r_OBCRealisationBill(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean),ByVal connectionStringName As String) As DataSet

			Return pr_x_r_OBCRealisationBill(Nothing ,return_value,p_fromdate,p_todate,[error],debug,connectionStringName)
		End Function
		
		''' <summary>
		''' Runs inside the caller's transaction. The Database is still created from the default
		''' connection name, but the command executes on the transaction's connection.
		''' </summary>
		Public Shared Function pr_x_r_OBCRealisationBill(ByVal transaction As DbTransaction,ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_r_OBCRealisationBill(transaction,return_value ,p_fromdate ,p_todate ,[error] ,debug,Nothing)
		End Function
		''' <summary>
		''' Full form for the date-range procedure. Either date may be Nothing and is then sent as
		''' SQL NULL. Return code and error text come back through the ByRef arguments under the
		''' same non-null rule as above.
		''' </summary>
		Public Shared Function pr_x_r_OBCRealisationBill(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			Dim db As Database 
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			' Parameters are added in the order the procedure declares them. Names, not positions,
			' bind them, so the exact spelling of each name below matters.
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_OBCRealisationBill")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			If p_fromdate IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
			Else
				db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			If p_todate IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
			Else
				db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			' Same 4000-character bound on the returned error text as the other procedures in this
			' class.
			dbCommand.Parameters("@error").Size = 4000
			If debug IsNot Nothing Then
				' This procedure's flag parameter is bound under its own name here, which must
				' match the procedure's declaration exactly.
				db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				' Same configured timeout as every other call here. A long date range that runs
				' past it surfaces as an exception, after the Finally block has run.
				dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
				Dim returnDataSet As DataSet
				If transaction Is Nothing Then
					returnDataSet = db.ExecuteDataSet(dbCommand)
				Else
					returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
				End If

				Return returnDataSet
			Catch ex As Exception
				Throw ex
			Finally
				' Same ownership rule: only a connection opened for this call is closed here,
				' never one belonging to a caller's transaction.
				If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
	
		''' <summary>
		''' Takes no report inputs at all. Only the return code, error text and debug flag travel
		''' between caller and procedure, with no transaction and the default connection.
		''' </summary>
		Public Shared Function pr_x_r_PrioritySectorAndWeakerSectionSummary(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

			Return pr_x_r_PrioritySectorAndWeakerSectionSummary(Nothing ,return_value,[error],debug,Nothing)
		End Function
		''' <summary>
		''' Named-connection variant of the summary call, with no transaction.
		''' </summary>
		Public Shared Function pr_x_r_PrioritySectorAndWeakerSectionSummary(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean),ByVal connectionStringName As String) As DataSet

			Return pr_x_r_PrioritySectorAndWeakerSectionSummary(Nothing ,return_value,[error],debug,connectionStringName)
		End Function
		
		''' <summary>
		''' Runs the summary inside the caller's transaction on the default connection name.
		''' </summary>
		Public Shared Function pr_x_r_PrioritySectorAndWeakerSectionSummary(ByVal transaction As DbTransaction,ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_r_PrioritySectorAndWeakerSectionSummary(transaction,return_value ,[error] ,debug,Nothing)
		End Function
		''' <summary>
		''' Full form for the summary. Since there are no filters, the DataSet content depends only
		''' on the database state visible to the connection or transaction used.
		''' </summary>
		Public Shared Function pr_x_r_PrioritySectorAndWeakerSectionSummary(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			Dim db As Database 
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_PrioritySectorAndWeakerSectionSummary")

			' The return code slot is added first, in the same layout as every other procedure in
			' this class.
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If debug IsNot Nothing Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
				Dim returnDataSet As DataSet
				If transaction Is Nothing Then
					returnDataSet = db.ExecuteDataSet(dbCommand)
				Else
					returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If 
				' Read back after execution. If the procedure returns no code, return_value keeps
				' the caller's value.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
				End If

				Return returnDataSet
			Catch ex As Exception
				Throw ex
			Finally
				' A caller that supplied a transaction keeps its connection open afterwards, while
				' a standalone call releases its connection here.
				If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
	
		''' <summary>
		''' Forwards with no transaction and the default connection. The two account ids and the
		''' class id are each optional and sent as NULL when empty.
		''' </summary>
		Public Shared Function pr_x_r_RBIStatementIII(ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountid As Nullable(Of Int32), ByVal p_toaccountid As Nullable(Of Int32), ByVal p_classmasterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

			Return pr_x_r_RBIStatementIII(Nothing ,return_value,p_fromaccountid,p_toaccountid,p_classmasterid,[error],debug,Nothing)
		End Function
		''' <summary>
		''' Named-connection variant for the account-range statement, with no transaction.
		''' </summary>
		Public Shared Function pr_x_r_RBIStatementIII(ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountid As Nullable(Of Int32), ByVal p_toaccountid As Nullable(Of Int32), ByVal p_classmasterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean),ByVal connectionStringName As String) As DataSet

			Return pr_x_r_RBIStatementIII(Nothing ,return_value,p_fromaccountid,p_toaccountid,p_classmasterid,[error],debug,connectionStringName)
		End Function
		
		''' <summary>
		''' Transaction variant for the account-range statement, on the default connection name.
		''' </summary>
		Public Shared Function pr_x_r_RBIStatementIII(ByVal transaction As DbTransaction,ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountid As Nullable(Of Int32), ByVal p_toaccountid As Nullable(Of Int32), ByVal p_classmasterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_r_RBIStatementIII(transaction,return_value ,p_fromaccountid ,p_toaccountid ,p_classmasterid ,[error] ,debug,Nothing)
		End Function
		''' <summary>
		''' Full form: three Int32 filters, each bound as DbType.Int32 or DBNull. For example,
		''' p_fromaccountid = 10 with an empty p_toaccountid sends 10 and NULL. How a NULL bound is
		''' treated is left to the procedure.
		''' </summary>
		Public Shared Function pr_x_r_RBIStatementIII(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountid As Nullable(Of Int32), ByVal p_toaccountid As Nullable(Of Int32), ByVal p_classmasterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			Dim db As Database 
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_RBIStatementIII")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' Each id is checked separately, so any mix of present and missing bounds can be sent.
			If p_fromaccountid IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
			Else
				db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			If p_toaccountid IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
			Else
				db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			If p_classmasterid IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_classMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_classmasterid)
			Else
				db.AddParameter(dbCommand, "@p_classMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If debug IsNot Nothing Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
				Dim returnDataSet As DataSet
				If transaction Is Nothing Then
					returnDataSet = db.ExecuteDataSet(dbCommand)
				Else
					returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If 
				' The return code is copied back as Nullable(Of Int32). A non-null value from the
				' database therefore always gives return_value a value.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
				End If

				Return returnDataSet
			Catch ex As Exception
				Throw ex
			Finally
				' Standalone calls close their connection here, while transactional calls leave it
				' to the caller.
				If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
	
		''' <summary>
		''' Forwards with no transaction and the default connection. The date, org element id and
		''' provisional flag are each optional.
		''' </summary>
		Public Shared Function pr_x_r_TrialBalanceHorizontal(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

			Return pr_x_r_TrialBalanceHorizontal(Nothing ,return_value,p_asondate,p_orgelementid,p_isprovisional,[error],debug,Nothing)
		End Function
		''' <summary>
		''' Named-connection variant of the trial balance call, with no transaction.
		''' </summary>
		Public Shared Function pr_x_r_TrialBalanceHorizontal(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean),ByVal connectionStringName As String) As DataSet

			Return pr_x_r_TrialBalanceHorizontal(Nothing ,return_value,p_asondate,p_orgelementid,p_isprovisional,[error],debug,connectionStringName)
		End Function
		
		''' <summary>
		''' Trial balance inside the caller's transaction, using the default connection name for the
		''' Database object.
		''' </summary>
		Public Shared Function pr_x_r_TrialBalanceHorizontal(ByVal transaction As DbTransaction,ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_r_TrialBalanceHorizontal(transaction,return_value ,p_asondate ,p_orgelementid ,p_isprovisional ,[error] ,debug,Nothing)
		End Function
		''' <summary>
		''' Full form: a date, an Int32 id and a Boolean, each sent as its value or as DBNull. For
		''' example, p_isprovisional = False is a value and is sent as false, not NULL, because only
		''' an empty Nullable becomes DBNull.
		''' </summary>
		Public Shared Function pr_x_r_TrialBalanceHorizontal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			Dim db As Database 
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_TrialBalanceHorizontal")

			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			If p_asondate IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
			Else
				db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			If p_orgelementid IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
			Else
				db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			' A Nullable(Of Boolean) holding False is not Nothing, so it takes the first branch
			' and sends false.
			If p_isprovisional IsNot Nothing Then
				db.AddParameter(dbCommand, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isprovisional)
			Else
				db.AddParameter(dbCommand, "@p_isProvisional", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If debug IsNot Nothing Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			End If

			Try
				' Shares the configured timeout. The command is otherwise fully built before
				' execution starts.
				dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
				Dim returnDataSet As DataSet
				If transaction Is Nothing Then
					returnDataSet = db.ExecuteDataSet(dbCommand)
				Else
					returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
				End If 
				' Output values are read only once the result sets have been loaded into the
				' DataSet.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
				End If

				Return returnDataSet
			Catch ex As Exception
				Throw ex
			Finally
				' Closes only a connection this call opened, leaving any transaction's connection
				' to its owner.
				If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
	
		''' <summary>
		''' Passes Nothing for both the transaction and the connection string name. The other
		''' arguments are forwarded unchanged in the same order.
		''' </summary>
		Public Shared Function pr_x_r_TrialBalanceHorizontalwithOption(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

			Return pr_x_r_TrialBalanceHorizontalwithOption(Nothing ,return_value,p_asondate,p_orgelementid,p_isprovisional,[error],debug,Nothing)
		End Function
		''' <summary>
		''' Passes Nothing for the transaction and forwards the given connection string name with
		''' the other arguments unchanged.
		''' </summary>
		Public Shared Function pr_x_r_TrialBalanceHorizontalwithOption(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean),ByVal connectionStringName As String) As DataSet

			Return pr_x_r_TrialBalanceHorizontalwithOption(Nothing ,return_value,p_asondate,p_orgelementid,p_isprovisional,[error],debug,connectionStringName)
		End Function
		
		''' <summary>
		''' Forwards the caller's transaction and passes Nothing as the connection string name. The
		''' remaining arguments keep their order.
		''' </summary>
		Public Shared Function pr_x_r_TrialBalanceHorizontalwithOption(ByVal transaction As DbTransaction,ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_isprovisional As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			Return pr_x_r_TrialBalanceHorizontalwithOption(transaction,return_value ,p_asondate ,p_orgelementid ,p_isprovisional ,[error] ,debug,Nothing)
		End Function
	
	#End Region
	
End Class
