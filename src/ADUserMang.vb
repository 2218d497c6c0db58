Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ADUserMang
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not when disposing is
            ' False, as during finalization, when other managed objects may already be gone.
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
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these toolbar buttons whenever the field is
    ''' assigned.
    ''' </summary>
    Friend WithEvents BExport As ToolStripButton
    Friend WithEvents BeMail As ToolStripButton
    Friend WithEvents BApprove As ToolStripButton

#Region " Variables "
    Private ActiInit, CurRec, AddMode, misErrors, MaxCode, CurrCode As VariantType
    Private mQuery, mErrMessage As String
    Private AlowAdd, AlowEdt, AlowDel, AlowPrnt As Boolean
    Private mtranno As Integer
    Dim dtTable As DataTable
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Private oldCode As String = ""
#End Region

    ''' <summary>
    ''' InitializeComponent creates and assigns the designer controls, so it must run before any of
    ''' them are used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
