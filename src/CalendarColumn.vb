' A grid column whose cells are CalendarCell. The constructor supplies a CalendarCell as the
' template. The template setter accepts Nothing, CalendarCell or any subclass, and throws
' InvalidCastException for any other cell type.
Imports System.Windows.Forms

Public Class CalendarColumn
    Inherits DataGridViewColumn
    Public Sub New()
        MyBase.New(New CalendarCell())
    End Sub

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)
            ' Ensure that the cell used for the template is a CalendarCell.
            If value IsNot Nothing AndAlso Not GetType(CalendarCell).IsAssignableFrom(value.[GetType]()) Then
                Throw New InvalidCastException("Must be a CalendarCell")
            End If
            MyBase.CellTemplate = value
        End Set
    End Property
End Class
