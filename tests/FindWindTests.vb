''' <summary>
''' The Find button of the screen, with the finder dialog driven as a user would.
''' </summary>
Public Class FindWindTests

    Private Shared Sub PressEnter(ByVal target As Control)
        ' &H100 is WM_KEYDOWN. PreProcessMessage routes it to the form's ProcessCmdKey, where
        ' FindWind turns Enter into a pick.
        Dim keyDown As Message = Message.Create(target.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
        target.PreProcessMessage(keyDown)
    End Sub

    <Fact>
    Public Sub TypingNarrowsTheListAndEnterLoadsThePickedUser()
        ResetDb(TwoUsers)
        Dim listed, narrowed As Integer
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       ' The first lambda works on the dialog that the Find click in the second
                       ' lambda opens.
                       WhenModal(Sub(dialog)
                                     Dim finder As FindWind = dialog
                                     Assert.Equal("Find : Users", finder.Text)
                                     ' The counts are stored in outer variables and checked only
                                     ' after OnUiThread returns.
                                     listed = finder.DataGridView1.Rows.Count
                                     ' Setting Text raises TextChanged, which filters at once. Of
                                     ' the 3 listed rows, only Bob Brown contains bro.
                                     finder.FindText.Text = "bro"
                                     narrowed = finder.DataGridView1.Rows.Count
                                     PressEnter(finder.FindText)
                                 End Sub, Sub() frm.cmdFind.PerformClick())
                       ' After the pick, the screen loads the whole user, including the menu
                       ' rights checked next.
                       Assert.Equal("BOB", frm.userid.Text)
                       Assert.Equal("Bob Brown", frm.username.Text)
                       Assert.Equal(1, MenuRow(frm, "0200").Cells("alowprnt").Value)
                   End Sub)
        Assert.Equal(3, listed)
        Assert.Equal(1, narrowed)
    End Sub

    <Fact>
    Public Sub ClosingWithoutAPickKeepsTheUserShown()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       ' Closing without a pick leaves the user shown before the Find click on the
                       ' screen.
                       WhenModal(Sub(dialog) dialog.Close(), Sub() frm.cmdFind.PerformClick())
                       Assert.Equal("CAROL", frm.userid.Text)
                       Assert.Equal("Carol White", frm.username.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub PartyLookupListsReceivableAccounts()
        ' Adds the columns the party lookup reads, and one receivable account that it is expected
        ' to list alone.
        ResetDb("alter table glaccts add inactive int, add brancode int;" &
                "insert into glaccts(acctcode,acctdesc,accttype,ctrldetl,iscancel,brancode) values('11001','Acme Stores','ACCOUNTS RECEIVABLES',2,0,1);")
        Dim listed As Integer
        OnUiThread(Sub()
                       OpenScreen()
                       WhenModal(Sub(dialog)
                                     listed = CType(dialog, FindWind).DataGridView1.Rows.Count
                                     dialog.Close()
                                 End Sub, Sub() HelpModule.HelpShow("prtycode", "", "", ""))
                   End Sub)
        Assert.Equal(1, listed)
    End Sub

End Class
