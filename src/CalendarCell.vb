Public Class CalendarCell
    Inherits DataGridViewTextBoxCell
    Public Sub New()
        ' Use the short date format.
        Me.Style.Format = "d"
    End Sub

    ''' <summary>
    ''' The base call creates the editing control first. The cast holds because EditType returns
    ''' CalendarEditingControl.
    ''' </summary>
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)

        ' An empty cell opens at DefaultNewRowValue, the current date and time.
        If Me.Value Is Nothing OrElse IsDBNull(Me.Value) Then
            ctl.Value = CDate(Me.DefaultNewRowValue)
        Else
            ctl.Value = CDate(Me.Value)
        End If
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' Return the type of the editing contol that CalendarCell uses.
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' Return the type of the value that CalendarCell contains.
            Return GetType(System.DateTime)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' Use the current date and time as the default value.
            Return DateTime.Now
        End Get
    End Property
End Class
