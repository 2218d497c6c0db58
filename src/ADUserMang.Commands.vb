Partial Public Class ADUserMang

    ''' <summary>
    ''' Sets the toolbar from the mode flags. AddMode and CurRec hold vbEmpty (0) or vbNull (1):
    ''' AddMode 0 is browsing and 1 is adding or editing, while CurRec 0 means no stored record is
    ''' loaded and 1 means one is. Every button is first set to its browse default, and the If below
    ''' then applies the mode.
    ''' </summary>
    Private Sub ButtRefr()
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdFind.Enabled = True
        cmdCopy.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        cmdPrnt.Enabled = False
        ' In browse mode, New and Copy follow the Add right and Print follows the Print right.
        ' Edit also needs a loaded record, so an id with no stored row cannot be edited. While
        ' editing, only Save and Revert are added to the defaults.
        If AddMode = vbEmpty Then
            cmdNew.Enabled = AlowAdd
            cmdEdt.Enabled = (AlowEdt = True And CurRec <> vbEmpty)
            cmdCopy.Enabled = AlowAdd
            cmdPrnt.Enabled = AlowPrnt
            cmdSav.Enabled = False
            cmdRev.Enabled = False
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Works only from browse mode. The current id is kept in oldCode so Revert can return to it.
    ''' With AddMode at 1 and CurRec at 0, InitReco skips its lookup, and RefrForm then blanks the
    ''' fields and the id.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        If AddMode = vbEmpty Then
            AddMode = vbNull
            CurRec = vbEmpty
            oldCode = userid.Text
            userid.Text = ""
            InitReco()
        End If
    End Sub

    ''' <summary>
    ''' Switches to edit mode without reloading anything. ActiForm then unlocks the fields, but
    ''' userid stays read-only because CurRec is 1 for a loaded record.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        If AddMode = vbEmpty Then
            AddMode = vbNull
        End If
        ActiForm()
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: validate, make sure an ADUsers row exists, update it, rewrite the
    ''' menu rights from the grid, add submenu view rights, make sure the default branch row exists,
    ''' and rebuild the dashboard list. Each step returns on its first error, and each statement is
    ''' a separate Exec_SQL call, so the steps already run stay written.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        Dim iRecs As DataTable
        Dim mInsertSql As String
        Dim mAdd, mCheck, mEdit, mDel, mPrint, mView, mExport, mEmail, mApprove As Integer

        ' Single quotes are removed from these three values because they are placed inside quoted
        ' SQL literals without escaping. The password and the salesperson name have their quotes
        ' doubled instead, later in the update.
        userid.Text = Trim(Replace(userid.Text, "'", ""))
        username.Text = Trim(Replace(username.Text, "'", ""))
        emailid.Text = Trim(Replace(emailid.Text, "'", ""))
        spercode.Text = sperdesc.SelectedValue

        ' For a user who is not a salesperson, both fields are blanked, so the update stores empty
        ' strings for them.
        If SalesPers.Checked = False Then
            spercode.Text = ""
            sperdesc.Text = ""
        End If

        ' Each check runs only while misErrors is still 0, so at most one warning appears. For
        ' example, with both the id and the name blank, only the User Id warning is shown.
        misErrors = vbEmpty
        If misErrors <= 0 And Len(Trim(userid.Text)) <= 0 Then
            MsgBox("User Id not properly entered!", vbOKOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(username.Text)) <= 0 Then
            MsgBox("User Name not properly entered!", vbOKOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(userpwd.Text)) <= 0 Then
            MsgBox("User Password not written correctly!", vbOKOnly, "WARNING")
            misErrors = misErrors + 1
        End If

        If misErrors <= 0 Then
            If SalesPers.Checked = True And Len(Trim(spercode.Text)) <= 0 Then
                MsgBox("Invalid Sales Persons Selected, please select proper one!", vbOKOnly, "WARNING")
                misErrors = misErrors + 1
            End If
        End If

        ' Focus goes to the name field whichever check failed.
        If misErrors > 0 Then
            username.Focus()
            Return
        End If

        mQuery = "Select * from ADUsers where userid='" & userid.Text & "' "
        iRecs = GetData(dsnCompType, dsnCompStr, mQuery)
        ' A new id first gets a bare row with iscancel 0. New and existing users then share the
        ' single UPDATE below.
        If iRecs.Rows.Count <= 0 Then
            mQuery = "Insert Into ADUsers(userid,iscancel) "
            mQuery = mQuery & "values('" & userid.Text & "',0) "
            sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(sErrMessage)) > 0 Then
                MsgBox(sErrMessage)
                Return
            End If
        End If

        mQuery = "Update ADUsers Set username='" & username.Text & "',"
        mQuery = mQuery & "userpwd='" & Replace(userpwd.Text, "'", "''") & "',"
        mQuery = mQuery & "emailid='" & emailid.Text & "',"
        ' The user type is stored as 'A' when ticked and 'O' otherwise. RefrForm ticks the box
        ' only for 'A'.
        mQuery = mQuery & "usertype='" & IIf(usertype.Checked = True, "A", "O") & "',"
        mQuery = mQuery & "defaultmodule='" & defaultmodule.SelectedValue & "',"
        ' Val turns an empty or non-numeric branch value into 0.
        mQuery = mQuery & "brancode=" & Val(brandesc.SelectedValue) & ","
        mQuery = mQuery & "bdateentry=" & IIf(bdateentry.Checked = True, 1, 0) & ","
        mQuery = mQuery & "SalesPers=" & IIf(SalesPers.Checked = True, 1, 0) & ","
        mQuery = mQuery & "spercode='" & spercode.Text & "',"
        mQuery = mQuery & "sperdesc='" & Replace(sperdesc.Text, "'", "''") & "',"
        mQuery = mQuery & "noofbdays=" & Val(noofbdays.Text) & ","
        mQuery = mQuery & "inactive=" & IIf(Inactive.Checked = True, "1", "0") & ","
        mQuery = mQuery & "dashboardalow=" & IIf(dashboardalow.Checked = True, 1, 0) & ","
        mQuery = mQuery & "ReportLimitDays=" & Val(ReportLimitDays.Text) & ","
        mQuery = mQuery & "DBLimitBranCode=" & IIf(DBLimitBranCode.Checked = True, 1, 0) & ","
        mQuery = mQuery & "DBLimitUserId=" & IIf(DBLimitUserId.Checked = True, 1, 0) & ","
        mQuery = mQuery & "editsalerate=" & IIf(editsalerate.Checked = True, 1, 0) & ","
        mQuery = mQuery & "editsaledisc=" & IIf(editsaledisc.Checked = True, 1, 0) & ","
        mQuery = mQuery & "restrictedaccts=" & IIf(restrictedaccts.Checked = True, 1, 0) & ","
        ' The inactive user and time come from Inactive_CheckedChanged, which fills them only
        ' while editing. When the user is not inactive, both are stored blank.
        If Inactive.Checked = True Then
            mQuery = mQuery & "inactuser='" & inactuser.Text & "',"
            mQuery = mQuery & "inactdttm='" & inactdttm.Text & "',"
        Else
            mQuery = mQuery & "inactuser='',inactdttm='',"
        End If
        mQuery = mQuery & "iscancel=0 "
        mQuery = mQuery & "Where userid='" & userid.Text & "'"
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(sErrMessage)) > 0 Then
            MsgBox(sErrMessage)
            Return
        End If


        ' All of this user's rights rows are deleted, and the grid then inserts them again. If an
        ' insert fails later, the user is left with only the rows inserted before it.
        mQuery = "delete from aduserauth where userid='" & userid.Text & "' "
        mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(mErrMessage)) > 0 Then
            misErrors = misErrors + 1
            MsgBox(mErrMessage)
            Return
        End If
        mInsertSql = ""
        For mPos As Integer = 0 To DataGridView1.Rows.Count - 1
            If IsDBNull(DataGridView1.Rows(mPos).Cells("menuid")) = True Then Continue For
            ' The flags are reset for every row so values do not carry over from the previous row.
            ' mCheck is never read from the grid, so alowchck is always saved as 0.
            mView = 0 : mAdd = 0 : mEdit = 0 : mDel = 0 : mPrint = 0
            mCheck = 0 : mExport = 0 : mEmail = 0 : mApprove = 0
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowview").Value) = False Then
                mView = Val(DataGridView1.Rows(mPos).Cells("alowview").Value)
            End If
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowadd").Value) = False Then
                mAdd = Val(DataGridView1.Rows(mPos).Cells("alowadd").Value)
            End If
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowedt").Value) = False Then
                mEdit = Val(DataGridView1.Rows(mPos).Cells("alowedt").Value)
            End If
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowdel").Value) = False Then
                mDel = Val(DataGridView1.Rows(mPos).Cells("alowdel").Value)
            End If
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowprnt").Value) = False Then
                mPrint = Val(DataGridView1.Rows(mPos).Cells("alowprnt").Value)
            End If
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowexport").Value) = False Then
                mExport = Val(DataGridView1.Rows(mPos).Cells("alowexport").Value)
            End If
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowemail").Value) = False Then
                mEmail = Val(DataGridView1.Rows(mPos).Cells("alowemail").Value)
            End If
            If IsDBNull(DataGridView1.Rows(mPos).Cells("alowapprove").Value) = False Then
                mApprove = Val(DataGridView1.Rows(mPos).Cells("alowapprove").Value)
            End If
            ' Rows with no right ticked are skipped, so only granted menus get a row. For example,
            ' a row with only View ticked sums to 1 and is inserted.
            If mView + mAdd + mEdit + mDel + mPrint + mCheck + mExport + mEmail + mApprove <= 0 Then Continue For

            mInsertSql = "Insert Into aduserauth(userid,menuid,"
            mInsertSql = mInsertSql & "alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,alowexport,alowemail,alowapprove,"
            mInsertSql = mInsertSql & "iscancel,updtuser,updtdttm) "
            mInsertSql = mInsertSql & "values('" & userid.Text & "',"
            mInsertSql = mInsertSql & "'" & DataGridView1.Rows(mPos).Cells("menuid").Value & "',"
            mInsertSql = mInsertSql & mView & "," & mAdd & "," & mEdit & "," & mDel & "," & mPrint & "," & mCheck & ","
            ' Each inserted row is stamped with the signed-in user and the time from GetTodayDTTM.
            mInsertSql = mInsertSql & mExport & "," & mEmail & "," & mApprove & "," & "0,'" & sUserId & "','" & GetTodayDTTM() & "'"
            mInsertSql = mInsertSql & ")"

            If Len(Trim(mInsertSql)) <= 0 Then Continue For

            mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mInsertSql)
            If Len(Trim(mErrMessage)) > 0 Then
                misErrors = misErrors + 1
                MsgBox(mErrMessage)
                Return
            End If
        Next

        ' Grants View on live submenus (submenu of 1 or more) that the user has no row for, when
        ' their menuid shares its first two characters with a menu the user now has a row for. For
        ' example, a granted menu AB10 pulls in submenu AB15. The grid lists only top-level menus,
        ' so submenu rights come only from this step.
        mQuery = "insert into aduserauth(userid,menuid,alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,iscancel) "
        mQuery = mQuery & "select '" & Trim(userid.Text) & "',a.menuid,1,0,0,0,0,0,0 "
        mQuery = mQuery & "from admenu a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery & "and (a.notshow is null or a.notshow<=0) and (a.submenu is not null and a.submenu>=1) "
        mQuery = mQuery & "and not exists(select 1 from aduserauth x where x.userid='" & userid.Text & "' and x.menuid=a.menuid) "
        mQuery = mQuery & "and exists(select 1 from aduserauth x where x.userid='" & userid.Text & "' and left(x.menuid,2)=left(a.menuid,2)) "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(sErrMessage)) > 0 Then
            MsgBox(sErrMessage)
            Return
        End If
        ' Adds a view row for the chosen default branch unless the user already has one, so
        ' repeated saves do not duplicate it.
        mQuery = "Insert Into aduserbrans(userid,brancode,alowview,iscancel) "
        mQuery = mQuery & "select '" & userid.Text & "'," & Val(brandesc.SelectedValue) & ","
        mQuery = mQuery & "1,0 where not exists(select 1 from aduserbrans x where x.userid='" & userid.Text & "' "
        mQuery = mQuery & "and x.brancode=" & Val(brandesc.SelectedValue) & " "
        mQuery = mQuery & ") "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(sErrMessage)) > 0 Then
            MsgBox(sErrMessage)
            Return
        End If

        ' The dashboard list is rebuilt in three steps: mark every existing row cancelled, insert
        ' the ticked dashboards, then delete the rows still marked cancelled. The result matches
        ' the ticked list, or is empty when dashboard access is off.
        mQuery = "update aduserdb set iscancel=1 where userid='" & Trim(userid.Text) & "' "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        mInsertSql = ""
        If dashboardalow.Checked = True Then
            ' Each ticked dashboard adds one statement, and the statements are joined with
            ' semicolons and sent as a single batch.
            For Each dbName In DBList.CheckedItems
                mInsertSql = mInsertSql & "insert into aduserdb(userid,dbname,iscancel) "
                ' Names are stored in upper case. RefrForm matches them back to the list without
                ' regard to case.
                mInsertSql = mInsertSql & "values('" & Trim(userid.Text) & "','" & UCase(dbName.ToString()) & "',0);"
            Next
        End If
        If Len(Trim(mInsertSql)) > 0 Then
            mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mInsertSql)
            If Len(Trim(mErrMessage)) > 0 Then
                misErrors = misErrors + 1
                MsgBox(mErrMessage)
                Return
            End If
        End If
        ' If the batch insert failed, the method has already returned, so the old rows stay marked
        ' cancelled rather than deleted.
        mQuery = "delete from aduserdb where userid='" & Trim(userid.Text) & "' and isnull(iscancel,0)>=1 "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(mErrMessage)) > 0 Then
            misErrors = misErrors + 1
            MsgBox(mErrMessage)
            Return
        End If
        If (misErrors <> vbEmpty) Then
            MsgBox("Saving Failed..." & Trim(mErrMessage))
            Return
        End If
        ' Returns to browse with CurRec at 1, because the record now exists. The form is not
        ' reloaded, so the grid still shows what was just saved.
        AddMode = vbEmpty
        CurRec = vbNull
        ActiForm()
    End Sub

    ''' <summary>
    ''' Cancels adding or editing. The id saved by New or Copy is put back when one is set, and
    ''' InitReco reloads everything from the database.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        If (Len(Trim(oldCode)) > 0) Then
            userid.Text = oldCode
        End If
        InitReco()
    End Sub

    ''' <summary>
    ''' Moves to the smallest id greater than the current one, using string ordering. At the last
    ''' user, MIN returns NULL, so the id stays the same and that record is simply reloaded.
    ''' </summary>
    Private Sub cmdnxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        mQuery = "Select min(userid) as MaxCode from ADUsers where userid>'" & Replace(userid.Text, "'", "''") & "' "
        Dim iRecs As DataTable = GetData(dsnCompType, dsnCompStr, mQuery)
        If iRecs.Rows.Count >= 1 Then
            If Not IsDBNull(iRecs.Rows(0).Item("MaxCode")) Then
                userid.Text = iRecs.Rows(0).Item("MaxCode")
            End If
        End If
        InitReco()
    End Sub

    ''' <summary>
    ''' Mirrors Next, using the largest id below the current one. At the first user, the id stays
    ''' the same.
    ''' </summary>
    Private Sub cmdprv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        mQuery = "Select max(userid) as MaxCode from ADUsers where userid<'" & Replace(userid.Text, "'", "''") & "' "
        Dim iRecs As DataTable = GetData(dsnCompType, dsnCompStr, mQuery)
        If iRecs.Rows.Count >= 1 Then
            If Not IsDBNull(iRecs.Rows(0).Item("MaxCode")) Then
                userid.Text = iRecs.Rows(0).Item("MaxCode")
            End If
        End If
        InitReco()
    End Sub

    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' HelpShow returns the chosen id, and an empty result means nothing was picked. Any add or
    ''' edit in progress is dropped without a prompt, because AddMode is set back to browse.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim mFoundId As String = HelpShow("userid", Me.Name, "", "userid")
        If Len(Trim(mFoundId)) = 0 Then Exit Sub
        userid.Text = mFoundId
        AddMode = vbEmpty
        InitReco()
    End Sub

End Class
