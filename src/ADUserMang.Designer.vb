Partial Class ADUserMang
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ADUserMang))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdNew = New System.Windows.Forms.ToolStripButton
        Me.cmdEdt = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdSav = New System.Windows.Forms.ToolStripButton
        Me.cmdRev = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdFind = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdCopy = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPrnt = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPrev = New System.Windows.Forms.ToolStripButton
        Me.cmdNext = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdExt = New System.Windows.Forms.ToolStripButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.BView = New System.Windows.Forms.ToolStripButton
        Me.BAdd = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.BEdt = New System.Windows.Forms.ToolStripButton
        Me.BDel = New System.Windows.Forms.ToolStripButton
        Me.BPrnt = New System.Windows.Forms.ToolStripButton
        Me.BExport = New System.Windows.Forms.ToolStripButton
        Me.BeMail = New System.Windows.Forms.ToolStripButton
        Me.BApprove = New System.Windows.Forms.ToolStripButton
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.editsaledisc = New System.Windows.Forms.CheckBox
        Me.editsalerate = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ReportLimitDays = New System.Windows.Forms.TextBox
        Me.DBLimitUserId = New System.Windows.Forms.CheckBox
        Me.DBLimitBranCode = New System.Windows.Forms.CheckBox
        Me.DBList = New System.Windows.Forms.CheckedListBox
        Me.restrictedaccts = New System.Windows.Forms.CheckBox
        Me.dashboardalow = New System.Windows.Forms.CheckBox
        Me.spercode = New System.Windows.Forms.TextBox
        Me.sperdesc = New System.Windows.Forms.ComboBox
        Me.SalesPers = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.brandesc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.defaultmodule = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.noofbdays = New System.Windows.Forms.TextBox
        Me.bdateentry = New System.Windows.Forms.CheckBox
        Me.usertype = New System.Windows.Forms.CheckBox
        Me.userpwd = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.emailid = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.username = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.inactuser = New System.Windows.Forms.TextBox
        Me.inactdttm = New System.Windows.Forms.TextBox
        Me.Inactive = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cancuser = New System.Windows.Forms.TextBox
        Me.cancdttm = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.updtuser = New System.Windows.Forms.TextBox
        Me.updtdttm = New System.Windows.Forms.TextBox
        Me.entruser = New System.Windows.Forms.TextBox
        Me.entrdttm = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.userid = New System.Windows.Forms.TextBox
        Me.islocked = New System.Windows.Forms.Label
        Me.isCancel = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStrip.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNew, Me.cmdEdt, Me.ToolStripSeparator1, Me.cmdSav, Me.cmdRev, Me.ToolStripSeparator2, Me.cmdFind, Me.ToolStripSeparator5, Me.cmdCopy, Me.ToolStripSeparator7, Me.cmdPrnt, Me.ToolStripSeparator3, Me.cmdPrev, Me.cmdNext, Me.ToolStripSeparator4, Me.cmdExt})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip.Size = New System.Drawing.Size(1497, 48)
        Me.ToolStrip.TabIndex = 4
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'cmdNew
        '
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(51, 45)
        Me.cmdNew.Tag = "F01-08"
        Me.cmdNew.Text = "&New"
        Me.cmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdt
        '
        Me.cmdEdt.Image = CType(resources.GetObject("cmdEdt.Image"), System.Drawing.Image)
        Me.cmdEdt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdt.Name = "cmdEdt"
        Me.cmdEdt.Size = New System.Drawing.Size(46, 45)
        Me.cmdEdt.Text = "&Edit"
        Me.cmdEdt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 48)
        '
        'cmdSav
        '
        Me.cmdSav.Image = CType(resources.GetObject("cmdSav.Image"), System.Drawing.Image)
        Me.cmdSav.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdSav.Name = "cmdSav"
        Me.cmdSav.Size = New System.Drawing.Size(53, 45)
        Me.cmdSav.Tag = "F01-04"
        Me.cmdSav.Text = "&Save"
        Me.cmdSav.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdRev
        '
        Me.cmdRev.Image = CType(resources.GetObject("cmdRev.Image"), System.Drawing.Image)
        Me.cmdRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRev.Name = "cmdRev"
        Me.cmdRev.Size = New System.Drawing.Size(65, 45)
        Me.cmdRev.Tag = "F01-06"
        Me.cmdRev.Text = "Rever&t"
        Me.cmdRev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 48)
        '
        'cmdFind
        '
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(50, 45)
        Me.cmdFind.Tag = "F01-02"
        Me.cmdFind.Text = "&Find"
        Me.cmdFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 48)
        '
        'cmdCopy
        '
        Me.cmdCopy.Image = CType(resources.GetObject("cmdCopy.Image"), System.Drawing.Image)
        Me.cmdCopy.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(58, 45)
        Me.cmdCopy.Tag = "F01-07"
        Me.cmdCopy.Text = "Cop&y"
        Me.cmdCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 48)
        '
        'cmdPrnt
        '
        Me.cmdPrnt.Image = CType(resources.GetObject("cmdPrnt.Image"), System.Drawing.Image)
        Me.cmdPrnt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdPrnt.Name = "cmdPrnt"
        Me.cmdPrnt.Size = New System.Drawing.Size(52, 45)
        Me.cmdPrnt.Tag = "F01-08"
        Me.cmdPrnt.Text = "&Print"
        Me.cmdPrnt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 48)
        '
        'cmdPrev
        '
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(83, 45)
        Me.cmdPrev.Text = "Pre&vious"
        Me.cmdPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(52, 45)
        Me.cmdNext.Text = "&Next"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 48)
        '
        'cmdExt
        '
        Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"), System.Drawing.Image)
        Me.cmdExt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(59, 45)
        Me.cmdExt.Tag = "F01-03"
        Me.cmdExt.Text = "&Close"
        Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 48)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1497, 889)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Size = New System.Drawing.Size(1489, 856)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Transaction"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(4, 314)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1481, 475)
        Me.DataGridView1.TabIndex = 316
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BView, Me.BAdd, Me.ToolStripSeparator6, Me.BEdt, Me.BDel, Me.BPrnt, Me.BExport, Me.BeMail, Me.BApprove})
        Me.ToolStrip1.Location = New System.Drawing.Point(4, 282)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1481, 32)
        Me.ToolStrip1.TabIndex = 174
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'BView
        '
        Me.BView.Image = CType(resources.GetObject("BView.Image"), System.Drawing.Image)
        Me.BView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BView.Name = "BView"
        Me.BView.Size = New System.Drawing.Size(69, 29)
        Me.BView.Tag = "E01-02"
        Me.BView.Text = "View"
        Me.BView.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'BAdd
        '
        Me.BAdd.Image = CType(resources.GetObject("BAdd.Image"), System.Drawing.Image)
        Me.BAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BAdd.Name = "BAdd"
        Me.BAdd.Size = New System.Drawing.Size(66, 29)
        Me.BAdd.Tag = "F01-08"
        Me.BAdd.Text = "Add"
        Me.BAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 32)
        '
        'BEdt
        '
        Me.BEdt.Image = CType(resources.GetObject("BEdt.Image"), System.Drawing.Image)
        Me.BEdt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BEdt.Name = "BEdt"
        Me.BEdt.Size = New System.Drawing.Size(62, 29)
        Me.BEdt.Tag = "E01-02"
        Me.BEdt.Text = "Edit"
        Me.BEdt.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'BDel
        '
        Me.BDel.Image = CType(resources.GetObject("BDel.Image"), System.Drawing.Image)
        Me.BDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BDel.Name = "BDel"
        Me.BDel.Size = New System.Drawing.Size(82, 29)
        Me.BDel.Tag = "E01-02"
        Me.BDel.Text = "Delete"
        Me.BDel.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'BPrnt
        '
        Me.BPrnt.Image = CType(resources.GetObject("BPrnt.Image"), System.Drawing.Image)
        Me.BPrnt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BPrnt.Name = "BPrnt"
        Me.BPrnt.Size = New System.Drawing.Size(68, 29)
        Me.BPrnt.Tag = "E01-02"
        Me.BPrnt.Text = "Print"
        Me.BPrnt.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'BExport
        '
        Me.BExport.Image = CType(resources.GetObject("BExport.Image"), System.Drawing.Image)
        Me.BExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BExport.Name = "BExport"
        Me.BExport.Size = New System.Drawing.Size(83, 29)
        Me.BExport.Tag = "E01-02"
        Me.BExport.Text = "Export"
        Me.BExport.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'BeMail
        '
        Me.BeMail.Image = CType(resources.GetObject("BeMail.Image"), System.Drawing.Image)
        Me.BeMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BeMail.Name = "BeMail"
        Me.BeMail.Size = New System.Drawing.Size(74, 29)
        Me.BeMail.Tag = "E01-02"
        Me.BeMail.Text = "eMail"
        Me.BeMail.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'BApprove
        '
        Me.BApprove.Image = CType(resources.GetObject("BApprove.Image"), System.Drawing.Image)
        Me.BApprove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BApprove.Name = "BApprove"
        Me.BApprove.Size = New System.Drawing.Size(101, 29)
        Me.BApprove.Tag = "E01-02"
        Me.BApprove.Text = "Approve"
        Me.BApprove.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl2.Location = New System.Drawing.Point(4, 57)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1481, 225)
        Me.TabControl2.TabIndex = 173
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Lavender
        Me.TabPage3.Controls.Add(Me.editsaledisc)
        Me.TabPage3.Controls.Add(Me.editsalerate)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.ReportLimitDays)
        Me.TabPage3.Controls.Add(Me.DBLimitUserId)
        Me.TabPage3.Controls.Add(Me.DBLimitBranCode)
        Me.TabPage3.Controls.Add(Me.DBList)
        Me.TabPage3.Controls.Add(Me.restrictedaccts)
        Me.TabPage3.Controls.Add(Me.dashboardalow)
        Me.TabPage3.Controls.Add(Me.spercode)
        Me.TabPage3.Controls.Add(Me.sperdesc)
        Me.TabPage3.Controls.Add(Me.SalesPers)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.brandesc)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.defaultmodule)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.noofbdays)
        Me.TabPage3.Controls.Add(Me.bdateentry)
        Me.TabPage3.Controls.Add(Me.usertype)
        Me.TabPage3.Controls.Add(Me.userpwd)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.emailid)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.username)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage3.Size = New System.Drawing.Size(1473, 192)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Detail"
        '
        'editsaledisc
        '
        Me.editsaledisc.AutoSize = True
        Me.editsaledisc.Location = New System.Drawing.Point(953, 124)
        Me.editsaledisc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.editsaledisc.Name = "editsaledisc"
        Me.editsaledisc.Size = New System.Drawing.Size(233, 24)
        Me.editsaledisc.TabIndex = 411
        Me.editsaledisc.Text = "Allow to Edit Sales Discount"
        Me.editsaledisc.UseVisualStyleBackColor = True
        '
        'editsalerate
        '
        Me.editsalerate.AutoSize = True
        Me.editsalerate.Location = New System.Drawing.Point(953, 158)
        Me.editsalerate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.editsalerate.Name = "editsalerate"
        Me.editsalerate.Size = New System.Drawing.Size(205, 24)
        Me.editsalerate.TabIndex = 410
        Me.editsalerate.Text = "Allow to Edit Sales Rate"
        Me.editsalerate.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(637, 114)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 20)
        Me.Label7.TabIndex = 409
        Me.Label7.Text = "Report Limit Days"
        '
        'ReportLimitDays
        '
        Me.ReportLimitDays.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReportLimitDays.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ReportLimitDays.BackColor = System.Drawing.Color.White
        Me.ReportLimitDays.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportLimitDays.ForeColor = System.Drawing.Color.Black
        Me.ReportLimitDays.Location = New System.Drawing.Point(700, 142)
        Me.ReportLimitDays.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ReportLimitDays.MaxLength = 3
        Me.ReportLimitDays.Name = "ReportLimitDays"
        Me.ReportLimitDays.Size = New System.Drawing.Size(50, 28)
        Me.ReportLimitDays.TabIndex = 408
        Me.ReportLimitDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DBLimitUserId
        '
        Me.DBLimitUserId.AutoSize = True
        Me.DBLimitUserId.Location = New System.Drawing.Point(993, 70)
        Me.DBLimitUserId.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DBLimitUserId.Name = "DBLimitUserId"
        Me.DBLimitUserId.Size = New System.Drawing.Size(158, 24)
        Me.DBLimitUserId.TabIndex = 407
        Me.DBLimitUserId.Text = "Limited to Own Id"
        Me.DBLimitUserId.UseVisualStyleBackColor = True
        Me.DBLimitUserId.Visible = False
        '
        'DBLimitBranCode
        '
        Me.DBLimitBranCode.AutoSize = True
        Me.DBLimitBranCode.Location = New System.Drawing.Point(993, 42)
        Me.DBLimitBranCode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DBLimitBranCode.Name = "DBLimitBranCode"
        Me.DBLimitBranCode.Size = New System.Drawing.Size(159, 24)
        Me.DBLimitBranCode.TabIndex = 406
        Me.DBLimitBranCode.Text = "Limited to Branch"
        Me.DBLimitBranCode.UseVisualStyleBackColor = True
        '
        'DBList
        '
        Me.DBList.Enabled = False
        Me.DBList.FormattingEnabled = True
        Me.DBList.Location = New System.Drawing.Point(1184, 36)
        Me.DBList.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DBList.Name = "DBList"
        Me.DBList.ScrollAlwaysVisible = True
        Me.DBList.Size = New System.Drawing.Size(277, 109)
        Me.DBList.TabIndex = 405
        Me.DBList.ThreeDCheckBoxes = True
        '
        'restrictedaccts
        '
        Me.restrictedaccts.AutoSize = True
        Me.restrictedaccts.Location = New System.Drawing.Point(9, 160)
        Me.restrictedaccts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.restrictedaccts.Name = "restrictedaccts"
        Me.restrictedaccts.Size = New System.Drawing.Size(179, 24)
        Me.restrictedaccts.TabIndex = 364
        Me.restrictedaccts.Text = "Restricted Accounts"
        Me.restrictedaccts.UseVisualStyleBackColor = True
        '
        'dashboardalow
        '
        Me.dashboardalow.AutoSize = True
        Me.dashboardalow.Location = New System.Drawing.Point(1184, 5)
        Me.dashboardalow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dashboardalow.Name = "dashboardalow"
        Me.dashboardalow.Size = New System.Drawing.Size(188, 24)
        Me.dashboardalow.TabIndex = 363
        Me.dashboardalow.Text = "Access to Dashboard"
        Me.dashboardalow.UseVisualStyleBackColor = True
        '
        'spercode
        '
        Me.spercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.spercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.spercode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spercode.Enabled = False
        Me.spercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spercode.ForeColor = System.Drawing.Color.Black
        Me.spercode.Location = New System.Drawing.Point(341, 115)
        Me.spercode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.spercode.MaxLength = 0
        Me.spercode.Name = "spercode"
        Me.spercode.ReadOnly = True
        Me.spercode.Size = New System.Drawing.Size(156, 30)
        Me.spercode.TabIndex = 362
        Me.spercode.TabStop = False
        '
        'sperdesc
        '
        Me.sperdesc.BackColor = System.Drawing.SystemColors.Info
        Me.sperdesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sperdesc.FormattingEnabled = True
        Me.sperdesc.Location = New System.Drawing.Point(341, 154)
        Me.sperdesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.sperdesc.Name = "sperdesc"
        Me.sperdesc.Size = New System.Drawing.Size(326, 28)
        Me.sperdesc.TabIndex = 361
        '
        'SalesPers
        '
        Me.SalesPers.AutoSize = True
        Me.SalesPers.Location = New System.Drawing.Point(201, 156)
        Me.SalesPers.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SalesPers.Name = "SalesPers"
        Me.SalesPers.Size = New System.Drawing.Size(129, 24)
        Me.SalesPers.TabIndex = 260
        Me.SalesPers.Text = "Sales Person"
        Me.SalesPers.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(680, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 20)
        Me.Label1.TabIndex = 259
        Me.Label1.Text = "Initial Branch :"
        '
        'brandesc
        '
        Me.brandesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.brandesc.FormattingEnabled = True
        Me.brandesc.Location = New System.Drawing.Point(800, 11)
        Me.brandesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.brandesc.Name = "brandesc"
        Me.brandesc.Size = New System.Drawing.Size(184, 28)
        Me.brandesc.TabIndex = 258
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(680, 48)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 257
        Me.Label3.Text = "Initial Module :"
        '
        'defaultmodule
        '
        Me.defaultmodule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.defaultmodule.FormattingEnabled = True
        Me.defaultmodule.Location = New System.Drawing.Point(800, 44)
        Me.defaultmodule.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.defaultmodule.Name = "defaultmodule"
        Me.defaultmodule.Size = New System.Drawing.Size(184, 28)
        Me.defaultmodule.TabIndex = 256
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(832, 149)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 20)
        Me.Label4.TabIndex = 255
        Me.Label4.Text = "Back Days"
        '
        'noofbdays
        '
        Me.noofbdays.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.noofbdays.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.noofbdays.BackColor = System.Drawing.Color.White
        Me.noofbdays.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.noofbdays.ForeColor = System.Drawing.Color.Black
        Me.noofbdays.Location = New System.Drawing.Point(776, 144)
        Me.noofbdays.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.noofbdays.MaxLength = 3
        Me.noofbdays.Name = "noofbdays"
        Me.noofbdays.Size = New System.Drawing.Size(50, 28)
        Me.noofbdays.TabIndex = 254
        Me.noofbdays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bdateentry
        '
        Me.bdateentry.AutoSize = True
        Me.bdateentry.Location = New System.Drawing.Point(803, 87)
        Me.bdateentry.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.bdateentry.Name = "bdateentry"
        Me.bdateentry.Size = New System.Drawing.Size(151, 24)
        Me.bdateentry.TabIndex = 253
        Me.bdateentry.Text = "Back Date Allow"
        Me.bdateentry.UseVisualStyleBackColor = True
        '
        'usertype
        '
        Me.usertype.AutoSize = True
        Me.usertype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.usertype.Location = New System.Drawing.Point(993, 14)
        Me.usertype.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.usertype.Name = "usertype"
        Me.usertype.Size = New System.Drawing.Size(129, 24)
        Me.usertype.TabIndex = 249
        Me.usertype.Text = "Administrator"
        Me.usertype.UseVisualStyleBackColor = True
        '
        'userpwd
        '
        Me.userpwd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.userpwd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.userpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.userpwd.Location = New System.Drawing.Point(129, 79)
        Me.userpwd.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.userpwd.MaxLength = 50
        Me.userpwd.Name = "userpwd"
        Me.userpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(88)
        Me.userpwd.Size = New System.Drawing.Size(193, 30)
        Me.userpwd.TabIndex = 247
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(38, 85)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 20)
        Me.Label15.TabIndex = 248
        Me.Label15.Text = "Password :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(50, 48)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.TabIndex = 133
        Me.Label6.Text = "eMail Id:"
        '
        'emailid
        '
        Me.emailid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.emailid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.emailid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.emailid.Location = New System.Drawing.Point(129, 43)
        Me.emailid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.emailid.MaxLength = 50
        Me.emailid.Name = "emailid"
        Me.emailid.Size = New System.Drawing.Size(540, 30)
        Me.emailid.TabIndex = 131
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(66, 15)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 20)
        Me.Label5.TabIndex = 132
        Me.Label5.Text = "Name :"
        '
        'username
        '
        Me.username.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.username.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.username.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.username.Location = New System.Drawing.Point(129, 8)
        Me.username.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.username.MaxLength = 50
        Me.username.Name = "username"
        Me.username.Size = New System.Drawing.Size(540, 30)
        Me.username.TabIndex = 130
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Lavender
        Me.TabPage4.Controls.Add(Me.inactuser)
        Me.TabPage4.Controls.Add(Me.inactdttm)
        Me.TabPage4.Controls.Add(Me.Inactive)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.cancuser)
        Me.TabPage4.Controls.Add(Me.cancdttm)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.updtuser)
        Me.TabPage4.Controls.Add(Me.updtdttm)
        Me.TabPage4.Controls.Add(Me.entruser)
        Me.TabPage4.Controls.Add(Me.entrdttm)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage4.Size = New System.Drawing.Size(1473, 192)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Status"
        '
        'inactuser
        '
        Me.inactuser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.inactuser.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.inactuser.BackColor = System.Drawing.Color.White
        Me.inactuser.Enabled = False
        Me.inactuser.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inactuser.ForeColor = System.Drawing.Color.Black
        Me.inactuser.Location = New System.Drawing.Point(753, 94)
        Me.inactuser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.inactuser.MaxLength = 20
        Me.inactuser.Name = "inactuser"
        Me.inactuser.ReadOnly = True
        Me.inactuser.Size = New System.Drawing.Size(152, 28)
        Me.inactuser.TabIndex = 255
        Me.inactuser.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'inactdttm
        '
        Me.inactdttm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.inactdttm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.inactdttm.BackColor = System.Drawing.Color.White
        Me.inactdttm.Enabled = False
        Me.inactdttm.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inactdttm.ForeColor = System.Drawing.Color.Black
        Me.inactdttm.Location = New System.Drawing.Point(916, 94)
        Me.inactdttm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.inactdttm.MaxLength = 20
        Me.inactdttm.Name = "inactdttm"
        Me.inactdttm.ReadOnly = True
        Me.inactdttm.Size = New System.Drawing.Size(202, 28)
        Me.inactdttm.TabIndex = 254
        Me.inactdttm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Inactive
        '
        Me.Inactive.AutoSize = True
        Me.Inactive.Location = New System.Drawing.Point(648, 98)
        Me.Inactive.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Inactive.Name = "Inactive"
        Me.Inactive.Size = New System.Drawing.Size(90, 24)
        Me.Inactive.TabIndex = 253
        Me.Inactive.Text = "Inactive"
        Me.Inactive.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(46, 100)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(169, 20)
        Me.Label23.TabIndex = 177
        Me.Label23.Text = "Cancelled/Deleted By :"
        '
        'cancuser
        '
        Me.cancuser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cancuser.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cancuser.BackColor = System.Drawing.Color.White
        Me.cancuser.Enabled = False
        Me.cancuser.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancuser.ForeColor = System.Drawing.Color.Black
        Me.cancuser.Location = New System.Drawing.Point(234, 94)
        Me.cancuser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cancuser.MaxLength = 20
        Me.cancuser.Name = "cancuser"
        Me.cancuser.ReadOnly = True
        Me.cancuser.Size = New System.Drawing.Size(152, 28)
        Me.cancuser.TabIndex = 176
        '
        'cancdttm
        '
        Me.cancdttm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cancdttm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cancdttm.BackColor = System.Drawing.Color.White
        Me.cancdttm.Enabled = False
        Me.cancdttm.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancdttm.ForeColor = System.Drawing.Color.Black
        Me.cancdttm.Location = New System.Drawing.Point(398, 94)
        Me.cancdttm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cancdttm.MaxLength = 20
        Me.cancdttm.Name = "cancdttm"
        Me.cancdttm.ReadOnly = True
        Me.cancdttm.Size = New System.Drawing.Size(202, 28)
        Me.cancdttm.TabIndex = 175
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(38, 63)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(181, 20)
        Me.Label24.TabIndex = 174
        Me.Label24.Text = "Last Entered/Edited By :"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(124, 26)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 20)
        Me.Label25.TabIndex = 173
        Me.Label25.Text = "Entered By :"
        '
        'updtuser
        '
        Me.updtuser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.updtuser.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.updtuser.BackColor = System.Drawing.Color.White
        Me.updtuser.Enabled = False
        Me.updtuser.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updtuser.ForeColor = System.Drawing.Color.Black
        Me.updtuser.Location = New System.Drawing.Point(234, 57)
        Me.updtuser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.updtuser.MaxLength = 20
        Me.updtuser.Name = "updtuser"
        Me.updtuser.ReadOnly = True
        Me.updtuser.Size = New System.Drawing.Size(152, 28)
        Me.updtuser.TabIndex = 172
        '
        'updtdttm
        '
        Me.updtdttm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.updtdttm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.updtdttm.BackColor = System.Drawing.Color.White
        Me.updtdttm.Enabled = False
        Me.updtdttm.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updtdttm.ForeColor = System.Drawing.Color.Black
        Me.updtdttm.Location = New System.Drawing.Point(398, 57)
        Me.updtdttm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.updtdttm.MaxLength = 20
        Me.updtdttm.Name = "updtdttm"
        Me.updtdttm.ReadOnly = True
        Me.updtdttm.Size = New System.Drawing.Size(202, 28)
        Me.updtdttm.TabIndex = 171
        '
        'entruser
        '
        Me.entruser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.entruser.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.entruser.BackColor = System.Drawing.Color.White
        Me.entruser.Enabled = False
        Me.entruser.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.entruser.ForeColor = System.Drawing.Color.Black
        Me.entruser.Location = New System.Drawing.Point(234, 20)
        Me.entruser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.entruser.MaxLength = 20
        Me.entruser.Name = "entruser"
        Me.entruser.ReadOnly = True
        Me.entruser.Size = New System.Drawing.Size(152, 28)
        Me.entruser.TabIndex = 170
        '
        'entrdttm
        '
        Me.entrdttm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.entrdttm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.entrdttm.BackColor = System.Drawing.Color.White
        Me.entrdttm.Enabled = False
        Me.entrdttm.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.entrdttm.ForeColor = System.Drawing.Color.Black
        Me.entrdttm.Location = New System.Drawing.Point(398, 20)
        Me.entrdttm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.entrdttm.MaxLength = 20
        Me.entrdttm.Name = "entrdttm"
        Me.entrdttm.ReadOnly = True
        Me.entrdttm.Size = New System.Drawing.Size(202, 28)
        Me.entrdttm.TabIndex = 169
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Lavender
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.userid)
        Me.Panel2.Controls.Add(Me.islocked)
        Me.Panel2.Controls.Add(Me.isCancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(4, 5)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1481, 52)
        Me.Panel2.TabIndex = 172
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 20)
        Me.Label2.TabIndex = 244
        Me.Label2.Text = "User Id :"
        '
        'userid
        '
        Me.userid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.userid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.userid.BackColor = System.Drawing.Color.White
        Me.userid.Enabled = False
        Me.userid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.userid.Location = New System.Drawing.Point(135, 11)
        Me.userid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.userid.MaxLength = 10
        Me.userid.Name = "userid"
        Me.userid.Size = New System.Drawing.Size(193, 30)
        Me.userid.TabIndex = 243
        '
        'islocked
        '
        Me.islocked.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.islocked.AutoSize = True
        Me.islocked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.islocked.ForeColor = System.Drawing.Color.Red
        Me.islocked.Location = New System.Drawing.Point(1184, 18)
        Me.islocked.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.islocked.Name = "islocked"
        Me.islocked.Size = New System.Drawing.Size(111, 20)
        Me.islocked.TabIndex = 242
        Me.islocked.Text = "* LOCKED *"
        Me.islocked.Visible = False
        '
        'isCancel
        '
        Me.isCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.isCancel.AutoSize = True
        Me.isCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isCancel.ForeColor = System.Drawing.Color.Red
        Me.isCancel.Location = New System.Drawing.Point(1304, 18)
        Me.isCancel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.isCancel.Name = "isCancel"
        Me.isCancel.Size = New System.Drawing.Size(146, 20)
        Me.isCancel.TabIndex = 241
        Me.isCancel.Text = "* CANCELLED *"
        Me.isCancel.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Lavender
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(4, 789)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1481, 62)
        Me.Panel4.TabIndex = 170
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 912)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(1497, 25)
        Me.ToolStrip2.TabIndex = 381
        Me.ToolStrip2.TabStop = True
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel4.LinkColor = System.Drawing.Color.Navy
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel4.Text = "Rel."
        '
        'ADUserMang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1497, 937)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ADUserMang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Profile"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
