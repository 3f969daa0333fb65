' Runs a set of stored procedures as shared functions, each of which builds a command, binds
' nullable arguments, executes it and hands back the result sets as a DataSet. Where a procedure
' has shorter overloads, they only supply Nothing for a missing transaction or connection name and
' forward to the longest overload, which does the work. That overload picks a database from the
' given connection name or the configured default. It adds a return-value parameter and one
' parameter per argument, then runs with or without the caller's transaction. Afterwards it copies
' non-null output values back into the ByRef arguments and closes the connection only when no
' transaction was supplied.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

''' <summary>
''' Runs pr_p_CommitteeForEmployee with the transaction and connection name given directly. Pass
''' Nothing for transaction to run on a connection managed by the library, and Nothing or an empty
''' string for connectionStringName to use the configured default.
''' </summary>
Public Shared Function pr_p_CommitteeForEmployee( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal employeeid As Nullable(Of Integer), _
	ByVal orgelementtypeid As Nullable(Of Integer), _
	ByVal connectionStringName As String) As DataSet
Dim db As Database
	' A null name and an empty name both fall back to ConfigManager.ConnectionStringName. Any
	' other value, even one made only of spaces, is passed to DatabaseFactory unchanged.
	If String.IsNullOrEmpty(connectionStringName) Then
	    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
	    db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
' The parameters added below all belong to this one command, and the Finally block later reaches
' the connection through it.
Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CommitteeForEmployee")
	' With the ReturnValue direction the incoming return_value is not sent to the procedure. The
	' parameter exists only so the procedure's return code can be read after execution.
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' An argument without a value is bound as DBNull.Value, so the procedure receives SQL NULL.
	' For example, employeeid = Nothing gives @EmployeeId NULL, while employeeid = 7 gives 7. Both
	' branches add the parameter, so the parameter list is the same either way.
	If employeeid.HasValue Then
	db.AddParameter(cmd, "@EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, employeeid)
    Else
	db.AddParameter(cmd, "@EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	If orgelementtypeid.HasValue Then
	db.AddParameter(cmd, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementtypeid)
    Else
	db.AddParameter(cmd, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	Dim myTableFnValue As DataSet
		Try
            ' The timeout comes from configuration rather than from the caller, so these
            ' procedures share one timeout value and a caller cannot change it per call.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction the library opens its own connection. With one, the command
			' runs on the transaction's connection, so it commits or rolls back together with the
			' caller's other work.
			If transaction Is Nothing Then
				myTableFnValue = db.ExecuteDataSet(cmd)
			Else
				myTableFnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' Output values are read only after ExecuteDataSet has consumed the results. A DBNull
			' return code leaves return_value as the caller set it: a caller that starts with -1
			' still sees -1 if the procedure returns nothing.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			    return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' The DataSet holds one table per result set the procedure produced, so it has no
			' tables when the procedure only sets output values.
			Return myTableFnValue
		Catch ex As Exception
			Throw (ex)
		Finally
			' This runs after success and after an exception alike. It closes the connection only
			' when no transaction was passed, because a transaction's connection must stay open
			' until its owner commits or rolls back.
			If transaction Is Nothing Then
				' The null and state checks ensure Close is called only when the command actually
				' holds an open connection.
				If ((cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
					cmd.Connection.Close()
				End If
			End If
		End Try
End Function

''' <summary>
''' The simplest overload passes Nothing for both transaction and connection name. return_value and
''' [error] stay ByRef through every forwarding step, so values set by the longest overload reach
''' this caller.
''' </summary>
Public Shared Function pr_p_CopyAnnexItemFormula( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal coefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
	' Nothing in the first position binds to the transaction parameter, because the ten-argument
	' overload is the only one with that many parameters.
	Dim ds As DataSet = pr_p_CopyAnnexItemFormula(Nothing, return_value, coefficientitemid, itemcolumnid, itemcoltype, collist, createdby, [error], debug, Nothing)
Return ds
End Function
''' <summary>
''' Adds an explicit connection name; Nothing or an empty string here still selects the configured
''' default.
''' </summary>
Public Shared Function pr_p_CopyAnnexItemFormula( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal coefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
	Dim ds As DataSet = pr_p_CopyAnnexItemFormula(Nothing, return_value, coefficientitemid, itemcolumnid, itemcoltype, collist, createdby, [error], debug, connectionStringName)
Return ds
End Function
''' <summary>
''' Runs inside the caller's transaction using the default connection name. The longest overload
''' leaves the transaction's connection open for the caller to finish.
''' </summary>
Public Shared Function pr_p_CopyAnnexItemFormula( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal coefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
		Dim ds As DataSet = pr_p_CopyAnnexItemFormula(transaction, return_value, coefficientitemid, itemcolumnid, itemcoltype, collist, createdby, [error], debug, Nothing)
	Return ds
End Function
Public Shared Function pr_p_CopyAnnexItemFormula( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal coefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CopyAnnexItemFormula")
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If coefficientitemid.HasValue Then
    db.AddParameter(cmd, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientitemid)
    Else
    db.AddParameter(cmd, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	If itemcolumnid.HasValue Then
    db.AddParameter(cmd, "@ItemColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, itemcolumnid)
    Else
    db.AddParameter(cmd, "@ItemColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	' Strings are tested only for Nothing, so an empty string is sent as an empty value, not as
	' NULL.
	If Not (itemcoltype Is Nothing) Then
    db.AddParameter(cmd, "@ItemColType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, itemcoltype)
    Else
    db.AddParameter(cmd, "@ItemColType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	' Size is applied after the parameter is added and is looked up by name, so the name here must
	' match the one just added. @ItemColType is declared with a length of 5 characters whether its
	' value is NULL or not.
	cmd.Parameters("@ItemColType").Size = 5
	If Not (collist Is Nothing) Then
    db.AddParameter(cmd, "@ColList", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, collist)
    Else
    db.AddParameter(cmd, "@ColList", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	' @ColList is declared with a length of 200 characters, independent of the length of collist.
	cmd.Parameters("@ColList").Size = 200
	
	If createdby.HasValue Then
    db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
    Else
    db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	' Because @error is InputOutput, the caller's current [error] text is sent in and the
	' procedure can replace it.
	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' A fixed size of 4000 lets the returned message be up to 4000 characters long. Without it,
	' the size would follow the incoming value, so an [error] of length 0 would leave no room for
	' a message.
	cmd.Parameters("@error").Size = 4000
	If debug.HasValue Then
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	Dim myTableFnValue As DataSet
		Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				myTableFnValue = db.ExecuteDataSet(cmd)
			Else
				myTableFnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' As in pr_p_CommitteeForEmployee, a NULL return code keeps the caller's previous
			' return_value.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			    return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' [error] follows the same rule: a NULL @error keeps whatever string was passed in. A
			' caller that needs to tell a new message from an old one should clear [error] before
			' the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			    [error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return myTableFnValue
		Catch ex As Exception
			Throw (ex)
		Finally
			' The connection is closed only when the library opened it, so a transaction passed
			' into any overload keeps its connection.
			If transaction Is Nothing Then
				If ((cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
					cmd.Connection.Close()
				End If
			End If
		End Try
End Function

''' <summary>
''' The pr_p_CopyDefaultAnnex overloads follow the same forwarding pattern, with loancaseid and
''' createdby as the integer inputs. This overload uses no transaction and the default connection
''' name.
''' </summary>
Public Shared Function pr_p_CopyDefaultAnnex( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loancaseid As Nullable(Of Integer), _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
	' Seven arguments match only the seven-parameter overload, so the leading Nothing is taken as
	' the transaction.
	Dim ds As DataSet = pr_p_CopyDefaultAnnex(Nothing, return_value, loancaseid, createdby, [error], debug, Nothing)
Return ds
End Function
Public Shared Function pr_p_CopyDefaultAnnex( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loancaseid As Nullable(Of Integer), _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
	Dim ds As DataSet = pr_p_CopyDefaultAnnex(Nothing, return_value, loancaseid, createdby, [error], debug, connectionStringName)
Return ds
End Function
Public Shared Function pr_p_CopyDefaultAnnex( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loancaseid As Nullable(Of Integer), _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
		Dim ds As DataSet = pr_p_CopyDefaultAnnex(transaction, return_value, loancaseid, createdby, [error], debug, Nothing)
	Return ds
End Function
Public Shared Function pr_p_CopyDefaultAnnex( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loancaseid As Nullable(Of Integer), _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CopyDefaultAnnex")
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If loancaseid.HasValue Then
    db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
    Else
    db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	If createdby.HasValue Then
    db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
    Else
    db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	' As with the formula procedures, @error gets a 4000-character size, so the returned message
	' is not limited by the length of the string passed in.
	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmd.Parameters("@error").Size = 4000
	' debug is a nullable Boolean. Nothing sends NULL rather than False.
	If debug.HasValue Then
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	Dim myTableFnValue As DataSet
		Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				myTableFnValue = db.ExecuteDataSet(cmd)
			Else
				myTableFnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			    return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			    [error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return myTableFnValue
		Catch ex As Exception
			Throw (ex)
		Finally
			If transaction Is Nothing Then
				If ((cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
					cmd.Connection.Close()
				End If
			End If
		End Try
End Function

Public Shared Function pr_p_CopyLoanAnnexItemFormula( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
	Dim ds As DataSet = pr_p_CopyLoanAnnexItemFormula(Nothing, return_value, loanannexcoefficientitemid, itemcolumnid, itemcoltype, collist, createdby, [error], debug, Nothing)
Return ds
End Function
Public Shared Function pr_p_CopyLoanAnnexItemFormula( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
	Dim ds As DataSet = pr_p_CopyLoanAnnexItemFormula(Nothing, return_value, loanannexcoefficientitemid, itemcolumnid, itemcoltype, collist, createdby, [error], debug, connectionStringName)
Return ds
End Function
Public Shared Function pr_p_CopyLoanAnnexItemFormula( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
		Dim ds As DataSet = pr_p_CopyLoanAnnexItemFormula(transaction, return_value, loanannexcoefficientitemid, itemcolumnid, itemcoltype, collist, createdby, [error], debug, Nothing)
	Return ds
End Function
''' <summary>
''' The longest overload for pr_p_CopyLoanAnnexItemFormula. Apart from the procedure name and its
''' first ID parameter, the binding, the sizes (5, 200 and 4000) and the output handling match
''' pr_p_CopyAnnexItemFormula.
''' </summary>
Public Shared Function pr_p_CopyLoanAnnexItemFormula( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal itemcolumnid As Nullable(Of Integer), _
	ByVal itemcoltype As String, _
	ByVal collist As String, _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CopyLoanAnnexItemFormula")
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If loanannexcoefficientitemid.HasValue Then
    db.AddParameter(cmd, "@LoanAnnexCoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexcoefficientitemid)
    Else
    db.AddParameter(cmd, "@LoanAnnexCoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	If itemcolumnid.HasValue Then
    db.AddParameter(cmd, "@ItemColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, itemcolumnid)
    Else
    db.AddParameter(cmd, "@ItemColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	If Not (itemcoltype Is Nothing) Then
    db.AddParameter(cmd, "@ItemColType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, itemcoltype)
    Else
    db.AddParameter(cmd, "@ItemColType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	cmd.Parameters("@ItemColType").Size = 5
	If Not (collist Is Nothing) Then
    db.AddParameter(cmd, "@ColList", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, collist)
    Else
    db.AddParameter(cmd, "@ColList", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	cmd.Parameters("@ColList").Size = 200
	
	If createdby.HasValue Then
    db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
    Else
    db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmd.Parameters("@error").Size = 4000
	If debug.HasValue Then
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	Dim myTableFnValue As DataSet
		Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				myTableFnValue = db.ExecuteDataSet(cmd)
			Else
				myTableFnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			    return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			    [error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return myTableFnValue
		Catch ex As Exception
			Throw (ex)
		Finally
			If transaction Is Nothing Then
				If ((cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
					cmd.Connection.Close()
				End If
			End If
		End Try
End Function

Public Shared Function pr_p_CopyLoanAnnexItemFormula1( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal columnid As Nullable(Of Integer), _
	ByVal coltype As String, _
	ByVal collist As String) As DataSet
	' As elsewhere, the seven-argument call reaches only the overload that takes a transaction
	' first, with Nothing meaning no transaction.
	Dim ds As DataSet = pr_p_CopyLoanAnnexItemFormula1(Nothing, return_value, loanannexcoefficientitemid, columnid, coltype, collist, Nothing)
Return ds
End Function
Public Shared Function pr_p_CopyLoanAnnexItemFormula1( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal columnid As Nullable(Of Integer), _
	ByVal coltype As String, _
	ByVal collist As String, _
	ByVal connectionStringName As String) As DataSet
	Dim ds As DataSet = pr_p_CopyLoanAnnexItemFormula1(Nothing, return_value, loanannexcoefficientitemid, columnid, coltype, collist, connectionStringName)
Return ds
End Function
Public Shared Function pr_p_CopyLoanAnnexItemFormula1( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal columnid As Nullable(Of Integer), _
	ByVal coltype As String, _
	ByVal collist As String) As DataSet
		Dim ds As DataSet = pr_p_CopyLoanAnnexItemFormula1(transaction, return_value, loanannexcoefficientitemid, columnid, coltype, collist, Nothing)
	Return ds
End Function
Public Shared Function pr_p_CopyLoanAnnexItemFormula1( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal loanannexcoefficientitemid As Nullable(Of Integer), _
	ByVal columnid As Nullable(Of Integer), _
	ByVal coltype As String, _
	ByVal collist As String, _
    ByVal connectionStringName As String) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CopyLoanAnnexItemFormula1")
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If loanannexcoefficientitemid.HasValue Then
    db.AddParameter(cmd, "@LoanAnnexCoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexcoefficientitemid)
    Else
    db.AddParameter(cmd, "@LoanAnnexCoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	If columnid.HasValue Then
    db.AddParameter(cmd, "@ColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, columnid)
    Else
    db.AddParameter(cmd, "@ColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	
	' A null coltype becomes DBNull, but an empty string is sent as an empty value.
	If Not (coltype Is Nothing) Then
    db.AddParameter(cmd, "@ColType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, coltype)
    Else
    db.AddParameter(cmd, "@ColType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	' @ColType is declared with the same 5-character length used for @ItemColType in the other
	' formula procedures.
	cmd.Parameters("@ColType").Size = 5
	If Not (collist Is Nothing) Then
    db.AddParameter(cmd, "@ColList", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, collist)
    Else
    db.AddParameter(cmd, "@ColList", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
	cmd.Parameters("@ColList").Size = 200
	
	Dim myTableFnValue As DataSet
		Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				myTableFnValue = db.ExecuteDataSet(cmd)
			Else
				myTableFnValue = db.ExecuteDataSet(cmd, transaction)
			End If
			' With no @error output, the procedure's outcome reaches the caller through
			' return_value, the returned DataSet or an exception.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			    return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			Return myTableFnValue
		Catch ex As Exception
			Throw (ex)
		Finally
			If transaction Is Nothing Then
				If ((cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
					cmd.Connection.Close()
				End If
			End If
		End Try
End Function

''' <summary>
''' The pr_p_CreateAnnex overloads take schemepurposeid, createdby, [error] and debug. This one
''' passes Nothing for both the transaction and the connection name.
''' </summary>
Public Shared Function pr_p_CreateAnnex( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal schemepurposeid As Nullable(Of Integer), _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
	Dim ds As DataSet = pr_p_CreateAnnex(Nothing, return_value, schemepurposeid, createdby, [error], debug, Nothing)
Return ds
End Function
Public Shared Function pr_p_CreateAnnex( _
	ByRef return_value As Nullable(Of Integer), _
	ByVal schemepurposeid As Nullable(Of Integer), _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
	Dim ds As DataSet = pr_p_CreateAnnex(Nothing, return_value, schemepurposeid, createdby, [error], debug, connectionStringName)
Return ds
End Function
''' <summary>
''' Passes the caller's transaction on with connectionStringName set to Nothing, so the configured
''' default name is used to select the database.
''' </summary>
Public Shared Function pr_p_CreateAnnex( _
	ByVal transaction As DbTransaction, _
	ByRef return_value As Nullable(Of Integer), _
	ByVal schemepurposeid As Nullable(Of Integer), _
	ByVal createdby As Nullable(Of Integer), _
	ByRef [error] As String, _
	ByVal debug As Nullable(Of Boolean)) As DataSet
		Dim ds As DataSet = pr_p_CreateAnnex(transaction, return_value, schemepurposeid, createdby, [error], debug, Nothing)
	Return ds
End Function
End Class
