Imports System.IO
Imports System.Windows.Forms
Partial Public Class ADUserMang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns Enter into Tab for the listed control types, so Enter moves focus to the next field.
    ''' The key is read from msg.WParam, which holds the virtual key without modifier bits, so
    ''' Shift+Enter or Ctrl+Enter also match.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Dim key As Keys = CType(msg.WParam.ToInt32(), Keys)

        If key = Keys.Enter Then
            ' The type name is compared in upper case, so "Checkbox" matches CheckBox. Only exact
            ' type names match, so a subclass or a control such as DataGridView gets normal Enter
            ' handling. When a SplitContainer is active, the function returns False without
            ' calling the base class.
            Dim ctrlType As String = Me.ActiveControl.GetType.Name.Trim.ToUpper
            If ctrlType = "NumericUpDown".ToUpper Then
                SendKeys.Send("{tab}")
                Return True
            ElseIf ctrlType = "TextBox".ToUpper Then
                SendKeys.Send("{tab}")
                Return True
            ElseIf ctrlType = "RadioButton".ToUpper Then
                SendKeys.Send("{tab}")
                Return True
            ElseIf ctrlType = "DateTimePicker".ToUpper Then
                SendKeys.Send("{tab}")
                Return True
            ElseIf ctrlType = "ComboBox".ToUpper Then
                SendKeys.Send("{tab}")
                Return True
            ElseIf ctrlType = "Checkbox".ToUpper Then
                SendKeys.Send("{tab}")
                Return True
            ElseIf ctrlType = "TabControl".ToUpper Then
                SendKeys.Send("{tab}")
                Return True
            ElseIf ctrlType = "Splitcontainer".ToUpper Then

            Else : Return MyBase.ProcessCmdKey(msg, keyData)
            End If
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function


    ''' <summary>
    ''' The title shows the version of the assembly's own DLL in sComponentPath. When that file is
    ''' missing, the version is left blank.
    ''' </summary>
    Private Sub ADUserMang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mTitle, mVersion As String
        mVersion = "" : mTitle = Me.GetType.Assembly.GetName.Name : mTitle = mTitle & ".dll"
        If System.IO.File.Exists(sComponentPath & "\" & mTitle) Then
            Dim myFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & mTitle)
            mVersion = myFileVersionInfo.FileVersion.ToString()
        End If
        Dim mDB As DataTable
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ")" & " Ver. " & mVersion

        ' Characters 1 to 4 of sAccess grant Add, Edit, Delete and Print. For example, "1101"
        ' grants Add, Edit and Print but not Delete. Mid$ past the end of a shorter string returns
        ' "", so a missing position is denied.
        AlowAdd = Mid$(sAccess, 1, 1) = "1"
        AlowEdt = Mid$(sAccess, 2, 1) = "1"
        AlowDel = Mid$(sAccess, 3, 1) = "1"
        AlowPrnt = Mid$(sAccess, 4, 1) = "1"

        ' The form starts in browse mode with no record loaded.
        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty

        AddMode = VariantType.Empty
        ' The checklist holds every dashboard name. RefrForm ticks the ones the current user has.
        mDB = Get_Dashboards()
        DBList.Enabled = True
        DBList.Items.Clear()
        Dim ii As Integer
        For ii = 0 To mDB.Rows.Count - 1
            DBList.Items.Add(mDB.Rows(ii).Item("dbname"))
        Next

        ' The combos must be bound before InitReco, because RefrForm sets SelectedValue on them.
        ' RefrRows picks the starting user before the first load.
        bindBranches()
        bindModules()
        BindSalePersons()
        RefrRows()
        InitReco()
    End Sub
    ''' <summary>
    ''' The salesperson combo shows account names and uses account codes as values. Save copies the
    ''' selected value into spercode. When the list is empty, no item is selected.
    ''' </summary>
    Private Sub BindSalePersons()
        mQuery = "select distinct acctcode,acctdesc from glaccts where (iscancel is null or iscancel<=0) and ctrldetl=2 and accttype='SALES PERSONS' order by acctdesc"
        Dim rsGet As DataTable = GetData(dsnCompType, dsnCompStr, mQuery)
        sperdesc.DisplayMember = "acctdesc" : sperdesc.ValueMember = "acctcode" : sperdesc.DataSource = rsGet.DefaultView
        If rsGet.Rows.Count < 1 Then Exit Sub
        sperdesc.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' The branch combo uses brancode as its value. Save converts that value with Val.
    ''' </summary>
    Private Sub bindBranches()
        Dim rsGet As DataTable = DTBranches
        brandesc.DisplayMember = "brandesc" : brandesc.ValueMember = "brancode" : brandesc.DataSource = rsGet.DefaultView
        If rsGet.Rows.Count < 1 Then Exit Sub
        brandesc.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The module id serves as both the text and the value. That value is saved as defaultmodule.
    ''' </summary>
    Private Sub bindModules()
        Dim rsGet As DataTable = Get_Modules()
        defaultmodule.DisplayMember = "moduleid" : defaultmodule.ValueMember = "moduleid" : defaultmodule.DataSource = rsGet.DefaultView
        If rsGet.Rows.Count < 1 Then Exit Sub
        defaultmodule.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The starting user is the last row returned by GetADUsers. When no users exist, the id stays
    ''' blank and the form opens empty.
    ''' </summary>
    Private Sub RefrRows()
        userid.Text = ""
        Dim rsGet As DataTable = GetADUsers("")
        If rsGet.Rows.Count < 1 Then Exit Sub
        If Not IsDBNull(rsGet.Rows(rsGet.Rows.Count - 1).Item("userid")) Then
            userid.Text = rsGet.Rows(rsGet.Rows.Count - 1).Item("userid")
        End If
    End Sub
    ''' <summary>
    ''' In browse mode, CurRec is set to 1 only when the typed id exists in adusers, and 0
    ''' otherwise. In edit mode the lookup is skipped and both flags are kept. The form is then
    ''' filled and its controls enabled, in that order.
    ''' </summary>
    Private Sub InitReco()
        If AddMode = VariantType.Empty Then

            CurRec = VariantType.Empty : AddMode = VariantType.Empty
            ' Backslashes and single quotes are doubled so the id stays inside the quoted literal.
            mQuery = "select * from adusers where userid='" & Replace(Replace(userid.Text, "\", "\\"), "'", "''") & "' "
            Dim rsGet As DataTable = GetData(dsnCompType, dsnCompStr, mQuery)
            If rsGet.Rows.Count >= 1 Then CurRec = VariantType.Null
        End If
        RefrForm()
        ActiForm()

    End Sub
    Private Sub RefrForm()
        Dim rsGet As DataTable
        Dim mDBName As String
        Dim ii, jj As Integer
        ' And binds tighter than Or, so fields reset in browse mode or while adding with no
        ' record. When an existing record is being edited, the fields keep what is on screen.
        If AddMode = VariantType.Empty Or AddMode = VariantType.Null And CurRec = VariantType.Empty Then
            isCancel.Visible = False : islocked.Visible = False
            ' The defaults are password "1" and e-mail "0", because the integers are converted to
            ' text.
            username.Text = "" : userpwd.Text = 1 : emailid.Text = 0
            usertype.Checked = False : Inactive.Checked = False
            noofbdays.Text = 0 : bdateentry.Checked = True : SalesPers.Checked = False : spercode.Text = "" : sperdesc.Text = ""
            dashboardalow.Checked = False
            restrictedaccts.Checked = False : DBLimitBranCode.Checked = False : DBLimitUserId.Checked = False
            ReportLimitDays.Text = 0
            editsaledisc.Checked = False : editsalerate.Checked = False

            ' With no stored record, an add clears the id, while browse keeps the typed id and
            ' leaves the fields at their defaults.
            If CurRec <= VariantType.Empty Then
                If AddMode = VariantType.Null Then userid.Text = ""
            Else
                mQuery = "select * from adusers where userid='" & Replace(Replace(Trim(userid.Text), "\", "\\"), "'", "''") & "' "
                rsGet = GetData(dsnCompType, dsnCompStr, mQuery)
                If rsGet.Rows.Count >= 1 Then
                    ' A null or non-positive flag counts as off, for inactive, cancelled and
                    ' locked alike.
                    If IsDBNull(rsGet.Rows(0).Item("inactive")) Then
                        Inactive.Checked = False
                    ElseIf rsGet.Rows(0).Item("inactive") <= 0 Then
                        Inactive.Checked = False
                    Else
                        Inactive.Checked = True
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("isCancel")) Then
                        isCancel.Visible = False
                    ElseIf rsGet.Rows(0).Item("isCancel") <= 0 Then
                        isCancel.Visible = False
                    Else
                        isCancel.Visible = True
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("islocked")) Then
                        islocked.Visible = False
                    ElseIf rsGet.Rows(0).Item("islocked") <= 0 Then
                        islocked.Visible = False
                    Else
                        islocked.Visible = True
                    End If
                    entruser.Text = IIf(IsDBNull(rsGet.Rows(0).Item("entruser")), "", rsGet.Rows(0).Item("entruser"))
                    entrdttm.Text = IIf(IsDBNull(rsGet.Rows(0).Item("entrdttm")), "", rsGet.Rows(0).Item("entrdttm"))
                    updtuser.Text = IIf(IsDBNull(rsGet.Rows(0).Item("updtuser")), "", rsGet.Rows(0).Item("updtuser"))
                    updtdttm.Text = IIf(IsDBNull(rsGet.Rows(0).Item("updtdttm")), "", rsGet.Rows(0).Item("updtdttm"))
                    cancuser.Text = IIf(IsDBNull(rsGet.Rows(0).Item("cancuser")), "", rsGet.Rows(0).Item("cancuser"))
                    cancdttm.Text = IIf(IsDBNull(rsGet.Rows(0).Item("cancdttm")), "", rsGet.Rows(0).Item("cancdttm"))
                    username.Text = IIf(IsDBNull(rsGet.Rows(0).Item("username")), "", rsGet.Rows(0).Item("username"))
                    userpwd.Text = IIf(IsDBNull(rsGet.Rows(0).Item("userpwd")), "", rsGet.Rows(0).Item("userpwd"))
                    ' A null e-mail is shown as "0", the same as the reset default.
                    emailid.Text = IIf(IsDBNull(rsGet.Rows(0).Item("emailid")), 0, rsGet.Rows(0).Item("emailid"))

                    If IIf(IsDBNull(rsGet.Rows(0).Item("usertype")), "", rsGet.Rows(0).Item("usertype")) = "A" Then
                        usertype.Checked = True
                    Else
                        usertype.Checked = False
                    End If

                    ' A null value leaves the default set above, so bdateentry stays ticked and
                    ' the other boxes stay clear.
                    If IsDBNull(rsGet.Rows(0).Item("bdateentry")) Then
                    ElseIf Val(rsGet.Rows(0).Item("bdateentry")) >= 1 Then
                        bdateentry.Checked = True
                    Else : bdateentry.Checked = False
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("salespers")) Then
                    ElseIf Val(rsGet.Rows(0).Item("salespers")) >= 1 Then
                        SalesPers.Checked = True
                    Else : SalesPers.Checked = False
                    End If

                    If IsDBNull(rsGet.Rows(0).Item("noofbdays")) Then
                    Else : noofbdays.Text = Val(rsGet.Rows(0).Item("noofbdays"))
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("brancode")) Then
                    Else : brandesc.SelectedValue = rsGet.Rows(0).Item("brancode")
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("defaultmodule")) Then
                    Else : defaultmodule.SelectedValue = rsGet.Rows(0).Item("defaultmodule")
                    End If

                    If IsDBNull(rsGet.Rows(0).Item("ReportLimitDays")) Then
                    Else : ReportLimitDays.Text = Val(rsGet.Rows(0).Item("ReportLimitDays"))
                    End If
                    spercode.Text = IIf(IsDBNull(rsGet.Rows(0).Item("spercode")), "", rsGet.Rows(0).Item("spercode"))
                    sperdesc.Text = IIf(IsDBNull(rsGet.Rows(0).Item("sperdesc")), "", rsGet.Rows(0).Item("sperdesc"))

                    If IsDBNull(rsGet.Rows(0).Item("dashboardalow")) Then
                    ElseIf Val(rsGet.Rows(0).Item("dashboardalow")) >= 1 Then
                        dashboardalow.Checked = True
                    Else : dashboardalow.Checked = False
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("restrictedaccts")) Then
                    ElseIf Val(rsGet.Rows(0).Item("restrictedaccts")) >= 1 Then
                        restrictedaccts.Checked = True
                    Else : restrictedaccts.Checked = False
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("dblimitbrancode")) Then
                    ElseIf Val(rsGet.Rows(0).Item("dblimitbrancode")) >= 1 Then
                        DBLimitBranCode.Checked = True
                    Else : DBLimitBranCode.Checked = False
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("dblimituserid")) Then
                    ElseIf Val(rsGet.Rows(0).Item("dblimituserid")) >= 1 Then
                        DBLimitUserId.Checked = True
                    Else : DBLimitUserId.Checked = False
                    End If

                    If IsDBNull(rsGet.Rows(0).Item("editsalerate")) Then
                    ElseIf Val(rsGet.Rows(0).Item("editsalerate")) >= 1 Then
                        editsalerate.Checked = True
                    Else : editsalerate.Checked = False
                    End If
                    If IsDBNull(rsGet.Rows(0).Item("editsaledisc")) Then
                    ElseIf Val(rsGet.Rows(0).Item("editsaledisc")) >= 1 Then
                        editsaledisc.Checked = True
                    Else : editsaledisc.Checked = False
                    End If
                End If
            End If
        End If
        ' The dashboard ticks and the grid are reloaded on every call, even while editing, so
        ' unsaved changes to either are lost. Names are compared in upper case on both sides.
        For ii = 0 To DBList.Items.Count - 1
            DBList.SetItemCheckState(ii, CheckState.Unchecked)
        Next
        rsGet = GetADUserDashboards(userid.Text)
        For jj = 0 To rsGet.Rows.Count - 1
            mDBName = rsGet.Rows(jj).Item("dbname")
            For ii = 0 To DBList.Items.Count - 1
                If UCase(mDBName) = DBList.Items.Item(ii).ToString.ToUpper Then
                    DBList.SetItemCheckState(ii, CheckState.Checked)
                End If
            Next ii
        Next

        ' The grid is filled last and rebuilt from the database for the id now shown.
        PopulateDataGridView()
    End Sub

    ''' <summary>
    ''' AddMode of 1 or more (vbNull) enables the editing controls, and 0 leaves them locked. The
    ''' salesperson combo and the dashboard list also need their own check box ticked.
    ''' </summary>
    Private Sub ActiForm()
        ButtRefr()
        bdateentry.Enabled = AddMode >= VariantType.Null
        noofbdays.ReadOnly = AddMode < VariantType.Null
        BView.Enabled = AddMode >= VariantType.Null
        BAdd.Enabled = AddMode >= VariantType.Null
        BEdt.Enabled = AddMode >= VariantType.Null
        BDel.Enabled = AddMode >= VariantType.Null
        BPrnt.Enabled = AddMode >= VariantType.Null
        BExport.Enabled = AddMode >= VariantType.Null
        BeMail.Enabled = AddMode >= VariantType.Null
        BApprove.Enabled = AddMode >= VariantType.Null
        brandesc.Enabled = AddMode >= VariantType.Null
        defaultmodule.Enabled = AddMode >= VariantType.Null
        SalesPers.Enabled = AddMode >= VariantType.Null
        sperdesc.Enabled = AddMode >= VariantType.Null And SalesPers.Checked = True
        dashboardalow.Enabled = AddMode >= VariantType.Null
        DBList.Enabled = AddMode >= VariantType.Null And dashboardalow.Checked = True
        DBLimitBranCode.Enabled = AddMode >= VariantType.Null
        DBLimitUserId.Enabled = AddMode >= VariantType.Null
        restrictedaccts.Enabled = AddMode >= VariantType.Null
        ReportLimitDays.ReadOnly = AddMode < VariantType.Null
        editsaledisc.Enabled = AddMode >= VariantType.Null
        editsalerate.Enabled = AddMode >= VariantType.Null
        ' Browse mode makes the text fields and the rights grid read-only.
        If AddMode = VariantType.Empty Then
            userid.ReadOnly = True : username.ReadOnly = True : userpwd.ReadOnly = True
            emailid.ReadOnly = True : usertype.Enabled = False : Inactive.Enabled = False
            DataGridView1.ReadOnly = True

        Else
            userid.ReadOnly = False : username.ReadOnly = False : userpwd.ReadOnly = False
            emailid.ReadOnly = False : usertype.Enabled = True : Inactive.Enabled = True
            DataGridView1.ReadOnly = False

            ' The id stays editable only when no stored record is loaded, as in New or Copy. When
            ' an existing record is edited, its key stays locked and focus starts at the name.
            userid.Enabled = True : userid.ReadOnly = CurRec >= VariantType.Null
            If userid.ReadOnly = False Then userid.Focus() Else username.Focus()
        End If

    End Sub

End Class
