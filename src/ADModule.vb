''' <summary>
''' Holds the session-wide state of the program as public module fields (company, branch, year,
''' user, currency and print settings) and the routines that fill it and query the administration
''' tables. Para2Var must run first, because it sets the connection type and string that every query
''' here passes to GetData or Exec_SQL, along with the user and branch ids. InitUser should come
''' before InitBranch, since the branch list depends on the user type. The lookup functions build
''' SQL text with single quotes doubled in string values, and they treat an empty id or a zero code
''' as no filter. LogUpdate writes one audit row per call.
''' </summary>
Module ADModule

    Public sCompCode As Double = 0
    Public sCompName, sCompLogo, sCompBg As String         '//Company Details......
    Public sCompStup As Integer               '//Company tables setup.....
    Public sYearId, sYearTag As String
    Public sYearFrom, sYearTo As Date                         '//Financial years....
    Public sYearStup As Integer               '//Financial Year tables setup....
    Public sYearPerdExists As Integer           '//PeriodsExists....
    Public sBranStup As Integer               '//Branch tables setup....
    Public sBranCode As Double               '//Branches details....
    Public sbranname As String
    Public sTranCurr, sBaseCurr As String     '//user wise Currency and Exchange Rate                 
    Public sDefaExrate As Double
    Public sAddress, scity, scountry, sntnno, sgstno, semailid, stelno, sMobileNo As String
    Public sPrntLogo, sDispBg As Integer          '//Printing Options....
    Public sPrntSign As Integer                    '//Printing Options....
    Public sPostDate As String                         '//Posting Dates to be Stored......
    Public sUserId, sUserpwd, sUserName, sUserGroup, sUserTag, sUserType, sSuperUserid, sSuperUserpwd As String         '//Current UserId Details....
    Public sUserstup As Integer  '//User tables setup....
    Public sUserDesg As String
    Public sUserDept, sUserDeptDesc As String
    Public sCashCode, sBankCode, sPcshCode, sPnLCode As String '//Common Accounts........
    Public sEnaPnlExc As String
    Public sVextDays, sVisaDays As Double
    Public sTicktIncm As String
    Public sFundCode As String
    Public sIsFundActive As Integer
    Public sFundRate As Double
    Public sAcctPwd As String
    Public DTBranches As DataTable
    Public DTItems As DataTable
    ''' <summary>
    ''' Scratch buffer for SQL text shared by the methods of this module. Each method that uses it
    ''' assigns it fresh before appending. The CommModule helpers called while a statement is being
    ''' built keep their own buffer, so they do not overwrite this text.
    ''' </summary>
    Dim mQuery As String


    ''' <summary>
    ''' Appends one audit row to aduserlog for the current user, recording the form, action, remarks
    ''' and component details along with the machine name, its local addresses and its public
    ''' address. The date, time and entry/update stamps come from the database server clock through
    ''' the CommModule helpers, each of which runs its own query.
    ''' </summary>
    Public Sub LogUpdate(ByVal MFormName As String, ByVal MAction As String, ByVal MActionType As String, ByVal MRemarks As String, ByVal MComponent As String, ByVal MComponentVers As String)
        Dim mhostName As String = System.Net.Dns.GetHostName()
        Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(mhostName)

        Dim ipAdr As String = ""
        ' Joins every local address with a trailing comma, so two addresses give "a,b,". The next
        ' step keeps only the first 100 characters of the result.
        For jj As Integer = 0 To ipHostEntry.AddressList.Count - 1
            ipAdr = ipAdr & ipHostEntry.AddressList(jj).ToString() & ","
        Next

        ipAdr = Mid(ipAdr, 1, 100)
        Dim globalIP As String = String.Empty
        ' The public address is fetched from the ipify web service. Any failure is written to the
        ' console, and the row is still inserted with the text Error in place of the address.
        Try
            Using client As New System.Net.WebClient()
                globalIP = client.DownloadString("https://api.ipify.org")
            End Using
        Catch ex As Exception
            Console.WriteLine("Error retrieving global IP: " & ex.Message)
            globalIP = "Error"
        End Try

        mQuery = "insert into aduserlog("
        mQuery = mQuery & "logdate,logtime,userid,formname,frmaction,frmactiontype,remarks,"
        mQuery = mQuery & "component,componentvers,"
        mQuery = mQuery & "pcname,localip,globalip,localat,localong,"
        mQuery = mQuery & "iscancel,cancuser,cancdttm,entruser,entrdttm,updtuser,updtdttm"
        mQuery = mQuery & ") "
        mQuery = mQuery & "values('" & GetTodayDate() & "','" & GetTodayTime() & "',"
        mQuery = mQuery & "'" & Replace(sUserId, "'", "''") & "',"
        mQuery = mQuery & "'" & Replace(MFormName, "'", "''") & "',"
        mQuery = mQuery & "'" & Replace(MAction, "'", "''") & "',"
        mQuery = mQuery & "'" & Replace(MActionType, "'", "''") & "',"
        mQuery = mQuery & "'" & Replace(MRemarks, "'", "''") & "',"
        mQuery = mQuery & "'" & Replace(MComponent, "'", "''") & "',"
        mQuery = mQuery & "'" & Replace(MComponentVers, "'", "''") & "',"
        mQuery = mQuery & "'" & mhostName & "',"
        mQuery = mQuery & "'" & ipAdr & "',"
        ' Latitude and longitude are inserted as null. The row starts uncancelled (iscancel 0)
        ' with empty cancel fields, and the entry and update user and stamp are both set to the
        ' current user and time.
        mQuery = mQuery & "'" & Replace(globalIP, "'", "''") & "',null,null,"
        mQuery = mQuery & "0,'','','" & Replace(sUserId, "'", "''") & "','" & GetTodayDTTM() & "',"
        mQuery = mQuery & "'" & Replace(sUserId, "'", "''") & "','" & GetTodayDTTM() & "'"

        mQuery = mQuery & ") "
        Exec_SQL(dsnCompType, dsnCompStr, mQuery)
    End Sub

    ''' <summary>
    ''' Returns the current user's ADUserAuth rows for the menu whose description equals mTagName.
    ''' Because the where clause tests b.menudesc, authorisation rows with no matching menu are
    ''' dropped, and an empty table means no rights are recorded for that menu.
    ''' </summary>
    Public Function Get_MenuAuth_Desc(ByVal mTagName As String) As DataTable
        mQuery = "select a.* from (ADUserAuth a left join admenu b on b.menuid=a.menuid) where a.userid='" & Replace(sUserId, "'", "''") & "' and b.menudesc='" & Replace(mTagName, "'", "''") & "' "
        Return GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    ''' <summary>
    ''' Sets sUserType from the adusers row of sUserId. It falls back to O when the user is not
    ''' found or the type is null, and InitBranch relies on this value to decide which branches to
    ''' list.
    ''' </summary>
    Public Sub InitUser()
        Dim dtData As DataTable
        sUserType = "O"
        dtData = GetData(dsnCompType, dsnCompStr, "Select * from adusers where userid='" & Replace(sUserId, "'", "''") & "' ")
        If dtData.Rows.Count > 0 Then
            If IsDBNull(dtData.Rows(0)("usertype")) = True Then Exit Sub
            sUserType = dtData.Rows(0)("usertype")
        End If
    End Sub

    ''' <summary>
    ''' Reads the company name from the first row of adcompany only. With no rows or a null name,
    ''' sCompName keeps whatever value it had before.
    ''' </summary>
    Public Sub InitComp()

        Dim dtComp As DataTable
        mQuery = "Select * from adcompany "
        dtComp = GetData(dsnCompType, dsnCompStr, mQuery)
        If dtComp.Rows.Count > 0 Then
            If IsDBNull(dtComp.Rows(0)("compname")) = True Then Exit Sub
            sCompName = dtComp.Rows(0)("compname")
        End If
    End Sub

    ''' <summary>
    ''' Needs sBranCode, sUserId and sUserType to be set first. Sets sbranname to the trimmed name
    ''' of active branch sBranCode, or to empty when no row matches, then loads DTBranches with the
    ''' active branches the user may use.
    ''' </summary>
    Public Sub InitBranch()
        Dim dtbran As DataTable
        sbranname = ""


        mQuery = "Select * from adbranches where (iscancel is null or iscancel<=0) and brancode=" & sBranCode & " "
        dtbran = GetData(dsnCompType, dsnCompStr, mQuery)
        If dtbran.Rows.Count > 0 Then
            If IsDBNull(dtbran.Rows(0)("branname")) = False Then
                sbranname = Trim(dtbran.Rows(0)("branname"))
            End If
        End If


        ' Because the where clause tests columns of aduserbrans, only branches with a live
        ' assignment row for this user come back. Distinct removes repeats when a branch is
        ' assigned more than once.
        mQuery = "select distinct a.* from (adbranches a left join aduserbrans b on b.brancode=a.brancode) "
        mQuery = mQuery & "where (b.iscancel is null or b.iscancel<=0) and b.userid='" & Replace(sUserId, "'", "''") & "' order by a.branname "

        ' User types S and A bypass the assignment table and see every active branch.
        If sUserType = "S" Or sUserType = "A" Then
            mQuery = "select * from adbranches where (iscancel is null or iscancel<=0) order by branname "
        End If

        DTBranches = GetData(dsnCompType, dsnCompStr, mQuery)

    End Sub

    Public Function Get_Dashboards() As DataTable
        Return GetData(dsnCompType, dsnCompStr, "select * from addashboards where (iscancel is null or iscancel<=0) order by dbname")
    End Function

    ''' <summary>
    ''' Lists every distinct module id in admenu, cancelled entries included. Get_Modules below
    ''' returns only modules that have an active menu row.
    ''' </summary>
    Public Function getModules() As DataTable
        Return GetData(dsnCompType, dsnCompStr, "select distinct moduleid from admenu order by 1")
    End Function

    Public Function getUsers() As DataTable
        Return GetData(dsnCompType, dsnCompStr, "select userid from adusers order by userid")
    End Function

    Public Function Get_Modules() As DataTable
        Return GetData(dsnCompType, dsnCompStr, "select distinct moduleid from admenu where (iscancel is null or iscancel<=0) order by moduleid")
    End Function

    ''' <summary>
    ''' An empty or blank MUserID lists the active dashboard assignments of all users. Otherwise
    ''' only that user's assignments are returned, ordered by dashboard name.
    ''' </summary>
    Public Function GetADUserDashboards(ByVal MUserID) As DataTable

        mQuery = "select * from aduserdb where (iscancel is null or iscancel<=0) "
        If Len(Trim(MUserID)) <> 0 Then mQuery = mQuery & "and userid='" & Replace(MUserID, "'", "''") & "' "
        mQuery = mQuery & "order by dbname "
        Return GetData(dsnCompType, dsnCompStr, mQuery)

    End Function

    ''' <summary>
    ''' Uses the same filtering rule as GetADUserDashboards, but also drops users flagged inactive.
    ''' </summary>
    Public Function GetADUsers(ByVal MUserID) As DataTable

        mQuery = "select * from adusers where (iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) "
        If Len(Trim(MUserID)) <> 0 Then mQuery = mQuery & "and userid='" & Replace(MUserID, "'", "''") & "' "
        mQuery = mQuery & "order by userid "
        Return GetData(dsnCompType, dsnCompStr, mQuery)

    End Function

    ''' <summary>
    ''' Loads the session from a tag string such as
    ''' &lt;CID&gt;1&lt;/CID&gt;&lt;BID&gt;2&lt;/BID&gt;, clearing each field and then parsing it
    ''' out with GetElement. An absent tag yields an empty string, so the sAccess default of 11111
    ''' is replaced by empty text when ACCESS is missing.
    ''' </summary>
    Public Sub Para2Var(s_formtag)
        dsnCompType = ""
        dsnCompStr = ""
        sCompCode = 0
        sBranCode = 0
        sUserId = ""
        sMenudesc = ""
        sFormname = ""
        sFormpara = ""
        sYearId = ""
        sAccess = "11111"
        sLinkDoc = ""

        dsnCompType = GetElement(s_formtag, "<CTYPE>", "</CTYPE>")
        dsnCompStr = GetElement(s_formtag, "<CSTR>", "</CSTR>")

        ' CID and BID must be present and numeric, because CDbl of the empty string returned for a
        ' missing tag raises an InvalidCastException.
        sCompCode = CDbl(GetElement(s_formtag, "<CID>", "</CID>"))
        sBranCode = CDbl(GetElement(s_formtag, "<BID>", "</BID>"))

        sUserId = GetElement(s_formtag, "<UID>", "</UID>")
        sMenudesc = GetElement(s_formtag, "<MDES>", "</MDES>")
        sFormname = GetElement(s_formtag, "<FNAM>", "</FNAM>")
        sFormpara = GetElement(s_formtag, "<FPAR>", "</FPAR>")

        sYearId = GetElement(s_formtag, "<YID>", "</YID>")
        sAccess = GetElement(s_formtag, "<ACCESS>", "</ACCESS>")
        sLinkDoc = GetElement(s_formtag, "<LINKDOC>", "</LINKDOC>")

    End Sub

    ''' <summary>
    ''' A code of 0 returns all active companies; any other value restricts the result to that code.
    ''' </summary>
    Public Function GetADCompany(ByVal MCompCode) As DataTable

        mQuery = "select * from adcompany where (iscancel is null or iscancel<=0) "
        If MCompCode <> 0 Then mQuery = mQuery & "and compcode=" & MCompCode & " "
        mQuery = mQuery & "order by compcode "
        Return GetData(dsnCompType, dsnCompStr, mQuery)

    End Function

    ''' <summary>
    ''' Returns year ids only, newest first by the text order of yearid. A blank MYearID lists all
    ''' active years.
    ''' </summary>
    Public Function GetADYears(ByVal MYearID) As DataTable

        mQuery = "select yearid from ADYears where (iscancel is null or iscancel<=0) "
        If Len(Trim(MYearID)) <> 0 Then mQuery = mQuery & "and yearid='" & Replace(MYearID, "'", "''") & "' "
        mQuery = mQuery & "order by yearid desc "
        Return GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    ''' <summary>
    ''' Lists period descriptions by descending perdid, with no cancel filter.
    ''' </summary>
    Public Function GetADPeriods() As DataTable

        Return GetData(dsnCompType, dsnCompStr, "select perioddesc from adperiods order by perdid desc ")

    End Function

    ''' <summary>
    ''' A branch code of 0 returns the setup rows of all branches. Otherwise Val turns the code into
    ''' the number placed in the SQL.
    ''' </summary>
    Public Function GetADSetup(ByVal MBranCode) As DataTable

        mQuery = "select * from ADSetup where (iscancel is null or iscancel<=0) "
        If MBranCode <> 0 Then mQuery = mQuery & "and brancode=" & Val(MBranCode) & " "
        Return GetData(dsnCompType, dsnCompStr, mQuery)

    End Function

End Module
