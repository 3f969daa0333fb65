' Runs named stored procedures through the Enterprise Library Data Access Block and returns each
' result as a DataSet. Each full overload picks a Database from an explicit connection string name
' or the configured default, and builds a stored-procedure command. It adds the return-code slot
' and the inputs, mapping Nothing to DBNull, plus an in/out @error text and a @debug flag where
' the procedure takes them. It then executes, alone or inside the caller's transaction, and copies
' the return code and error text back through ByRef arguments. The shorter overloads pass Nothing
' for the transaction and/or connection name, and no state is kept between calls beyond the
' ConfigManager settings read on each one.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "pr_p_AnnexItemFormula"

    ''' <summary>
    ''' Full overload for pr_p_AnnexItemFormula, taking four nullable ids, an in/out error string
    ''' and a nullable debug flag. return_value and [error] are only overwritten after the procedure
    ''' has run without throwing, so on failure they keep whatever the caller passed in.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexItemFormula(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal annexid As Int32?, ByVal coefficientitemid As Int32?, ByVal schemecontributorid As Int32?, ByVal colheadingid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured
        ' default connection name, and any other value must name a configured connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command holds only the procedure name at this point, and the Database supplies a
        ' connection when it executes the command.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_AnnexItemFormula")

        ' With ReturnValue direction the value handed in is not sent to the server; the parameter
        ' only receives the procedure's integer return code once execution finishes.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)

        ' Every input is always added, with Nothing turned into DBNull.Value. For example, annexid
        ' = 12 sends 12, while annexid = Nothing sends SQL NULL explicitly, so the procedure sees
        ' NULL rather than any default it declares.
        If annexid IsNot Nothing Then
            db.AddParameter(command, "@AnnexId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, annexid)
        Else
            db.AddParameter(command, "@AnnexId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' Same Nothing-to-NULL mapping as @AnnexId, applied to the coefficient item id.
        If coefficientitemid IsNot Nothing Then
            db.AddParameter(command, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, coefficientitemid)
        Else
            db.AddParameter(command, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' Same mapping for the scheme contributor id.
        If schemecontributorid IsNot Nothing Then
            db.AddParameter(command, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, schemecontributorid)
        Else
            db.AddParameter(command, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' Same mapping for the column heading id.
        If colheadingid IsNot Nothing Then
            db.AddParameter(command, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, colheadingid)
        Else
            db.AddParameter(command, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput sends the caller's current [error] text in and lets the procedure write a
        ' message back through the same parameter.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
        ' A variable-length parameter that returns a value needs an explicit size, and this one
        ' caps the message the procedure can hand back at 4000 characters.
        command.Parameters("@error").Size = 4000

        ' debug = Nothing sends NULL, so the caller can leave the procedure to treat the flag as
        ' absent.
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on every call and set before execution;
            ' DbCommand counts it in seconds.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction the Database runs the command on its own connection. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other commands.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' If the slot comes back DBNull, return_value keeps the caller's value. Otherwise
            ' DirectCast unboxes the Int32 into Int32?, so a return code of 0 becomes return_value
            ' = 0.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            ' Same rule for the message: if the procedure sets @error to text it replaces [error],
            ' and if it leaves @error NULL the caller's original string stays as it was.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call did not receive a transaction. A
            ' transaction's connection belongs to the caller and must stay open so further
            ' commands can run and the caller can commit.
            If transaction Is Nothing Then
                ' Connection can be Nothing when the Database did not leave one attached to the
                ' command, so it is checked before its state is read.
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = System.Data.ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_p_AnnexLinking"

    ''' <summary>
    ''' Shortest form: no transaction and the configured default connection, forwarding to the
    ''' four-argument overload with Nothing for both.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexLinking(ByRef return_value As Int32?, ByVal loancaseid As Int32?) As DataSet
        Dim return_pr_p_AnnexLinking As DataSet = pr_p_AnnexLinking(Nothing, return_value, loancaseid, Nothing)
        Return return_pr_p_AnnexLinking
    End Function
    ''' <summary>
    ''' Explicit connection name without a transaction; an empty name still falls back to the
    ''' default inside the full overload.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexLinking(ByRef return_value As Int32?, ByVal loancaseid As Int32?, ByVal connectionStringName As String) As DataSet
        Dim return_pr_p_AnnexLinking As DataSet = pr_p_AnnexLinking(Nothing, return_value, loancaseid, connectionStringName)
        Return return_pr_p_AnnexLinking
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction. The Database object is still created from the default
    ''' name, but execution uses the transaction's connection.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexLinking(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal loancaseid As Int32?) As DataSet
        Dim return_pr_p_AnnexLinking As DataSet = pr_p_AnnexLinking(transaction, return_value, loancaseid, Nothing)
        Return return_pr_p_AnnexLinking
    End Function

    Public Overloads Shared Function pr_p_AnnexLinking(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal loancaseid As Int32?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_AnnexLinking")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)

        ' loancaseid = Nothing sends SQL NULL, and any other value is sent as is.
        If loancaseid IsNot Nothing Then
            db.AddParameter(command, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(command, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' The return code is the only output read here, and it is copied only when it is not
            ' DBNull.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as above: the connection is left open whenever the caller
            ' supplied a transaction.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = System.Data.ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_p_AnnexRowFormula"

    ''' <summary>
    ''' Convenience overload for pr_p_AnnexRowFormula with no transaction and the default
    ''' connection. [error] is passed ByRef through each layer, so the text the procedure writes
    ''' reaches the original caller.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexRowFormula(ByRef return_value As Int32?, ByVal annexid As Int32?, ByVal coefficientitemid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_AnnexRowFormula As DataSet = pr_p_AnnexRowFormula(Nothing, return_value, annexid, coefficientitemid, [error], debug, Nothing)
        Return return_pr_p_AnnexRowFormula
    End Function
    ''' <summary>
    ''' Explicit connection name without a transaction.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexRowFormula(ByRef return_value As Int32?, ByVal annexid As Int32?, ByVal coefficientitemid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim return_pr_p_AnnexRowFormula As DataSet = pr_p_AnnexRowFormula(Nothing, return_value, annexid, coefficientitemid, [error], debug, connectionStringName)
        Return return_pr_p_AnnexRowFormula
    End Function
    ''' <summary>
    ''' Inside the caller's transaction, using the default connection name to create the Database.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexRowFormula(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal annexid As Int32?, ByVal coefficientitemid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_AnnexRowFormula As DataSet = pr_p_AnnexRowFormula(transaction, return_value, annexid, coefficientitemid, [error], debug, Nothing)
        Return return_pr_p_AnnexRowFormula
    End Function

    ''' <summary>
    ''' Full overload for pr_p_AnnexRowFormula. It takes two nullable ids plus the error and debug
    ''' pair, and its parameter names differ in casing from pr_p_AnnexItemFormula's because each
    ''' list is written for its own procedure.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexRowFormula(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal annexid As Int32?, ByVal coefficientitemid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_AnnexRowFormula")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)

        ' annexid = Nothing becomes SQL NULL, and a value such as 7 is sent unchanged.
        If annexid IsNot Nothing Then
            db.AddParameter(command, "@annexId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, annexid)
        Else
            db.AddParameter(command, "@annexId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' Same mapping for the coefficient item id.
        If coefficientitemid IsNot Nothing Then
            db.AddParameter(command, "@coefficientItemId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, coefficientitemid)
        Else
            db.AddParameter(command, "@coefficientItemId", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] text goes in, and the procedure may replace it.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
        ' The size is needed for the returned text and limits it to 4000 characters.
        command.Parameters("@error").Size = 4000

        ' This procedure's flag is named @Debug with a capital D, unlike the lower-case @debug
        ' used for pr_p_AnnexItemFormula.
        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' The return code is copied only when it is not DBNull; a NULL slot leaves the
            ' caller's value in place.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            ' A NULL @error leaves the caller's string unchanged, and any text replaces it.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = System.Data.ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_p_AnnexSelect"

    ''' <summary>
    ''' Default-connection, no-transaction form of pr_p_AnnexSelect, shaped like the
    ''' pr_p_AnnexLinking overloads.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexSelect(ByRef return_value As Int32?, ByVal loancaseid As Int32?) As DataSet
        Dim return_pr_p_AnnexSelect As DataSet = pr_p_AnnexSelect(Nothing, return_value, loancaseid, Nothing)
        Return return_pr_p_AnnexSelect
    End Function
    ''' <summary>
    ''' Explicit connection name without a transaction.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexSelect(ByRef return_value As Int32?, ByVal loancaseid As Int32?, ByVal connectionStringName As String) As DataSet
        Dim return_pr_p_AnnexSelect As DataSet = pr_p_AnnexSelect(Nothing, return_value, loancaseid, connectionStringName)
        Return return_pr_p_AnnexSelect
    End Function
    ''' <summary>
    ''' Inside the caller's transaction with the default connection name.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexSelect(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal loancaseid As Int32?) As DataSet
        Dim return_pr_p_AnnexSelect As DataSet = pr_p_AnnexSelect(transaction, return_value, loancaseid, Nothing)
        Return return_pr_p_AnnexSelect
    End Function

    Public Overloads Shared Function pr_p_AnnexSelect(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal loancaseid As Int32?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_AnnexSelect")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)

        ' Nothing becomes SQL NULL, so the procedure receives NULL for the loan case rather than
        ' no parameter at all.
        If loancaseid IsNot Nothing Then
            db.AddParameter(command, "@loancaseid", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(command, "@loancaseid", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' The return code is copied only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open for a caller-owned transaction.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = System.Data.ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_p_CheckLoanAnnexData"

    ''' <summary>
    ''' Default-connection, no-transaction form of pr_p_CheckLoanAnnexData. returnvalue, an input,
    ''' is separate from return_value, which receives the procedure's return code.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckLoanAnnexData(ByRef return_value As Int32?, ByVal p_loanannexid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_CheckLoanAnnexData As DataSet = pr_p_CheckLoanAnnexData(Nothing, return_value, p_loanannexid, returnvalue, [error], debug, Nothing)
        Return return_pr_p_CheckLoanAnnexData
    End Function
    ''' <summary>
    ''' Explicit connection name without a transaction.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckLoanAnnexData(ByRef return_value As Int32?, ByVal p_loanannexid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim return_pr_p_CheckLoanAnnexData As DataSet = pr_p_CheckLoanAnnexData(Nothing, return_value, p_loanannexid, returnvalue, [error], debug, connectionStringName)
        Return return_pr_p_CheckLoanAnnexData
    End Function
    ''' <summary>
    ''' Inside the caller's transaction with the default connection name.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckLoanAnnexData(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_loanannexid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_CheckLoanAnnexData As DataSet = pr_p_CheckLoanAnnexData(transaction, return_value, p_loanannexid, returnvalue, [error], debug, Nothing)
        Return return_pr_p_CheckLoanAnnexData
    End Function

    ''' <summary>
    ''' Full overload for pr_p_CheckLoanAnnexData. Results come back in three ways: the DataSet, the
    ''' return code in return_value, and the message in [error].
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckLoanAnnexData(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_loanannexid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_CheckLoanAnnexData")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)

        ' p_loanannexid = Nothing sends SQL NULL.
        If p_loanannexid IsNot Nothing Then
            db.AddParameter(command, "@p_loanannexid", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, p_loanannexid)
        Else
            db.AddParameter(command, "@p_loanannexid", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' @returnvalue is sent as a plain input and never read back. Passing 5 sends 5, while the
        ' procedure's result still arrives only through @RETURN_VALUE.
        If returnvalue IsNot Nothing Then
            db.AddParameter(command, "@returnvalue", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, returnvalue)
        Else
            db.AddParameter(command, "@returnvalue", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] goes in and may be replaced by the procedure's message.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
        ' The returned message is capped at 4000 characters.
        command.Parameters("@error").Size = 4000

        ' A Nothing debug flag is sent as NULL.
        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' return_value changes only when the return code slot is not DBNull.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            ' [error] changes only when the procedure leaves a non-NULL message.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-owned transaction keeps its connection open.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = System.Data.ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_p_CheckLoanCaseData"

    ''' <summary>
    ''' Default-connection, no-transaction form of pr_p_CheckLoanCaseData, shaped like
    ''' pr_p_CheckLoanAnnexData but keyed by a loan case id.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckLoanCaseData(ByRef return_value As Int32?, ByVal p_loancaseid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_CheckLoanCaseData As DataSet = pr_p_CheckLoanCaseData(Nothing, return_value, p_loancaseid, returnvalue, [error], debug, Nothing)
        Return return_pr_p_CheckLoanCaseData
    End Function
    ''' <summary>
    ''' Explicit connection name without a transaction.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckLoanCaseData(ByRef return_value As Int32?, ByVal p_loancaseid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim return_pr_p_CheckLoanCaseData As DataSet = pr_p_CheckLoanCaseData(Nothing, return_value, p_loancaseid, returnvalue, [error], debug, connectionStringName)
        Return return_pr_p_CheckLoanCaseData
    End Function
    ''' <summary>
    ''' Inside the caller's transaction with the default connection name.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckLoanCaseData(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_loancaseid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_CheckLoanCaseData As DataSet = pr_p_CheckLoanCaseData(transaction, return_value, p_loancaseid, returnvalue, [error], debug, Nothing)
        Return return_pr_p_CheckLoanCaseData
    End Function

    Public Overloads Shared Function pr_p_CheckLoanCaseData(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_loancaseid As Int32?, ByVal returnvalue As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_CheckLoanCaseData")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, [String].Empty, DataRowVersion.Current, return_value)

        ' p_loancaseid = Nothing sends SQL NULL.
        If p_loancaseid IsNot Nothing Then
            db.AddParameter(command, "@p_loancaseid", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(command, "@p_loancaseid", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' @returnvalue is an input only; the procedure's result comes back through @RETURN_VALUE.
        If returnvalue IsNot Nothing Then
            db.AddParameter(command, "@returnvalue", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, returnvalue)
        Else
            db.AddParameter(command, "@returnvalue", DbType.Int32, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The message can be at most 4000 characters once the size is set below.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, [String].Empty, DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, [String].Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout in seconds applies to this execution.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' return_value is copied only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            ' [error] is replaced only by a non-NULL message.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call opened it without a transaction.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = System.Data.ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_p_CheckSanctionedLC"

    ''' <summary>
    ''' Default-connection, no-transaction form of pr_p_CheckSanctionedLC, forwarding Nothing for
    ''' both to the overload that takes a transaction and a connection name. p_appraisalcode is a
    ''' plain String, so it is passed through as is with no Nullable check at this level.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckSanctionedLC(ByRef return_value As Int32?, ByVal p_orgelementid As Int32?, ByVal p_loancaseid As Int32?, ByVal p_appraisalcode As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_CheckSanctionedLC As DataSet = pr_p_CheckSanctionedLC(Nothing, return_value, p_orgelementid, p_loancaseid, p_appraisalcode, [error], debug, Nothing)
        Return return_pr_p_CheckSanctionedLC
    End Function
    ''' <summary>
    ''' Same forwarding with an explicit connection name and no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckSanctionedLC(ByRef return_value As Int32?, ByVal p_orgelementid As Int32?, ByVal p_loancaseid As Int32?, ByVal p_appraisalcode As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim return_pr_p_CheckSanctionedLC As DataSet = pr_p_CheckSanctionedLC(Nothing, return_value, p_orgelementid, p_loancaseid, p_appraisalcode, [error], debug, connectionStringName)
        Return return_pr_p_CheckSanctionedLC
    End Function
    ''' <summary>
    ''' Same forwarding inside the caller's transaction, leaving the connection name Nothing so the
    ''' configured default applies.
    ''' </summary>
    Public Overloads Shared Function pr_p_CheckSanctionedLC(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_orgelementid As Int32?, ByVal p_loancaseid As Int32?, ByVal p_appraisalcode As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim return_pr_p_CheckSanctionedLC As DataSet = pr_p_CheckSanctionedLC(transaction, return_value, p_orgelementid, p_loancaseid, p_appraisalcode, [error], debug, Nothing)
        Return return_pr_p_CheckSanctionedLC
    End Function

#End Region

End Class
