' Entry point for a host that opens the user-management form. CallObject and CallForm run the same
' setup: clear sErrMsg, set sisCallObj, pass the argument to Para2Var, run InitSetup, then create
' ADUserMang. CallObject shows the form modelessly, while CallForm returns it unshown for the
' caller to display. The Set_ properties are plain get/set wrappers over Shared fields, so a value
' set through any instance, or through the class, is seen process-wide.
Option Explicit On
Imports System.Data.SqlClient
Public Class MAINCLASS
    Function AddMyValues(ByVal Value1 As Double, ByVal Value2 As Double) As Object
        Return Value1 + Value2
    End Function
    Public Function CallObject(ByVal s_objtag As Object) As Object
        sErrMsg = ""
        sisCallObj = True
        Para2Var(s_objtag)
        Call InitSetup()
        Dim frmObj As New ADUserMang()
        With frmObj
            .Show()
        End With
        ' Show returns at once, so the message reflects only setup and form construction, not
        ' anything the user does afterwards.
        Return sErrMsg
    End Function
    Public Function CallForm(ByVal s_objtag As Object) As Form
        sErrMsg = ""
        sisCallObj = True
        Para2Var(s_objtag)
        Call InitSetup()
        Dim frmObj As New ADUserMang()
        Return frmObj
    End Function

    ''' <summary>
    ''' Shared storage with no validation; an unset field reads as Nothing.
    ''' </summary>
    Private Shared v_constring As String
    Public Shared Property Set_constring() As String
        Get
            Return v_constring
        End Get
        Set(ByVal value As String)
            v_constring = value
        End Set
    End Property

    Private Shared v_userid As String
    Public Shared Property Set_UserId() As String
        Get
            Return v_userid
        End Get
        Set(ByVal value As String)
            v_userid = value
        End Set
    End Property
    Private Shared v_compid As String
    Public Shared Property Set_CompId() As String
        Get
            Return v_compid
        End Get
        Set(ByVal value As String)
            v_compid = value
        End Set
    End Property
    Private Shared v_branid As String
    Public Shared Property Set_BranCode() As String
        Get
            Return v_branid
        End Get
        Set(ByVal value As String)
            v_branid = value
        End Set
    End Property
    Private Shared v_menudesc As String
    Public Shared Property Set_Menudesc() As String
        Get
            Return v_menudesc
        End Get
        Set(ByVal value As String)
            v_menudesc = value
        End Set
    End Property
    Private Shared v_formname As String
    Private Shared v_formpara As String
    Public Shared Property Set_FormPara() As String
        Get
            Return v_formpara
        End Get
        Set(ByVal value As String)
            v_formpara = value
        End Set
    End Property
    Private Shared v_linkdoc As String
    Public Shared Property Set_LinkDoc() As String
        Get
            Return v_linkdoc
        End Get
        Set(ByVal value As String)
            v_linkdoc = value
        End Set
    End Property
End Class
