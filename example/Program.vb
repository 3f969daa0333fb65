Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports StandIn

''' <summary>
''' The library's example: makes the stand-in database anew, writes and reads a library's authors and books through
''' two Dalcs, and calls one stored procedure, which the stand-in defines here as the bank's SQL Server would hold it.
''' </summary>
Module Program

    Sub Main()
        SqlServer.CreateDatabase(ConfigManager.ConnectionStringName)

        Dim tagoreId As Decimal, tolstoyId As Decimal, premchandId As Decimal
        l_AuthorDalc.Insert(New l_Author() With {.AuthorName = "Tagore"}, tagoreId)
        l_AuthorDalc.Insert(New l_Author() With {.AuthorName = "Tolstoy"}, tolstoyId)
        l_AuthorDalc.Insert(New l_Author() With {.AuthorName = "Premchand"}, premchandId)
        Console.WriteLine("Inserted author Tagore with AuthorId {0}", tagoreId)

        Dim gitanjaliId As Decimal
        l_ItemDalc.Insert(New l_Item() With {.Title = "Gitanjali", .AuthorId = tagoreId, .Price = 250D}, gitanjaliId)
        l_ItemDalc.Insert(New l_Item() With {.Title = "The Home and the World", .AuthorId = tagoreId, .Price = 300D})
        l_ItemDalc.Insert(New l_Item() With {.Title = "War and Peace", .AuthorId = tolstoyId, .Price = 600D})

        For Each book As l_Item In l_ItemDalc.Retrieve("AuthorId = " & tagoreId)
            Console.WriteLine("By criteria: {0}, {1:0.00}", book.Title, book.Price)
        Next
        Dim gitanjali As l_Item = l_ItemDalc.RetrieveByKey(gitanjaliId)
        Console.WriteLine("By key {0}: {1} by {2}", gitanjaliId, gitanjali.Title, l_AuthorDalc.RetrieveByKey(gitanjali.AuthorId.Value).AuthorName)

        gitanjali.Price = 275D
        l_ItemDalc.Update(gitanjali)
        Console.WriteLine("Updated: {0} now costs {1:0.00}", gitanjali.Title, l_ItemDalc.RetrieveByKey(gitanjaliId).Price)
        Console.WriteLine("Deleted {0} book(s) by Tolstoy", l_ItemDalc.Delete("AuthorId = " & tolstoyId))

        ' The authors whose name begins with @p_authorName, at most @p_rowCount of them, with their number of books;
        ' @p_out_totalRowCount is set to how many authors match in all.
        SqlServer.DefineProcedure("pr_l_SB_getAuthor",
            Function(procedureCall, sql)
                sql.CommandText = "select a.AuthorName, count(i.ItemId) as Books from l_Author a left join l_Item i on i.AuthorId = a.AuthorId" &
                    " where a.AuthorName like @name || '%' group by a.AuthorId, a.AuthorName order by a.AuthorName limit @rows"
                sql.Parameters.AddWithValue("@name", procedureCall.Parameters("@p_authorName").Value)
                sql.Parameters.AddWithValue("@rows", procedureCall.Parameters("@p_rowCount").Value)
                Dim result As DataSet = SqlServer.ToDataSet(sql.ExecuteReader())
                sql.CommandText = "select count(*) from l_Author where AuthorName like @name || '%'"
                procedureCall.Parameters("@p_out_totalRowCount").Value = sql.ExecuteScalar()
                procedureCall.Parameters("@RETURN_VALUE").Value = 0
                Return result
            End Function)

        Dim returnValue As Integer?, totalRowCount As Integer?
        Dim authors As DataSet = SqlStoredProcedureExecutor.pr_l_SB_getAuthor(returnValue, "T", 1, totalRowCount, Nothing, False)
        For Each row As DataRow In authors.Tables(0).Rows
            Console.WriteLine("pr_l_SB_getAuthor row: {0}, {1} book(s)", row("AuthorName"), row("Books"))
        Next
        Console.WriteLine("pr_l_SB_getAuthor returned {0}; p_out_totalRowCount = {1}", returnValue, totalRowCount)
    End Sub

End Module
