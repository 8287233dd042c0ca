<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_setup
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
        Me.components = New System.ComponentModel.Container
        Me.Toolbar = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.btnRead = New System.Windows.Forms.ToolStripButton
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSetup = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnMasterReset = New System.Windows.Forms.ToolStripMenuItem
        Me.sepDebug1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnDebugSetSN = New System.Windows.Forms.ToolStripButton
        Me.pnlValues = New System.Windows.Forms.Panel
        Me.tlpValues = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbTest = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbRelay = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxPin = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudRetry = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxTC = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbMemFull = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbIDMin = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbIDMax = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbxSync = New System.Windows.Forms.CheckBox
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.dgSL = New LandaLin.uc__ancestor_dg_split
        Me.Toolbar.SuspendLayout()
        Me.pnlValues.SuspendLayout()
        Me.tlpValues.SuspendLayout()
        CType(Me.nudRetry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        'Toolbar
        Me.Toolbar.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Toolbar.GripMargin = New System.Windows.Forms.Padding(0)
        Me.Toolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.btnRead, Me.btnSave, Me.ToolStripSeparator1, Me.menuSetup, Me.sepDebug1, Me.btnDebugSetSN})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Toolbar.Size = New System.Drawing.Size(709, 25)
        Me.Toolbar.TabIndex = 1
        Me.Toolbar.Text = "ToolStrip1"
        'ToolStripLabel1
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel1.Image = My.Resources.Resources.it5_tab_50
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 21)
        Me.ToolStripLabel1.Text = "   Setup"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        'ToolStripLabel2
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(22, 22)
        Me.ToolStripLabel2.Text = "     "
        'btnRead
        Me.btnRead.ForeColor = System.Drawing.Color.Navy
        Me.btnRead.Image = My.Resources.Resources.it5_button_arrow_left
        Me.btnRead.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(100, 22)
        Me.btnRead.Text = "Read Settings"
        Me.btnRead.ToolTipText = "Read the settings of the selected Smartlogs"
        'btnSave
        Me.btnSave.ForeColor = System.Drawing.Color.Navy
        Me.btnSave.Image = My.Resources.Resources.it5_add_list
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(160, 22)
        Me.btnSave.Text = "Set values on selected Smartlogs"
        Me.btnSave.ToolTipText = "Save these values to all selected Smartlogs"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        'menuSetup
        Me.menuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMasterReset})
        Me.menuSetup.ForeColor = System.Drawing.Color.Navy
        Me.menuSetup.Image = My.Resources.Resources.it5_menu
        Me.menuSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSetup.Name = "menuSetup"
        Me.menuSetup.Size = New System.Drawing.Size(95, 22)
        Me.menuSetup.Text = "Setup Menu"
        'btnMasterReset
        Me.btnMasterReset.ForeColor = System.Drawing.Color.Navy
        Me.btnMasterReset.Image = My.Resources.Resources.it5_add_delete
        Me.btnMasterReset.Name = "btnMasterReset"
        Me.btnMasterReset.Size = New System.Drawing.Size(260, 22)
        Me.btnMasterReset.Text = "Master Reset - Selected Smartlogs"
        'sepDebug1
        Me.sepDebug1.Name = "sepDebug1"
        Me.sepDebug1.Size = New System.Drawing.Size(6, 25)
        Me.sepDebug1.Visible = False
        'btnDebugSetSN
        Me.btnDebugSetSN.ForeColor = System.Drawing.Color.Navy
        Me.btnDebugSetSN.Name = "btnDebugSetSN"
        Me.btnDebugSetSN.Size = New System.Drawing.Size(60, 22)
        Me.btnDebugSetSN.Text = "Debug - Set SN"
        Me.btnDebugSetSN.Visible = False
        'pnlValues
        Me.pnlValues.Controls.Add(Me.tlpValues)
        Me.pnlValues.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlValues.Location = New System.Drawing.Point(0, 25)
        Me.pnlValues.Name = "pnlValues"
        Me.pnlValues.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlValues.Size = New System.Drawing.Size(290, 375)
        Me.pnlValues.TabIndex = 2
        'tlpValues
        Me.tlpValues.ColumnCount = 2
        Me.tlpValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tlpValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpValues.Controls.Add(Me.Label1, 0, 0)
        Me.tlpValues.Controls.Add(Me.cbTest, 1, 0)
        Me.tlpValues.Controls.Add(Me.Label2, 0, 1)
        Me.tlpValues.Controls.Add(Me.cbRelay, 1, 1)
        Me.tlpValues.Controls.Add(Me.Label3, 0, 2)
        Me.tlpValues.Controls.Add(Me.cbxPin, 1, 2)
        Me.tlpValues.Controls.Add(Me.Label4, 0, 3)
        Me.tlpValues.Controls.Add(Me.nudRetry, 1, 3)
        Me.tlpValues.Controls.Add(Me.Label5, 0, 4)
        Me.tlpValues.Controls.Add(Me.cbxTC, 1, 4)
        Me.tlpValues.Controls.Add(Me.Label6, 0, 5)
        Me.tlpValues.Controls.Add(Me.cbMemFull, 1, 5)
        Me.tlpValues.Controls.Add(Me.Label7, 0, 6)
        Me.tlpValues.Controls.Add(Me.tbIDMin, 1, 6)
        Me.tlpValues.Controls.Add(Me.Label8, 0, 7)
        Me.tlpValues.Controls.Add(Me.tbIDMax, 1, 7)
        Me.tlpValues.Controls.Add(Me.Label9, 0, 8)
        Me.tlpValues.Controls.Add(Me.cbxSync, 1, 8)
        Me.tlpValues.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpValues.Location = New System.Drawing.Point(4, 4)
        Me.tlpValues.Name = "tlpValues"
        Me.tlpValues.RowCount = 9
        For r As Integer = 0 To 8
            Me.tlpValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Next
        Me.tlpValues.Size = New System.Drawing.Size(282, 252)
        Me.tlpValues.TabIndex = 0
        _label(Me.Label1, "Label1", "Default Test")
        _label(Me.Label2, "Label2", "Relay Time")
        _label(Me.Label3, "Label3", "PIN Checking")
        _label(Me.Label4, "Label4", "PIN Retries" & vbCrLf & "(0 = disabled)")
        _label(Me.Label5, "Label5", "Time Clock")
        _label(Me.Label6, "Label6", "Memory Full Mode")
        _label(Me.Label7, "Label7", "Min Search ID")
        _label(Me.Label8, "Label8", "Max Search ID")
        _label(Me.Label9, "Label9", "Clock")
        'cbTest
        Me.cbTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTest.Name = "cbTest"
        Me.cbTest.TabIndex = 1
        'cbRelay
        Me.cbRelay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbRelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRelay.Items.AddRange(New Object() {"0 sec", "0.5 sec", "1 sec", "2 sec", "3 sec", "4 sec", "5 sec", "6 sec", "7 sec", "8 sec", "9 sec", "10 sec"})
        Me.cbRelay.Name = "cbRelay"
        Me.cbRelay.TabIndex = 2
        'cbxPin
        Me.cbxPin.Name = "cbxPin"
        Me.cbxPin.TabIndex = 3
        Me.cbxPin.Text = "Enabled (V4/5)"
        Me.cbxPin.AutoSize = True
        'nudRetry
        Me.nudRetry.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudRetry.Name = "nudRetry"
        Me.nudRetry.Size = New System.Drawing.Size(50, 20)
        Me.nudRetry.TabIndex = 4
        'cbxTC
        Me.cbxTC.Name = "cbxTC"
        Me.cbxTC.TabIndex = 5
        Me.cbxTC.Text = "Enabled (V4/5)"
        Me.cbxTC.AutoSize = True
        'cbMemFull
        Me.cbMemFull.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbMemFull.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMemFull.Items.AddRange(New Object() {"0 - Overwrite oldest", "1 - Stop when full"})
        Me.cbMemFull.Name = "cbMemFull"
        Me.cbMemFull.TabIndex = 6
        'tbIDMin
        Me.tbIDMin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbIDMin.Name = "tbIDMin"
        Me.tbIDMin.TabIndex = 7
        'tbIDMax
        Me.tbIDMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbIDMax.Name = "tbIDMax"
        Me.tbIDMax.TabIndex = 8
        'cbxSync
        Me.cbxSync.Name = "cbxSync"
        Me.cbxSync.TabIndex = 9
        Me.cbxSync.Text = "Set to PC time (sync)"
        Me.cbxSync.AutoSize = True
        Me.cbxSync.Checked = True
        Me.cbxSync.CheckState = System.Windows.Forms.CheckState.Checked
        'ToolStrip2
        Me.ToolStrip2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        Me.ToolStrip2.Location = New System.Drawing.Point(290, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(419, 25)
        Me.ToolStrip2.TabIndex = 3
        'ToolStripLabel3
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel3.Image = My.Resources.Resources.it5_list
        Me.ToolStripLabel3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripLabel3.Text = " Values read from Smartlogs"
        'dgSL
        Me.dgSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSL.Location = New System.Drawing.Point(290, 50)
        Me.dgSL.Name = "dgSL"
        Me.dgSL.Size = New System.Drawing.Size(419, 350)
        Me.dgSL.TabIndex = 4
        'uc_setup
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgSL)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.pnlValues)
        Me.Controls.Add(Me.Toolbar)
        Me.Name = "uc_setup"
        Me.Size = New System.Drawing.Size(709, 400)
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        CType(Me.nudRetry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpValues.ResumeLayout(False)
        Me.tlpValues.PerformLayout()
        Me.pnlValues.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private Sub _label(ByVal pL As System.Windows.Forms.Label, ByVal pName As String, ByVal pText As String)
        pL.Dock = System.Windows.Forms.DockStyle.Fill
        pL.ForeColor = System.Drawing.Color.Navy
        pL.Name = pName
        pL.Text = pText
        pL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    End Sub
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnRead As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSetup As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnMasterReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepDebug1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDebugSetSN As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlValues As System.Windows.Forms.Panel
    Friend WithEvents tlpValues As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbTest As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbRelay As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxPin As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudRetry As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxTC As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbMemFull As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbIDMin As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbIDMax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbxSync As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dgSL As LandaLin.uc__ancestor_dg_split

End Class
