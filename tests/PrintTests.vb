Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' The Print button: the viewer opens, and the rights matrix is built from the user shown.
''' </summary>
Public Class PrintTests

    ''' <summary>
    ''' Previous moves from the opening user to BOB, so the report is built for BOB, whose only
    ''' right in TwoUsers is view and print on menu 0200.
    ''' </summary>
    <Fact>
    Public Sub PrintOpensTheViewerWithTheUsersMatrix()
        ResetDb(TwoUsers)
        Dim viewerShown As Boolean = False
        Dim html As String = ""
        OnUiThread(Sub()
                       Dim frm As ADUserMang = OpenScreen()
                       frm.cmdPrev.PerformClick()
                       ' Print shows the viewer modally and does not return until it closes, so
                       ' the click runs inside WhenModal, which records the window's type and
                       ' closes it.
                       WhenModal(Sub(viewer)
                                     viewerShown = TypeOf viewer Is ShowHTMLRpt
                                     viewer.Close()
                                 End Sub, Sub() frm.cmdPrnt.PerformClick())
                       html = GetType(ADUserMang).GetMethod("ConvertToHtmlFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
                   End Sub)
        Assert.True(viewerShown)
        Assert.Contains("<h1>Demo Trading Co.", html)
        Assert.Contains(">BOB</td>", html)
        Assert.Contains(">Bob Brown</td>", html)
        Assert.Contains(">bob@example.com</td>", html)
        ' Each matched row collapses to value-and-bar text, so cells 1 and 0100 give "1|0100|";
        ' the first three matches are skipped, leaving the two rows compared next.
        Dim bodyRows As IEnumerable(Of String) = Regex.Matches(html, "<tr align='left' valign='top'>(.*?)</tr>").Cast(Of Match)().
            Select(Function(m) Regex.Replace(m.Groups(1).Value, "<td[^>]*>(.*?)</td>", "$1|")).Skip(3)
        ' General Ledger has 1 in the first and fifth right columns, matching BOB's view and
        ' print; Administration is all zeros.
        Assert.Equal({"1|0100|Administration|0|0|0|0|0|0|0|0|", "2|0200|General Ledger|1|0|0|0|1|0|0|0|"}, bodyRows)
    End Sub

End Class
