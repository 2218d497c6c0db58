''' <summary>
''' The date picker that a CalendarCell edits in. It shows the short date the cell uses and
''' hands the picked date back as the cell's value.
''' </summary>
Public Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    ''' <summary>
    ''' The grid this picker edits for, set through EditingControlDataGridView. It stays Nothing
    ''' until a grid assigns it, and then a value change only sets valueIsChanged.
    ''' </summary>
    Private dataGridViewControl As DataGridView
    ''' <summary>
    ''' Set on every value change, including a change made by code before editing starts, so a
    ''' caller must reset it after loading the starting date, as the test does.
    ''' </summary>
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer

    Public Sub New()
        ' The Short format makes the picker show the same short date text that
        ' EditingControlFormattedValue returns.
        Me.Format = DateTimePickerFormat.Short
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' The formatted value is the short date string of the current culture, and the cell
            ' parses this string back to a Date on commit.
            Return Me.Value.ToShortDateString()
        End Get
        Set(ByVal value As Object)
            ' Values that are not strings are ignored and the date stays as it is. DateTime.Parse
            ' throws on text that is not a date.
            If TypeOf value Is String Then
                Me.Value = DateTime.Parse(CStr(value))
            End If
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return EditingControlFormattedValue
    End Function

    ''' <summary>
    ''' Only the font and the two calendar colours are taken from the cell style.
    ''' </summary>
    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
        Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return rowIndexNum
        End Get
        Set(ByVal value As Integer)
            rowIndexNum = value
        End Set
    End Property

    ''' <summary>
    ''' The picker keeps the keys it moves through a date with; the grid gets the rest.
    ''' </summary>
    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Masking with KeyCode drops the modifier bits, so Shift+Left still matches Left and stays
        ' in the picker.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                ' For any other key, the picker takes it only when the grid does not want it.
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' The picker's size and place don't depend on its value, so the grid never has to move
            ' it.
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            dataGridViewControl = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            valueIsChanged = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            ' The editing panel shows the picker's own cursor.
            Return MyBase.Cursor
        End Get
    End Property

    ''' <summary>
    ''' Tells the grid that the cell changed, so the new date is committed when the edit ends.
    ''' </summary>
    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' The flag is set before the grid is told, so it is already True when the grid reacts to
        ' the dirty cell.
        valueIsChanged = True
        ' A picker that no grid has joined yet only records the change.
        If dataGridViewControl IsNot Nothing Then dataGridViewControl.NotifyCurrentCellDirty(True)
        ' The base call comes last, so ValueChanged handlers run after the grid has been told.
        MyBase.OnValueChanged(eventargs)
    End Sub

End Class
