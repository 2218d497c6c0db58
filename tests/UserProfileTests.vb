''' <summary>
''' The User Profile jobs, driven through the screen's own buttons and fields.
''' </summary>
Public Class UserProfileTests

    <Fact>
    Public Sub PreviousAndNextMoveThroughUserIdsInOrder()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       ' The screen opens on CAROL, the highest active id, so the first Previous
                       ' lands on BOB.
                       frm.cmdPrev.PerformClick()
                       Assert.Equal("BOB", frm.userid.Text)
                       Assert.Equal("Bob Brown", frm.username.Text)
                       frm.cmdPrev.PerformClick()
                       Assert.Equal("ADMIN", frm.userid.Text)
                       ' At the lowest id, Previous stays on ADMIN instead of wrapping to the last
                       ' user.
                       frm.cmdPrev.PerformClick()
                       Assert.Equal("ADMIN", frm.userid.Text)
                       frm.cmdNext.PerformClick()
                       Assert.Equal("BOB", frm.userid.Text)
                       ' After Next the grid is reloaded for BOB, so his 0200 print right from
                       ' TwoUsers reads 1.
                       Assert.Equal(1, MenuRow(frm, "0200").Cells("alowprnt").Value)
                   End Sub)
    End Sub

    <Fact>
    Public Sub MenuWhoseOnlyRightIsCancelledIsListedUngranted()
        ' Cancelling BOB's only rights row still lists menu 0200, but with view 0, so cancelled
        ' rows count as no right.
        ResetDb(TwoUsers & "update aduserauth set iscancel=1 where userid='BOB';")
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdPrev.PerformClick()
                       Assert.Equal("BOB", frm.userid.Text)
                       Assert.Equal(0, MenuRow(frm, "0200").Cells("alowview").Value)
                   End Sub)
    End Sub

    <Fact>
    Public Sub NewUserIsSavedWithRightsBranchAndDashboards()
        ResetDb()
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       ' New clears the user id; the test then fills the fields and ticks both
                       ' dashboard list entries.
                       frm.cmdNew.PerformClick()
                       Assert.Equal("", frm.userid.Text)
                       frm.userid.Text = "NEWU"
                       frm.username.Text = "New User"
                       frm.userpwd.Text = "secret"
                       frm.emailid.Text = "new@example.com"
                       frm.dashboardalow.Checked = True
                       frm.DBList.SetItemChecked(0, True)
                       frm.DBList.SetItemChecked(1, True)
                       ' Only 0100 is granted here, yet rows for 0101 and 0102 are expected too,
                       ' with view 1 and add 0, as the check below shows: 0100:1:1, 0101:1:0,
                       ' 0102:1:0.
                       MenuRow(frm, "0100").Cells("alowview").Value = 1
                       MenuRow(frm, "0100").Cells("alowadd").Value = 1
                       frm.cmdSav.PerformClick()
                       ' Save being disabled afterwards shows the screen has left edit mode.
                       Assert.False(frm.cmdSav.Enabled)
                   End Sub)
        ' These reads run after OnUiThread has disposed the form, so only what reached the
        ' database is checked.
        Dim user As DataRow = Rows("select * from adusers where userid='NEWU'").Rows(0)
        Assert.Equal("New User", user("username"))
        Assert.Equal("secret", user("userpwd"))
        Assert.Equal(0, user("iscancel"))
        ' Branch and default module are never set by the test, so these values are the ones the
        ' screen already held for the new user.
        Assert.Equal(1, user("brancode"))
        Assert.Equal("AD", user("defaultmodule"))
        Dim rights As DataTable = Rows("select menuid,alowview,alowadd from aduserauth where userid='NEWU' order by menuid")
        Assert.Equal({"0100:1:1", "0101:1:0", "0102:1:0"}, rights.Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray)))
        Assert.Equal(1, Rows("select * from aduserbrans where userid='NEWU' and brancode=1").Rows.Count)
        ' Only uncancelled dashboard rows count; the two ticked entries are expected as CASH and
        ' SALES in name order.
        Assert.Equal({"CASH", "SALES"}, Rows("select dbname from aduserdb where userid='NEWU' and iscancel=0 order by dbname").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub SaveWithoutUserIdWarnsAndWritesNothing()
        ResetDb()
        Dim caption As String = ""
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdNew.PerformClick()
                       frm.username.Text = "Nobody"
                       ' The warning is a modal box, so Save is clicked inside WhenModal; its
                       ' caption is kept and checked after the UI thread ends.
                       WhenModal(Sub(box)
                                     caption = box.Text
                                     box.Close()
                                 End Sub, Sub() frm.cmdSav.PerformClick())
                       ' Save stays enabled because the refused save leaves the screen in edit
                       ' mode.
                       Assert.True(frm.cmdSav.Enabled)
                   End Sub)
        Assert.Equal("WARNING", caption)
        ' Only the seeded ADMIN user remains, and no other user has rights rows.
        Assert.Equal(1, Rows("select * from adusers").Rows.Count)
        Assert.Equal(0, Rows("select * from aduserauth where userid<>'ADMIN'").Rows.Count)
    End Sub

    <Fact>
    Public Sub EditSavesTheChangedUser()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       ' Edit works on CAROL, the user shown on opening, and makes the user id
                       ' read-only so the key cannot change.
                       frm.cmdEdt.PerformClick()
                       Assert.True(frm.userid.ReadOnly)
                       frm.username.Text = "Carol Black"
                       ' Ticking usertype is expected to store A in the usertype column.
                       frm.usertype.Checked = True
                       MenuRow(frm, "0200").Cells("alowview").Value = 1
                       frm.cmdSav.PerformClick()
                   End Sub)
        Dim user As DataRow = Rows("select * from adusers where userid='CAROL'").Rows(0)
        Assert.Equal("Carol Black", user("username"))
        Assert.Equal("A", user("usertype"))
        ' Adding view on 0200 brings in 0200 and 0201 beside CAROL's 0100 rows, so five menu ids
        ' are expected in order.
        Assert.Equal({"0100", "0101", "0102", "0200", "0201"}, Rows("select menuid from aduserauth where userid='CAROL' order by menuid").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub CopyGivesTheNewUserTheCopiedRights()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdPrev.PerformClick()
                       ' Copy from BOB clears the user id but keeps the rights grid, so DAVE gets
                       ' 0200 with view and print, plus 0201 with view only.
                       frm.cmdCopy.PerformClick()
                       Assert.Equal("", frm.userid.Text)
                       frm.userid.Text = "DAVE"
                       frm.username.Text = "Dave Copy"
                       frm.cmdSav.PerformClick()
                   End Sub)
        Assert.Equal("Dave Copy", Rows("select username from adusers where userid='DAVE'").Rows(0)(0))
        Dim rights As DataTable = Rows("select menuid,alowview,alowprnt from aduserauth where userid='DAVE' order by menuid")
        Assert.Equal({"0200:1:1", "0201:1:0"}, rights.Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub RevertReturnsToTheUserShownBeforeNew()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdNew.PerformClick()
                       frm.userid.Text = "GONE"
                       ' Revert drops the unsaved new user, reloads CAROL and restores New enabled
                       ' and Save disabled; no GONE row is written.
                       frm.cmdRev.PerformClick()
                       Assert.Equal("CAROL", frm.userid.Text)
                       Assert.Equal("Carol White", frm.username.Text)
                       Assert.True(frm.cmdNew.Enabled)
                       Assert.False(frm.cmdSav.Enabled)
                   End Sub)
        Assert.Equal(0, Rows("select * from adusers where userid='GONE'").Rows.Count)
    End Sub

    <Fact>
    Public Sub SetAllViewTicksEveryRow()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdEdt.PerformClick()
                       ' BView sets view to 1 on every grid row and leaves the other columns
                       ' alone, so add on 0200 stays 0.
                       frm.BView.PerformClick()
                       Assert.All(frm.DataGridView1.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(1, r.Cells("alowview").Value))
                       Assert.Equal(0, MenuRow(frm, "0200").Cells("alowadd").Value)
                   End Sub)
    End Sub

    <Fact>
    Public Sub NoAccessLeavesNewEditCopyAndPrintDisabled()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       ' With access 00000 the screen still loads CAROL, and Find stays enabled
                       ' while New, Edit, Copy and Print are disabled.
                       Dim frm As ADUserMang = OpenScreen("00000")
                       Assert.Equal("CAROL", frm.userid.Text)
                       Assert.False(frm.cmdNew.Enabled)
                       Assert.False(frm.cmdEdt.Enabled)
                       Assert.False(frm.cmdCopy.Enabled)
                       Assert.False(frm.cmdPrnt.Enabled)
                       Assert.True(frm.cmdFind.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub InactiveTickedWhileEditingStampsTheSignedInUser()
        ResetDb(TwoUsers)
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdEdt.PerformClick()
                       ' Ticking Inactive during Edit fills inactuser with the tag's UID, ADMIN,
                       ' and Save stores both values.
                       frm.Inactive.Checked = True
                       Assert.Equal("ADMIN", frm.inactuser.Text)
                       frm.cmdSav.PerformClick()
                   End Sub)
        Dim user As DataRow = Rows("select inactive,inactuser from adusers where userid='CAROL'").Rows(0)
        Assert.Equal(1, user("inactive"))
        Assert.Equal("ADMIN", user("inactuser"))
    End Sub

    <Fact>
    Public Sub SalesPersonTickedOnNewStoresTheChosenCode()
        ResetDb()
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdNew.PerformClick()
                       frm.userid.Text = "SALLY"
                       frm.username.Text = "Sally Seller"
                       frm.userpwd.Text = "secret"
                       ' Ticking SalesPers enables sperdesc; nothing is picked, so Save stores the
                       ' code and description already in the fields, here 30001.
                       frm.SalesPers.Checked = True
                       Assert.True(frm.sperdesc.Enabled)
                       frm.cmdSav.PerformClick()
                   End Sub)
        Dim user As DataRow = Rows("select salespers,spercode,sperdesc from adusers where userid='SALLY'").Rows(0)
        Assert.Equal(1, user("salespers"))
        Assert.Equal("30001", user("spercode"))
        Assert.Equal("John Smith", user("sperdesc"))
    End Sub

    <Fact>
    Public Sub EnterInATextBoxIsTakenAndCloseClosesTheScreen()
        ResetDb()
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdNew.PerformClick()
                       frm.ActiveControl = frm.userid
                       ' &H100 is the Win32 keydown message; PreProcessMessage returning True
                       ' means the form took Enter instead of passing it to the text box.
                       Dim keyDown As Message = Message.Create(frm.userid.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
                       Assert.True(frm.userid.PreProcessMessage(keyDown))
                       ' Exit disposes the form and takes it out of OpenForms before OnUiThread's
                       ' own cleanup runs.
                       frm.cmdExt.PerformClick()
                       Assert.True(frm.IsDisposed)
                       Assert.DoesNotContain(frm, Application.OpenForms.Cast(Of Form)())
                   End Sub)
    End Sub

End Class
