''' <summary>
''' Checks how the screen starts and reads its tag. Opened through MAINCLASS.CallForm, it is
''' expected to show the last active user, a title built from the tag's MDES and UID, lookup
''' descriptions and two dashboard entries. Tag markers are matched whatever their case. When
''' CallObject gets a connection that cannot open, it returns the error text and leaves an empty
''' screen open rather than throwing.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub CallFormShowsLastActiveUserTitleAndLists()
        ' ZED sorts after CAROL but is inactive, so expecting CAROL shows inactive users are
        ' passed over when picking the last user.
        ResetDb(TwoUsers & "insert into adusers(userid,username,iscancel,inactive) values('ZED','Zed Gone',0,1);")
        OnUiThread(Sub()
                       Dim frm As ADUserMang = New MAINCLASS().CallForm(Tag())
                       frm.Show()
                       Assert.Equal("CAROL", frm.userid.Text)
                       Assert.Equal("Carol White", frm.username.Text)
                       Assert.StartsWith("User Profile @ Demo Trading Co. (ADMIN)", frm.Text)
                       Assert.Equal("Head Office", frm.brandesc.Text)
                       Assert.Equal("AD", frm.defaultmodule.Text)
                       Assert.Equal("John Smith", frm.sperdesc.Text)
                       Assert.Equal(2, frm.DBList.Items.Count)
                   End Sub)
    End Sub

    <Fact>
    Public Sub TagMarkersAreFoundWhateverTheirCase()
        ' Lower-case markers still find the upper-case UID element.
        Assert.Equal("ADMIN", CommModule.GetElement("<CID>1</CID><UID>ADMIN</UID>", "<uid>", "</uid>"))
    End Sub

    <Fact>
    Public Sub CallObjectReturnsTheErrorsRaisedWhileOpening()
        ResetDb()
        OnUiThread(Sub()
                       ' Port 1 on loopback refuses the connection, so opening fails; the error
                       ' comes back as text, and the form stays open with no user loaded and an
                       ' empty grid.
                       Dim mErr As String = New MAINCLASS().CallObject(Tag(connString:="Server=127.0.0.1;Port=1;User Id=nobody;SslMode=None"))
                       Assert.NotEqual("", mErr)
                       Dim frm As ADUserMang = Application.OpenForms.OfType(Of ADUserMang)().Single()
                       Assert.Equal("", frm.userid.Text)
                       Assert.Equal(0, frm.DataGridView1.Rows.Count)
                   End Sub)
    End Sub

End Class
