Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ADUserMang
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form release its window handle and controls even if
        ' disposing the component container throws.
        Try
            ' Components are disposed only on an explicit Dispose call. When disposing is False,
            ' as on the finalizer path, other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label7 As Label
    Friend WithEvents BExport As ToolStripButton
    Friend WithEvents BeMail As ToolStripButton
    Friend WithEvents BApprove As ToolStripButton

#Region " Variables "
    Private ActiInit, CurRec, AddMode, misErrors, MaxCode, CurrCode As VariantType
    Private mQuery, mErrMessage As String
    ''' <summary>
    ''' These permission flags start as False and stay that way until code assigns them. With
    ''' nothing assigned, add, edit, delete and print all read as not allowed.
    ''' </summary>
    Private AlowAdd, AlowEdt, AlowDel, AlowPrnt As Boolean
    Private mtranno As Integer
    ''' <summary>
    ''' Dim at class level declares a Private field, like the Private declarations above.
    ''' </summary>
    Dim dtTable As DataTable
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Private oldCode As String = ""
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any other code in the constructor. Until it does, every
    ''' control field is Nothing, and no designer-wired event handler is attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
