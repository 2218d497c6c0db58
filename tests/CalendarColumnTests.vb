''' <summary>
''' A CalendarColumn in a grid edits its dates through CalendarEditingControl. Under Mono the
''' grid's own BeginEdit can't be used: Mono's DataGridViewTextBoxCell.InitializeEditingControl
''' puts its own text box in place of the cell's editing control, so the picker is joined to the
''' grid here as BeginEdit joins it.
''' </summary>
Public Class CalendarColumnTests

    <Fact>
    Public Sub PickerHandsTheChangedDateBackToTheCell()
        OnUiThread(Sub()
                       Dim frm As New Form
                       Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
                       grid.Columns.Add(New CalendarColumn With {.Name = "due"})
                       grid.Rows.Add(New Date(2026, 3, 14))
                       frm.Controls.Add(grid)
                       frm.Show()
                       grid.CurrentCell = grid.Rows(0).Cells(0)
                       Dim cell As DataGridViewCell = grid.CurrentCell
                       Dim picker As New CalendarEditingControl With {.Value = cell.Value, .EditingControlDataGridView = grid}
                       picker.ApplyCellStyleToEditingControl(cell.InheritedStyle)
                       picker.EditingControlValueChanged = False
                       Assert.Equal(cell.FormattedValue, picker.EditingControlFormattedValue)
                       picker.Value = New Date(2026, 5, 2)
                       Assert.True(picker.EditingControlValueChanged)
                       Dim edited As Object = picker.GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Commit)
                       Assert.Equal(New Date(2026, 5, 2), cell.ParseFormattedValue(edited, cell.InheritedStyle, Nothing, Nothing))
                   End Sub)
    End Sub

    <Fact>
    Public Sub TemplateOfAnotherCellTypeIsRefused()
        Dim column As New CalendarColumn
        Dim ex As InvalidCastException = Assert.Throws(Of InvalidCastException)(Sub() column.CellTemplate = New DataGridViewCheckBoxCell())
        Assert.Equal("Must be a CalendarCell", ex.Message)
    End Sub

End Class
