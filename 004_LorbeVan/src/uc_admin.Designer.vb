<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_admin
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pUI = New System.Windows.Forms.Panel
        Me.lUI1 = New System.Windows.Forms.Label
        Me.lUI2 = New System.Windows.Forms.Label
        Me.tbLN = New System.Windows.Forms.TextBox
        Me.lUI3 = New System.Windows.Forms.Label
        Me.tbFN = New System.Windows.Forms.TextBox
        Me.lUI4 = New System.Windows.Forms.Label
        Me.tbMN = New System.Windows.Forms.TextBox
        Me.lUI5 = New System.Windows.Forms.Label
        Me.tbUID = New System.Windows.Forms.TextBox
        Me.lUI6 = New System.Windows.Forms.Label
        Me.tbTID = New System.Windows.Forms.TextBox
        Me.pESD = New System.Windows.Forms.Panel
        Me.lESD1 = New System.Windows.Forms.Label
        Me.rbT01 = New System.Windows.Forms.RadioButton
        Me.rbT20 = New System.Windows.Forms.RadioButton
        Me.rbT21 = New System.Windows.Forms.RadioButton
        Me.rbT00 = New System.Windows.Forms.RadioButton
        Me.rbT33 = New System.Windows.Forms.RadioButton
        Me.rbT99 = New System.Windows.Forms.RadioButton
        Me.rbT95 = New System.Windows.Forms.RadioButton
        Me.pRF = New System.Windows.Forms.Panel
        Me.lRF1 = New System.Windows.Forms.Label
        Me.lRF2 = New System.Windows.Forms.Label
        Me.nudHr = New System.Windows.Forms.NumericUpDown
        Me.lRF3 = New System.Windows.Forms.Label
        Me.nudMin = New System.Windows.Forms.NumericUpDown
        Me.lRF4 = New System.Windows.Forms.Label
        Me.cbxPer = New System.Windows.Forms.CheckBox
        Me.lRF5 = New System.Windows.Forms.Label
        Me.pPIN = New System.Windows.Forms.Panel
        Me.lPIN1 = New System.Windows.Forms.Label
        Me.cbxPIN = New System.Windows.Forms.CheckBox
        Me.lPIN2 = New System.Windows.Forms.Label
        Me.lPIN3 = New System.Windows.Forms.Label
        Me.pCERT = New System.Windows.Forms.Panel
        Me.lCERT1 = New System.Windows.Forms.Label
        Me.cbxCert = New System.Windows.Forms.CheckBox
        Me.dtCert = New System.Windows.Forms.DateTimePicker
        Me.lCERT2 = New System.Windows.Forms.Label
        Me.pGR = New System.Windows.Forms.Panel
        Me.lGR1 = New System.Windows.Forms.Label
        Me.lDeptTitle = New System.Windows.Forms.Label
        Me.cbDept = New System.Windows.Forms.ComboBox
        Me.btnDeptNew = New System.Windows.Forms.Button
        Me.cbxMgr = New System.Windows.Forms.CheckBox
        Me.lGR2 = New System.Windows.Forms.Label
        Me.tbEmail = New System.Windows.Forms.TextBox
        Me.lshiftTitle = New System.Windows.Forms.Label
        Me.cbShift = New System.Windows.Forms.ComboBox
        Me.btnShiftNew = New System.Windows.Forms.Button
        Me.lGroup1Title = New System.Windows.Forms.Label
        Me.cbGroup1 = New System.Windows.Forms.ComboBox
        Me.btnGroup1New = New System.Windows.Forms.Button
        Me.lGroup2Title = New System.Windows.Forms.Label
        Me.cbGroup2 = New System.Windows.Forms.ComboBox
        Me.btnGroup2New = New System.Windows.Forms.Button
        Me.pLT = New System.Windows.Forms.Panel
        Me.lLT1 = New System.Windows.Forms.Label
        Me.dgLeave = New System.Windows.Forms.DataGridView
        Me.tsLeave = New System.Windows.Forms.ToolStrip
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnLeaveAdd = New System.Windows.Forms.ToolStripButton
        Me.btnLeaveDel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.btnReturn = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.btnCancel = New System.Windows.Forms.ToolStripButton
        Me.colDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTyp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pUI.SuspendLayout()
        Me.pESD.SuspendLayout()
        Me.pRF.SuspendLayout()
        Me.pPIN.SuspendLayout()
        Me.pCERT.SuspendLayout()
        Me.pGR.SuspendLayout()
        Me.pLT.SuspendLayout()
        Me.tsLeave.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nudHr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLeave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pUI
        '
        Me.pUI.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pUI.Controls.Add(Me.tbTID)
        Me.pUI.Controls.Add(Me.lUI6)
        Me.pUI.Controls.Add(Me.tbUID)
        Me.pUI.Controls.Add(Me.lUI5)
        Me.pUI.Controls.Add(Me.tbMN)
        Me.pUI.Controls.Add(Me.lUI4)
        Me.pUI.Controls.Add(Me.tbFN)
        Me.pUI.Controls.Add(Me.lUI3)
        Me.pUI.Controls.Add(Me.tbLN)
        Me.pUI.Controls.Add(Me.lUI2)
        Me.pUI.Controls.Add(Me.lUI1)
        Me.pUI.Location = New System.Drawing.Point(8, 8)
        Me.pUI.Name = "pUI"
        Me.pUI.Size = New System.Drawing.Size(330, 172)
        Me.pUI.TabIndex = 1
        '
        'lUI1
        '
        Me.lUI1.BackColor = System.Drawing.Color.SteelBlue
        Me.lUI1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lUI1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lUI1.ForeColor = System.Drawing.Color.White
        Me.lUI1.Location = New System.Drawing.Point(0, 0)
        Me.lUI1.Name = "lUI1"
        Me.lUI1.Size = New System.Drawing.Size(100, 18)
        Me.lUI1.TabIndex = 0
        Me.lUI1.Text = "  Identification"
        Me.lUI1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lUI2
        '
        Me.lUI2.ForeColor = System.Drawing.Color.Navy
        Me.lUI2.Location = New System.Drawing.Point(10, 31)
        Me.lUI2.Name = "lUI2"
        Me.lUI2.Size = New System.Drawing.Size(90, 13)
        Me.lUI2.TabIndex = 0
        Me.lUI2.Text = "Last Name"
        '
        'tbLN
        '
        Me.tbLN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbLN.Location = New System.Drawing.Point(105, 28)
        Me.tbLN.Name = "tbLN"
        Me.tbLN.Size = New System.Drawing.Size(215, 20)
        Me.tbLN.TabIndex = 2
        '
        'lUI3
        '
        Me.lUI3.ForeColor = System.Drawing.Color.Navy
        Me.lUI3.Location = New System.Drawing.Point(10, 59)
        Me.lUI3.Name = "lUI3"
        Me.lUI3.Size = New System.Drawing.Size(90, 13)
        Me.lUI3.TabIndex = 0
        Me.lUI3.Text = "First Name"
        '
        'tbFN
        '
        Me.tbFN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbFN.Location = New System.Drawing.Point(105, 56)
        Me.tbFN.Name = "tbFN"
        Me.tbFN.Size = New System.Drawing.Size(215, 20)
        Me.tbFN.TabIndex = 3
        '
        'lUI4
        '
        Me.lUI4.ForeColor = System.Drawing.Color.Navy
        Me.lUI4.Location = New System.Drawing.Point(10, 87)
        Me.lUI4.Name = "lUI4"
        Me.lUI4.Size = New System.Drawing.Size(90, 13)
        Me.lUI4.TabIndex = 0
        Me.lUI4.Text = "Middle Name"
        '
        'tbMN
        '
        Me.tbMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMN.Location = New System.Drawing.Point(105, 84)
        Me.tbMN.Name = "tbMN"
        Me.tbMN.Size = New System.Drawing.Size(215, 20)
        Me.tbMN.TabIndex = 4
        '
        'lUI5
        '
        Me.lUI5.ForeColor = System.Drawing.Color.Navy
        Me.lUI5.Location = New System.Drawing.Point(10, 115)
        Me.lUI5.Name = "lUI5"
        Me.lUI5.Size = New System.Drawing.Size(90, 13)
        Me.lUI5.TabIndex = 0
        Me.lUI5.Text = "User ID"
        '
        'tbUID
        '
        Me.tbUID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUID.Location = New System.Drawing.Point(105, 112)
        Me.tbUID.Name = "tbUID"
        Me.tbUID.Size = New System.Drawing.Size(215, 20)
        Me.tbUID.TabIndex = 5
        '
        'lUI6
        '
        Me.lUI6.ForeColor = System.Drawing.Color.Navy
        Me.lUI6.Location = New System.Drawing.Point(10, 143)
        Me.lUI6.Name = "lUI6"
        Me.lUI6.Size = New System.Drawing.Size(90, 13)
        Me.lUI6.TabIndex = 0
        Me.lUI6.Text = "Test ID"
        '
        'tbTID
        '
        Me.tbTID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTID.Location = New System.Drawing.Point(105, 140)
        Me.tbTID.Name = "tbTID"
        Me.tbTID.Size = New System.Drawing.Size(215, 20)
        Me.tbTID.TabIndex = 6
        '
        'pESD
        '
        Me.pESD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pESD.Controls.Add(Me.rbT95)
        Me.pESD.Controls.Add(Me.rbT99)
        Me.pESD.Controls.Add(Me.rbT33)
        Me.pESD.Controls.Add(Me.rbT00)
        Me.pESD.Controls.Add(Me.rbT21)
        Me.pESD.Controls.Add(Me.rbT20)
        Me.pESD.Controls.Add(Me.rbT01)
        Me.pESD.Controls.Add(Me.lESD1)
        Me.pESD.Location = New System.Drawing.Point(8, 188)
        Me.pESD.Name = "pESD"
        Me.pESD.Size = New System.Drawing.Size(330, 190)
        Me.pESD.TabIndex = 7
        '
        'lESD1
        '
        Me.lESD1.BackColor = System.Drawing.Color.SteelBlue
        Me.lESD1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lESD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lESD1.ForeColor = System.Drawing.Color.White
        Me.lESD1.Location = New System.Drawing.Point(0, 0)
        Me.lESD1.Name = "lESD1"
        Me.lESD1.Size = New System.Drawing.Size(100, 18)
        Me.lESD1.TabIndex = 0
        Me.lESD1.Text = "  Required Test"
        Me.lESD1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbT01
        '
        Me.rbT01.ForeColor = System.Drawing.Color.Navy
        Me.rbT01.Location = New System.Drawing.Point(20, 24)
        Me.rbT01.Name = "rbT01"
        Me.rbT01.Size = New System.Drawing.Size(280, 20)
        Me.rbT01.TabIndex = 8
        Me.rbT01.Tag = "01"
        Me.rbT01.Text = "Wrist Only"
        Me.rbT01.UseVisualStyleBackColor = True
        '
        'rbT20
        '
        Me.rbT20.ForeColor = System.Drawing.Color.Navy
        Me.rbT20.Location = New System.Drawing.Point(20, 47)
        Me.rbT20.Name = "rbT20"
        Me.rbT20.Size = New System.Drawing.Size(280, 20)
        Me.rbT20.TabIndex = 9
        Me.rbT20.Tag = "20"
        Me.rbT20.Text = "Footwear Only"
        Me.rbT20.UseVisualStyleBackColor = True
        '
        'rbT21
        '
        Me.rbT21.ForeColor = System.Drawing.Color.Navy
        Me.rbT21.Location = New System.Drawing.Point(20, 70)
        Me.rbT21.Name = "rbT21"
        Me.rbT21.Size = New System.Drawing.Size(280, 20)
        Me.rbT21.TabIndex = 10
        Me.rbT21.Tag = "21"
        Me.rbT21.Text = "Footwear AND Wrist"
        Me.rbT21.UseVisualStyleBackColor = True
        '
        'rbT00
        '
        Me.rbT00.ForeColor = System.Drawing.Color.Navy
        Me.rbT00.Location = New System.Drawing.Point(20, 93)
        Me.rbT00.Name = "rbT00"
        Me.rbT00.Size = New System.Drawing.Size(280, 20)
        Me.rbT00.TabIndex = 11
        Me.rbT00.Tag = "00"
        Me.rbT00.Text = "Footwear OR Wrist"
        Me.rbT00.UseVisualStyleBackColor = True
        '
        'rbT33
        '
        Me.rbT33.ForeColor = System.Drawing.Color.Navy
        Me.rbT33.Location = New System.Drawing.Point(20, 116)
        Me.rbT33.Name = "rbT33"
        Me.rbT33.Size = New System.Drawing.Size(280, 20)
        Me.rbT33.TabIndex = 12
        Me.rbT33.Tag = "33"
        Me.rbT33.Text = "No Test Required"
        Me.rbT33.UseVisualStyleBackColor = True
        '
        'rbT99
        '
        Me.rbT99.ForeColor = System.Drawing.Color.Navy
        Me.rbT99.Location = New System.Drawing.Point(20, 139)
        Me.rbT99.Name = "rbT99"
        Me.rbT99.Size = New System.Drawing.Size(280, 20)
        Me.rbT99.TabIndex = 13
        Me.rbT99.Tag = "99"
        Me.rbT99.Text = "User Choice"
        Me.rbT99.UseVisualStyleBackColor = True
        '
        'rbT95
        '
        Me.rbT95.ForeColor = System.Drawing.Color.Navy
        Me.rbT95.Location = New System.Drawing.Point(20, 162)
        Me.rbT95.Name = "rbT95"
        Me.rbT95.Size = New System.Drawing.Size(280, 20)
        Me.rbT95.TabIndex = 14
        Me.rbT95.Tag = "95"
        Me.rbT95.Text = "Footwear with Wrist Optional"
        Me.rbT95.UseVisualStyleBackColor = True
        '
        'pRF
        '
        Me.pRF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pRF.Controls.Add(Me.lRF5)
        Me.pRF.Controls.Add(Me.cbxPer)
        Me.pRF.Controls.Add(Me.lRF4)
        Me.pRF.Controls.Add(Me.nudMin)
        Me.pRF.Controls.Add(Me.lRF3)
        Me.pRF.Controls.Add(Me.nudHr)
        Me.pRF.Controls.Add(Me.lRF2)
        Me.pRF.Controls.Add(Me.lRF1)
        Me.pRF.Location = New System.Drawing.Point(8, 386)
        Me.pRF.Name = "pRF"
        Me.pRF.Size = New System.Drawing.Size(330, 120)
        Me.pRF.TabIndex = 15
        '
        'lRF1
        '
        Me.lRF1.BackColor = System.Drawing.Color.SteelBlue
        Me.lRF1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lRF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lRF1.ForeColor = System.Drawing.Color.White
        Me.lRF1.Location = New System.Drawing.Point(0, 0)
        Me.lRF1.Name = "lRF1"
        Me.lRF1.Size = New System.Drawing.Size(100, 18)
        Me.lRF1.TabIndex = 0
        Me.lRF1.Text = "  Retest Frequency"
        Me.lRF1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lRF2
        '
        Me.lRF2.ForeColor = System.Drawing.Color.Navy
        Me.lRF2.Location = New System.Drawing.Point(10, 31)
        Me.lRF2.Name = "lRF2"
        Me.lRF2.Size = New System.Drawing.Size(90, 13)
        Me.lRF2.TabIndex = 0
        Me.lRF2.Text = "Pass Duration"
        '
        'nudHr
        '
        Me.nudHr.Location = New System.Drawing.Point(105, 28)
        Me.nudHr.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudHr.Name = "nudHr"
        Me.nudHr.Size = New System.Drawing.Size(45, 20)
        Me.nudHr.TabIndex = 16
        '
        'lRF3
        '
        Me.lRF3.ForeColor = System.Drawing.Color.Navy
        Me.lRF3.Location = New System.Drawing.Point(153, 31)
        Me.lRF3.Name = "lRF3"
        Me.lRF3.Size = New System.Drawing.Size(40, 13)
        Me.lRF3.TabIndex = 0
        Me.lRF3.Text = "Hours"
        '
        'nudMin
        '
        Me.nudMin.Location = New System.Drawing.Point(200, 28)
        Me.nudMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMin.Name = "nudMin"
        Me.nudMin.Size = New System.Drawing.Size(45, 20)
        Me.nudMin.TabIndex = 17
        '
        'lRF4
        '
        Me.lRF4.ForeColor = System.Drawing.Color.Navy
        Me.lRF4.Location = New System.Drawing.Point(248, 31)
        Me.lRF4.Name = "lRF4"
        Me.lRF4.Size = New System.Drawing.Size(40, 13)
        Me.lRF4.TabIndex = 0
        Me.lRF4.Text = "Min"
        '
        'cbxPer
        '
        Me.cbxPer.ForeColor = System.Drawing.Color.Navy
        Me.cbxPer.Location = New System.Drawing.Point(105, 54)
        Me.cbxPer.Name = "cbxPer"
        Me.cbxPer.Size = New System.Drawing.Size(200, 20)
        Me.cbxPer.TabIndex = 18
        Me.cbxPer.Text = "Periodic"
        Me.cbxPer.UseVisualStyleBackColor = True
        '
        'lRF5
        '
        Me.lRF5.ForeColor = System.Drawing.Color.Navy
        Me.lRF5.Location = New System.Drawing.Point(10, 78)
        Me.lRF5.Name = "lRF5"
        Me.lRF5.Size = New System.Drawing.Size(310, 30)
        Me.lRF5.TabIndex = 0
        Me.lRF5.Text = "(Periodic setting prevents user from being reported as 'Not Tested')"
        '
        'pPIN
        '
        Me.pPIN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pPIN.Controls.Add(Me.lPIN3)
        Me.pPIN.Controls.Add(Me.lPIN2)
        Me.pPIN.Controls.Add(Me.cbxPIN)
        Me.pPIN.Controls.Add(Me.lPIN1)
        Me.pPIN.Location = New System.Drawing.Point(8, 514)
        Me.pPIN.Name = "pPIN"
        Me.pPIN.Size = New System.Drawing.Size(330, 104)
        Me.pPIN.TabIndex = 19
        '
        'lPIN1
        '
        Me.lPIN1.BackColor = System.Drawing.Color.SteelBlue
        Me.lPIN1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lPIN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPIN1.ForeColor = System.Drawing.Color.White
        Me.lPIN1.Location = New System.Drawing.Point(0, 0)
        Me.lPIN1.Name = "lPIN1"
        Me.lPIN1.Size = New System.Drawing.Size(100, 18)
        Me.lPIN1.TabIndex = 0
        Me.lPIN1.Text = "  PIN"
        Me.lPIN1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxPIN
        '
        Me.cbxPIN.ForeColor = System.Drawing.Color.Navy
        Me.cbxPIN.Location = New System.Drawing.Point(20, 26)
        Me.cbxPIN.Name = "cbxPIN"
        Me.cbxPIN.Size = New System.Drawing.Size(200, 20)
        Me.cbxPIN.TabIndex = 20
        Me.cbxPIN.Text = "Reset PIN"
        Me.cbxPIN.UseVisualStyleBackColor = True
        '
        'lPIN2
        '
        Me.lPIN2.ForeColor = System.Drawing.Color.Navy
        Me.lPIN2.Location = New System.Drawing.Point(20, 52)
        Me.lPIN2.Name = "lPIN2"
        Me.lPIN2.Size = New System.Drawing.Size(300, 26)
        Me.lPIN2.TabIndex = 0
        Me.lPIN2.Text = "User will be prompted to enter new PIN at next login"
        '
        'lPIN3
        '
        Me.lPIN3.ForeColor = System.Drawing.Color.Navy
        Me.lPIN3.Location = New System.Drawing.Point(20, 78)
        Me.lPIN3.Name = "lPIN3"
        Me.lPIN3.Size = New System.Drawing.Size(300, 20)
        Me.lPIN3.TabIndex = 0
        Me.lPIN3.Text = "All PINs are 4 numeric digits and may not be 0000 or 9999"
        '
        'pCERT
        '
        Me.pCERT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pCERT.Controls.Add(Me.lCERT2)
        Me.pCERT.Controls.Add(Me.dtCert)
        Me.pCERT.Controls.Add(Me.cbxCert)
        Me.pCERT.Controls.Add(Me.lCERT1)
        Me.pCERT.Location = New System.Drawing.Point(346, 8)
        Me.pCERT.Name = "pCERT"
        Me.pCERT.Size = New System.Drawing.Size(335, 84)
        Me.pCERT.TabIndex = 21
        '
        'lCERT1
        '
        Me.lCERT1.BackColor = System.Drawing.Color.SteelBlue
        Me.lCERT1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lCERT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCERT1.ForeColor = System.Drawing.Color.White
        Me.lCERT1.Location = New System.Drawing.Point(0, 0)
        Me.lCERT1.Name = "lCERT1"
        Me.lCERT1.Size = New System.Drawing.Size(100, 18)
        Me.lCERT1.TabIndex = 0
        Me.lCERT1.Text = "  Certification"
        Me.lCERT1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxCert
        '
        Me.cbxCert.ForeColor = System.Drawing.Color.Navy
        Me.cbxCert.Location = New System.Drawing.Point(10, 28)
        Me.cbxCert.Name = "cbxCert"
        Me.cbxCert.Size = New System.Drawing.Size(135, 20)
        Me.cbxCert.TabIndex = 22
        Me.cbxCert.Text = "Certification Date"
        Me.cbxCert.UseVisualStyleBackColor = True
        '
        'dtCert
        '
        Me.dtCert.CustomFormat = "dd MMM yyyy"
        Me.dtCert.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtCert.Location = New System.Drawing.Point(150, 28)
        Me.dtCert.Name = "dtCert"
        Me.dtCert.Size = New System.Drawing.Size(170, 20)
        Me.dtCert.TabIndex = 23
        '
        'lCERT2
        '
        Me.lCERT2.ForeColor = System.Drawing.Color.Navy
        Me.lCERT2.Location = New System.Drawing.Point(10, 56)
        Me.lCERT2.Name = "lCERT2"
        Me.lCERT2.Size = New System.Drawing.Size(315, 13)
        Me.lCERT2.TabIndex = 0
        Me.lCERT2.Text = "When certification expires, user will be Denied Access"
        '
        'pGR
        '
        Me.pGR.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pGR.Controls.Add(Me.btnGroup2New)
        Me.pGR.Controls.Add(Me.cbGroup2)
        Me.pGR.Controls.Add(Me.lGroup2Title)
        Me.pGR.Controls.Add(Me.btnGroup1New)
        Me.pGR.Controls.Add(Me.cbGroup1)
        Me.pGR.Controls.Add(Me.lGroup1Title)
        Me.pGR.Controls.Add(Me.btnShiftNew)
        Me.pGR.Controls.Add(Me.cbShift)
        Me.pGR.Controls.Add(Me.lshiftTitle)
        Me.pGR.Controls.Add(Me.tbEmail)
        Me.pGR.Controls.Add(Me.lGR2)
        Me.pGR.Controls.Add(Me.cbxMgr)
        Me.pGR.Controls.Add(Me.btnDeptNew)
        Me.pGR.Controls.Add(Me.cbDept)
        Me.pGR.Controls.Add(Me.lDeptTitle)
        Me.pGR.Controls.Add(Me.lGR1)
        Me.pGR.Location = New System.Drawing.Point(346, 100)
        Me.pGR.Name = "pGR"
        Me.pGR.Size = New System.Drawing.Size(335, 206)
        Me.pGR.TabIndex = 24
        '
        'lGR1
        '
        Me.lGR1.BackColor = System.Drawing.Color.SteelBlue
        Me.lGR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lGR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lGR1.ForeColor = System.Drawing.Color.White
        Me.lGR1.Location = New System.Drawing.Point(0, 0)
        Me.lGR1.Name = "lGR1"
        Me.lGR1.Size = New System.Drawing.Size(100, 18)
        Me.lGR1.TabIndex = 0
        Me.lGR1.Text = "  Assignments"
        Me.lGR1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lDeptTitle
        '
        Me.lDeptTitle.ForeColor = System.Drawing.Color.Navy
        Me.lDeptTitle.Location = New System.Drawing.Point(10, 31)
        Me.lDeptTitle.Name = "lDeptTitle"
        Me.lDeptTitle.Size = New System.Drawing.Size(90, 13)
        Me.lDeptTitle.TabIndex = 0
        Me.lDeptTitle.Text = "Department"
        '
        'cbDept
        '
        Me.cbDept.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDept.FormattingEnabled = True
        Me.cbDept.Location = New System.Drawing.Point(105, 28)
        Me.cbDept.Name = "cbDept"
        Me.cbDept.Size = New System.Drawing.Size(190, 21)
        Me.cbDept.TabIndex = 25
        '
        'btnDeptNew
        '
        Me.btnDeptNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeptNew.Image = My.Resources.Resources.add
        Me.btnDeptNew.Location = New System.Drawing.Point(300, 28)
        Me.btnDeptNew.Name = "btnDeptNew"
        Me.btnDeptNew.Size = New System.Drawing.Size(24, 21)
        Me.btnDeptNew.TabIndex = 26
        Me.btnDeptNew.UseVisualStyleBackColor = True
        '
        'cbxMgr
        '
        Me.cbxMgr.ForeColor = System.Drawing.Color.Navy
        Me.cbxMgr.Location = New System.Drawing.Point(105, 54)
        Me.cbxMgr.Name = "cbxMgr"
        Me.cbxMgr.Size = New System.Drawing.Size(200, 20)
        Me.cbxMgr.TabIndex = 27
        Me.cbxMgr.Text = "Department Manager"
        Me.cbxMgr.UseVisualStyleBackColor = True
        '
        'lGR2
        '
        Me.lGR2.ForeColor = System.Drawing.Color.Navy
        Me.lGR2.Location = New System.Drawing.Point(10, 83)
        Me.lGR2.Name = "lGR2"
        Me.lGR2.Size = New System.Drawing.Size(90, 13)
        Me.lGR2.TabIndex = 0
        Me.lGR2.Text = "Email"
        '
        'tbEmail
        '
        Me.tbEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEmail.Location = New System.Drawing.Point(105, 80)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(219, 20)
        Me.tbEmail.TabIndex = 28
        '
        'lshiftTitle
        '
        Me.lshiftTitle.ForeColor = System.Drawing.Color.Navy
        Me.lshiftTitle.Location = New System.Drawing.Point(10, 113)
        Me.lshiftTitle.Name = "lshiftTitle"
        Me.lshiftTitle.Size = New System.Drawing.Size(90, 13)
        Me.lshiftTitle.TabIndex = 0
        Me.lshiftTitle.Text = "Shift"
        '
        'cbShift
        '
        Me.cbShift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbShift.FormattingEnabled = True
        Me.cbShift.Location = New System.Drawing.Point(105, 110)
        Me.cbShift.Name = "cbShift"
        Me.cbShift.Size = New System.Drawing.Size(190, 21)
        Me.cbShift.TabIndex = 29
        '
        'btnShiftNew
        '
        Me.btnShiftNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShiftNew.Image = My.Resources.Resources.add
        Me.btnShiftNew.Location = New System.Drawing.Point(300, 110)
        Me.btnShiftNew.Name = "btnShiftNew"
        Me.btnShiftNew.Size = New System.Drawing.Size(24, 21)
        Me.btnShiftNew.TabIndex = 30
        Me.btnShiftNew.UseVisualStyleBackColor = True
        '
        'lGroup1Title
        '
        Me.lGroup1Title.ForeColor = System.Drawing.Color.Navy
        Me.lGroup1Title.Location = New System.Drawing.Point(10, 143)
        Me.lGroup1Title.Name = "lGroup1Title"
        Me.lGroup1Title.Size = New System.Drawing.Size(90, 13)
        Me.lGroup1Title.TabIndex = 0
        Me.lGroup1Title.Text = "Group 1"
        '
        'cbGroup1
        '
        Me.cbGroup1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGroup1.FormattingEnabled = True
        Me.cbGroup1.Location = New System.Drawing.Point(105, 140)
        Me.cbGroup1.Name = "cbGroup1"
        Me.cbGroup1.Size = New System.Drawing.Size(190, 21)
        Me.cbGroup1.TabIndex = 31
        '
        'btnGroup1New
        '
        Me.btnGroup1New.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup1New.Image = My.Resources.Resources.add
        Me.btnGroup1New.Location = New System.Drawing.Point(300, 140)
        Me.btnGroup1New.Name = "btnGroup1New"
        Me.btnGroup1New.Size = New System.Drawing.Size(24, 21)
        Me.btnGroup1New.TabIndex = 32
        Me.btnGroup1New.UseVisualStyleBackColor = True
        '
        'lGroup2Title
        '
        Me.lGroup2Title.ForeColor = System.Drawing.Color.Navy
        Me.lGroup2Title.Location = New System.Drawing.Point(10, 173)
        Me.lGroup2Title.Name = "lGroup2Title"
        Me.lGroup2Title.Size = New System.Drawing.Size(90, 13)
        Me.lGroup2Title.TabIndex = 0
        Me.lGroup2Title.Text = "Group 2"
        '
        'cbGroup2
        '
        Me.cbGroup2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGroup2.FormattingEnabled = True
        Me.cbGroup2.Location = New System.Drawing.Point(105, 170)
        Me.cbGroup2.Name = "cbGroup2"
        Me.cbGroup2.Size = New System.Drawing.Size(190, 21)
        Me.cbGroup2.TabIndex = 33
        '
        'btnGroup2New
        '
        Me.btnGroup2New.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup2New.Image = My.Resources.Resources.add
        Me.btnGroup2New.Location = New System.Drawing.Point(300, 170)
        Me.btnGroup2New.Name = "btnGroup2New"
        Me.btnGroup2New.Size = New System.Drawing.Size(24, 21)
        Me.btnGroup2New.TabIndex = 34
        Me.btnGroup2New.UseVisualStyleBackColor = True
        '
        'pLT
        '
        Me.pLT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pLT.Controls.Add(Me.tsLeave)
        Me.pLT.Controls.Add(Me.dgLeave)
        Me.pLT.Controls.Add(Me.lLT1)
        Me.pLT.Location = New System.Drawing.Point(346, 314)
        Me.pLT.Name = "pLT"
        Me.pLT.Size = New System.Drawing.Size(335, 304)
        Me.pLT.TabIndex = 35
        '
        'lLT1
        '
        Me.lLT1.BackColor = System.Drawing.Color.SteelBlue
        Me.lLT1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lLT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLT1.ForeColor = System.Drawing.Color.White
        Me.lLT1.Location = New System.Drawing.Point(0, 0)
        Me.lLT1.Name = "lLT1"
        Me.lLT1.Size = New System.Drawing.Size(100, 18)
        Me.lLT1.TabIndex = 0
        Me.lLT1.Text = "  Leave Time"
        Me.lLT1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgLeave
        '
        Me.dgLeave.AllowUserToAddRows = False
        Me.dgLeave.AllowUserToDeleteRows = False
        Me.dgLeave.AllowUserToResizeRows = False
        Me.dgLeave.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgLeave.BackgroundColor = System.Drawing.Color.White
        Me.dgLeave.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgLeave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDay, Me.colDate, Me.colTyp})
        Me.dgLeave.Location = New System.Drawing.Point(0, 18)
        Me.dgLeave.Name = "dgLeave"
        Me.dgLeave.ReadOnly = True
        Me.dgLeave.RowHeadersVisible = False
        Me.dgLeave.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgLeave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgLeave.Size = New System.Drawing.Size(335, 260)
        Me.dgLeave.TabIndex = 36
        '
        'tsLeave
        '
        Me.tsLeave.BackColor = System.Drawing.Color.White
        Me.tsLeave.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsLeave.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsLeave.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLeave.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLeaveAdd, Me.btnLeaveDel})
        Me.tsLeave.Location = New System.Drawing.Point(0, 278)
        Me.tsLeave.Name = "tsLeave"
        Me.tsLeave.Size = New System.Drawing.Size(335, 26)
        Me.tsLeave.TabIndex = 37
        Me.tsLeave.Text = "ToolStrip2"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btnReturn, Me.btnDelete, Me.btnSave, Me.btnCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 629)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(689, 31)
        Me.ToolStrip1.TabIndex = 38
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnLeaveAdd
        '
        Me.btnLeaveAdd.Image = My.Resources.Resources.add
        Me.btnLeaveAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLeaveAdd.Name = "btnLeaveAdd"
        Me.btnLeaveAdd.Size = New System.Drawing.Size(79, 23)
        Me.btnLeaveAdd.Text = "Add Leave"
        '
        'btnLeaveDel
        '
        Me.btnLeaveDel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLeaveDel.Image = My.Resources.Resources.i_btn_undo
        Me.btnLeaveDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLeaveDel.Name = "btnLeaveDel"
        Me.btnLeaveDel.Size = New System.Drawing.Size(104, 23)
        Me.btnLeaveDel.Text = "Remove Selected"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(10, 28)
        Me.ToolStripLabel1.Text = " "
        '
        'btnReturn
        '
        Me.btnReturn.Image = My.Resources.Resources.it5_button_arrow_left
        Me.btnReturn.ImageTransparentColor = System.Drawing.Color.White
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(110, 28)
        Me.btnReturn.Text = "Return to Menu"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.user_delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.White
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 28)
        Me.btnDelete.Text = "Delete User"
        '
        'btnSave
        '
        Me.btnSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSave.Image = My.Resources.Resources.save
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.White
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 28)
        Me.btnSave.Text = "Save"
        '
        'btnCancel
        '
        Me.btnCancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCancel.Image = My.Resources.Resources.undo
        Me.btnCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancel.ImageTransparentColor = System.Drawing.Color.White
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 28)
        Me.btnCancel.Text = "Cancel"
        '
        'colDay
        '
        Me.colDay.HeaderText = "Day"
        Me.colDay.Name = "colDay"
        Me.colDay.ReadOnly = True
        '
        'colDate
        '
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = True
        '
        'colTyp
        '
        Me.colTyp.HeaderText = "Leave Type"
        Me.colTyp.Name = "colTyp"
        Me.colTyp.ReadOnly = True
        '
        'uc_admin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pLT)
        Me.Controls.Add(Me.pGR)
        Me.Controls.Add(Me.pCERT)
        Me.Controls.Add(Me.pPIN)
        Me.Controls.Add(Me.pRF)
        Me.Controls.Add(Me.pESD)
        Me.Controls.Add(Me.pUI)
        Me.Name = "uc_admin"
        Me.Size = New System.Drawing.Size(689, 660)
        Me.pUI.ResumeLayout(False)
        Me.pUI.PerformLayout()
        Me.pESD.ResumeLayout(False)
        Me.pESD.PerformLayout()
        Me.pRF.ResumeLayout(False)
        Me.pRF.PerformLayout()
        Me.pPIN.ResumeLayout(False)
        Me.pPIN.PerformLayout()
        Me.pCERT.ResumeLayout(False)
        Me.pCERT.PerformLayout()
        Me.pGR.ResumeLayout(False)
        Me.pGR.PerformLayout()
        Me.pLT.ResumeLayout(False)
        Me.pLT.PerformLayout()
        Me.tsLeave.ResumeLayout(False)
        Me.tsLeave.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nudHr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLeave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pUI As System.Windows.Forms.Panel
    Friend WithEvents lUI1 As System.Windows.Forms.Label
    Friend WithEvents lUI2 As System.Windows.Forms.Label
    Friend WithEvents tbLN As System.Windows.Forms.TextBox
    Friend WithEvents lUI3 As System.Windows.Forms.Label
    Friend WithEvents tbFN As System.Windows.Forms.TextBox
    Friend WithEvents lUI4 As System.Windows.Forms.Label
    Friend WithEvents tbMN As System.Windows.Forms.TextBox
    Friend WithEvents lUI5 As System.Windows.Forms.Label
    Friend WithEvents tbUID As System.Windows.Forms.TextBox
    Friend WithEvents lUI6 As System.Windows.Forms.Label
    Friend WithEvents tbTID As System.Windows.Forms.TextBox
    Friend WithEvents pESD As System.Windows.Forms.Panel
    Friend WithEvents lESD1 As System.Windows.Forms.Label
    Friend WithEvents rbT01 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT20 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT21 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT00 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT33 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT99 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT95 As System.Windows.Forms.RadioButton
    Friend WithEvents pRF As System.Windows.Forms.Panel
    Friend WithEvents lRF1 As System.Windows.Forms.Label
    Friend WithEvents lRF2 As System.Windows.Forms.Label
    Friend WithEvents nudHr As System.Windows.Forms.NumericUpDown
    Friend WithEvents lRF3 As System.Windows.Forms.Label
    Friend WithEvents nudMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lRF4 As System.Windows.Forms.Label
    Friend WithEvents cbxPer As System.Windows.Forms.CheckBox
    Friend WithEvents lRF5 As System.Windows.Forms.Label
    Friend WithEvents pPIN As System.Windows.Forms.Panel
    Friend WithEvents lPIN1 As System.Windows.Forms.Label
    Friend WithEvents cbxPIN As System.Windows.Forms.CheckBox
    Friend WithEvents lPIN2 As System.Windows.Forms.Label
    Friend WithEvents lPIN3 As System.Windows.Forms.Label
    Friend WithEvents pCERT As System.Windows.Forms.Panel
    Friend WithEvents lCERT1 As System.Windows.Forms.Label
    Friend WithEvents cbxCert As System.Windows.Forms.CheckBox
    Friend WithEvents dtCert As System.Windows.Forms.DateTimePicker
    Friend WithEvents lCERT2 As System.Windows.Forms.Label
    Friend WithEvents pGR As System.Windows.Forms.Panel
    Friend WithEvents lGR1 As System.Windows.Forms.Label
    Friend WithEvents lDeptTitle As System.Windows.Forms.Label
    Friend WithEvents cbDept As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeptNew As System.Windows.Forms.Button
    Friend WithEvents cbxMgr As System.Windows.Forms.CheckBox
    Friend WithEvents lGR2 As System.Windows.Forms.Label
    Friend WithEvents tbEmail As System.Windows.Forms.TextBox
    Friend WithEvents lshiftTitle As System.Windows.Forms.Label
    Friend WithEvents cbShift As System.Windows.Forms.ComboBox
    Friend WithEvents btnShiftNew As System.Windows.Forms.Button
    Friend WithEvents lGroup1Title As System.Windows.Forms.Label
    Friend WithEvents cbGroup1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnGroup1New As System.Windows.Forms.Button
    Friend WithEvents lGroup2Title As System.Windows.Forms.Label
    Friend WithEvents cbGroup2 As System.Windows.Forms.ComboBox
    Friend WithEvents btnGroup2New As System.Windows.Forms.Button
    Friend WithEvents pLT As System.Windows.Forms.Panel
    Friend WithEvents lLT1 As System.Windows.Forms.Label
    Friend WithEvents dgLeave As System.Windows.Forms.DataGridView
    Friend WithEvents tsLeave As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLeaveAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLeaveDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents colDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTyp As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
