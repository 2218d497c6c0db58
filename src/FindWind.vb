''' <summary>
''' Finder dialog opened by HelpShow. It lists the rows of sHelpRSet, narrows them on
''' sHelpColName as the user types, and hands the picked row's return column back in sHelpText.
''' </summary>
Public Class FindWind

    ''' <summary>
    ''' Holds the query's rows. The grid is bound to its DefaultView, so the filter narrows the list
    ''' without running the query again.
    ''' </summary>
    Dim dtHelp As DataTable

    Private Sub FindWind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' sHelpColWidth gives widths in characters. For example, "10,30" with a "0" 7 pixels wide
        ' gives 70 and 210 pixels. Missing, empty or non-positive entries keep the default width.
        Dim mWidths() As String = Split(sHelpColWidth, ",")
        Dim mCharWidth As Integer = TextRenderer.MeasureText("0", DataGridView1.Font).Width
        Me.Text = sHelpCapt
        dtHelp = GetData(dsnCompType, dsnCompStr, sHelpRSet)
        DataGridView1.DataSource = dtHelp.DefaultView
        For ii As Integer = 0 To DataGridView1.Columns.Count - 1
            If ii <= UBound(mWidths) AndAlso Val(mWidths(ii)) > 0 Then
                DataGridView1.Columns(ii).Width = Val(mWidths(ii)) * mCharWidth
            End If
        Next
        ' Selects the first row whose return column equals the current value once both are
        ' trimmed.
        If Len(Trim(sHelpCurrValu)) > 0 Then
            For Each mRow As DataGridViewRow In DataGridView1.Rows
                If Trim(mRow.Cells(GetRetuCol()).Value.ToString) = Trim(sHelpCurrValu) Then
                    DataGridView1.CurrentCell = mRow.Cells(0)
                    Exit For
                End If
            Next
        End If
        ' Focus goes to the search box, so the first key typed starts narrowing the list.
        FindText.Focus()
    End Sub

    ''' <summary>
    ''' The column whose value is handed back: sHelpRetuCol, else the column at sHelpCol.
    ''' </summary>
    Private Function GetRetuCol() As Integer
        ' The grid's columns come from the table in the same order, so the table's ordinal also
        ' indexes the grid's cells.
        If Len(Trim(sHelpRetuCol)) > 0 Then Return dtHelp.Columns(sHelpRetuCol).Ordinal
        Return sHelpCol
    End Function

    Private Sub FindText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindText.TextChanged
        ' Typing bro gives the filter [name] like '%bro%'. Single quotes are doubled, so a typed
        ' apostrophe is matched as a character.
        dtHelp.DefaultView.RowFilter = "[" & sHelpColName & "] like '%" & Replace(FindText.Text, "'", "''") & "%'"
    End Sub

    Private Sub PickRow()
        ' When no row is current, for example when the filter leaves no rows, nothing is picked
        ' and the dialog stays open.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        sHelpText = DataGridView1.CurrentRow.Cells(GetRetuCol()).Value
        ' This flag separates a pick from closing the dialog with Escape or the close box.
        sHelpSele = True
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then PickRow()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Handling the keys here catches them before the text box or the grid uses them. Enter
        ' picks the grid's current row even while typing.
        If keyData = Keys.Enter Then
            PickRow()
            Return True
        ElseIf keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
