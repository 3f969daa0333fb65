Imports System.Configuration
Imports Microsoft.Data.Sqlite
Imports StandIn

''' <summary>Calls run inside the caller's transaction, against a named connection string, with ConfigManager's timeout.</summary>
<Collection("Database")>
Public Class TransactionTests

    ''' <summary>A procedure that adds a cashier limit row for employee 31 on the database it runs on.</summary>
    Private Shared Sub DefineAddingProcedure()
        SqlServer.DefineProcedure("Pr_rp_GetSQParentReportItemsName",
            Function(procedureCall, sql)
                sql.CommandText = "insert into a_CashierLimit (EmployeeId) values (@EmployeeId)"
                sql.Parameters.AddWithValue("@EmployeeId", 31)
                sql.ExecuteNonQuery()
                Return New DataSet()
            End Function)
    End Sub

    <Fact>
    Public Sub ARolledBackTransactionLeavesNoRowAndACommittedOneLeavesThem()
        DefineAddingProcedure()
        For Each commit As Boolean In {False, True}
            Using connection As New SqliteConnection(ConfigurationManager.ConnectionStrings("Bank").ConnectionString)
                connection.Open()
                Dim transaction As SqliteTransaction = connection.BeginTransaction()
                a_CashierLimitDalc.Insert(New a_CashierLimit() With {.EmployeeId = 31}, transaction, String.Empty)
                SqlStoredProcedureExecutor.Pr_rp_GetSQParentReportItemsName(transaction, Nothing, 1, Nothing, Nothing, Nothing)
                If commit Then transaction.Commit() Else transaction.Rollback()
            End Using
            Assert.Equal(If(commit, 2, 0), a_CashierLimitDalc.Retrieve("EmployeeId = 31").Count)
        Next
        a_CashierLimitDalc.Delete("EmployeeId = 31")
        SqlServer.DropProcedure("Pr_rp_GetSQParentReportItemsName")
    End Sub

    <Fact>
    Public Sub ANamedConnectionReachesItsOwnDatabaseAndAnUnknownNameFails()
        DefineAddingProcedure()
        a_CashierLimitDalc.Insert(New a_CashierLimit() With {.EmployeeId = 32}, "Branch")
        SqlStoredProcedureExecutor.Pr_rp_GetSQParentReportItemsName(Nothing, 1, Nothing, Nothing, Nothing, "Branch")
        Assert.Single(a_CashierLimitDalc.Retrieve("EmployeeId = 32", "Branch"))
        Assert.Single(a_CashierLimitDalc.Retrieve("EmployeeId = 31", "Branch"))
        Assert.Empty(a_CashierLimitDalc.Retrieve("EmployeeId in (31, 32)"))
        a_CashierLimitDalc.Delete("EmployeeId in (31, 32)", "Branch")
        SqlServer.DropProcedure("Pr_rp_GetSQParentReportItemsName")

        Assert.Throws(Of ConfigurationErrorsException)(Function() a_CashierLimitDalc.Retrieve(String.Empty, "NoSuchDatabase"))
        Assert.Throws(Of ConfigurationErrorsException)(Function() SqlStoredProcedureExecutor.Pr_rp_GetSQParentReportItemsName(Nothing, 1, Nothing, Nothing, Nothing, "NoSuchDatabase"))
    End Sub

    <Fact>
    Public Sub TheCommandTimeoutIsConfigManagers()
        Dim timeout As Integer = 0
        SqlServer.DefineProcedure("Pr_rp_GetSQParentReportItemsName",
            Function(procedureCall, sql)
                timeout = procedureCall.CommandTimeout
                Return New DataSet()
            End Function)
        SqlStoredProcedureExecutor.Pr_rp_GetSQParentReportItemsName(Nothing, 1, Nothing, Nothing, Nothing)
        SqlServer.DropProcedure("Pr_rp_GetSQParentReportItemsName")
        Assert.Equal(45, timeout)
    End Sub

End Class
