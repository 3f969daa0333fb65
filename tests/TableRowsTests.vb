<Collection("Database")>
Public Class TableRowsTests

    <Fact>
    Public Sub OneDalcInsertsRetrievesUpdatesAndDeletesARow()
        Dim limit As New a_CashierLimit(Nothing, 7, 1500.5D, 200D, 1, New DateTime(2024, 3, 1), Nothing, Nothing, 50D)
        Dim id As Integer = 0
        a_CashierLimitDalc.Insert(limit, id)
        Assert.True(id > 0)

        Dim stored As a_CashierLimit = a_CashierLimitDalc.RetrieveByKey(id)
        Assert.Equal(1500.5D, stored.DebitLimit.Value)
        Assert.Equal(New DateTime(2024, 3, 1), stored.CreatedOn.Value)

        stored.DebitLimit = 99D
        Assert.Equal(1, a_CashierLimitDalc.Update(stored))
        Dim found As List(Of a_CashierLimit) = a_CashierLimitDalc.Retrieve("EmployeeId = 7")
        Assert.Equal(99D, Assert.Single(found).DebitLimit.Value)

        Assert.Equal(1, a_CashierLimitDalc.Delete(stored))
        Assert.Null(a_CashierLimitDalc.RetrieveByKey(id))
    End Sub

    <Fact>
    Public Sub NothingGoesAsNullAndUpdateLeavesItsColumnButWritesNullForMinValue()
        Dim id As Integer = 0
        a_CashierLimitDalc.Insert(New a_CashierLimit() With {.EmployeeId = 8, .DebitLimit = 10D, .VoucherWithdrawal = 5D}, id)
        Dim stored As a_CashierLimit = a_CashierLimitDalc.RetrieveByKey(id)
        Assert.Null(stored.ChequeWithdrawal)
        Assert.Null(stored.CreatedOn)

        stored.EmployeeId = Nothing
        stored.DebitLimit = Decimal.MinValue
        a_CashierLimitDalc.Update(stored)
        stored = a_CashierLimitDalc.RetrieveByKey(id)
        Assert.Equal(8, stored.EmployeeId.Value)
        Assert.Null(stored.DebitLimit)
        Assert.Equal(5D, stored.VoucherWithdrawal.Value)
        a_CashierLimitDalc.Delete(stored)
    End Sub

    <Fact>
    Public Sub AnAbsentRowAndEmptyTablesGiveNothing()
        Assert.Null(a_CashierLimitDalc.RetrieveByKey(987654))
        Assert.Null(a_CashierLimitDalc.ToListOfObjects(New DataTable()))
        Assert.Null(a_CashierLimitDalc.ToDataTable(New List(Of a_CashierLimit)()))
    End Sub

    <Fact>
    Public Sub ACriteriaTheDatabaseRefusesComesBackAsTheException()
        Assert.Throws(Of Microsoft.Data.Sqlite.SqliteException)(Function() a_CashierLimitDalc.Retrieve("NoSuchColumn = 1"))
        Assert.Throws(Of Microsoft.Data.Sqlite.SqliteException)(Function() a_CashierLimitDalc.Delete("NoSuchColumn = 1"))
    End Sub

    <Fact>
    Public Sub RetrieveByKeyFindsADateKeyStoredWithFractionsOfASecond()
        Dim applicable As New DateTime(2024, 3, 1, 9, 30, 15, 250)
        b_LoginPolicyDalc.Insert(New b_LoginPolicy() With {.ApplicableDate = applicable})
        Dim stored As b_LoginPolicy = b_LoginPolicyDalc.RetrieveByKey(applicable)
        Assert.Equal(applicable, stored.ApplicableDate.Value)
        b_LoginPolicyDalc.Delete(stored)
    End Sub

    <Fact>
    Public Sub InsertGivesTheNewKeyToTheEntityWhereTheDalcSaysSo()
        Dim budget As New t_CourseBudget()
        t_CourseBudgetDalc.Insert(budget)
        Assert.NotNull(t_CourseBudgetDalc.RetrieveByKey(budget.CourseBudgetId.Value))
        Dim payment As New hd_lc_PaymentDetail()
        hd_lc_PaymentDetailDalc.Insert(payment)
        Assert.NotNull(hd_lc_PaymentDetailDalc.RetrieveByKey(payment.LCPaymentDetailId.Value))
    End Sub

End Class
