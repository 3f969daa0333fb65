Imports System.Reflection
Imports Microsoft.Data.Sqlite
Imports StandIn

''' <summary>Goes through every function of SqlStoredProcedureExecutor, found by reflection, against procedures
''' defined in the stand-in that answer from what they received.</summary>
<Collection("Database")>
Public Class StoredProcedureTests

    <Fact>
    Public Sub EveryExecutorFunctionCallsItsProcedureAndBringsBackWhatItSets()
        Dim failures As New List(Of String)
        For Each f As MethodInfo In GetType(SqlStoredProcedureExecutor).GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.DeclaredOnly).OrderBy(Function(m) m.Name)
            Try
                Dim problems As List(Of String) = Exercise(f)
                If problems.Count > 0 Then failures.Add(Signature(f) & ": " & String.Join("; ", problems))
            Catch ex As Exception
                failures.Add(Signature(f) & ": " & If(ex.InnerException, ex).Message)
            Finally
                SqlServer.DropProcedure(f.Name)
            End Try
        Next
        Assert.True(failures.Count = 0, failures.Count & " functions failed:" & vbLf & String.Join(vbLf, failures))
    End Sub

    <Fact>
    Public Sub ANothingArgumentArrivesAsNullAndANullOutputLeavesTheCallersValue()
        Dim sent As Object = Nothing
        SqlServer.DefineProcedure("Pr_rp_GetSQParentReportItemsName",
            Function(procedureCall, sql)
                sent = procedureCall.Parameters("@ReportId").Value
                For Each name As String In {"@RETURN_VALUE", "@Return_Query", "@error"}
                    procedureCall.Parameters(name).Value = DBNull.Value
                Next
                Return New DataSet()
            End Function)
        Dim returnValue As Integer? = 3, query As String = "kept", errorText As String = "also kept"
        SqlStoredProcedureExecutor.Pr_rp_GetSQParentReportItemsName(returnValue, Nothing, query, errorText, Nothing)
        SqlServer.DropProcedure("Pr_rp_GetSQParentReportItemsName")
        Assert.Equal(DBNull.Value, sent)
        Assert.Equal(3, returnValue.Value)
        Assert.Equal("kept", query)
        Assert.Equal("also kept", errorText)
    End Sub

    <Fact>
    Public Sub TheDataFileMaxIdProcedureGetsThePeriodItSelectsOn()
        SqlServer.DefineProcedure("Pr_x_GetNHFColDataFileMaxV",
            Function(procedureCall, sql)
                Dim rows As New DataTable()
                rows.Columns.Add("NHFColDataFileMaxVId", GetType(Integer))
                If Equals(procedureCall.Parameters("@p_AccountPeriodId").Value, 5008) Then rows.Rows.Add(80)
                Dim result As New DataSet()
                result.Tables.Add(rows)
                Return result
            End Function)
        Dim found As DataSet = SqlStoredProcedureExecutor.Pr_x_GetNHFColDataFileMaxV(Nothing, 5008, Nothing, Nothing)
        SqlServer.DropProcedure("Pr_x_GetNHFColDataFileMaxV")
        Assert.Equal(80, found.Tables(0).Rows(0)("NHFColDataFileMaxVId"))
    End Sub

    <Fact>
    Public Sub AnUndefinedProcedureComesBackAsTheException()
        Dim ex As SqliteException = Assert.Throws(Of SqliteException)(Function() SqlStoredProcedureExecutor.Pr_rp_GetSQParentReportItemsName(Nothing, 1, Nothing, Nothing, Nothing))
        Assert.Contains("Pr_rp_GetSQParentReportItemsName", ex.Message)
    End Sub

    ''' <summary>What one call to the procedure received: its name, its parameters as sent, where it ran.</summary>
    Private Class Received
        Public Name As String
        Public Parameters As New Dictionary(Of String, DbParameter)(StringComparer.OrdinalIgnoreCase)
        Public Sent As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public DataSource As String
        Public Transaction As SqliteTransaction
    End Class

    ''' <summary>Defines a procedure of this name that answers from what it received: its input values as a result row,
    ''' new values for its output and input-output parameters, 42 as its return code.</summary>
    Private Shared Function Answering(name As String) As Received
        Dim received As New Received()
        SqlServer.DefineProcedure(name,
            Function(procedureCall, sql)
                received.Name = procedureCall.CommandText
                received.DataSource = IO.Path.GetFileName(sql.Connection.DataSource)
                received.Transaction = sql.Transaction
                Dim row As New DataTable()
                Dim k As Integer = 0
                For Each p As DbParameter In procedureCall.Parameters
                    k += 1
                    received.Parameters(p.ParameterName) = p
                    received.Sent(p.ParameterName) = p.Value
                    row.Columns.Add(p.ParameterName, GetType(Object))
                    If p.Direction = ParameterDirection.ReturnValue Then
                        p.Value = 42
                    ElseIf p.Direction <> ParameterDirection.Input Then
                        p.Value = Value(Nothing, 500 + k, p.DbType)
                    End If
                Next
                row.Rows.Add(received.Sent.Values.ToArray())
                Dim result As New DataSet()
                result.Tables.Add(row)
                Return result
            End Function)
        Return received
    End Function

    Private Shared Function Exercise(f As MethodInfo) As List(Of String)
        Dim problems As New List(Of String)
        Dim received As Received = Answering(f.Name)
        Dim ps As ParameterInfo() = f.GetParameters()
        Dim arguments(ps.Length - 1) As Object
        Dim expectedSource As String = "bank.db"
        Using connection As New SqliteConnection("Data Source=bank.db")
            Dim transaction As SqliteTransaction = Nothing
            For i As Integer = 0 To ps.Length - 1
                If ps(i).ParameterType.Equals(GetType(DbTransaction)) Then
                    connection.Open()
                    transaction = connection.BeginTransaction()
                    arguments(i) = transaction
                ElseIf String.Equals(ps(i).Name, "connectionStringName", StringComparison.OrdinalIgnoreCase) Then
                    arguments(i) = "Branch"
                    If transaction Is Nothing Then expectedSource = "branch.db"
                ElseIf ps(i).Name <> "return_value" Then
                    arguments(i) = Value(ps(i).ParameterType, 100 + i, Nothing)
                End If
            Next
            Dim sentArguments As Object() = DirectCast(arguments.Clone(), Object())
            Dim result As DataSet = DirectCast(f.Invoke(Nothing, arguments), DataSet)
            transaction?.Rollback()

            If Not f.Name.Equals(received.Name, StringComparison.OrdinalIgnoreCase) Then problems.Add("called procedure " & received.Name)
            If received.DataSource <> expectedSource Then problems.Add("ran on " & received.DataSource)
            If received.Transaction IsNot transaction Then problems.Add("ran outside the caller's transaction")
            If result Is Nothing OrElse result.Tables.Count <> 1 OrElse result.Tables(0).Rows.Count <> 1 Then problems.Add("the result set did not come back")

            Dim named As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To ps.Length - 1
                If ps(i).ParameterType.Equals(GetType(DbTransaction)) OrElse String.Equals(ps(i).Name, "connectionStringName", StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim parameter As DbParameter = Nothing
                If ps(i).Name = "return_value" Then
                    parameter = received.Parameters.Values.FirstOrDefault(Function(p) p.Direction = ParameterDirection.ReturnValue)
                Else
                    received.Parameters.TryGetValue("@" & ps(i).Name, parameter)
                End If
                If parameter Is Nothing Then
                    problems.Add(ps(i).Name & " went under no parameter of its name")
                    Continue For
                End If
                named.Add(parameter.ParameterName)
                If parameter.Direction = ParameterDirection.Input OrElse parameter.Direction = ParameterDirection.InputOutput Then
                    If Not Equals(received.Sent(parameter.ParameterName), If(sentArguments(i), DBNull.Value)) Then
                        problems.Add(String.Format("{0} sent {1} as {2}", ps(i).Name, sentArguments(i), received.Sent(parameter.ParameterName)))
                    End If
                End If
                If ps(i).ParameterType.IsByRef AndAlso parameter.Direction <> ParameterDirection.Input AndAlso Not Equals(arguments(i), parameter.Value) Then
                    problems.Add(String.Format("{0} came back as {1}, not {2}", ps(i).Name, arguments(i), parameter.Value))
                End If
            Next
            For Each extra As String In received.Parameters.Keys.Where(Function(n) Not named.Contains(n))
                problems.Add(extra & " got no argument of its name")
            Next
        End Using
        Return problems
    End Function

    ''' <summary>A value of the type (or, where the type is not known, of the DbType) unlike the other seeds' values.</summary>
    Private Shared Function Value(type As Type, n As Integer, dbType As DbType) As Object
        If type IsNot Nothing AndAlso type.IsByRef Then type = type.GetElementType()
        If type Is Nothing OrElse type.Equals(GetType(Object)) Then
            Select Case dbType
                Case DbType.Int32 : type = GetType(Integer)
                Case DbType.Int64 : type = GetType(Long)
                Case DbType.Int16 : type = GetType(Short)
                Case DbType.Decimal, DbType.Currency : type = GetType(Decimal)
                Case DbType.Double : type = GetType(Double)
                Case DbType.DateTime, DbType.Date : type = GetType(DateTime)
                Case DbType.Boolean : type = GetType(Boolean)
                Case DbType.Guid : type = GetType(Guid)
                Case Else : type = GetType(String)
            End Select
        End If
        Return EveryDalcTests.Value(type, n)
    End Function

    Private Shared Function Signature(f As MethodInfo) As String
        Return f.Name & "(" & String.Join(", ", f.GetParameters().Select(Function(p) p.Name)) & ")"
    End Function

End Class
