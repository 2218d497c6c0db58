''' <summary>
''' Holds application-wide state and performs start-up initialization. InitSetup fixes the working
''' folder and makes sure a components subfolder exists. It then runs the user, company and branch
''' initializers in that order. Finally it reads the component path from adsetup, falling back to
''' the local components folder.
''' </summary>
Module SysModule

    Public sAccess As String
    Public sLinkDoc As String
    Public sisDemo As Boolean
    Public sisValidity As Boolean
    Public sValidDate As Date
    Public sLoginOk As Boolean = False
    Public sLoginswitch As Boolean = False
    Public sMenuid As String
    Public sMenudesc As String
    Public sModuleId As String
    Public sFormname As String
    Public sFormpara As String
    Public sMenuTag As String
    Public sDLLName As String
    Public sProjectId As String
    Public sProjectName As String
    Public sProjVersion As String
    Public sDeveMode As Integer = 0
    Public sRepoName As String
    Public sRepoPara As String
    Public sRepoTitle As String
    Public sVochType As String
    Public sVochDesc As String
    Public slastupDt As DateTime
    Public sErrMessage As String
    Public sCommParameters As String
    Public sSkipLogin As Integer
    Public sTrackId As String
    Public sReleaseDt As String

    ' User Date varibles the system
    Public sTodayDate As Date
    Public mdatefm As Date
    Public mdateto As Date
    Public mcalcdate As Date
    Public sLoginDate As Date
    Public sSystChck As String
    Public mUserTag As String = "##"
    Public mlinkvochno As String

    Public sisCallObj As Boolean = False
    Public sComponentPath As String = ""
    Public sExpTempFile As String
    Public sExpTempPwd As String
    Public sAuthPwd As Boolean
    Public sIsErrors As Double
    Public sErrMsg As String
    Private mQuery As String
    Public sStartupPath As String
    Public mstrPass As String

    Public Sub InitSetup()

        sSuperUserpwd = "SUPERUSER_PASSWORD"
        ' The current directory at call time becomes sStartupPath, so the paths built below depend
        ' on where the process was started.
        sStartupPath = Trim(My.Computer.FileSystem.CurrentDirectory)

        ' Creating the folder up front means the fallback component path set at the end of
        ' InitSetup already exists.
        If My.Computer.FileSystem.DirectoryExists(sStartupPath & "\components") = False Then
            My.Computer.FileSystem.CreateDirectory(sStartupPath & "\components")
        End If

        ' The adsetup read below runs only after these three initializers return.
        InitUser()
        InitComp()
        InitBranch()

        Dim dtSetup As DataTable
        mQuery = "Select * from adsetup "
        dtSetup = GetData(dsnCompType, dsnCompStr, mQuery)
        ' Only the first adsetup row is read. With no rows or a null componentpath,
        ' sComponentPath stays empty.
        sComponentPath = ""
        If dtSetup.Rows.Count > 0 Then
            If IsDBNull(dtSetup.Rows(0)("componentpath")) = True Then
            Else
                sComponentPath = Trim(dtSetup.Rows(0)("componentpath"))
            End If
        End If

        ' Because of Trim, a whitespace-only componentpath also falls back: "   " becomes empty,
        ' and sComponentPath becomes sStartupPath & "\components".
        If Len(Trim(sComponentPath)) <= 0 Then
            sComponentPath = sStartupPath & "\components"
        End If

    End Sub

End Module
