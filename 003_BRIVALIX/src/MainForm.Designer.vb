<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
    Me.components = New System.ComponentModel.Container
    Me.TodTimer = New System.Windows.Forms.Timer(Me.components)
    Me.sStrip = New System.Windows.Forms.StatusStrip
    Me.lStat = New System.Windows.Forms.ToolStripStatusLabel
    Me.TodLabel = New System.Windows.Forms.ToolStripStatusLabel
    Me.VersionLabel = New System.Windows.Forms.ToolStripStatusLabel
    Me.pLogin = New System.Windows.Forms.Panel
    Me.pnlLogin = New System.Windows.Forms.Panel
    Me.lTitleLogin = New System.Windows.Forms.Label
    Me.IdBox = New System.Windows.Forms.TextBox
    Me.lLogin1 = New System.Windows.Forms.Label
    Me.cbxIDRemember = New System.Windows.Forms.CheckBox
    Me.lLogin2 = New System.Windows.Forms.Label
    Me.PwdHint = New System.Windows.Forms.Label
    Me.tbPIN = New System.Windows.Forms.TextBox
    Me.pnlStatus = New System.Windows.Forms.Panel
    Me.lLoginTime = New System.Windows.Forms.Label
    Me.lLoginDuration = New System.Windows.Forms.Label
    Me.lDept = New System.Windows.Forms.Label
    Me.lCertE = New System.Windows.Forms.Label
    Me.NextTestValue = New System.Windows.Forms.Label
    Me.LastTestValue = New System.Windows.Forms.Label
    Me.lName = New System.Windows.Forms.Label
    Me.lNameT = New System.Windows.Forms.Label
    Me.lLoginTimet = New System.Windows.Forms.Label
    Me.lLoginDurationt = New System.Windows.Forms.Label
    Me.lDeptt = New System.Windows.Forms.Label
    Me.lCertt = New System.Windows.Forms.Label
    Me.NextTestCaption = New System.Windows.Forms.Label
    Me.LastTestCaption = New System.Windows.Forms.Label
    Me.lTitleStatus = New System.Windows.Forms.Label
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
    Me.lLang = New System.Windows.Forms.ToolStripLabel
    Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
    Me.btnLogin = New System.Windows.Forms.ToolStripButton
    Me.btnLogOut = New System.Windows.Forms.ToolStripButton
    Me.btnPINChange = New System.Windows.Forms.ToolStripButton
    Me.sStrip.SuspendLayout()
    Me.pLogin.SuspendLayout()
    Me.pnlLogin.SuspendLayout()
    Me.pnlStatus.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'TodTimer
    '
    Me.TodTimer.Enabled = True
    Me.TodTimer.Interval = 500
    '
    'sStrip
    '
    Me.sStrip.AutoSize = False
    Me.sStrip.BackColor = System.Drawing.Color.Gainsboro
    Me.sStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lStat, Me.TodLabel, Me.VersionLabel})
    Me.sStrip.Location = New System.Drawing.Point(0, 404)
    Me.sStrip.Name = "sStrip"
    Me.sStrip.Size = New System.Drawing.Size(256, 20)
    Me.sStrip.SizingGrip = False
    Me.sStrip.TabIndex = 19
    Me.sStrip.Text = "StatusStrip1"
    '
    'lStat
    '
    Me.lStat.Name = "lStat"
    Me.lStat.Size = New System.Drawing.Size(26, 15)
    Me.lStat.Text = "stat"
    '
    'TodLabel
    '
    Me.TodLabel.BackColor = System.Drawing.Color.Transparent
    Me.TodLabel.ForeColor = System.Drawing.Color.Navy
    Me.TodLabel.Name = "TodLabel"
    Me.TodLabel.Size = New System.Drawing.Size(191, 15)
    Me.TodLabel.Spring = True
    Me.TodLabel.Text = "tod"
    '
    'VersionLabel
    '
    Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
    Me.VersionLabel.ForeColor = System.Drawing.Color.Gray
    Me.VersionLabel.Name = "VersionLabel"
    Me.VersionLabel.Size = New System.Drawing.Size(24, 15)
    Me.VersionLabel.Text = "Ver"
    '
    'pLogin
    '
    Me.pLogin.BackColor = System.Drawing.Color.WhiteSmoke
    Me.pLogin.Controls.Add(Me.pnlLogin)
    Me.pLogin.Controls.Add(Me.pnlStatus)
    Me.pLogin.Controls.Add(Me.ToolStrip1)
    Me.pLogin.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pLogin.Location = New System.Drawing.Point(0, 0)
    Me.pLogin.Name = "pLogin"
    Me.pLogin.Size = New System.Drawing.Size(256, 404)
    Me.pLogin.TabIndex = 20
    '
    'pnlLogin
    '
    Me.pnlLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.pnlLogin.BackColor = System.Drawing.Color.WhiteSmoke
    Me.pnlLogin.Controls.Add(Me.lTitleLogin)
    Me.pnlLogin.Controls.Add(Me.IdBox)
    Me.pnlLogin.Controls.Add(Me.lLogin1)
    Me.pnlLogin.Controls.Add(Me.cbxIDRemember)
    Me.pnlLogin.Controls.Add(Me.lLogin2)
    Me.pnlLogin.Controls.Add(Me.PwdHint)
    Me.pnlLogin.Controls.Add(Me.tbPIN)
    Me.pnlLogin.Location = New System.Drawing.Point(8, 12)
    Me.pnlLogin.Name = "pnlLogin"
    Me.pnlLogin.Size = New System.Drawing.Size(233, 150)
    Me.pnlLogin.TabIndex = 7
    '
    'lTitleLogin
    '
    Me.lTitleLogin.BackColor = System.Drawing.Color.Gainsboro
    Me.lTitleLogin.Dock = System.Windows.Forms.DockStyle.Top
    Me.lTitleLogin.ForeColor = System.Drawing.Color.Navy
    Me.lTitleLogin.Location = New System.Drawing.Point(0, 0)
    Me.lTitleLogin.Name = "lTitleLogin"
    Me.lTitleLogin.Size = New System.Drawing.Size(233, 21)
    Me.lTitleLogin.TabIndex = 6
    Me.lTitleLogin.Text = "Login"
    Me.lTitleLogin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'IdBox
    '
    Me.IdBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.IdBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.IdBox.Location = New System.Drawing.Point(9, 52)
    Me.IdBox.Name = "IdBox"
    Me.IdBox.Size = New System.Drawing.Size(208, 20)
    Me.IdBox.TabIndex = 0
    '
    'lLogin1
    '
    Me.lLogin1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lLogin1.ForeColor = System.Drawing.Color.Navy
    Me.lLogin1.Location = New System.Drawing.Point(9, 36)
    Me.lLogin1.Name = "lLogin1"
    Me.lLogin1.Size = New System.Drawing.Size(208, 13)
    Me.lLogin1.TabIndex = 0
    Me.lLogin1.Text = "Enter or Scan ID"
    '
    'cbxIDRemember
    '
    Me.cbxIDRemember.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cbxIDRemember.ForeColor = System.Drawing.Color.Navy
    Me.cbxIDRemember.Location = New System.Drawing.Point(9, 113)
    Me.cbxIDRemember.Name = "cbxIDRemember"
    Me.cbxIDRemember.Size = New System.Drawing.Size(208, 17)
    Me.cbxIDRemember.TabIndex = 5
    Me.cbxIDRemember.Text = "Remember ID"
    Me.cbxIDRemember.UseVisualStyleBackColor = True
    '
    'lLogin2
    '
    Me.lLogin2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lLogin2.ForeColor = System.Drawing.Color.Navy
    Me.lLogin2.Location = New System.Drawing.Point(9, 75)
    Me.lLogin2.Name = "lLogin2"
    Me.lLogin2.Size = New System.Drawing.Size(208, 13)
    Me.lLogin2.TabIndex = 0
    Me.lLogin2.Text = "Enter PIN"
    '
    'PwdHint
    '
    Me.PwdHint.AutoSize = True
    Me.PwdHint.Location = New System.Drawing.Point(103, 75)
    Me.PwdHint.Name = "PwdHint"
    Me.PwdHint.Size = New System.Drawing.Size(39, 13)
    Me.PwdHint.TabIndex = 3
    Me.PwdHint.Text = "pwdec"
    Me.PwdHint.Visible = False
    '
    'tbPIN
    '
    Me.tbPIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.tbPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tbPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbPIN.Location = New System.Drawing.Point(9, 89)
    Me.tbPIN.Name = "tbPIN"
    Me.tbPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.tbPIN.Size = New System.Drawing.Size(208, 20)
    Me.tbPIN.TabIndex = 0
    '
    'pnlStatus
    '
    Me.pnlStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.pnlStatus.BackColor = System.Drawing.Color.WhiteSmoke
    Me.pnlStatus.Controls.Add(Me.lLoginTime)
    Me.pnlStatus.Controls.Add(Me.lLoginDuration)
    Me.pnlStatus.Controls.Add(Me.lDept)
    Me.pnlStatus.Controls.Add(Me.lCertE)
    Me.pnlStatus.Controls.Add(Me.NextTestValue)
    Me.pnlStatus.Controls.Add(Me.LastTestValue)
    Me.pnlStatus.Controls.Add(Me.lName)
    Me.pnlStatus.Controls.Add(Me.lNameT)
    Me.pnlStatus.Controls.Add(Me.lLoginTimet)
    Me.pnlStatus.Controls.Add(Me.lLoginDurationt)
    Me.pnlStatus.Controls.Add(Me.lDeptt)
    Me.pnlStatus.Controls.Add(Me.lCertt)
    Me.pnlStatus.Controls.Add(Me.NextTestCaption)
    Me.pnlStatus.Controls.Add(Me.LastTestCaption)
    Me.pnlStatus.Controls.Add(Me.lTitleStatus)
    Me.pnlStatus.Location = New System.Drawing.Point(8, 172)
    Me.pnlStatus.Name = "pnlStatus"
    Me.pnlStatus.Size = New System.Drawing.Size(236, 150)
    Me.pnlStatus.TabIndex = 6
    Me.pnlStatus.Visible = False
    '
    'lLoginTime
    '
    Me.lLoginTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lLoginTime.Location = New System.Drawing.Point(117, 114)
    Me.lLoginTime.Name = "lLoginTime"
    Me.lLoginTime.Size = New System.Drawing.Size(100, 13)
    Me.lLoginTime.TabIndex = 4
    Me.lLoginTime.Text = "-"
    '
    'lLoginDuration
    '
    Me.lLoginDuration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lLoginDuration.Location = New System.Drawing.Point(117, 130)
    Me.lLoginDuration.Name = "lLoginDuration"
    Me.lLoginDuration.Size = New System.Drawing.Size(100, 13)
    Me.lLoginDuration.TabIndex = 4
    Me.lLoginDuration.Text = "-"
    '
    'lDept
    '
    Me.lDept.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lDept.Location = New System.Drawing.Point(117, 91)
    Me.lDept.Name = "lDept"
    Me.lDept.Size = New System.Drawing.Size(100, 13)
    Me.lDept.TabIndex = 4
    Me.lDept.Text = "-"
    '
    'lCertE
    '
    Me.lCertE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lCertE.Location = New System.Drawing.Point(117, 75)
    Me.lCertE.Name = "lCertE"
    Me.lCertE.Size = New System.Drawing.Size(100, 13)
    Me.lCertE.TabIndex = 4
    Me.lCertE.Text = "-"
    '
    'NextTestValue
    '
    Me.NextTestValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.NextTestValue.Location = New System.Drawing.Point(117, 59)
    Me.NextTestValue.Name = "NextTestValue"
    Me.NextTestValue.Size = New System.Drawing.Size(100, 13)
    Me.NextTestValue.TabIndex = 4
    Me.NextTestValue.Text = "-"
    '
    'LastTestValue
    '
    Me.LastTestValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LastTestValue.Location = New System.Drawing.Point(117, 43)
    Me.LastTestValue.Name = "LastTestValue"
    Me.LastTestValue.Size = New System.Drawing.Size(100, 13)
    Me.LastTestValue.TabIndex = 4
    Me.LastTestValue.Text = "-"
    '
    'lName
    '
    Me.lName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lName.Location = New System.Drawing.Point(117, 27)
    Me.lName.Name = "lName"
    Me.lName.Size = New System.Drawing.Size(100, 13)
    Me.lName.TabIndex = 4
    Me.lName.Text = "-"
    '
    'lNameT
    '
    Me.lNameT.ForeColor = System.Drawing.Color.Navy
    Me.lNameT.Location = New System.Drawing.Point(13, 27)
    Me.lNameT.Margin = New System.Windows.Forms.Padding(0)
    Me.lNameT.Name = "lNameT"
    Me.lNameT.Size = New System.Drawing.Size(99, 13)
    Me.lNameT.TabIndex = 3
    Me.lNameT.Text = "Name"
    Me.lNameT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lLoginTimet
    '
    Me.lLoginTimet.ForeColor = System.Drawing.Color.Navy
    Me.lLoginTimet.Location = New System.Drawing.Point(13, 114)
    Me.lLoginTimet.Margin = New System.Windows.Forms.Padding(0)
    Me.lLoginTimet.Name = "lLoginTimet"
    Me.lLoginTimet.Size = New System.Drawing.Size(99, 13)
    Me.lLoginTimet.TabIndex = 2
    Me.lLoginTimet.Text = "Login Time"
    Me.lLoginTimet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lLoginDurationt
    '
    Me.lLoginDurationt.ForeColor = System.Drawing.Color.Navy
    Me.lLoginDurationt.Location = New System.Drawing.Point(13, 130)
    Me.lLoginDurationt.Margin = New System.Windows.Forms.Padding(0)
    Me.lLoginDurationt.Name = "lLoginDurationt"
    Me.lLoginDurationt.Size = New System.Drawing.Size(99, 13)
    Me.lLoginDurationt.TabIndex = 2
    Me.lLoginDurationt.Text = "Elapsed Time"
    Me.lLoginDurationt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lDeptt
    '
    Me.lDeptt.ForeColor = System.Drawing.Color.Navy
    Me.lDeptt.Location = New System.Drawing.Point(13, 91)
    Me.lDeptt.Margin = New System.Windows.Forms.Padding(0)
    Me.lDeptt.Name = "lDeptt"
    Me.lDeptt.Size = New System.Drawing.Size(99, 13)
    Me.lDeptt.TabIndex = 2
    Me.lDeptt.Text = "Dept"
    Me.lDeptt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lCertt
    '
    Me.lCertt.ForeColor = System.Drawing.Color.Navy
    Me.lCertt.Location = New System.Drawing.Point(13, 75)
    Me.lCertt.Margin = New System.Windows.Forms.Padding(0)
    Me.lCertt.Name = "lCertt"
    Me.lCertt.Size = New System.Drawing.Size(99, 13)
    Me.lCertt.TabIndex = 2
    Me.lCertt.Text = "Certification Expires"
    Me.lCertt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'NextTestCaption
    '
    Me.NextTestCaption.ForeColor = System.Drawing.Color.Navy
    Me.NextTestCaption.Location = New System.Drawing.Point(13, 59)
    Me.NextTestCaption.Margin = New System.Windows.Forms.Padding(0)
    Me.NextTestCaption.Name = "NextTestCaption"
    Me.NextTestCaption.Size = New System.Drawing.Size(99, 13)
    Me.NextTestCaption.TabIndex = 1
    Me.NextTestCaption.Text = "Next ESD Test"
    Me.NextTestCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LastTestCaption
    '
    Me.LastTestCaption.ForeColor = System.Drawing.Color.Navy
    Me.LastTestCaption.Location = New System.Drawing.Point(13, 43)
    Me.LastTestCaption.Margin = New System.Windows.Forms.Padding(0)
    Me.LastTestCaption.Name = "LastTestCaption"
    Me.LastTestCaption.Size = New System.Drawing.Size(99, 13)
    Me.LastTestCaption.TabIndex = 1
    Me.LastTestCaption.Text = "Last ESD Test"
    Me.LastTestCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lTitleStatus
    '
    Me.lTitleStatus.BackColor = System.Drawing.Color.Gainsboro
    Me.lTitleStatus.Dock = System.Windows.Forms.DockStyle.Top
    Me.lTitleStatus.ForeColor = System.Drawing.Color.Navy
    Me.lTitleStatus.Location = New System.Drawing.Point(0, 0)
    Me.lTitleStatus.Name = "lTitleStatus"
    Me.lTitleStatus.Size = New System.Drawing.Size(236, 21)
    Me.lTitleStatus.TabIndex = 0
    Me.lTitleStatus.Text = "Current Status"
    Me.lTitleStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'ToolStrip1
    '
    Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
    Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
    Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lLang, Me.ToolStripLabel1, Me.btnLogin, Me.btnLogOut, Me.btnPINChange})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 379)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(256, 25)
    Me.ToolStrip1.TabIndex = 2
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'lLang
    '
    Me.lLang.Name = "lLang"
    Me.lLang.Size = New System.Drawing.Size(30, 22)
    Me.lLang.Text = "lang"
    '
    'ToolStripLabel1
    '
    Me.ToolStripLabel1.Name = "ToolStripLabel1"
    Me.ToolStripLabel1.Size = New System.Drawing.Size(13, 22)
    Me.ToolStripLabel1.Text = "  "
    '
    'btnLogin
    '
    Me.btnLogin.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.btnLogin.ForeColor = System.Drawing.Color.Navy
    Me.btnLogin.Image = Global.BRIVALIX.My.Resources.Resources.it5_arrow_rt
    Me.btnLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnLogin.ImageTransparentColor = System.Drawing.Color.White
    Me.btnLogin.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
    Me.btnLogin.Name = "btnLogin"
    Me.btnLogin.Size = New System.Drawing.Size(56, 22)
    Me.btnLogin.Text = "Login"
    '
    'btnLogOut
    '
    Me.btnLogOut.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.btnLogOut.ForeColor = System.Drawing.Color.Navy
    Me.btnLogOut.Image = Global.BRIVALIX.My.Resources.Resources.it5_arrow_rt
    Me.btnLogOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnLogOut.ImageTransparentColor = System.Drawing.Color.White
    Me.btnLogOut.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
    Me.btnLogOut.Name = "btnLogOut"
    Me.btnLogOut.Size = New System.Drawing.Size(69, 22)
    Me.btnLogOut.Text = "Log Out"
    '
    'btnPINChange
    '
    Me.btnPINChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnPINChange.Image = Global.BRIVALIX.My.Resources.Resources.i_key
    Me.btnPINChange.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnPINChange.Name = "btnPINChange"
    Me.btnPINChange.Size = New System.Drawing.Size(23, 22)
    Me.btnPINChange.Text = "Change PIN"
    Me.btnPINChange.Visible = False
    '
    'MainForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightSteelBlue
    Me.ClientSize = New System.Drawing.Size(256, 424)
    Me.Controls.Add(Me.pLogin)
    Me.Controls.Add(Me.sStrip)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.Name = "MainForm"
    Me.Text = "NORTAREL_Desktop_Access_Control"
    Me.sStrip.ResumeLayout(False)
    Me.sStrip.PerformLayout()
    Me.pLogin.ResumeLayout(False)
    Me.pLogin.PerformLayout()
    Me.pnlLogin.ResumeLayout(False)
    Me.pnlLogin.PerformLayout()
    Me.pnlStatus.ResumeLayout(False)
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents TodTimer As System.Windows.Forms.Timer
  Friend WithEvents sStrip As System.Windows.Forms.StatusStrip
  Friend WithEvents lStat As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents TodLabel As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents VersionLabel As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents pLogin As System.Windows.Forms.Panel
  Friend WithEvents cbxIDRemember As System.Windows.Forms.CheckBox
  Friend WithEvents PwdHint As System.Windows.Forms.Label
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
  Friend WithEvents btnLogin As System.Windows.Forms.ToolStripButton
  Friend WithEvents tbPIN As System.Windows.Forms.TextBox
  Friend WithEvents IdBox As System.Windows.Forms.TextBox
  Friend WithEvents lLogin2 As System.Windows.Forms.Label
  Friend WithEvents lLogin1 As System.Windows.Forms.Label
  Friend WithEvents pnlStatus As System.Windows.Forms.Panel
  Friend WithEvents lNameT As System.Windows.Forms.Label
  Friend WithEvents lDeptt As System.Windows.Forms.Label
  Friend WithEvents lCertt As System.Windows.Forms.Label
  Friend WithEvents NextTestCaption As System.Windows.Forms.Label
  Friend WithEvents LastTestCaption As System.Windows.Forms.Label
  Friend WithEvents lTitleStatus As System.Windows.Forms.Label
  Friend WithEvents lDept As System.Windows.Forms.Label
  Friend WithEvents lCertE As System.Windows.Forms.Label
  Friend WithEvents NextTestValue As System.Windows.Forms.Label
  Friend WithEvents LastTestValue As System.Windows.Forms.Label
  Friend WithEvents lName As System.Windows.Forms.Label
  Friend WithEvents pnlLogin As System.Windows.Forms.Panel
  Friend WithEvents btnLogOut As System.Windows.Forms.ToolStripButton
  Friend WithEvents lLoginDuration As System.Windows.Forms.Label
  Friend WithEvents lLoginDurationt As System.Windows.Forms.Label
  Friend WithEvents lTitleLogin As System.Windows.Forms.Label
  Friend WithEvents lLoginTime As System.Windows.Forms.Label
  Friend WithEvents lLoginTimet As System.Windows.Forms.Label
  Friend WithEvents btnPINChange As System.Windows.Forms.ToolStripButton
  Friend WithEvents lLang As System.Windows.Forms.ToolStripLabel
End Class
