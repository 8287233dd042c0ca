<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_hist
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnRpt = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tlp = New System.Windows.Forms.TableLayoutPanel
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.lCert = New System.Windows.Forms.Label
        Me.lLastl = New System.Windows.Forms.Label
        Me.lGroup2 = New System.Windows.Forms.Label
        Me.lRetl = New System.Windows.Forms.Label
        Me.lGroup1 = New System.Windows.Forms.Label
        Me.lExpl = New System.Windows.Forms.Label
        Me.lExp = New System.Windows.Forms.Label
        Me.lPerl = New System.Windows.Forms.Label
        Me.lLast = New System.Windows.Forms.Label
        Me.lGroup2l = New System.Windows.Forms.Label
        Me.lPer = New System.Windows.Forms.Label
        Me.lGroup1l = New System.Windows.Forms.Label
        Me.lRet = New System.Windows.Forms.Label
        Me.lCertL = New System.Windows.Forms.Label
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.lStatus = New System.Windows.Forms.Label
        Me.lUidl = New System.Windows.Forms.Label
        Me.lReql = New System.Windows.Forms.Label
        Me.lShil = New System.Windows.Forms.Label
        Me.lReq = New System.Windows.Forms.Label
        Me.lTidl = New System.Windows.Forms.Label
        Me.lStatusl = New System.Windows.Forms.Label
        Me.lDepl = New System.Windows.Forms.Label
        Me.lUid = New System.Windows.Forms.Label
        Me.lShi = New System.Windows.Forms.Label
        Me.lDep = New System.Windows.Forms.Label
        Me.lTid = New System.Windows.Forms.Label
        Me.pnl = New System.Windows.Forms.Panel
        Me.btnP3 = New System.Windows.Forms.Label
        Me.tsLeaveEdit = New System.Windows.Forms.ToolStrip
        Me.btnLogin = New System.Windows.Forms.ToolStripButton
        Me.btnLeaveEdit = New System.Windows.Forms.ToolStripButton
        Me.pnlLine = New System.Windows.Forms.Panel
        Me.btnP2 = New System.Windows.Forms.Label
        Me.btnP1 = New System.Windows.Forms.Label
        Me.lTitle1 = New System.Windows.Forms.Label
        Me.dgTC = New FentaNo.uo_DGV
        Me.dgl = New FentaNo.uo_DGV
        Me.dg = New FentaNo.uo_DGV
        Me.lTCDTl = New System.Windows.Forms.Label
        Me.lTCDT = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tlp.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnl.SuspendLayout()
        Me.tsLeaveEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRpt})
        Me.ToolStrip1.Location = New System.Drawing.Point(245, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(232, 24)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnRpt
        '
        Me.btnRpt.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRpt.ForeColor = System.Drawing.Color.Navy
        Me.btnRpt.Image = My.Resources.Resources.it5_btn_report
        Me.btnRpt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRpt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRpt.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.btnRpt.Name = "btnRpt"
        Me.btnRpt.Size = New System.Drawing.Size(97, 21)
        Me.btnRpt.Text = "Reports"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tlp)
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(477, 121)
        Me.Panel1.TabIndex = 3
        '
        'tlp
        '
        Me.tlp.ColumnCount = 2
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Controls.Add(Me.pnlRight, 1, 0)
        Me.tlp.Controls.Add(Me.pnlLeft, 0, 0)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 1
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Size = New System.Drawing.Size(475, 119)
        Me.tlp.TabIndex = 38
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.lCert)
        Me.pnlRight.Controls.Add(Me.lLastl)
        Me.pnlRight.Controls.Add(Me.lGroup2)
        Me.pnlRight.Controls.Add(Me.lRetl)
        Me.pnlRight.Controls.Add(Me.lGroup1)
        Me.pnlRight.Controls.Add(Me.lExpl)
        Me.pnlRight.Controls.Add(Me.lExp)
        Me.pnlRight.Controls.Add(Me.lPerl)
        Me.pnlRight.Controls.Add(Me.lLast)
        Me.pnlRight.Controls.Add(Me.lGroup2l)
        Me.pnlRight.Controls.Add(Me.lPer)
        Me.pnlRight.Controls.Add(Me.lGroup1l)
        Me.pnlRight.Controls.Add(Me.lRet)
        Me.pnlRight.Controls.Add(Me.lCertL)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(200, 0)
        Me.pnlRight.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(275, 119)
        Me.pnlRight.TabIndex = 1
        '
        'lCert
        '
        Me.lCert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lCert.Location = New System.Drawing.Point(124, 97)
        Me.lCert.Name = "lCert"
        Me.lCert.Size = New System.Drawing.Size(148, 13)
        Me.lCert.TabIndex = 1
        Me.lCert.Text = "Cert"
        Me.lCert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lLastl
        '
        Me.lLastl.ForeColor = System.Drawing.Color.Navy
        Me.lLastl.Location = New System.Drawing.Point(3, 8)
        Me.lLastl.Name = "lLastl"
        Me.lLastl.Size = New System.Drawing.Size(123, 13)
        Me.lLastl.TabIndex = 0
        Me.lLastl.Text = "Last Test"
        Me.lLastl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lGroup2
        '
        Me.lGroup2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lGroup2.ForeColor = System.Drawing.Color.Black
        Me.lGroup2.Location = New System.Drawing.Point(124, 83)
        Me.lGroup2.Name = "lGroup2"
        Me.lGroup2.Size = New System.Drawing.Size(148, 13)
        Me.lGroup2.TabIndex = 0
        Me.lGroup2.Text = "Group2"
        '
        'lRetl
        '
        Me.lRetl.ForeColor = System.Drawing.Color.Navy
        Me.lRetl.Location = New System.Drawing.Point(3, 38)
        Me.lRetl.Name = "lRetl"
        Me.lRetl.Size = New System.Drawing.Size(123, 13)
        Me.lRetl.TabIndex = 0
        Me.lRetl.Text = "Retest Frequency"
        Me.lRetl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lGroup1
        '
        Me.lGroup1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lGroup1.ForeColor = System.Drawing.Color.Black
        Me.lGroup1.Location = New System.Drawing.Point(124, 68)
        Me.lGroup1.Name = "lGroup1"
        Me.lGroup1.Size = New System.Drawing.Size(148, 13)
        Me.lGroup1.TabIndex = 0
        Me.lGroup1.Text = "Group1"
        '
        'lExpl
        '
        Me.lExpl.ForeColor = System.Drawing.Color.Navy
        Me.lExpl.Location = New System.Drawing.Point(3, 23)
        Me.lExpl.Name = "lExpl"
        Me.lExpl.Size = New System.Drawing.Size(123, 13)
        Me.lExpl.TabIndex = 0
        Me.lExpl.Text = "Expires"
        Me.lExpl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lExp
        '
        Me.lExp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lExp.ForeColor = System.Drawing.Color.Black
        Me.lExp.Location = New System.Drawing.Point(124, 23)
        Me.lExp.Name = "lExp"
        Me.lExp.Size = New System.Drawing.Size(148, 13)
        Me.lExp.TabIndex = 0
        Me.lExp.Text = "HH:MM"
        '
        'lPerl
        '
        Me.lPerl.ForeColor = System.Drawing.Color.Navy
        Me.lPerl.Location = New System.Drawing.Point(3, 53)
        Me.lPerl.Name = "lPerl"
        Me.lPerl.Size = New System.Drawing.Size(123, 13)
        Me.lPerl.TabIndex = 0
        Me.lPerl.Text = "Periodic"
        Me.lPerl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lLast
        '
        Me.lLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lLast.ForeColor = System.Drawing.Color.Black
        Me.lLast.Location = New System.Drawing.Point(124, 8)
        Me.lLast.Name = "lLast"
        Me.lLast.Size = New System.Drawing.Size(148, 13)
        Me.lLast.TabIndex = 0
        Me.lLast.Text = "HH:MM"
        '
        'lGroup2l
        '
        Me.lGroup2l.ForeColor = System.Drawing.Color.Navy
        Me.lGroup2l.Location = New System.Drawing.Point(3, 83)
        Me.lGroup2l.Name = "lGroup2l"
        Me.lGroup2l.Size = New System.Drawing.Size(123, 13)
        Me.lGroup2l.TabIndex = 0
        Me.lGroup2l.Text = "Group2"
        Me.lGroup2l.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lPer
        '
        Me.lPer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lPer.ForeColor = System.Drawing.Color.Black
        Me.lPer.Location = New System.Drawing.Point(124, 53)
        Me.lPer.Name = "lPer"
        Me.lPer.Size = New System.Drawing.Size(148, 13)
        Me.lPer.TabIndex = 0
        Me.lPer.Text = "Required Test"
        '
        'lGroup1l
        '
        Me.lGroup1l.ForeColor = System.Drawing.Color.Navy
        Me.lGroup1l.Location = New System.Drawing.Point(3, 68)
        Me.lGroup1l.Name = "lGroup1l"
        Me.lGroup1l.Size = New System.Drawing.Size(123, 13)
        Me.lGroup1l.TabIndex = 0
        Me.lGroup1l.Text = "Group1"
        Me.lGroup1l.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lRet
        '
        Me.lRet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lRet.ForeColor = System.Drawing.Color.Black
        Me.lRet.Location = New System.Drawing.Point(124, 38)
        Me.lRet.Name = "lRet"
        Me.lRet.Size = New System.Drawing.Size(148, 13)
        Me.lRet.TabIndex = 0
        Me.lRet.Text = "HH:MM"
        '
        'lCertL
        '
        Me.lCertL.ForeColor = System.Drawing.Color.Navy
        Me.lCertL.Location = New System.Drawing.Point(3, 97)
        Me.lCertL.Name = "lCertL"
        Me.lCertL.Size = New System.Drawing.Size(123, 13)
        Me.lCertL.TabIndex = 2
        Me.lCertL.Text = "Certification Date"
        Me.lCertL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.lTCDT)
        Me.pnlLeft.Controls.Add(Me.lTCDTl)
        Me.pnlLeft.Controls.Add(Me.lStatus)
        Me.pnlLeft.Controls.Add(Me.lUidl)
        Me.pnlLeft.Controls.Add(Me.lReql)
        Me.pnlLeft.Controls.Add(Me.lShil)
        Me.pnlLeft.Controls.Add(Me.lReq)
        Me.pnlLeft.Controls.Add(Me.lTidl)
        Me.pnlLeft.Controls.Add(Me.lStatusl)
        Me.pnlLeft.Controls.Add(Me.lDepl)
        Me.pnlLeft.Controls.Add(Me.lUid)
        Me.pnlLeft.Controls.Add(Me.lShi)
        Me.pnlLeft.Controls.Add(Me.lDep)
        Me.pnlLeft.Controls.Add(Me.lTid)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(200, 119)
        Me.pnlLeft.TabIndex = 0
        '
        'lStatus
        '
        Me.lStatus.ForeColor = System.Drawing.Color.Black
        Me.lStatus.Location = New System.Drawing.Point(82, 8)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(153, 13)
        Me.lStatus.TabIndex = 0
        Me.lStatus.Text = "lStatus"
        '
        'lUidl
        '
        Me.lUidl.ForeColor = System.Drawing.Color.Navy
        Me.lUidl.Location = New System.Drawing.Point(7, 67)
        Me.lUidl.Name = "lUidl"
        Me.lUidl.Size = New System.Drawing.Size(74, 13)
        Me.lUidl.TabIndex = 0
        Me.lUidl.Text = "User ID"
        Me.lUidl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lReql
        '
        Me.lReql.ForeColor = System.Drawing.Color.Navy
        Me.lReql.Location = New System.Drawing.Point(7, 23)
        Me.lReql.Name = "lReql"
        Me.lReql.Size = New System.Drawing.Size(74, 13)
        Me.lReql.TabIndex = 0
        Me.lReql.Text = "Required Test"
        Me.lReql.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lShil
        '
        Me.lShil.ForeColor = System.Drawing.Color.Navy
        Me.lShil.Location = New System.Drawing.Point(7, 52)
        Me.lShil.Name = "lShil"
        Me.lShil.Size = New System.Drawing.Size(74, 13)
        Me.lShil.TabIndex = 0
        Me.lShil.Text = "Shift"
        Me.lShil.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lReq
        '
        Me.lReq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lReq.BackColor = System.Drawing.Color.Transparent
        Me.lReq.ForeColor = System.Drawing.Color.Black
        Me.lReq.Location = New System.Drawing.Point(82, 23)
        Me.lReq.Name = "lReq"
        Me.lReq.Size = New System.Drawing.Size(116, 13)
        Me.lReq.TabIndex = 0
        Me.lReq.Text = "Foot Wrist Other"
        '
        'lTidl
        '
        Me.lTidl.ForeColor = System.Drawing.Color.Navy
        Me.lTidl.Location = New System.Drawing.Point(7, 82)
        Me.lTidl.Name = "lTidl"
        Me.lTidl.Size = New System.Drawing.Size(74, 13)
        Me.lTidl.TabIndex = 0
        Me.lTidl.Text = "Test ID"
        Me.lTidl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lStatusl
        '
        Me.lStatusl.ForeColor = System.Drawing.Color.Navy
        Me.lStatusl.Location = New System.Drawing.Point(7, 8)
        Me.lStatusl.Name = "lStatusl"
        Me.lStatusl.Size = New System.Drawing.Size(74, 13)
        Me.lStatusl.TabIndex = 0
        Me.lStatusl.Text = "Status"
        Me.lStatusl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lDepl
        '
        Me.lDepl.ForeColor = System.Drawing.Color.Navy
        Me.lDepl.Location = New System.Drawing.Point(7, 37)
        Me.lDepl.Name = "lDepl"
        Me.lDepl.Size = New System.Drawing.Size(74, 13)
        Me.lDepl.TabIndex = 0
        Me.lDepl.Text = "Dept"
        Me.lDepl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lUid
        '
        Me.lUid.ForeColor = System.Drawing.Color.Black
        Me.lUid.Location = New System.Drawing.Point(82, 67)
        Me.lUid.Name = "lUid"
        Me.lUid.Size = New System.Drawing.Size(153, 13)
        Me.lUid.TabIndex = 0
        Me.lUid.Text = "UID"
        '
        'lShi
        '
        Me.lShi.ForeColor = System.Drawing.Color.Black
        Me.lShi.Location = New System.Drawing.Point(82, 52)
        Me.lShi.Name = "lShi"
        Me.lShi.Size = New System.Drawing.Size(153, 13)
        Me.lShi.TabIndex = 0
        Me.lShi.Text = "Shift"
        '
        'lDep
        '
        Me.lDep.ForeColor = System.Drawing.Color.Black
        Me.lDep.Location = New System.Drawing.Point(82, 37)
        Me.lDep.Name = "lDep"
        Me.lDep.Size = New System.Drawing.Size(153, 13)
        Me.lDep.TabIndex = 0
        Me.lDep.Text = "Department"
        '
        'lTid
        '
        Me.lTid.ForeColor = System.Drawing.Color.Black
        Me.lTid.Location = New System.Drawing.Point(82, 82)
        Me.lTid.Name = "lTid"
        Me.lTid.Size = New System.Drawing.Size(153, 13)
        Me.lTid.TabIndex = 0
        Me.lTid.Text = "TID"
        '
        'pnl
        '
        Me.pnl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnl.Controls.Add(Me.btnP3)
        Me.pnl.Controls.Add(Me.dgTC)
        Me.pnl.Controls.Add(Me.tsLeaveEdit)
        Me.pnl.Controls.Add(Me.pnlLine)
        Me.pnl.Controls.Add(Me.ToolStrip1)
        Me.pnl.Controls.Add(Me.dgl)
        Me.pnl.Controls.Add(Me.dg)
        Me.pnl.Controls.Add(Me.btnP2)
        Me.pnl.Controls.Add(Me.btnP1)
        Me.pnl.Controls.Add(Me.Panel1)
        Me.pnl.Controls.Add(Me.lTitle1)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.Location = New System.Drawing.Point(0, 0)
        Me.pnl.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(477, 602)
        Me.pnl.TabIndex = 6
        '
        'btnP3
        '
        Me.btnP3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnP3.ForeColor = System.Drawing.Color.Navy
        Me.btnP3.Image = My.Resources.Resources.it5_tab_noselect
        Me.btnP3.Location = New System.Drawing.Point(261, 150)
        Me.btnP3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnP3.Name = "btnP3"
        Me.btnP3.Size = New System.Drawing.Size(130, 24)
        Me.btnP3.TabIndex = 40
        Me.btnP3.Text = "  Time Clock"
        Me.btnP3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnP3.Visible = False
        '
        'tsLeaveEdit
        '
        Me.tsLeaveEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.tsLeaveEdit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsLeaveEdit.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsLeaveEdit.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLeaveEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLogin, Me.btnLeaveEdit})
        Me.tsLeaveEdit.Location = New System.Drawing.Point(0, 577)
        Me.tsLeaveEdit.Name = "tsLeaveEdit"
        Me.tsLeaveEdit.Size = New System.Drawing.Size(477, 25)
        Me.tsLeaveEdit.TabIndex = 38
        Me.tsLeaveEdit.Text = "ToolStrip2"
        '
        'btnLogin
        '
        Me.btnLogin.ForeColor = System.Drawing.Color.Navy
        Me.btnLogin.Image = My.Resources.Resources.it5_arrow_rt
        Me.btnLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLogin.ImageTransparentColor = System.Drawing.Color.White
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(156, 22)
        Me.btnLogin.Text = "Login to Edit Leave Time"
        '
        'btnLeaveEdit
        '
        Me.btnLeaveEdit.ForeColor = System.Drawing.Color.Navy
        Me.btnLeaveEdit.Image = My.Resources.Resources.edit_white
        Me.btnLeaveEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLeaveEdit.ImageTransparentColor = System.Drawing.Color.White
        Me.btnLeaveEdit.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.btnLeaveEdit.Name = "btnLeaveEdit"
        Me.btnLeaveEdit.Size = New System.Drawing.Size(114, 27)
        Me.btnLeaveEdit.Text = "Edit Leave Dates"
        Me.btnLeaveEdit.Visible = False
        '
        'pnlLine
        '
        Me.pnlLine.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlLine.Location = New System.Drawing.Point(41, 180)
        Me.pnlLine.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(128, 4)
        Me.pnlLine.TabIndex = 37
        Me.pnlLine.Visible = False
        '
        'btnP2
        '
        Me.btnP2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnP2.ForeColor = System.Drawing.Color.Navy
        Me.btnP2.Image = My.Resources.Resources.it5_tab_noselect
        Me.btnP2.Location = New System.Drawing.Point(131, 150)
        Me.btnP2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnP2.Name = "btnP2"
        Me.btnP2.Size = New System.Drawing.Size(130, 24)
        Me.btnP2.TabIndex = 5
        Me.btnP2.Text = "  Leave Time"
        Me.btnP2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnP1
        '
        Me.btnP1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnP1.ForeColor = System.Drawing.Color.Navy
        Me.btnP1.Image = My.Resources.Resources.it5_tab_select
        Me.btnP1.Location = New System.Drawing.Point(1, 150)
        Me.btnP1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnP1.Name = "btnP1"
        Me.btnP1.Size = New System.Drawing.Size(130, 24)
        Me.btnP1.TabIndex = 4
        Me.btnP1.Text = "  Recent Test History"
        Me.btnP1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lTitle1
        '
        Me.lTitle1.ForeColor = System.Drawing.Color.Navy
        Me.lTitle1.Image = My.Resources.Resources.it5_tab_select
        Me.lTitle1.Location = New System.Drawing.Point(0, 0)
        Me.lTitle1.Margin = New System.Windows.Forms.Padding(0)
        Me.lTitle1.Name = "lTitle1"
        Me.lTitle1.Size = New System.Drawing.Size(130, 24)
        Me.lTitle1.TabIndex = 5
        Me.lTitle1.Text = "  User Profile"
        Me.lTitle1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgTC
        '
        Me.dgTC._table = Nothing
        Me.dgTC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTC.Location = New System.Drawing.Point(263, 192)
        Me.dgTC.Margin = New System.Windows.Forms.Padding(0)
        Me.dgTC.Name = "dgTC"
        Me.dgTC.Size = New System.Drawing.Size(123, 75)
        Me.dgTC.TabIndex = 39
        Me.dgTC.Visible = False
        '
        'dgl
        '
        Me.dgl._table = Nothing
        Me.dgl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgl.Location = New System.Drawing.Point(131, 192)
        Me.dgl.Margin = New System.Windows.Forms.Padding(0)
        Me.dgl.Name = "dgl"
        Me.dgl.Size = New System.Drawing.Size(123, 75)
        Me.dgl.TabIndex = 6
        '
        'dg
        '
        Me.dg._table = Nothing
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dg.Location = New System.Drawing.Point(1, 192)
        Me.dg.Margin = New System.Windows.Forms.Padding(0)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(123, 75)
        Me.dg.TabIndex = 6
        '
        'lTCDTl
        '
        Me.lTCDTl.ForeColor = System.Drawing.Color.Navy
        Me.lTCDTl.Location = New System.Drawing.Point(7, 97)
        Me.lTCDTl.Name = "lTCDTl"
        Me.lTCDTl.Size = New System.Drawing.Size(74, 13)
        Me.lTCDTl.TabIndex = 1
        Me.lTCDTl.Text = "Last Clock In"
        Me.lTCDTl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lTCDT
        '
        Me.lTCDT.ForeColor = System.Drawing.Color.Black
        Me.lTCDT.Location = New System.Drawing.Point(82, 97)
        Me.lTCDT.Name = "lTCDT"
        Me.lTCDT.Size = New System.Drawing.Size(153, 13)
        Me.lTCDT.TabIndex = 2
        Me.lTCDT.Text = "TID"
        '
        'dlg_hist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(477, 602)
        Me.Controls.Add(Me.pnl)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 300)
        Me.Name = "dlg_hist"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tlp.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnl.ResumeLayout(False)
        Me.pnl.PerformLayout()
        Me.tsLeaveEdit.ResumeLayout(False)
        Me.tsLeaveEdit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRpt As System.Windows.Forms.ToolStripButton
    Friend WithEvents lUidl As System.Windows.Forms.Label
    Friend WithEvents lTidl As System.Windows.Forms.Label
    Friend WithEvents lPerl As System.Windows.Forms.Label
    Friend WithEvents lRetl As System.Windows.Forms.Label
    Friend WithEvents lReql As System.Windows.Forms.Label
    Friend WithEvents lTid As System.Windows.Forms.Label
    Friend WithEvents lUid As System.Windows.Forms.Label
    Friend WithEvents lPer As System.Windows.Forms.Label
    Friend WithEvents lRet As System.Windows.Forms.Label
    Friend WithEvents lReq As System.Windows.Forms.Label
    Friend WithEvents lShil As System.Windows.Forms.Label
    Friend WithEvents lDepl As System.Windows.Forms.Label
    Friend WithEvents lShi As System.Windows.Forms.Label
    Friend WithEvents lDep As System.Windows.Forms.Label
    Friend WithEvents lGroup1l As System.Windows.Forms.Label
    Friend WithEvents lGroup2l As System.Windows.Forms.Label
    Friend WithEvents lGroup2 As System.Windows.Forms.Label
    Friend WithEvents lGroup1 As System.Windows.Forms.Label
    Friend WithEvents lStatus As System.Windows.Forms.Label
    Friend WithEvents lStatusl As System.Windows.Forms.Label
    Friend WithEvents lExpl As System.Windows.Forms.Label
    Friend WithEvents lLastl As System.Windows.Forms.Label
    Friend WithEvents lExp As System.Windows.Forms.Label
    Friend WithEvents lLast As System.Windows.Forms.Label
    Friend WithEvents btnP1 As System.Windows.Forms.Label
    Friend WithEvents lTitle1 As System.Windows.Forms.Label
    Friend WithEvents btnP2 As System.Windows.Forms.Label
    Friend WithEvents lCert As System.Windows.Forms.Label
    Friend WithEvents lCertL As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents dgl As FentaNo.uo_DGV
    Friend WithEvents dg As FentaNo.uo_DGV
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents tsLeaveEdit As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLeaveEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnP3 As System.Windows.Forms.Label
    Friend WithEvents dgTC As FentaNo.uo_DGV
    Friend WithEvents lTCDT As System.Windows.Forms.Label
    Friend WithEvents lTCDTl As System.Windows.Forms.Label
End Class
