' Manages one user's menu rights in a grid and prints them. PopulateDataGridView rebuilds the
' columns through SetupGridView and then binds the grid to a query keyed by the userid text. The
' bulk buttons tick one permission column on every loaded row. ConvertToHtmlFile turns the user
' fields and the grid into an HTML page, which cmdhtmlprvw_Click shows in a modal ShowHTMLRpt. The
' grid, the userid box, mQuery, dtTable and AddMode are shared by these handlers, and several
' handlers act only while AddMode is at least vbNull (1), so changes made while it is vbEmpty (0)
' leave dependent fields alone.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class ADUserMang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the eleven columns by hand. Each DataPropertyName must equal a field name returned by
    ''' the query in PopulateDataGridView, and each Name is the key the bulk buttons and
    ''' ConvertToHtmlFile use to reach cells, so renaming one means changing those places too.
    ''' </summary>
    Private Sub SetupGridView()

        Dim column0 As New System.Windows.Forms.DataGridViewTextBoxColumn
        With column0
            .HeaderText = "#."
            .Name = "rowid"
            .DataPropertyName = "rowid"
            .Width = 35
            .ValueType = GetType(Double)
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' The first three columns are read-only display; only the eight permission check boxes
        ' further down can be edited.
        Dim column1 As New System.Windows.Forms.DataGridViewTextBoxColumn
        With column1
            .HeaderText = "MenuId"
            .DataPropertyName = "menuid"
            .Name = "menuid"
            .ValueType = GetType(String)
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        Dim column2 As New System.Windows.Forms.DataGridViewTextBoxColumn
        With column2
            .HeaderText = "Description"
            .DataPropertyName = "menudesc"
            .Name = "menudesc"
            .ValueType = GetType(String)
            .Width = 200
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' Eight permission check boxes follow, all editable, and each header differs from its
        ' stored field name (View binds alowview, Edit binds alowedt, and so on).
        Dim column30 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column30
            .HeaderText = "View"
            .Name = "alowview"
            .DataPropertyName = "alowview"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column31 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column31
            .HeaderText = "Add"
            .DataPropertyName = "alowadd"
            .Name = "alowadd"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column32 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column32
            .HeaderText = "Edit"
            .DataPropertyName = "alowedt"
            .Name = "alowedt"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column33 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column33
            .HeaderText = "Delete"
            .DataPropertyName = "alowdel"
            .Name = "alowdel"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column34 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column34
            .HeaderText = "Print"
            .DataPropertyName = "alowprnt"
            .Name = "alowprnt"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column35 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column35
            .HeaderText = "Export"
            .DataPropertyName = "alowexport"
            .Name = "alowexport"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column36 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column36
            .HeaderText = "eMail"
            .DataPropertyName = "alowemail"
            .Name = "alowemail"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column37 As New System.Windows.Forms.DataGridViewCheckBoxColumn
        With column37
            .HeaderText = "Approve"
            .DataPropertyName = "alowapprove"
            .Name = "alowapprove"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' AutoGenerateColumns is off so only these columns appear, and Columns.Clear lets this run
        ' on every reload without piling up duplicates. AllowUserToAddRows is off, so Rows.Count
        ' counts only data rows, which the bulk loops and the HTML export rely on. Add order fixes
        ' both the display order and the column order of the printed table.
        With DataGridView1
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AutoGenerateColumns = False
            .AllowUserToResizeColumns = True
            .Columns.Clear()
            .Columns.Add(column0)
            .Columns.Add(column1)
            .Columns.Add(column2)
            .Columns.Add(column30)
            .Columns.Add(column31)
            .Columns.Add(column32)
            .Columns.Add(column33)
            .Columns.Add(column34)
            .Columns.Add(column35)
            .Columns.Add(column36)
            .Columns.Add(column37)
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Lists every visible top-level menu once. The first half holds this user's granted rows, and
    ''' the second half adds all-zero rows for menus the user has no live aduserauth row for.
    ''' </summary>
    Private Sub PopulateDataGridView()
        ' Columns are rebuilt before each bind so the grid always matches the query's field names.
        SetupGridView()
        ' distinct drops rows that are identical in every selected field.
        mQuery = "select distinct dt.menuid,dt.menudesc,dt.alowview,dt.alowadd,dt.alowedt,dt.alowdel,dt.alowprnt,"
        mQuery = mQuery + "dt.alowexport,dt.alowemail,dt.alowapprove "
        mQuery = mQuery + "from ("
        mQuery = mQuery + "select a.menuid,b.menudesc,a.alowview,a.alowadd,a.alowedt,a.alowdel,a.alowprnt,a.alowexport,a.alowemail,a.alowapprove "
        mQuery = mQuery + "from (aduserauth a inner join admenu b on b.menuid=a.menuid) "
        ' A null flag counts as not set, so every flag test is written as null or <=0; any
        ' positive value excludes the row.
        mQuery = mQuery + "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery + "and (b.iscancel is null or b.iscancel<=0) "
        ' The submenu and notshow filters appear in both halves, so both halves draw from the same
        ' set of top-level, displayable menus.
        mQuery = mQuery + "and (b.submenu is null or b.submenu<=0) "
        mQuery = mQuery + "and (b.notshow is null or b.notshow<=0) "
        ' Doubling single quotes keeps the id inside its SQL literal, e.g. ab'c is sent as
        ' 'ab''c'.
        mQuery = mQuery + "and a.userid='" & Replace(userid.Text, "'", "''") & "' "
        mQuery = mQuery + "union all "
        ' Literal zeros fill the eight flags, so these menus show every box unticked. Example:
        ' menu A with a live row for the user (view 1) comes from the first half with its stored
        ' flags; menu B with no live row comes from here as all zeros.
        mQuery = mQuery + "select a.menuid,a.menudesc,0,0,0,0,0,0,0,0 "
        mQuery = mQuery + "from admenu a "
        mQuery = mQuery + "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery + "and (a.submenu is null or a.submenu<=0) "
        mQuery = mQuery + "and (a.notshow is null or a.notshow<=0) "
        ' The id appears twice in this query and needs the same escaping here. The not exists test
        ' skips cancelled rows, so a menu whose only rows for this user are cancelled is listed here.
        mQuery = mQuery + "and not exists(select 1 from aduserauth x where x.menuid=a.menuid and (x.iscancel is null or x.iscancel<=0) and x.userid='" & Replace(userid.Text, "'", "''") & "') "
        mQuery = mQuery + ") dt "
        ' Sorts by the first selected column, menuid.
        mQuery = mQuery + "order by 1 "
        dtTable = DBFunctions.GetDataSeq(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        ' Binding the DefaultView sends check box edits into dtTable; nothing in this method
        ' writes them to the database.
        DataGridView1.DataSource = dtTable.DefaultView
    End Sub

    ''' <summary>
    ''' Because this event is handled, the grid's default error dialog is not shown, and conversion
    ''' errors on bound cells are absorbed here.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Re-queries by the current userid text; any unsaved ticks are lost because dtTable is
    ''' replaced.
    ''' </summary>
    Private Sub cmdrefr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PopulateDataGridView()
    End Sub

    ''' <summary>
    ''' Sets the column to 1 on every loaded row, in memory only. None of these buttons clears a
    ''' box, so undoing a bulk grant means unticking cells one by one or reloading. The same pattern
    ''' repeats for each of the other permission buttons with its own column name.
    ''' </summary>
    Private Sub BView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BView.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowview").Value = 1
        Next
    End Sub

    Private Sub BAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAdd.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowadd").Value = 1
        Next
    End Sub

    Private Sub BEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BEdt.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowedt").Value = 1
        Next
    End Sub

    Private Sub BDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BDel.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowdel").Value = 1
        Next
    End Sub

    Private Sub BPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BPrnt.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowprnt").Value = 1
        Next
    End Sub

    ''' <summary>
    ''' Bexport_Click and ToolStripButton3_Click both handle BExport.Click; the second is empty, so
    ''' only this one changes anything.
    ''' </summary>
    Private Sub Bexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BExport.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowexport").Value = 1
        Next
    End Sub

    Private Sub BEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeMail.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowemail").Value = 1
        Next
    End Sub

    Private Sub Bapprove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BApprove.Click
        Dim I As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("alowapprove").Value = 1
        Next
    End Sub

    ''' <summary>
    ''' Runs only when AddMode is vbEmpty (0), that is, outside add or edit. It switches to add mode
    ''' (vbNull, 1), remembers the current id in oldCode, and blanks the id and name so a new user
    ''' can be keyed in. The grid is not reloaded here, so the rights loaded for the old id stay on
    ''' screen.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        If AddMode = vbEmpty Then
            AddMode = vbNull
            CurRec = vbEmpty
            oldCode = userid.Text
            userid.Text = ""
            isCancel.Visible = False
            islocked.Visible = False
            username.Text = ""
            ' Integer literals assigned to Text are converted to the strings 1 and 0.
            userpwd.Text = 1
            emailid.Text = 0
            usertype.Checked = False
            Inactive.Checked = False
            noofbdays.Text = 0
            bdateentry.Checked = True
            SalesPers.Checked = False
            Call ActiForm()
        End If
    End Sub

    ''' <summary>
    ''' While AddMode is at least vbNull, ticking stamps the current login id and time, and
    ''' unticking clears both; a change made while AddMode is vbEmpty leaves the stamp fields
    ''' untouched.
    ''' </summary>
    Private Sub Inactive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inactive.CheckedChanged
        If AddMode >= vbNull Then
            If Inactive.Checked = True Then
                inactuser.Text = ADModule.sUserId
                inactdttm.Text = GetTodayDTTM()
            Else
                inactuser.Text = ""
                inactdttm.Text = ""
            End If
        End If
    End Sub

    Private Sub cmdhtmlprvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click
        Dim htmlrpt As ShowHTMLRpt
        Dim htmlstr As String
        Me.Cursor = Cursors.Default
        ' The report is built as an in-memory string; no file is written despite the function
        ' name.
        htmlstr = ConvertToHtmlFile()
        Me.Cursor = Cursors.Default
        htmlrpt = New ShowHTMLRpt()
        With htmlrpt
            .WebBrowser1.DocumentText = htmlstr
            ' ShowDialog blocks until the preview closes, after which the form is disposed.
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Assembles the page in order: company name and title, three small tables holding the user id,
    ''' name and email text, then the grid. Header cells come from every visible column, while body
    ''' cells come from columns whose upper-cased name is found in ColList. All eleven grid columns
    ''' are in that list, so header and body line up.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim sbhtml As New System.Text.StringBuilder()
        Dim ColList As String
        Dim rightAlignList As String
        sbhtml.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        sbhtml.Append("<head>")
        sbhtml.Append("<title>")
        sbhtml.Append("</title>")
        sbhtml.Append("<style>")
        sbhtml.Append("p.ex1 {")
        sbhtml.Append("padding-bottom: 25px;")
        sbhtml.Append("}")
        sbhtml.Append("</style>")
        sbhtml.Append("</head>")
        sbhtml.Append("<body>")
        sbhtml.Append("<br />")
        sbhtml.Append("<center><h1>" & sCompName & "</center></h1>")
        sbhtml.Append("<center><h3>User Authorization Matrix</center></h3>")
        sbhtml.Append("<br />")
        sbhtml.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        sbhtml.Append("<tr align='left' valign='top'>")
        sbhtml.Append("<td width='90px' align='right' valign='top' >User Id :</td>")
        sbhtml.Append("<td width='120px' align='left' valign='top' style='border: solid 1px blue;'>")
        sbhtml.Append(userid.Text)
        sbhtml.Append("</td>")
        sbhtml.Append("</tr>")
        sbhtml.Append("</table>")
        sbhtml.Append("<br />")
        sbhtml.Append("<br />")
        sbhtml.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        sbhtml.Append("<tr align='left' valign='top'>")
        sbhtml.Append("<td width='90px' align='right' valign='top' >Name :</td>")
        sbhtml.Append("<td width='300px' align='left' valign='top' style='border: solid 1px blue;'>")
        sbhtml.Append(username.Text)
        sbhtml.Append("</td>")
        sbhtml.Append("</tr>")
        sbhtml.Append("</table>")
        sbhtml.Append("<br />")
        sbhtml.Append("<br />")
        sbhtml.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        sbhtml.Append("<tr align='left' valign='top'>")
        sbhtml.Append("<td width='90px' align='right' valign='top' >eMail Id :</td>")
        sbhtml.Append("<td width='300px' align='left' valign='top' style='border: solid 1px blue;'>")
        sbhtml.Append(emailid.Text)
        sbhtml.Append("</td>")
        sbhtml.Append("</tr>")
        sbhtml.Append("</table>")
        sbhtml.Append("<br />")
        sbhtml.Append("<br />")
        ' Both lists are matched with String.Contains, a substring test, so a name matches if it
        ' appears anywhere in the text, not only as a whole entry.
        ColList = "ROWID,MENUID,MENUDESC,ALOWVIEW,ALOWADD,ALOWEDT,ALOWDEL,ALOWPRNT,ALOWEXPORT,ALOWEMAIL,ALOWAPPROVE"
        rightAlignList = "ROWID,ALOWVIEW,ALOWADD,ALOWEDT,ALOWDEL,ALOWPRNT,ALOWEXPORT,ALOWEMAIL,ALOWAPPROVE"
        sbhtml.Append("<p class='ex1'>")
        sbhtml.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        sbhtml.Append("style='border: solid 1px blue; font-size: x-small;'>")
        sbhtml.Append("<tr align='center' valign='top'>")
        Dim iCnt As Integer
        Dim I As Integer
        For iCnt = 0 To DataGridView1.Columns.Count - 1
            If DataGridView1.Columns(iCnt).Visible Then
                sbhtml.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                sbhtml.Append(DataGridView1.Columns(iCnt).HeaderText)
                sbhtml.Append("</td>")
            End If
        Next
        sbhtml.Append("</tr>")
        Dim J As Integer
        For I = 0 To DataGridView1.Rows.Count - 1
            sbhtml.Append("<tr align='left' valign='top'>")
            For J = 0 To DataGridView1.Columns.Count - 1
                If ColList.Contains(DataGridView1.Columns(J).Name.ToUpper) Then
                    ' The row number and permission flags are right-aligned; the menu id and
                    ' description are left-aligned.
                    If rightAlignList.Contains(DataGridView1.Columns(J).Name.ToUpper) Then
                        sbhtml.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        ' DBNull, or a value that is blank after trimming, prints as a
                        ' non-breaking space so the cell keeps its border. Anything else is
                        ' appended as its text, e.g. a box set by a bulk button prints 1.
                        If IsDBNull(DataGridView1.Rows(I).Cells(J).Value) Then
                            sbhtml.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(I).Cells(J).Value)) <= 0 Then
                            sbhtml.Append("&nbsp")
                        Else
                            sbhtml.Append(DataGridView1.Rows(I).Cells(J).Value)
                        End If
                        sbhtml.Append("</td>")
                    Else
                        sbhtml.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(I).Cells(J).Value) Then
                            sbhtml.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(I).Cells(J).Value)) <= 0 Then
                            sbhtml.Append("&nbsp")
                        Else
                            sbhtml.Append(DataGridView1.Rows(I).Cells(J).Value)
                        End If
                        sbhtml.Append("</td>")
                    End If
                End If
            Next
            sbhtml.Append("</tr>")
        Next
        sbhtml.Append("</table>")
        sbhtml.Append("</p>")
        sbhtml.Append("<br />")
        sbhtml.Append("<br />")
        sbhtml.Append("<br />")
        sbhtml.Append("</body>")
        sbhtml.Append("</html>")
        Return sbhtml.ToString
    End Function

    ''' <summary>
    ''' Mirrors the selected list value into spercode.
    ''' </summary>
    Private Sub sperdesc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sperdesc.SelectedIndexChanged
        spercode.Text = sperdesc.SelectedValue
    End Sub

    ''' <summary>
    ''' The enabled state changes only while AddMode is at least vbNull; sperdesc is then enabled
    ''' exactly when SalesPers is ticked.
    ''' </summary>
    Private Sub SalesPers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesPers.CheckedChanged
        If AddMode >= vbNull Then
            sperdesc.Enabled = AddMode >= vbNull And SalesPers.Checked
        End If
    End Sub

    ''' <summary>
    ''' Same rule as SalesPers: DBList follows dashboardalow only while AddMode is at least vbNull.
    ''' </summary>
    Private Sub dashboardalow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dashboardalow.CheckedChanged
        If AddMode >= vbNull Then
            DBList.Enabled = AddMode >= vbNull And dashboardalow.Checked
        End If
    End Sub

    Private Sub spercode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spercode.TextChanged

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BExport.Click

    End Sub

End Class
