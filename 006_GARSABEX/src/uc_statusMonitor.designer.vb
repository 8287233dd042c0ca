<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_statusMonitor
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uc_statusMonitor))
        Me.lTitle = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.c1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpHead = New System.Windows.Forms.TableLayoutPanel()
        Me.Uc__tod1 = New GARSABEX.uc__tod()
        Me.btnOptions = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.PictureBox()
        Me.btnPause = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lFont = New System.Windows.Forms.Label()
        Me.lVer = New System.Windows.Forms.Label()
        Me.lTotal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lLastUpdate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLegend = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.tlpHead.SuspendLayout()
        CType(Me.btnOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPause, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlLegend.SuspendLayout()
        Me.SuspendLayout()
        '
        'lTitle
        '
        Me.lTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lTitle.AutoSize = True
        Me.lTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTitle.ForeColor = System.Drawing.Color.White
        Me.lTitle.Location = New System.Drawing.Point(84, 0)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(226, 30)
        Me.lTitle.TabIndex = 5
        Me.lTitle.Text = "Shift One   8AM - 4PM"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeColumns = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.ColumnHeadersVisible = False
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c1, Me.c2, Me.c3, Me.c4, Me.c5, Me.c6, Me.c7, Me.c8, Me.c9})
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg.Enabled = False
        Me.dg.Location = New System.Drawing.Point(20, 40)
        Me.dg.Margin = New System.Windows.Forms.Padding(0)
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dg.ShowCellErrors = False
        Me.dg.ShowCellToolTips = False
        Me.dg.ShowEditingIcon = False
        Me.dg.ShowRowErrors = False
        Me.dg.Size = New System.Drawing.Size(842, 441)
        Me.dg.TabIndex = 8
        '
        'c1
        '
        Me.c1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c1.HeaderText = "c1"
        Me.c1.Name = "c1"
        '
        'c2
        '
        Me.c2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c2.HeaderText = "c2"
        Me.c2.Name = "c2"
        '
        'c3
        '
        Me.c3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c3.HeaderText = "c3"
        Me.c3.Name = "c3"
        '
        'c4
        '
        Me.c4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c4.HeaderText = "c4"
        Me.c4.Name = "c4"
        '
        'c5
        '
        Me.c5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c5.HeaderText = "c5"
        Me.c5.Name = "c5"
        '
        'c6
        '
        Me.c6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c6.HeaderText = "c6"
        Me.c6.Name = "c6"
        '
        'c7
        '
        Me.c7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c7.HeaderText = "c7"
        Me.c7.Name = "c7"
        '
        'c8
        '
        Me.c8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c8.HeaderText = "c8"
        Me.c8.Name = "c8"
        '
        'c9
        '
        Me.c9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.c9.HeaderText = "c9"
        Me.c9.Name = "c9"
        '
        'tlpMain
        '
        Me.tlpMain.BackColor = System.Drawing.Color.Silver
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Controls.Add(Me.tlpHead, 1, 0)
        Me.tlpMain.Controls.Add(Me.dg, 1, 2)
        Me.tlpMain.Controls.Add(Me.Panel1, 1, 4)
        Me.tlpMain.Controls.Add(Me.pnlLegend, 1, 3)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.ForeColor = System.Drawing.Color.Black
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 5
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(882, 521)
        Me.tlpMain.TabIndex = 9
        '
        'tlpHead
        '
        Me.tlpHead.ColumnCount = 6
        Me.tlpHead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpHead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpHead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpHead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 430.0!))
        Me.tlpHead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.tlpHead.Controls.Add(Me.Uc__tod1, 4, 0)
        Me.tlpHead.Controls.Add(Me.lTitle, 2, 0)
        Me.tlpHead.Controls.Add(Me.btnOptions, 0, 0)
        Me.tlpHead.Controls.Add(Me.btnClose, 5, 0)
        Me.tlpHead.Controls.Add(Me.btnPause, 1, 0)
        Me.tlpHead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpHead.Location = New System.Drawing.Point(20, 0)
        Me.tlpHead.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpHead.Name = "tlpHead"
        Me.tlpHead.RowCount = 1
        Me.tlpHead.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHead.Size = New System.Drawing.Size(842, 30)
        Me.tlpHead.TabIndex = 10
        '
        'Uc__tod1
        '
        Me.Uc__tod1.BackColor = System.Drawing.Color.Transparent
        Me.Uc__tod1.ForeColor = System.Drawing.Color.White
        Me.Uc__tod1.Location = New System.Drawing.Point(344, 0)
        Me.Uc__tod1.Margin = New System.Windows.Forms.Padding(0)
        Me.Uc__tod1.MinimumSize = New System.Drawing.Size(380, 33)
        Me.Uc__tod1.Name = "Uc__tod1"
        Me.Uc__tod1.Size = New System.Drawing.Size(428, 33)
        Me.Uc__tod1.TabIndex = 0
        '
        'btnOptions
        '
        Me.btnOptions.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.Location = New System.Drawing.Point(4, 1)
        Me.btnOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(27, 28)
        Me.btnOptions.TabIndex = 6
        Me.btnOptions.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(796, 5)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(23, 19)
        Me.btnClose.TabIndex = 7
        Me.btnClose.TabStop = False
        '
        'btnPause
        '
        Me.btnPause.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPause.Image = My.Resources.Resources.btn_scroll_pause
        Me.btnPause.Location = New System.Drawing.Point(36, 5)
        Me.btnPause.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(23, 19)
        Me.btnPause.TabIndex = 8
        Me.btnPause.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lFont)
        Me.Panel1.Controls.Add(Me.lVer)
        Me.Panel1.Controls.Add(Me.lTotal)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lLastUpdate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(20, 501)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(842, 20)
        Me.Panel1.TabIndex = 11
        '
        'lFont
        '
        Me.lFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lFont.ForeColor = System.Drawing.Color.White
        Me.lFont.Location = New System.Drawing.Point(595, 0)
        Me.lFont.Name = "lFont"
        Me.lFont.Size = New System.Drawing.Size(71, 20)
        Me.lFont.TabIndex = 0
        Me.lFont.Text = "LFont"
        '
        'lVer
        '
        Me.lVer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lVer.ForeColor = System.Drawing.Color.White
        Me.lVer.Location = New System.Drawing.Point(752, 4)
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(87, 13)
        Me.lVer.TabIndex = 5
        Me.lVer.Text = "Version"
        Me.lVer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lTotal
        '
        Me.lTotal.AutoSize = True
        Me.lTotal.ForeColor = System.Drawing.Color.White
        Me.lTotal.Location = New System.Drawing.Point(3, 4)
        Me.lTotal.Name = "lTotal"
        Me.lTotal.Size = New System.Drawing.Size(31, 13)
        Me.lTotal.TabIndex = 4
        Me.lTotal.Text = "Total"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(550, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Label2"
        '
        'lLastUpdate
        '
        Me.lLastUpdate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lLastUpdate.ForeColor = System.Drawing.Color.White
        Me.lLastUpdate.Location = New System.Drawing.Point(262, 4)
        Me.lLastUpdate.Name = "lLastUpdate"
        Me.lLastUpdate.Size = New System.Drawing.Size(327, 13)
        Me.lLastUpdate.TabIndex = 2
        Me.lLastUpdate.Text = "Last Update: 26-MAR-2013  15:30:22"
        Me.lLastUpdate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(200, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'pnlLegend
        '
        Me.pnlLegend.BackColor = System.Drawing.Color.Black
        Me.pnlLegend.Controls.Add(Me.Label4)
        Me.pnlLegend.Controls.Add(Me.Label3)
        Me.pnlLegend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLegend.Location = New System.Drawing.Point(20, 481)
        Me.pnlLegend.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLegend.Name = "pnlLegend"
        Me.pnlLegend.Size = New System.Drawing.Size(842, 20)
        Me.pnlLegend.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(109, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Failed = Red"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(2, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Not Tested = Black"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'uc_statusMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.tlpMain)
        Me.Name = "uc_statusMonitor"
        Me.Size = New System.Drawing.Size(882, 521)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpHead.ResumeLayout(False)
        Me.tlpHead.PerformLayout()
        CType(Me.btnOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPause, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlLegend.ResumeLayout(False)
        Me.pnlLegend.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lTitle As System.Windows.Forms.Label
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents c1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tlpHead As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Uc__tod1 As GARSABEX.uc__tod
    Friend WithEvents btnOptions As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.PictureBox
    Friend WithEvents btnPause As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lFont As System.Windows.Forms.Label
    Friend WithEvents lLastUpdate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lTotal As System.Windows.Forms.Label
    Friend WithEvents lVer As System.Windows.Forms.Label
    Friend WithEvents pnlLegend As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
