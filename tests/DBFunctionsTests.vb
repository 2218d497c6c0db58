''' <summary>
''' The rules of the data layer that every job reads and writes through.
''' </summary>
Public Class DBFunctionsTests

    <Fact>
    Public Sub ReadsGiveEmptyResultsAndKeepTheErrorWhenTheQueryFails()
        ResetDb()
        SysModule.sErrMsg = ""
        ' A query that returns no row gives Nothing and is not an error, so sErrMsg stays empty.
        Assert.Equal("Demo Trading Co.", DBFunctions.GetItem("MYSQL", ConnStr, "select compname from adcompany"))
        Assert.Null(DBFunctions.GetItem("MYSQL", ConnStr, "select compname from adcompany where compcode=9"))
        Assert.Equal("", SysModule.sErrMsg)
        ' A failed read gives an empty table, and the message naming the missing table is kept in
        ' sErrMsg.
        Assert.Equal(0, DBFunctions.GetData("MYSQL", ConnStr, "select nothing from nowhere").Rows.Count)
        Assert.Contains("nowhere", SysModule.sErrMsg)
        ' Cleared again so the next check sees only the error that GetItem's own failure leaves.
        SysModule.sErrMsg = ""
        Assert.Null(DBFunctions.GetItem("MYSQL", ConnStr, "select nothing from nowhere"))
        Assert.Contains("nowhere", SysModule.sErrMsg)
    End Sub

    <Fact>
    Public Sub ExecRunsSeveralStatementsAndReturnsTheErrorMessage()
        ResetDb()
        ' Both statements sit in one command string. Four rows afterwards show that both of them
        ' ran.
        Assert.Equal("", DBFunctions.Exec_SQL("MYSQL", ConnStr, "insert into addashboards(dbname) values('A');insert into addashboards(dbname) values('B');"))
        Assert.Equal(4, Rows("select * from addashboards").Rows.Count)
        ' A failure comes back as the message instead of being thrown.
        Assert.Contains("nowhere", DBFunctions.Exec_SQL("MYSQL", ConnStr, "delete from nowhere"))
    End Sub

End Class
