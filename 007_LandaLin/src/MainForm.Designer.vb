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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tbSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnBaud = New System.Windows.Forms.ToolStripDropDownButton()
        Me.baud38400 = New System.Windows.Forms.ToolStripMenuItem()
        Me.baud19200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.baud9600 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnNTO = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnNTO_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNTO_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNTO_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNTO_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNTO_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNTO_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnShowHideLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnDebugMenu = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TodLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.VersionLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TodTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SmartlogList = New System.Windows.Forms.CheckedListBox()
        Me.pnlPort = New System.Windows.Forms.Panel()
        Me.ComLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ComPanel = New System.Windows.Forms.Panel()
        Me.ComPortList = New System.Windows.Forms.CheckedListBox()
        Me.btnCOMRefresh = New System.Windows.Forms.Label()
        Me.SmartlogPanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AllSmartlogsBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSysCK = New System.Windows.Forms.Label()
        Me.btnTestr = New System.Windows.Forms.Label()
        Me.SplitLeft = New System.Windows.Forms.SplitContainer()
        Me.btnSetup = New System.Windows.Forms.Label()
        Me.btnPScan = New System.Windows.Forms.Label()
        Me.splitRight = New System.Windows.Forms.SplitContainer()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.splitLog = New System.Windows.Forms.SplitContainer()
        Me.pnlLog = New System.Windows.Forms.Panel()
        Me.logMain = New LandaLin.uc__log()
        Me.pnlSRLog = New System.Windows.Forms.Panel()
        Me.logDebug = New LandaLin.uc__log()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.tRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.menuDebug = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnShowDebugControls = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDebugDCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDebugDNoCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDebugPCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDebugPNoCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlPort.SuspendLayout()
        Me.ComLayout.SuspendLayout()
        Me.ComPanel.SuspendLayout()
        Me.SmartlogPanel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SplitLeft.Panel1.SuspendLayout()
        Me.SplitLeft.Panel2.SuspendLayout()
        Me.SplitLeft.SuspendLayout()
        Me.splitRight.Panel1.SuspendLayout()
        Me.splitRight.Panel2.SuspendLayout()
        Me.splitRight.SuspendLayout()
        Me.splitLog.Panel1.SuspendLayout()
        Me.splitLog.Panel2.SuspendLayout()
        Me.splitLog.SuspendLayout()
        Me.pnlLog.SuspendLayout()
        Me.pnlSRLog.SuspendLayout()
        Me.menuDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbSize, Me.btnBaud, Me.ToolStripStatusLabel2, Me.btnNTO, Me.ToolStripStatusLabel3, Me.ToolStripDropDownButton2, Me.ToolStripStatusLabel1, Me.btnDebugMenu, Me.TodLabel, Me.VersionLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 552)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tbSize
        '
        Me.tbSize.BackColor = System.Drawing.Color.Transparent
        Me.tbSize.Name = "tbSize"
        Me.tbSize.Size = New System.Drawing.Size(13, 17)
        Me.tbSize.Text = "  "
        '
        'btnBaud
        '
        Me.btnBaud.BackColor = System.Drawing.Color.White
        Me.btnBaud.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnBaud.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.baud38400, Me.baud19200, Me.baud9600})
        Me.btnBaud.ForeColor = System.Drawing.Color.Navy
        Me.btnBaud.Image = CType(resources.GetObject("btnBaud.Image"), System.Drawing.Image)
        Me.btnBaud.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBaud.Name = "btnBaud"
        Me.btnBaud.Size = New System.Drawing.Size(77, 20)
        Me.btnBaud.Text = "Baud: 9600"
        Me.btnBaud.ToolTipText = "Change Baud Rate"
        '
        'baud38400
        '
        Me.baud38400.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.baud38400.Name = "baud38400"
        Me.baud38400.ShowShortcutKeys = False
        Me.baud38400.Size = New System.Drawing.Size(97, 22)
        Me.baud38400.Text = "38400"
        '
        'baud19200
        '
        Me.baud19200.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.baud19200.Name = "baud19200"
        Me.baud19200.ShowShortcutKeys = False
        Me.baud19200.Size = New System.Drawing.Size(97, 22)
        Me.baud19200.Text = "19200"
        '
        'baud9600
        '
        Me.baud9600.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.baud9600.Name = "baud9600"
        Me.baud9600.ShowShortcutKeys = False
        Me.baud9600.Size = New System.Drawing.Size(97, 22)
        Me.baud9600.Text = "9600"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = " "
        '
        'btnNTO
        '
        Me.btnNTO.BackColor = System.Drawing.Color.White
        Me.btnNTO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNTO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNTO_30, Me.btnNTO_10, Me.btnNTO_5, Me.btnNTO_2, Me.btnNTO_1, Me.btnNTO_05})
        Me.btnNTO.ForeColor = System.Drawing.Color.Navy
        Me.btnNTO.Image = CType(resources.GetObject("btnNTO.Image"), System.Drawing.Image)
        Me.btnNTO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNTO.Name = "btnNTO"
        Me.btnNTO.Size = New System.Drawing.Size(129, 20)
        Me.btnNTO.Text = "Net Wait Time: 2 Sec"
        '
        'btnNTO_30
        '
        Me.btnNTO_30.Name = "btnNTO_30"
        Me.btnNTO_30.Size = New System.Drawing.Size(109, 22)
        Me.btnNTO_30.Text = "30 sec"
        '
        'btnNTO_10
        '
        Me.btnNTO_10.Name = "btnNTO_10"
        Me.btnNTO_10.Size = New System.Drawing.Size(109, 22)
        Me.btnNTO_10.Text = "10 sec"
        '
        'btnNTO_5
        '
        Me.btnNTO_5.Name = "btnNTO_5"
        Me.btnNTO_5.Size = New System.Drawing.Size(109, 22)
        Me.btnNTO_5.Text = "5 sec"
        '
        'btnNTO_2
        '
        Me.btnNTO_2.Name = "btnNTO_2"
        Me.btnNTO_2.Size = New System.Drawing.Size(109, 22)
        Me.btnNTO_2.Text = "2 sec"
        '
        'btnNTO_1
        '
        Me.btnNTO_1.Name = "btnNTO_1"
        Me.btnNTO_1.Size = New System.Drawing.Size(109, 22)
        Me.btnNTO_1.Text = "1 sec"
        '
        'btnNTO_05
        '
        Me.btnNTO_05.Name = "btnNTO_05"
        Me.btnNTO_05.Size = New System.Drawing.Size(109, 22)
        Me.btnNTO_05.Text = "0.5 sec"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel3.Text = " "
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.BackColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShowHideLog})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(40, 20)
        Me.ToolStripDropDownButton2.Text = "Log"
        '
        'btnShowHideLog
        '
        Me.btnShowHideLog.Name = "btnShowHideLog"
        Me.btnShowHideLog.Size = New System.Drawing.Size(126, 22)
        Me.btnShowHideLog.Text = "Show Log"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel1.Text = " "
        '
        'btnDebugMenu
        '
        Me.btnDebugMenu.ForeColor = System.Drawing.Color.Navy
        Me.btnDebugMenu.Name = "btnDebugMenu"
        Me.btnDebugMenu.Size = New System.Drawing.Size(76, 17)
        Me.btnDebugMenu.Text = "Debug Menu"
        '
        'TodLabel
        '
        Me.TodLabel.BackColor = System.Drawing.Color.Transparent
        Me.TodLabel.ForeColor = System.Drawing.Color.Navy
        Me.TodLabel.Name = "TodLabel"
        Me.TodLabel.Size = New System.Drawing.Size(349, 17)
        Me.TodLabel.Spring = True
        Me.TodLabel.Text = "tod"
        '
        'VersionLabel
        '
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.ForeColor = System.Drawing.Color.Gray
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(24, 17)
        Me.VersionLabel.Text = "Ver"
        '
        'TodTimer
        '
        Me.TodTimer.Enabled = True
        Me.TodTimer.Interval = 500
        '
        'SmartlogList
        '
        Me.SmartlogList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SmartlogList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SmartlogList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SmartlogList.CheckOnClick = True
        Me.SmartlogList.ForeColor = System.Drawing.Color.Black
        Me.SmartlogList.FormattingEnabled = True
        Me.SmartlogList.IntegralHeight = False
        Me.SmartlogList.Location = New System.Drawing.Point(3, 36)
        Me.SmartlogList.Name = "SmartlogList"
        Me.SmartlogList.Size = New System.Drawing.Size(53, 115)
        Me.SmartlogList.TabIndex = 0
        '
        'pnlPort
        '
        Me.pnlPort.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlPort.Controls.Add(Me.ComLayout)
        Me.pnlPort.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlPort.Location = New System.Drawing.Point(0, 0)
        Me.pnlPort.Name = "pnlPort"
        Me.pnlPort.Size = New System.Drawing.Size(60, 135)
        Me.pnlPort.TabIndex = 21
        '
        'ComLayout
        '
        Me.ComLayout.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ComLayout.ColumnCount = 1
        Me.ComLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ComLayout.Controls.Add(Me.ComPanel, 0, 1)
        Me.ComLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComLayout.Location = New System.Drawing.Point(0, 0)
        Me.ComLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ComLayout.Name = "ComLayout"
        Me.ComLayout.RowCount = 2
        Me.ComLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.ComLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ComLayout.Size = New System.Drawing.Size(60, 135)
        Me.ComLayout.TabIndex = 27
        '
        'ComPanel
        '
        Me.ComPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComPanel.Controls.Add(Me.ComPortList)
        Me.ComPanel.Controls.Add(Me.btnCOMRefresh)
        Me.ComPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComPanel.Location = New System.Drawing.Point(0, 7)
        Me.ComPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ComPanel.Name = "ComPanel"
        Me.ComPanel.Size = New System.Drawing.Size(60, 128)
        Me.ComPanel.TabIndex = 26
        '
        'ComPortList
        '
        Me.ComPortList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComPortList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComPortList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ComPortList.CheckOnClick = True
        Me.ComPortList.ForeColor = System.Drawing.Color.Black
        Me.ComPortList.FormattingEnabled = True
        Me.ComPortList.IntegralHeight = False
        Me.ComPortList.Location = New System.Drawing.Point(3, 20)
        Me.ComPortList.Margin = New System.Windows.Forms.Padding(0)
        Me.ComPortList.Name = "ComPortList"
        Me.ComPortList.Size = New System.Drawing.Size(57, 105)
        Me.ComPortList.TabIndex = 0
        '
        'btnCOMRefresh
        '
        Me.btnCOMRefresh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnCOMRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCOMRefresh.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnCOMRefresh.ForeColor = System.Drawing.Color.Navy
        Me.btnCOMRefresh.Image = My.Resources.it5_tab_60
        Me.btnCOMRefresh.Location = New System.Drawing.Point(0, 0)
        Me.btnCOMRefresh.Name = "btnCOMRefresh"
        Me.btnCOMRefresh.Size = New System.Drawing.Size(60, 18)
        Me.btnCOMRefresh.TabIndex = 0
        Me.btnCOMRefresh.Text = "COM Ports"
        Me.btnCOMRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTips.SetToolTip(Me.btnCOMRefresh, "Click to Refresh COM Port List")
        '
        'SmartlogPanel
        '
        Me.SmartlogPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SmartlogPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SmartlogPanel.Controls.Add(Me.Label1)
        Me.SmartlogPanel.Controls.Add(Me.SmartlogList)
        Me.SmartlogPanel.Controls.Add(Me.AllSmartlogsBox)
        Me.SmartlogPanel.Location = New System.Drawing.Point(0, 0)
        Me.SmartlogPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SmartlogPanel.Name = "SmartlogPanel"
        Me.SmartlogPanel.Size = New System.Drawing.Size(60, 151)
        Me.SmartlogPanel.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Image = My.Resources.it5_tab_60
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Smartlogs"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AllSmartlogsBox
        '
        Me.AllSmartlogsBox.AutoCheck = False
        Me.AllSmartlogsBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AllSmartlogsBox.Location = New System.Drawing.Point(4, 20)
        Me.AllSmartlogsBox.Margin = New System.Windows.Forms.Padding(0)
        Me.AllSmartlogsBox.Name = "AllSmartlogsBox"
        Me.AllSmartlogsBox.Size = New System.Drawing.Size(50, 15)
        Me.AllSmartlogsBox.TabIndex = 0
        Me.AllSmartlogsBox.Text = "ALL"
        Me.AllSmartlogsBox.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSysCK, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnTestr, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitLeft, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSetup, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPScan, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(60, 545)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'btnSysCK
        '
        Me.btnSysCK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSysCK.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSysCK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSysCK.ForeColor = System.Drawing.Color.Gray
        Me.btnSysCK.Image = My.Resources.it5_btn_sysck
        Me.btnSysCK.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSysCK.Location = New System.Drawing.Point(3, 189)
        Me.btnSysCK.Name = "btnSysCK"
        Me.btnSysCK.Size = New System.Drawing.Size(54, 63)
        Me.btnSysCK.TabIndex = 22
        Me.btnSysCK.Text = "System"
        Me.ToolTips.SetToolTip(Me.btnSysCK, "ID Download / Upload and Test Read")
        '
        'btnTestr
        '
        Me.btnTestr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTestr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTestr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestr.ForeColor = System.Drawing.Color.Gray
        Me.btnTestr.Image = My.Resources.it5_btn_test
        Me.btnTestr.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnTestr.Location = New System.Drawing.Point(3, 126)
        Me.btnTestr.Name = "btnTestr"
        Me.btnTestr.Size = New System.Drawing.Size(54, 63)
        Me.btnTestr.TabIndex = 21
        Me.btnTestr.Text = "Test      "
        Me.ToolTips.SetToolTip(Me.btnTestr, "ID Download / Upload and Test Read")
        '
        'SplitLeft
        '
        Me.SplitLeft.BackColor = System.Drawing.Color.SteelBlue
        Me.SplitLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.SplitLeft.Location = New System.Drawing.Point(0, 252)
        Me.SplitLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitLeft.Name = "SplitLeft"
        Me.SplitLeft.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitLeft.Panel1
        '
        Me.SplitLeft.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitLeft.Panel1.Controls.Add(Me.SmartlogPanel)
        '
        'SplitLeft.Panel2
        '
        Me.SplitLeft.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitLeft.Panel2.Controls.Add(Me.pnlPort)
        Me.SplitLeft.Size = New System.Drawing.Size(60, 293)
        Me.SplitLeft.SplitterDistance = 155
        Me.SplitLeft.SplitterWidth = 3
        Me.SplitLeft.TabIndex = 26
        '
        'btnSetup
        '
        Me.btnSetup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetup.ForeColor = System.Drawing.Color.Gray
        Me.btnSetup.Image = My.Resources.it5_btn_setup
        Me.btnSetup.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSetup.Location = New System.Drawing.Point(3, 63)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(54, 63)
        Me.btnSetup.TabIndex = 21
        Me.btnSetup.Text = "Setup     "
        Me.ToolTips.SetToolTip(Me.btnSetup, "Set values on selected Smartlogs")
        '
        'btnPScan
        '
        Me.btnPScan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPScan.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPScan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPScan.ForeColor = System.Drawing.Color.Gray
        Me.btnPScan.Image = My.Resources.it5_btn_scan
        Me.btnPScan.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnPScan.Location = New System.Drawing.Point(3, 0)
        Me.btnPScan.Name = "btnPScan"
        Me.btnPScan.Size = New System.Drawing.Size(54, 63)
        Me.btnPScan.TabIndex = 20
        Me.btnPScan.Text = "Scan     "
        Me.ToolTips.SetToolTip(Me.btnPScan, "Scan Ports for Selected Smartlogs")
        '
        'splitRight
        '
        Me.splitRight.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splitRight.BackColor = System.Drawing.Color.SteelBlue
        Me.splitRight.Location = New System.Drawing.Point(70, 4)
        Me.splitRight.Name = "splitRight"
        Me.splitRight.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitRight.Panel1
        '
        Me.splitRight.Panel1.Controls.Add(Me.ContentPanel)
        Me.splitRight.Panel1MinSize = 100
        '
        'splitRight.Panel2
        '
        Me.splitRight.Panel2.Controls.Add(Me.splitLog)
        Me.splitRight.Panel2MinSize = 100
        Me.splitRight.Size = New System.Drawing.Size(711, 545)
        Me.splitRight.SplitterDistance = 414
        Me.splitRight.SplitterWidth = 3
        Me.splitRight.TabIndex = 25
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(711, 414)
        Me.ContentPanel.TabIndex = 18
        '
        'splitLog
        '
        Me.splitLog.BackColor = System.Drawing.Color.SteelBlue
        Me.splitLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitLog.Location = New System.Drawing.Point(0, 0)
        Me.splitLog.Name = "splitLog"
        '
        'splitLog.Panel1
        '
        Me.splitLog.Panel1.Controls.Add(Me.pnlLog)
        '
        'splitLog.Panel2
        '
        Me.splitLog.Panel2.Controls.Add(Me.pnlSRLog)
        Me.splitLog.Panel2MinSize = 100
        Me.splitLog.Size = New System.Drawing.Size(711, 128)
        Me.splitLog.SplitterDistance = 439
        Me.splitLog.SplitterWidth = 3
        Me.splitLog.TabIndex = 0
        '
        'pnlLog
        '
        Me.pnlLog.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlLog.Controls.Add(Me.logMain)
        Me.pnlLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlLog.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLog.MinimumSize = New System.Drawing.Size(0, 100)
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.pnlLog.Size = New System.Drawing.Size(439, 128)
        Me.pnlLog.TabIndex = 26
        '
        'logMain
        '
        Me.logMain.BackColor = System.Drawing.Color.Transparent
        Me.logMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.logMain.Location = New System.Drawing.Point(0, 0)
        Me.logMain.Margin = New System.Windows.Forms.Padding(0)
        Me.logMain.Name = "logMain"
        Me.logMain.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.logMain.Size = New System.Drawing.Size(436, 128)
        Me.logMain.TabIndex = 27
        '
        'pnlSRLog
        '
        Me.pnlSRLog.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlSRLog.Controls.Add(Me.logDebug)
        Me.pnlSRLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSRLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlSRLog.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlSRLog.Name = "pnlSRLog"
        Me.pnlSRLog.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.pnlSRLog.Size = New System.Drawing.Size(269, 128)
        Me.pnlSRLog.TabIndex = 27
        '
        'logDebug
        '
        Me.logDebug.BackColor = System.Drawing.Color.Transparent
        Me.logDebug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.logDebug.Location = New System.Drawing.Point(3, 0)
        Me.logDebug.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.logDebug.Name = "logDebug"
        Me.logDebug.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.logDebug.Size = New System.Drawing.Size(266, 128)
        Me.logDebug.TabIndex = 27
        '
        'ToolTips
        '
        Me.ToolTips.IsBalloon = True
        '
        'tRefresh
        '
        Me.tRefresh.Enabled = True
        Me.tRefresh.Interval = 5000
        '
        'menuDebug
        '
        Me.menuDebug.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShowDebugControls, Me.btnDebugDCR, Me.btnDebugDNoCR, Me.btnDebugPCR, Me.btnDebugPNoCR})
        Me.menuDebug.Name = "menud"
        Me.menuDebug.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.menuDebug.Size = New System.Drawing.Size(190, 114)
        '
        'btnShowDebugControls
        '
        Me.btnShowDebugControls.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnShowDebugControls.Name = "btnShowDebugControls"
        Me.btnShowDebugControls.Size = New System.Drawing.Size(189, 22)
        Me.btnShowDebugControls.Text = "Show Debug Controls"
        '
        'btnDebugDCR
        '
        Me.btnDebugDCR.Name = "btnDebugDCR"
        Me.btnDebugDCR.Size = New System.Drawing.Size(189, 22)
        Me.btnDebugDCR.Text = "D Sends A<cr>"
        '
        'btnDebugDNoCR
        '
        Me.btnDebugDNoCR.Checked = True
        Me.btnDebugDNoCR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnDebugDNoCR.Name = "btnDebugDNoCR"
        Me.btnDebugDNoCR.Size = New System.Drawing.Size(189, 22)
        Me.btnDebugDNoCR.Text = "D Sends A only"
        '
        'btnDebugPCR
        '
        Me.btnDebugPCR.Name = "btnDebugPCR"
        Me.btnDebugPCR.Size = New System.Drawing.Size(189, 22)
        Me.btnDebugPCR.Text = "P Sends A<cr>"
        '
        'btnDebugPNoCR
        '
        Me.btnDebugPNoCR.Checked = True
        Me.btnDebugPNoCR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnDebugPNoCR.Name = "btnDebugPNoCR"
        Me.btnDebugPNoCR.Size = New System.Drawing.Size(189, 22)
        Me.btnDebugPNoCR.Text = "P sends A only"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(784, 574)
        Me.Controls.Add(Me.splitRight)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MinimumSize = New System.Drawing.Size(800, 610)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlPort.ResumeLayout(False)
        Me.ComLayout.ResumeLayout(False)
        Me.ComPanel.ResumeLayout(False)
        Me.SmartlogPanel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitLeft.Panel1.ResumeLayout(False)
        Me.SplitLeft.Panel2.ResumeLayout(False)
        Me.SplitLeft.ResumeLayout(False)
        Me.splitRight.Panel1.ResumeLayout(False)
        Me.splitRight.Panel2.ResumeLayout(False)
        Me.splitRight.ResumeLayout(False)
        Me.splitLog.Panel1.ResumeLayout(False)
        Me.splitLog.Panel2.ResumeLayout(False)
        Me.splitLog.ResumeLayout(False)
        Me.pnlLog.ResumeLayout(False)
        Me.pnlSRLog.ResumeLayout(False)
        Me.menuDebug.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tbSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TodLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents VersionLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TodTimer As System.Windows.Forms.Timer
    Friend WithEvents btnPScan As System.Windows.Forms.Label
    Friend WithEvents SmartlogList As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCOMRefresh As System.Windows.Forms.Label
    Friend WithEvents pnlPort As System.Windows.Forms.Panel
    Friend WithEvents SmartlogPanel As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents AllSmartlogsBox As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetup As System.Windows.Forms.Label
    Friend WithEvents splitRight As System.Windows.Forms.SplitContainer
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents ComPortList As System.Windows.Forms.CheckedListBox
    Friend WithEvents SplitLeft As System.Windows.Forms.SplitContainer
    Friend WithEvents btnTestr As System.Windows.Forms.Label
    Friend WithEvents btnBaud As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents baud38400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents baud19200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents baud9600 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNTO As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnNTO_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNTO_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNTO_05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents ComPanel As System.Windows.Forms.Panel
    Friend WithEvents ComLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tRefresh As System.Windows.Forms.Timer
    Friend WithEvents pnlSRLog As System.Windows.Forms.Panel
    Friend WithEvents splitLog As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnShowHideLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menuDebug As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnShowDebugControls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDebugMenu As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnSysCK As System.Windows.Forms.Label
    Friend WithEvents btnNTO_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNTO_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNTO_30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents logDebug As LandaLin.uc__log
    Friend WithEvents logMain As LandaLin.uc__log
    Friend WithEvents btnDebugDCR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDebugDNoCR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDebugPCR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDebugPNoCR As System.Windows.Forms.ToolStripMenuItem

End Class
