<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_sysck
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
        Me.ProcessPanel = New System.Windows.Forms.Panel()
        Me.ProcessGrid = New LandaLin.uc__ancestor_dg()
        Me.ProcessSummaryGrid = New LandaLin.uc__ancestor_dg()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ReportButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SystemGrid = New LandaLin.uc__ancestor_dg()
        Me.DetailGrid = New LandaLin.uc__ancestor_dg()
        Me.split = New System.Windows.Forms.SplitContainer()
        Me.ProcessPanel.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.split.Panel1.SuspendLayout()
        Me.split.Panel2.SuspendLayout()
        Me.split.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProcessPanel
        '
        Me.ProcessPanel.Controls.Add(Me.ProcessGrid)
        Me.ProcessPanel.Controls.Add(Me.ProcessSummaryGrid)
        Me.ProcessPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcessPanel.Location = New System.Drawing.Point(0, 0)
        Me.ProcessPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.ProcessPanel.Name = "ProcessPanel"
        Me.ProcessPanel.Size = New System.Drawing.Size(472, 111)
        Me.ProcessPanel.TabIndex = 3
        '
        'ProcessGrid
        '
        Me.ProcessGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.ProcessGrid.BackColor = System.Drawing.Color.Transparent
        Me.ProcessGrid.Location = New System.Drawing.Point(0, 0)
        Me.ProcessGrid.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.ProcessGrid.Name = "ProcessGrid"
        Me.ProcessGrid.Size = New System.Drawing.Size(472, 73)
        Me.ProcessGrid.TabIndex = 1
        '
        'ProcessSummaryGrid
        '
        Me.ProcessSummaryGrid.BackColor = System.Drawing.Color.Transparent
        Me.ProcessSummaryGrid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProcessSummaryGrid.Location = New System.Drawing.Point(0, 76)
        Me.ProcessSummaryGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcessSummaryGrid.Name = "ProcessSummaryGrid"
        Me.ProcessSummaryGrid.Size = New System.Drawing.Size(472, 35)
        Me.ProcessSummaryGrid.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ReportButton, Me.ToolStripLabel2, Me.btnRefresh})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(472, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel1.Image = Global.LandaLin.My.Resources.Resources.it5_tab_130
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(130, 23)
        Me.ToolStripLabel1.Text = "System Information"
        Me.ToolStripLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ReportButton
        '
        Me.ReportButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ReportButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ReportButton.Image = Global.LandaLin.My.Resources.Resources.it5_btn_report
        Me.ReportButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReportButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.Size = New System.Drawing.Size(50, 22)
        Me.ReportButton.ToolTipText = "Report - Email / Print / Save"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel2.Text = "   "
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.Navy
        Me.btnRefresh.Image = Global.LandaLin.My.Resources.Resources.it5_process
        Me.btnRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.White
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(65, 22)
        Me.btnRefresh.Text = "Refresh"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(472, 244)
        Me.Panel1.TabIndex = 6
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.SteelBlue
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SystemGrid)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DetailGrid)
        Me.SplitContainer1.Size = New System.Drawing.Size(472, 244)
        Me.SplitContainer1.SplitterDistance = 273
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 5
        '
        'SystemGrid
        '
        Me.SystemGrid.BackColor = System.Drawing.Color.Transparent
        Me.SystemGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SystemGrid.Location = New System.Drawing.Point(0, 0)
        Me.SystemGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.SystemGrid.Name = "SystemGrid"
        Me.SystemGrid.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.SystemGrid.Size = New System.Drawing.Size(273, 244)
        Me.SystemGrid.TabIndex = 4
        '
        'DetailGrid
        '
        Me.DetailGrid.BackColor = System.Drawing.Color.Transparent
        Me.DetailGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailGrid.Location = New System.Drawing.Point(0, 0)
        Me.DetailGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.DetailGrid.Name = "DetailGrid"
        Me.DetailGrid.Size = New System.Drawing.Size(196, 244)
        Me.DetailGrid.TabIndex = 4
        '
        'split
        '
        Me.split.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.split.BackColor = System.Drawing.Color.SteelBlue
        Me.split.Location = New System.Drawing.Point(0, 23)
        Me.split.Margin = New System.Windows.Forms.Padding(0)
        Me.split.Name = "split"
        Me.split.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'split.Panel1
        '
        Me.split.Panel1.Controls.Add(Me.Panel1)
        Me.split.Panel1MinSize = 100
        '
        'split.Panel2
        '
        Me.split.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.split.Panel2.Controls.Add(Me.ProcessPanel)
        Me.split.Size = New System.Drawing.Size(472, 359)
        Me.split.SplitterDistance = 244
        Me.split.TabIndex = 7
        '
        'uc_sysck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.split)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "uc_sysck"
        Me.Size = New System.Drawing.Size(472, 383)
        Me.ProcessPanel.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.split.Panel1.ResumeLayout(False)
        Me.split.Panel2.ResumeLayout(False)
        Me.split.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProcessGrid As LandaLin.uc__ancestor_dg
    Friend WithEvents ProcessSummaryGrid As LandaLin.uc__ancestor_dg
    Friend WithEvents ProcessPanel As System.Windows.Forms.Panel
    Friend WithEvents DetailGrid As LandaLin.uc__ancestor_dg
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ReportButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SystemGrid As LandaLin.uc__ancestor_dg
    Friend WithEvents split As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
