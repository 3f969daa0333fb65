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

End Class
