<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F))
        Me.pLogin = New System.Windows.Forms.Panel
        Me.cbxIDRemember = New System.Windows.Forms.CheckBox
        Me.lVerLogin = New System.Windows.Forms.Label
        Me.lpwdec = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.btnLogin = New System.Windows.Forms.ToolStripButton
        Me.btnLoginTest = New System.Windows.Forms.ToolStripButton
        Me.btnDat2 = New System.Windows.Forms.ToolStripButton
        Me.tbPW = New System.Windows.Forms.TextBox
        Me.tbID = New System.Windows.Forms.TextBox
        Me.lLogin2 = New System.Windows.Forms.Label
        Me.lLogin1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lAdmin = New System.Windows.Forms.ToolStripStatusLabel
        Me.lTOD = New System.Windows.Forms.ToolStripStatusLabel
        Me.lVer = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnMenu = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnDat3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lSiz = New System.Windows.Forms.ToolStripStatusLabel
        Me.tTOD = New System.Windows.Forms.Timer(Me.components)
        Me.Split = New System.Windows.Forms.SplitContainer
        Me.dgU = New LorbeVan.uc__ancestor_dg
        Me.SplitB = New System.Windows.Forms.SplitContainer
        Me.dgL = New LorbeVan.uc__ancestor_dg
        Me.dgP = New LorbeVan.uc__ancestor_dg
        Me.pMenu = New System.Windows.Forms.Panel
        Me.btnPWChange1 = New System.Windows.Forms.PictureBox
        Me.btnPnlDelete1 = New System.Windows.Forms.PictureBox
        Me.btnPnlEdit1 = New System.Windows.Forms.PictureBox
        Me.btnPnlAdd1 = New System.Windows.Forms.PictureBox
        Me.btnPWChange2 = New System.Windows.Forms.Label
        Me.btnPnlDelete2 = New System.Windows.Forms.Label
        Me.btnPnlEdit2 = New System.Windows.Forms.Label
        Me.btnPnlAdd2 = New System.Windows.Forms.Label
        Me.btnDat1 = New System.Windows.Forms.Button
        Me.pDat = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pEdit = New LorbeVan.uc_admin
        Me.pLogin.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Split.Panel1.SuspendLayout()
        Me.Split.Panel2.SuspendLayout()
        Me.Split.SuspendLayout()
        Me.SplitB.Panel1.SuspendLayout()
        Me.SplitB.Panel2.SuspendLayout()
        Me.SplitB.SuspendLayout()
        Me.pMenu.SuspendLayout()
        CType(Me.btnPWChange1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPnlDelete1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPnlEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPnlAdd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pDat.SuspendLayout()
        Me.SuspendLayout()
        '
        'pLogin
        '
        Me.pLogin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pLogin.Controls.Add(Me.cbxIDRemember)
        Me.pLogin.Controls.Add(Me.lVerLogin)
        Me.pLogin.Controls.Add(Me.lpwdec)
        Me.pLogin.Controls.Add(Me.ToolStrip1)
        Me.pLogin.Controls.Add(Me.tbPW)
        Me.pLogin.Controls.Add(Me.tbID)
        Me.pLogin.Controls.Add(Me.lLogin2)
        Me.pLogin.Controls.Add(Me.lLogin1)
        Me.pLogin.Location = New System.Drawing.Point(9, 11)
        Me.pLogin.Name = "pLogin"
        Me.pLogin.Size = New System.Drawing.Size(325, 187)
        Me.pLogin.TabIndex = 0
        '
        'cbxIDRemember
        '
        Me.cbxIDRemember.ForeColor = System.Drawing.Color.Navy
        Me.cbxIDRemember.Location = New System.Drawing.Point(23, 129)
        Me.cbxIDRemember.Name = "cbxIDRemember"
        Me.cbxIDRemember.Size = New System.Drawing.Size(201, 17)
        Me.cbxIDRemember.TabIndex = 5
        Me.cbxIDRemember.Text = "Rember this ID"
        Me.cbxIDRemember.UseVisualStyleBackColor = True
        '
        'lVerLogin
        '
        Me.lVerLogin.ForeColor = System.Drawing.Color.Gray
        Me.lVerLogin.Location = New System.Drawing.Point(222, 4)
        Me.lVerLogin.Name = "lVerLogin"
        Me.lVerLogin.Size = New System.Drawing.Size(100, 15)
        Me.lVerLogin.TabIndex = 4
        Me.lVerLogin.Text = "V5.0.00"
        Me.lVerLogin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lpwdec
        '
        Me.lpwdec.AutoSize = True
        Me.lpwdec.Location = New System.Drawing.Point(200, 148)
        Me.lpwdec.Name = "lpwdec"
        Me.lpwdec.Size = New System.Drawing.Size(39, 13)
        Me.lpwdec.TabIndex = 3
        Me.lpwdec.Text = "pwdec"
        Me.lpwdec.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btnLogin, Me.btnLoginTest, Me.btnDat2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 161)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(325, 26)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(13, 23)
        Me.ToolStripLabel1.Text = "  "
        '
        'btnLogin
        '
        Me.btnLogin.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLogin.ForeColor = System.Drawing.Color.Navy
        Me.btnLogin.Image = My.Resources.Resources._continue
        Me.btnLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLogin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(69, 23)
        Me.btnLogin.Text = "Login   "
        '
        'btnLoginTest
        '
        Me.btnLoginTest.Image = CType(resources.GetObject("btnLoginTest.Image"), System.Drawing.Image)
        Me.btnLoginTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLoginTest.Name = "btnLoginTest"
        Me.btnLoginTest.Size = New System.Drawing.Size(82, 23)
        Me.btnLoginTest.Text = "Login Test"
        '
        'btnDat2
        '
        Me.btnDat2.Image = CType(resources.GetObject("btnDat2.Image"), System.Drawing.Image)
        Me.btnDat2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDat2.Name = "btnDat2"
        Me.btnDat2.Size = New System.Drawing.Size(51, 23)
        Me.btnDat2.Text = "Data"
        '
        'tbPW
        '
        Me.tbPW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbPW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPW.Location = New System.Drawing.Point(23, 97)
        Me.tbPW.Name = "tbPW"
        Me.tbPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPW.Size = New System.Drawing.Size(270, 20)
        Me.tbPW.TabIndex = 2
        '
        'tbID
        '
        Me.tbID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbID.Location = New System.Drawing.Point(23, 52)
        Me.tbID.Name = "tbID"
        Me.tbID.Size = New System.Drawing.Size(270, 20)
        Me.tbID.TabIndex = 1
        '
        'lLogin2
        '
        Me.lLogin2.ForeColor = System.Drawing.Color.Navy
        Me.lLogin2.Location = New System.Drawing.Point(23, 83)
        Me.lLogin2.Name = "lLogin2"
        Me.lLogin2.Size = New System.Drawing.Size(270, 13)
        Me.lLogin2.TabIndex = 0
        Me.lLogin2.Text = "Enter Password"
        '
        'lLogin1
        '
        Me.lLogin1.ForeColor = System.Drawing.Color.Navy
        Me.lLogin1.Location = New System.Drawing.Point(23, 36)
        Me.lLogin1.Name = "lLogin1"
        Me.lLogin1.Size = New System.Drawing.Size(270, 13)
        Me.lLogin1.TabIndex = 0
        Me.lLogin1.Text = "Enter or Scan ID"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lAdmin, Me.lTOD, Me.lVer, Me.btnMenu, Me.btnDat3, Me.lSiz})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 763)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1002, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lAdmin
        '
        Me.lAdmin.Image = My.Resources.Resources.i_key
        Me.lAdmin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lAdmin.Margin = New System.Windows.Forms.Padding(5, 3, 0, 2)
        Me.lAdmin.Name = "lAdmin"
        Me.lAdmin.Size = New System.Drawing.Size(16, 17)
        Me.lAdmin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lTOD
        '
        Me.lTOD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lTOD.ForeColor = System.Drawing.Color.DimGray
        Me.lTOD.Name = "lTOD"
        Me.lTOD.Size = New System.Drawing.Size(834, 17)
        Me.lTOD.Spring = True
        Me.lTOD.Text = "time of day"
        '
        'lVer
        '
        Me.lVer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lVer.ForeColor = System.Drawing.Color.DarkGray
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(53, 17)
        Me.lVer.Text = "V5.N.NN"
        '
        'btnMenu
        '
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(18, 17)
        Me.btnMenu.Text = "M"
        '
        'btnDat3
        '
        Me.btnDat3.Name = "btnDat3"
        Me.btnDat3.Size = New System.Drawing.Size(15, 17)
        Me.btnDat3.Text = "D"
        '
        'lSiz
        '
        Me.lSiz.Name = "lSiz"
        Me.lSiz.Size = New System.Drawing.Size(46, 17)
        Me.lSiz.Text = "000:000"
        '
        'tTOD
        '
        Me.tTOD.Enabled = True
        Me.tTOD.Interval = 500
        '
        'Split
        '
        Me.Split.BackColor = System.Drawing.Color.SteelBlue
        Me.Split.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split.Location = New System.Drawing.Point(0, 0)
        Me.Split.Name = "Split"
        Me.Split.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Split.Panel1
        '
        Me.Split.Panel1.Controls.Add(Me.dgU)
        '
        'Split.Panel2
        '
        Me.Split.Panel2.Controls.Add(Me.SplitB)
        Me.Split.Size = New System.Drawing.Size(279, 429)
        Me.Split.SplitterDistance = 212
        Me.Split.SplitterWidth = 5
        Me.Split.TabIndex = 3
        '
        'dgU
        '
        Me.dgU.BackColor = System.Drawing.Color.Thistle
        Me.dgU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgU.Location = New System.Drawing.Point(0, 0)
        Me.dgU.Margin = New System.Windows.Forms.Padding(0)
        Me.dgU.Name = "dgU"
        Me.dgU.Size = New System.Drawing.Size(279, 212)
        Me.dgU.TabIndex = 0
        '
        'SplitB
        '
        Me.SplitB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitB.Location = New System.Drawing.Point(0, 0)
        Me.SplitB.Name = "SplitB"
        Me.SplitB.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitB.Panel1
        '
        Me.SplitB.Panel1.Controls.Add(Me.dgL)
        '
        'SplitB.Panel2
        '
        Me.SplitB.Panel2.Controls.Add(Me.dgP)
        Me.SplitB.Size = New System.Drawing.Size(279, 212)
        Me.SplitB.SplitterDistance = 97
        Me.SplitB.SplitterWidth = 5
        Me.SplitB.TabIndex = 0
        '
        'dgL
        '
        Me.dgL.BackColor = System.Drawing.Color.Thistle
        Me.dgL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgL.Location = New System.Drawing.Point(0, 0)
        Me.dgL.Margin = New System.Windows.Forms.Padding(0)
        Me.dgL.Name = "dgL"
        Me.dgL.Size = New System.Drawing.Size(279, 97)
        Me.dgL.TabIndex = 0
        '
        'dgP
        '
        Me.dgP.BackColor = System.Drawing.Color.Thistle
        Me.dgP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgP.Location = New System.Drawing.Point(0, 0)
        Me.dgP.Margin = New System.Windows.Forms.Padding(0)
        Me.dgP.Name = "dgP"
        Me.dgP.Size = New System.Drawing.Size(279, 110)
        Me.dgP.TabIndex = 0
        '
        'pMenu
        '
        Me.pMenu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pMenu.Controls.Add(Me.btnPWChange1)
        Me.pMenu.Controls.Add(Me.btnPnlDelete1)
        Me.pMenu.Controls.Add(Me.btnPnlEdit1)
        Me.pMenu.Controls.Add(Me.btnPnlAdd1)
        Me.pMenu.Controls.Add(Me.btnPWChange2)
        Me.pMenu.Controls.Add(Me.btnPnlDelete2)
        Me.pMenu.Controls.Add(Me.btnPnlEdit2)
        Me.pMenu.Controls.Add(Me.btnPnlAdd2)
        Me.pMenu.Controls.Add(Me.btnDat1)
        Me.pMenu.Location = New System.Drawing.Point(341, 12)
        Me.pMenu.Name = "pMenu"
        Me.pMenu.Size = New System.Drawing.Size(325, 170)
        Me.pMenu.TabIndex = 4
        Me.pMenu.Visible = False
        '
        'btnPWChange1
        '
        Me.btnPWChange1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPWChange1.Image = My.Resources.Resources.i_key
        Me.btnPWChange1.InitialImage = Nothing
        Me.btnPWChange1.Location = New System.Drawing.Point(86, 126)
        Me.btnPWChange1.Name = "btnPWChange1"
        Me.btnPWChange1.Size = New System.Drawing.Size(22, 24)
        Me.btnPWChange1.TabIndex = 6
        Me.btnPWChange1.TabStop = False
        '
        'btnPnlDelete1
        '
        Me.btnPnlDelete1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPnlDelete1.Image = My.Resources.Resources.user_delete
        Me.btnPnlDelete1.Location = New System.Drawing.Point(71, 89)
        Me.btnPnlDelete1.Name = "btnPnlDelete1"
        Me.btnPnlDelete1.Size = New System.Drawing.Size(37, 26)
        Me.btnPnlDelete1.TabIndex = 6
        Me.btnPnlDelete1.TabStop = False
        '
        'btnPnlEdit1
        '
        Me.btnPnlEdit1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPnlEdit1.Image = My.Resources.Resources.user_change
        Me.btnPnlEdit1.Location = New System.Drawing.Point(80, 54)
        Me.btnPnlEdit1.Name = "btnPnlEdit1"
        Me.btnPnlEdit1.Size = New System.Drawing.Size(28, 27)
        Me.btnPnlEdit1.TabIndex = 6
        Me.btnPnlEdit1.TabStop = False
        '
        'btnPnlAdd1
        '
        Me.btnPnlAdd1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPnlAdd1.Image = My.Resources.Resources.new_user
        Me.btnPnlAdd1.Location = New System.Drawing.Point(66, 19)
        Me.btnPnlAdd1.Name = "btnPnlAdd1"
        Me.btnPnlAdd1.Size = New System.Drawing.Size(42, 29)
        Me.btnPnlAdd1.TabIndex = 6
        Me.btnPnlAdd1.TabStop = False
        '
        'btnPWChange2
        '
        Me.btnPWChange2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPWChange2.ForeColor = System.Drawing.Color.Navy
        Me.btnPWChange2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPWChange2.Location = New System.Drawing.Point(114, 132)
        Me.btnPWChange2.Name = "btnPWChange2"
        Me.btnPWChange2.Size = New System.Drawing.Size(195, 13)
        Me.btnPWChange2.TabIndex = 5
        Me.btnPWChange2.Text = "Change Password"
        Me.btnPWChange2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPnlDelete2
        '
        Me.btnPnlDelete2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPnlDelete2.ForeColor = System.Drawing.Color.Navy
        Me.btnPnlDelete2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPnlDelete2.Location = New System.Drawing.Point(114, 96)
        Me.btnPnlDelete2.Name = "btnPnlDelete2"
        Me.btnPnlDelete2.Size = New System.Drawing.Size(195, 13)
        Me.btnPnlDelete2.TabIndex = 5
        Me.btnPnlDelete2.Text = "Delete User"
        Me.btnPnlDelete2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPnlEdit2
        '
        Me.btnPnlEdit2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPnlEdit2.ForeColor = System.Drawing.Color.Navy
        Me.btnPnlEdit2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPnlEdit2.Location = New System.Drawing.Point(114, 61)
        Me.btnPnlEdit2.Name = "btnPnlEdit2"
        Me.btnPnlEdit2.Size = New System.Drawing.Size(195, 13)
        Me.btnPnlEdit2.TabIndex = 5
        Me.btnPnlEdit2.Text = "Modify User"
        Me.btnPnlEdit2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPnlAdd2
        '
        Me.btnPnlAdd2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPnlAdd2.ForeColor = System.Drawing.Color.Navy
        Me.btnPnlAdd2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPnlAdd2.Location = New System.Drawing.Point(114, 27)
        Me.btnPnlAdd2.Name = "btnPnlAdd2"
        Me.btnPnlAdd2.Size = New System.Drawing.Size(195, 13)
        Me.btnPnlAdd2.TabIndex = 5
        Me.btnPnlAdd2.Text = "Add User"
        Me.btnPnlAdd2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDat1
        '
        Me.btnDat1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnDat1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDat1.Font = New System.Drawing.Font("Courier New", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDat1.Location = New System.Drawing.Point(1, 153)
        Me.btnDat1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDat1.Name = "btnDat1"
        Me.btnDat1.Size = New System.Drawing.Size(32, 16)
        Me.btnDat1.TabIndex = 4
        Me.btnDat1.Text = "dat"
        Me.btnDat1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDat1.UseVisualStyleBackColor = False
        '
        'pDat
        '
        Me.pDat.Controls.Add(Me.Split)
        Me.pDat.Location = New System.Drawing.Point(723, 15)
        Me.pDat.Name = "pDat"
        Me.pDat.Size = New System.Drawing.Size(279, 429)
        Me.pDat.TabIndex = 5
        '
        'pEdit
        '
        Me.pEdit.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pEdit.Location = New System.Drawing.Point(0, 99)
        Me.pEdit.Name = "pEdit"
        Me.pEdit.Size = New System.Drawing.Size(689, 660)
        Me.pEdit.TabIndex = 1
        '
        'F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1002, 785)
        Me.Controls.Add(Me.pLogin)
        Me.Controls.Add(Me.pDat)
        Me.Controls.Add(Me.pEdit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LorbeVan"
        Me.pLogin.ResumeLayout(False)
        Me.pLogin.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Split.Panel1.ResumeLayout(False)
        Me.Split.Panel2.ResumeLayout(False)
        Me.Split.ResumeLayout(False)
        Me.SplitB.Panel1.ResumeLayout(False)
        Me.SplitB.Panel2.ResumeLayout(False)
        Me.SplitB.ResumeLayout(False)
        Me.pMenu.ResumeLayout(False)
        CType(Me.btnPWChange1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPnlDelete1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPnlEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPnlAdd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pDat.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pLogin As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbPW As System.Windows.Forms.TextBox
    Friend WithEvents tbID As System.Windows.Forms.TextBox
    Friend WithEvents lLogin2 As System.Windows.Forms.Label
    Friend WithEvents lLogin1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pEdit As uc_admin
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lVer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lTOD As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tTOD As System.Windows.Forms.Timer
    Friend WithEvents Split As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitB As System.Windows.Forms.SplitContainer
    Friend WithEvents dgU As uc__ancestor_dg
    Friend WithEvents dgL As uc__ancestor_dg
    Friend WithEvents dgP As uc__ancestor_dg
    Friend WithEvents lAdmin As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnLoginTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents lpwdec As System.Windows.Forms.Label
    Friend WithEvents pMenu As System.Windows.Forms.Panel
    Friend WithEvents lVerLogin As System.Windows.Forms.Label
    Friend WithEvents btnDat1 As System.Windows.Forms.Button
    Friend WithEvents pDat As System.Windows.Forms.Panel
    Friend WithEvents btnMenu As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnDat2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDat3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cbxIDRemember As System.Windows.Forms.CheckBox
    Friend WithEvents lSiz As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnPnlAdd2 As System.Windows.Forms.Label
    Friend WithEvents btnPnlAdd1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPWChange1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPnlDelete1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPnlEdit1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPWChange2 As System.Windows.Forms.Label
    Friend WithEvents btnPnlDelete2 As System.Windows.Forms.Label
    Friend WithEvents btnPnlEdit2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
