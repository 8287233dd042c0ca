<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_testr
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnClearIds = New System.Windows.Forms.ToolStripButton()
        Me.btn9TestIds = New System.Windows.Forms.ToolStripButton()
        Me.cbDef = New System.Windows.Forms.ComboBox()
        Me.cbIDMin = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbIDMax = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnDownloadReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSLClearIDs = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSepDwn0 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDownloadDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDownloadAddOrUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepDebug1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFileLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSetMinMax = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDebugAdd10AlphaIDs = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugAddAlphaTestCharsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugAddOneIDFromPrompt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.menuRead = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnSLReadIDs = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnIDReadClearList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRptIDRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepDebug2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDebugVerifyIDReadSequence = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.lDataReadTitle = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnTestRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTRClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTRClearScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRptTRRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExpTrans = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTestReadReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlIDDownload = New System.Windows.Forms.Panel()
        Me.lStat = New System.Windows.Forms.Label()
        Me.dgIDD = New LandaLin.uc__ancestor_dg()
        Me.splitRight = New System.Windows.Forms.SplitContainer()
        Me.pnlIDRead = New System.Windows.Forms.Panel()
        Me.dgIDR = New LandaLin.uc__ancestor_dg()
        Me.pnlRead = New System.Windows.Forms.Panel()
        Me.dgTR = New LandaLin.uc__ancestor_dg()
        Me.cmIDD = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btn003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn012 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn036 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn048 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn066 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn129 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn192 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn195 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn199 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDeleteThisID = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.cbIDMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbIDMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        Me.pnlIDDownload.SuspendLayout()
        Me.splitRight.Panel1.SuspendLayout()
        Me.splitRight.Panel2.SuspendLayout()
        Me.splitRight.SuspendLayout()
        Me.pnlIDRead.SuspendLayout()
        Me.pnlRead.SuspendLayout()
        Me.cmIDD.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.ToolStrip4)
        Me.Panel2.Controls.Add(Me.cbDef)
        Me.Panel2.Controls.Add(Me.cbIDMin)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cbIDMax)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(0, 23)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 105)
        Me.Panel2.TabIndex = 6
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip4.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel7, Me.btnAdd, Me.btnClearIds, Me.btn9TestIds})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 83)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(240, 22)
        Me.ToolStrip4.TabIndex = 9
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(10, 15)
        Me.ToolStripLabel7.Text = " "
        '
        'btnAdd
        '
        Me.btnAdd.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnAdd.ForeColor = System.Drawing.Color.Navy
        Me.btnAdd.Image = My.Resources.Resources.it5_button_arrow_down_list_add
        Me.btnAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.White
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(57, 19)
        Me.btnAdd.Text = "Add IDs"
        Me.btnAdd.ToolTipText = "Add to List"
        '
        'btnClearIds
        '
        Me.btnClearIds.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnClearIds.ForeColor = System.Drawing.Color.Navy
        Me.btnClearIds.Image = My.Resources.Resources.i_btn_trash
        Me.btnClearIds.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClearIds.ImageTransparentColor = System.Drawing.Color.White
        Me.btnClearIds.Name = "btnClearIds"
        Me.btnClearIds.Size = New System.Drawing.Size(71, 19)
        Me.btnClearIds.Text = "Clear List"
        Me.btnClearIds.ToolTipText = "Clear ID List"
        '
        'btn9TestIds
        '
        Me.btn9TestIds.Image = My.Resources.Resources.it5_button_arrow_down_list_add
        Me.btn9TestIds.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn9TestIds.ImageTransparentColor = System.Drawing.Color.White
        Me.btn9TestIds.Name = "btn9TestIds"
        Me.btn9TestIds.Size = New System.Drawing.Size(92, 19)
        Me.btn9TestIds.Text = "Add Demo IDs"
        '
        'cbDef
        '
        Me.cbDef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDef.FormattingEnabled = True
        Me.cbDef.Location = New System.Drawing.Point(84, 54)
        Me.cbDef.Name = "cbDef"
        Me.cbDef.Size = New System.Drawing.Size(145, 21)
        Me.cbDef.TabIndex = 2
        '
        'cbIDMin
        '
        Me.cbIDMin.Location = New System.Drawing.Point(84, 7)
        Me.cbIDMin.Maximum = New Decimal(New Integer() {1874919423, 2328306, 0, 0})
        Me.cbIDMin.Name = "cbIDMin"
        Me.cbIDMin.Size = New System.Drawing.Size(118, 20)
        Me.cbIDMin.TabIndex = 5
        Me.cbIDMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(8, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Required Test"
        '
        'cbIDMax
        '
        Me.cbIDMax.Location = New System.Drawing.Point(84, 31)
        Me.cbIDMax.Maximum = New Decimal(New Integer() {1874919423, 2328306, 0, 0})
        Me.cbIDMax.Name = "cbIDMax"
        Me.cbIDMax.Size = New System.Drawing.Size(118, 20)
        Me.cbIDMax.TabIndex = 5
        Me.cbIDMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(44, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Min ID"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(41, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Max ID"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripLabel1, Me.ToolStripDropDownButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(240, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel2.Image = My.Resources.Resources.it5_tab
        Me.ToolStripLabel2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel2.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(87, 21)
        Me.ToolStripLabel2.Text = " ID Download"
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(10, 22)
        Me.ToolStripLabel1.Text = " "
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDownloadReplace, Me.btnSLClearIDs, Me.menuSepDwn0, Me.btnDownloadDelete, Me.btnDownloadAddOrUpdate, Me.sepDebug1, Me.btnFileLoad, Me.btnSetMinMax, Me.ToolStripSeparator4, Me.btnDebugAdd10AlphaIDs, Me.DebugAddAlphaTestCharsToolStripMenuItem, Me.DebugAddOneIDFromPrompt})
        Me.ToolStripDropDownButton1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.it5_button_arrow_down
        Me.ToolStripDropDownButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripDropDownButton1.ShowDropDownArrow = False
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripDropDownButton1.Text = "Download Menu"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolStripDropDownButton1.ToolTipText = "Download Menu"
        '
        'btnDownloadReplace
        '
        Me.btnDownloadReplace.Image = My.Resources.Resources.it5_download
        Me.btnDownloadReplace.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDownloadReplace.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnDownloadReplace.Name = "btnDownloadReplace"
        Me.btnDownloadReplace.Size = New System.Drawing.Size(497, 32)
        Me.btnDownloadReplace.Text = "Download - Replace Smartlog IDs with ID List"
        '
        'btnSLClearIDs
        '
        Me.btnSLClearIDs.Image = My.Resources.Resources.i_btn_trash
        Me.btnSLClearIDs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSLClearIDs.ImageTransparentColor = System.Drawing.Color.White
        Me.btnSLClearIDs.Name = "btnSLClearIDs"
        Me.btnSLClearIDs.Size = New System.Drawing.Size(497, 32)
        Me.btnSLClearIDs.Text = "Clear - Remove All IDs on Selected Smartlogs "
        '
        'menuSepDwn0
        '
        Me.menuSepDwn0.Name = "menuSepDwn0"
        Me.menuSepDwn0.Size = New System.Drawing.Size(494, 6)
        '
        'btnDownloadDelete
        '
        Me.btnDownloadDelete.Image = My.Resources.Resources.i_btn_trash
        Me.btnDownloadDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDownloadDelete.ImageTransparentColor = System.Drawing.Color.White
        Me.btnDownloadDelete.Name = "btnDownloadDelete"
        Me.btnDownloadDelete.Size = New System.Drawing.Size(497, 32)
        Me.btnDownloadDelete.Text = "Delete Selected IDs - Remove each List ID from Smartlogs (SmartLog V4/5 Only)"
        '
        'btnDownloadAddOrUpdate
        '
        Me.btnDownloadAddOrUpdate.Image = My.Resources.Resources.it5_add
        Me.btnDownloadAddOrUpdate.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnDownloadAddOrUpdate.Name = "btnDownloadAddOrUpdate"
        Me.btnDownloadAddOrUpdate.Size = New System.Drawing.Size(497, 32)
        Me.btnDownloadAddOrUpdate.Text = "Add - List IDs to current SmartLog IDs (Smartlog V4/5 Only)"
        Me.btnDownloadAddOrUpdate.ToolTipText = "IDs in list will be added to the Smartlog Table" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Updated" & _
            " if they already exist on the Smartlog"
        '
        'sepDebug1
        '
        Me.sepDebug1.Name = "sepDebug1"
        Me.sepDebug1.Size = New System.Drawing.Size(494, 6)
        '
        'btnFileLoad
        '
        Me.btnFileLoad.Image = My.Resources.Resources.arrow_rt
        Me.btnFileLoad.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFileLoad.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnFileLoad.Name = "btnFileLoad"
        Me.btnFileLoad.Size = New System.Drawing.Size(497, 32)
        Me.btnFileLoad.Text = "Load IDs from File"
        '
        'btnSetMinMax
        '
        Me.btnSetMinMax.Image = My.Resources.Resources.it5_filter
        Me.btnSetMinMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSetMinMax.Name = "btnSetMinMax"
        Me.btnSetMinMax.Size = New System.Drawing.Size(497, 32)
        Me.btnSetMinMax.Text = "Set Min and Max ID"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(494, 6)
        '
        'btnDebugAdd10AlphaIDs
        '
        Me.btnDebugAdd10AlphaIDs.Name = "btnDebugAdd10AlphaIDs"
        Me.btnDebugAdd10AlphaIDs.Size = New System.Drawing.Size(497, 32)
        Me.btnDebugAdd10AlphaIDs.Text = "Debug - Add 10 AlphanumericIDs to List"
        '
        'DebugAddAlphaTestCharsToolStripMenuItem
        '
        Me.DebugAddAlphaTestCharsToolStripMenuItem.Name = "DebugAddAlphaTestCharsToolStripMenuItem"
        Me.DebugAddAlphaTestCharsToolStripMenuItem.Size = New System.Drawing.Size(497, 32)
        Me.DebugAddAlphaTestCharsToolStripMenuItem.Text = "Debug - Add alpha test chars"
        '
        'DebugAddOneIDFromPrompt
        '
        Me.DebugAddOneIDFromPrompt.Name = "DebugAddOneIDFromPrompt"
        Me.DebugAddOneIDFromPrompt.Size = New System.Drawing.Size(497, 32)
        Me.DebugAddOneIDFromPrompt.Text = "Debug - Add one ID from prompt"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripLabel5, Me.menuRead})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(228, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel3.Image = My.Resources.Resources.it5_tab_60
        Me.ToolStripLabel3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel3.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel3.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(60, 21)
        Me.ToolStripLabel3.Text = " ID Read"
        Me.ToolStripLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel3.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(10, 22)
        Me.ToolStripLabel5.Text = " "
        '
        'menuRead
        '
        Me.menuRead.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSLReadIDs, Me.btnIDReadClearList, Me.btnRptIDRead, Me.sepDebug2, Me.btnDebugVerifyIDReadSequence})
        Me.menuRead.Image = My.Resources.Resources.it5_button_arrow_down
        Me.menuRead.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuRead.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuRead.Name = "menuRead"
        Me.menuRead.ShowDropDownArrow = False
        Me.menuRead.Size = New System.Drawing.Size(100, 22)
        Me.menuRead.Text = "ID Read Menu"
        Me.menuRead.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnSLReadIDs
        '
        Me.btnSLReadIDs.Image = My.Resources.Resources.it5_process
        Me.btnSLReadIDs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSLReadIDs.ImageTransparentColor = System.Drawing.Color.White
        Me.btnSLReadIDs.Name = "btnSLReadIDs"
        Me.btnSLReadIDs.Size = New System.Drawing.Size(280, 22)
        Me.btnSLReadIDs.Text = "Read All IDs on selected Smartlog"
        '
        'btnIDReadClearList
        '
        Me.btnIDReadClearList.Image = My.Resources.Resources.it5_clear_list
        Me.btnIDReadClearList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnIDReadClearList.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnIDReadClearList.Name = "btnIDReadClearList"
        Me.btnIDReadClearList.Size = New System.Drawing.Size(280, 22)
        Me.btnIDReadClearList.Text = "Clear the on screen IDs"
        '
        'btnRptIDRead
        '
        Me.btnRptIDRead.Image = My.Resources.Resources.it5_btn_report
        Me.btnRptIDRead.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRptIDRead.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnRptIDRead.Name = "btnRptIDRead"
        Me.btnRptIDRead.Size = New System.Drawing.Size(280, 22)
        Me.btnRptIDRead.Text = "Report Email, Print, Save, Copy"
        '
        'sepDebug2
        '
        Me.sepDebug2.Name = "sepDebug2"
        Me.sepDebug2.Size = New System.Drawing.Size(277, 6)
        '
        'btnDebugVerifyIDReadSequence
        '
        Me.btnDebugVerifyIDReadSequence.Name = "btnDebugVerifyIDReadSequence"
        Me.btnDebugVerifyIDReadSequence.Size = New System.Drawing.Size(280, 22)
        Me.btnDebugVerifyIDReadSequence.Text = "Debug - Verify ID Sequence"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip3.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lDataReadTitle, Me.ToolStripLabel6, Me.ToolStripDropDownButton2})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(228, 25)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'lDataReadTitle
        '
        Me.lDataReadTitle.BackColor = System.Drawing.Color.Transparent
        Me.lDataReadTitle.ForeColor = System.Drawing.Color.Navy
        Me.lDataReadTitle.Image = My.Resources.Resources.it5_tab_80
        Me.lDataReadTitle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lDataReadTitle.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.lDataReadTitle.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.lDataReadTitle.Name = "lDataReadTitle"
        Me.lDataReadTitle.Size = New System.Drawing.Size(80, 21)
        Me.lDataReadTitle.Text = " Data Read"
        Me.lDataReadTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lDataReadTitle.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(10, 22)
        Me.ToolStripLabel6.Text = " "
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTestRead, Me.btnTRClear, Me.btnTRClearScreen, Me.btnRptTRRead, Me.ToolStripSeparator3, Me.btnExpTrans, Me.ToolStripSeparator2, Me.btnTestReadReset})
        Me.ToolStripDropDownButton2.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripDropDownButton2.Image = My.Resources.Resources.it5_button_arrow_down
        Me.ToolStripDropDownButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.ShowDropDownArrow = False
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(113, 22)
        Me.ToolStripDropDownButton2.Text = "Data Read Menu"
        Me.ToolStripDropDownButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnTestRead
        '
        Me.btnTestRead.Image = My.Resources.Resources.it5_process
        Me.btnTestRead.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTestRead.ImageTransparentColor = System.Drawing.Color.White
        Me.btnTestRead.Name = "btnTestRead"
        Me.btnTestRead.Size = New System.Drawing.Size(350, 22)
        Me.btnTestRead.Text = "Read all Transactions on Selectred Smartlog"
        '
        'btnTRClear
        '
        Me.btnTRClear.Image = My.Resources.Resources.i_btn_trash
        Me.btnTRClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTRClear.ImageTransparentColor = System.Drawing.Color.White
        Me.btnTRClear.Name = "btnTRClear"
        Me.btnTRClear.Size = New System.Drawing.Size(350, 22)
        Me.btnTRClear.Text = "Clear all transactions on All Selected Smartlogs"
        '
        'btnTRClearScreen
        '
        Me.btnTRClearScreen.Image = My.Resources.Resources.it5_clear_list
        Me.btnTRClearScreen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTRClearScreen.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnTRClearScreen.Name = "btnTRClearScreen"
        Me.btnTRClearScreen.Size = New System.Drawing.Size(350, 22)
        Me.btnTRClearScreen.Text = "Clear on screen data"
        '
        'btnRptTRRead
        '
        Me.btnRptTRRead.Image = My.Resources.Resources.it5_btn_report
        Me.btnRptTRRead.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRptTRRead.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnRptTRRead.Name = "btnRptTRRead"
        Me.btnRptTRRead.Size = New System.Drawing.Size(350, 22)
        Me.btnRptTRRead.Text = "Report Email, Print, Save, Copy"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(347, 6)
        '
        'btnExpTrans
        '
        Me.btnExpTrans.Image = My.Resources.Resources.i_btn_save_as
        Me.btnExpTrans.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnExpTrans.Name = "btnExpTrans"
        Me.btnExpTrans.Size = New System.Drawing.Size(350, 22)
        Me.btnExpTrans.Text = "Export Transactions to TEAM"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(347, 6)
        '
        'btnTestReadReset
        '
        Me.btnTestReadReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTestReadReset.Name = "btnTestReadReset"
        Me.btnTestReadReset.Size = New System.Drawing.Size(350, 22)
        Me.btnTestReadReset.Text = "Read all Transactions and Reset (R)"
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.pnlIDDownload, 0, 0)
        Me.tlpMain.Controls.Add(Me.splitRight, 2, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(708, 314)
        Me.tlpMain.TabIndex = 10
        '
        'pnlIDDownload
        '
        Me.pnlIDDownload.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlIDDownload.Controls.Add(Me.lStat)
        Me.pnlIDDownload.Controls.Add(Me.dgIDD)
        Me.pnlIDDownload.Controls.Add(Me.Panel2)
        Me.pnlIDDownload.Controls.Add(Me.ToolStrip1)
        Me.pnlIDDownload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIDDownload.Location = New System.Drawing.Point(0, 0)
        Me.pnlIDDownload.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlIDDownload.Name = "pnlIDDownload"
        Me.pnlIDDownload.Size = New System.Drawing.Size(240, 314)
        Me.pnlIDDownload.TabIndex = 11
        '
        'lStat
        '
        Me.lStat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lStat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lStat.Location = New System.Drawing.Point(0, 209)
        Me.lStat.Name = "lStat"
        Me.lStat.Size = New System.Drawing.Size(237, 19)
        Me.lStat.TabIndex = 7
        Me.lStat.Text = "ID Load Status"
        Me.lStat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lStat.Visible = False
        '
        'dgIDD
        '
        Me.dgIDD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgIDD.BackColor = System.Drawing.Color.Transparent
        Me.dgIDD.Location = New System.Drawing.Point(1, 130)
        Me.dgIDD.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.dgIDD.Name = "dgIDD"
        Me.dgIDD.Size = New System.Drawing.Size(239, 184)
        Me.dgIDD.TabIndex = 4
        '
        'splitRight
        '
        Me.splitRight.BackColor = System.Drawing.Color.SteelBlue
        Me.splitRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitRight.Location = New System.Drawing.Point(243, 0)
        Me.splitRight.Margin = New System.Windows.Forms.Padding(0)
        Me.splitRight.Name = "splitRight"
        '
        'splitRight.Panel1
        '
        Me.splitRight.Panel1.Controls.Add(Me.pnlIDRead)
        '
        'splitRight.Panel2
        '
        Me.splitRight.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.splitRight.Panel2.Controls.Add(Me.pnlRead)
        Me.splitRight.Size = New System.Drawing.Size(465, 314)
        Me.splitRight.SplitterDistance = 231
        Me.splitRight.SplitterWidth = 3
        Me.splitRight.TabIndex = 11
        '
        'pnlIDRead
        '
        Me.pnlIDRead.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlIDRead.Controls.Add(Me.dgIDR)
        Me.pnlIDRead.Controls.Add(Me.ToolStrip2)
        Me.pnlIDRead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIDRead.Location = New System.Drawing.Point(0, 0)
        Me.pnlIDRead.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlIDRead.Name = "pnlIDRead"
        Me.pnlIDRead.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.pnlIDRead.Size = New System.Drawing.Size(231, 314)
        Me.pnlIDRead.TabIndex = 11
        '
        'dgIDR
        '
        Me.dgIDR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgIDR.BackColor = System.Drawing.Color.Transparent
        Me.dgIDR.Location = New System.Drawing.Point(0, 23)
        Me.dgIDR.Margin = New System.Windows.Forms.Padding(0)
        Me.dgIDR.Name = "dgIDR"
        Me.dgIDR.Size = New System.Drawing.Size(228, 291)
        Me.dgIDR.TabIndex = 1
        '
        'pnlRead
        '
        Me.pnlRead.Controls.Add(Me.dgTR)
        Me.pnlRead.Controls.Add(Me.ToolStrip3)
        Me.pnlRead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRead.Location = New System.Drawing.Point(0, 0)
        Me.pnlRead.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlRead.Name = "pnlRead"
        Me.pnlRead.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.pnlRead.Size = New System.Drawing.Size(231, 314)
        Me.pnlRead.TabIndex = 11
        '
        'dgTR
        '
        Me.dgTR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTR.BackColor = System.Drawing.Color.Transparent
        Me.dgTR.Location = New System.Drawing.Point(3, 23)
        Me.dgTR.Margin = New System.Windows.Forms.Padding(0)
        Me.dgTR.Name = "dgTR"
        Me.dgTR.Size = New System.Drawing.Size(228, 291)
        Me.dgTR.TabIndex = 1
        '
        'cmIDD
        '
        Me.cmIDD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn003, Me.btn012, Me.btn036, Me.btn048, Me.btn066, Me.btn129, Me.btn192, Me.btn195, Me.btn199, Me.ToolStripSeparator1, Me.btnDeleteThisID})
        Me.cmIDD.Name = "ContextMenuStrip1"
        Me.cmIDD.Size = New System.Drawing.Size(197, 230)
        '
        'btn003
        '
        Me.btn003.Name = "btn003"
        Me.btn003.Size = New System.Drawing.Size(196, 22)
        Me.btn003.Text = "Access Denied (Log)"
        Me.btn003.Visible = False
        '
        'btn012
        '
        Me.btn012.Name = "btn012"
        Me.btn012.Size = New System.Drawing.Size(196, 22)
        Me.btn012.Text = "Access Denied (Ignore)"
        Me.btn012.Visible = False
        '
        'btn036
        '
        Me.btn036.Name = "btn036"
        Me.btn036.Size = New System.Drawing.Size(196, 22)
        Me.btn036.Text = "No Test Required"
        '
        'btn048
        '
        Me.btn048.Name = "btn048"
        Me.btn048.Size = New System.Drawing.Size(196, 22)
        Me.btn048.Text = "Wrist Only"
        '
        'btn066
        '
        Me.btn066.Name = "btn066"
        Me.btn066.Size = New System.Drawing.Size(196, 22)
        Me.btn066.Text = "Footwear Only"
        '
        'btn129
        '
        Me.btn129.Name = "btn129"
        Me.btn129.Size = New System.Drawing.Size(196, 22)
        Me.btn129.Text = "Footwear And Wrist"
        '
        'btn192
        '
        Me.btn192.Name = "btn192"
        Me.btn192.Size = New System.Drawing.Size(196, 22)
        Me.btn192.Text = "Footwear or Wrist"
        '
        'btn195
        '
        Me.btn195.Name = "btn195"
        Me.btn195.Size = New System.Drawing.Size(196, 22)
        Me.btn195.Text = "Footwear And/Or Wrist"
        '
        'btn199
        '
        Me.btn199.Name = "btn199"
        Me.btn199.Size = New System.Drawing.Size(196, 22)
        Me.btn199.Text = "User Choice"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(193, 6)
        '
        'btnDeleteThisID
        '
        Me.btnDeleteThisID.Image = My.Resources.Resources.i_btn_trash
        Me.btnDeleteThisID.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDeleteThisID.ImageTransparentColor = System.Drawing.Color.White
        Me.btnDeleteThisID.Name = "btnDeleteThisID"
        Me.btnDeleteThisID.Size = New System.Drawing.Size(196, 22)
        Me.btnDeleteThisID.Text = "Delete this ID"
        '
        'uc_testr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.tlpMain)
        Me.MinimumSize = New System.Drawing.Size(600, 0)
        Me.Name = "uc_testr"
        Me.Size = New System.Drawing.Size(708, 314)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.cbIDMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbIDMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.tlpMain.ResumeLayout(False)
        Me.pnlIDDownload.ResumeLayout(False)
        Me.splitRight.Panel1.ResumeLayout(False)
        Me.splitRight.Panel2.ResumeLayout(False)
        Me.splitRight.ResumeLayout(False)
        Me.pnlIDRead.ResumeLayout(False)
        Me.pnlRead.ResumeLayout(False)
        Me.pnlRead.PerformLayout()
        Me.cmIDD.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbDef As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dgIDD As LandaLin.uc__ancestor_dg
    Friend WithEvents dgIDR As LandaLin.uc__ancestor_dg
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents cbIDMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbIDMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents dgTR As LandaLin.uc__ancestor_dg
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmIDD As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btn048 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn066 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn129 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn192 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn195 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn036 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn003 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn012 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pnlIDRead As System.Windows.Forms.Panel
    Friend WithEvents pnlRead As System.Windows.Forms.Panel
    Friend WithEvents pnlIDDownload As System.Windows.Forms.Panel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lDataReadTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClearIds As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuRead As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnSLReadIDs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRptIDRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDebugVerifyIDReadSequence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepDebug2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDebugAdd10AlphaIDs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnTestRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTRClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRptTRRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDownloadReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSLClearIDs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDownloadDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDownloadAddOrUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSepDwn0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepDebug1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnIDReadClearList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents splitRight As System.Windows.Forms.SplitContainer
    Friend WithEvents btnTRClearScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugAddAlphaTestCharsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugAddOneIDFromPrompt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn199 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn9TestIds As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDeleteThisID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTestReadReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExpTrans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFileLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lStat As System.Windows.Forms.Label
    Friend WithEvents btnSetMinMax As System.Windows.Forms.ToolStripMenuItem
End Class
