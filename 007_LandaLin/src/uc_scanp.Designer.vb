<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_scanp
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
        Me.btnScan = New System.Windows.Forms.ToolStripButton
        Me.btnReport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSplit = New System.Windows.Forms.ToolStripButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ResultGrid = New LandaLin.uc__ancestor_dg
        Me.Toolbar.SuspendLayout()
        Me.SuspendLayout()
        'Toolbar
        Me.Toolbar.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Toolbar.GripMargin = New System.Windows.Forms.Padding(0)
        Me.Toolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.btnScan, Me.btnReport, Me.ToolStripSeparator1, Me.btnClear, Me.ToolStripSeparator2, Me.btnHelp, Me.ToolStripSeparator3, Me.btnSplit})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Toolbar.Size = New System.Drawing.Size(709, 25)
        Me.Toolbar.TabIndex = 1
        Me.Toolbar.Text = "ToolStrip1"
        'ToolStripLabel1
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel1.Image = My.Resources.Resources.it5_tab
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 21)
        Me.ToolStripLabel1.Text = "   Port Scan"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        'ToolStripLabel2
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(22, 22)
        Me.ToolStripLabel2.Text = "     "
        'btnScan
        Me.btnScan.ForeColor = System.Drawing.Color.Navy
        Me.btnScan.Image = My.Resources.Resources.it5_btn_search
        Me.btnScan.ImageTransparentColor = System.Drawing.Color.White
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(82, 22)
        Me.btnScan.Text = "Scan Ports"
        Me.btnScan.ToolTipText = "Scan Ports for Selected Smartlogs"
        'btnReport
        Me.btnReport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnReport.Image = My.Resources.Resources.it5_btn_report
        Me.btnReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(63, 22)
        Me.btnReport.Text = "  "
        Me.btnReport.ToolTipText = "Scan Result - Email, Print, Save, Copy "
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        'btnClear
        Me.btnClear.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnClear.ForeColor = System.Drawing.Color.Navy
        Me.btnClear.Image = My.Resources.Resources.it5_btn_log_cleart
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(51, 22)
        Me.btnClear.Text = "Clear"
        Me.btnClear.ToolTipText = "Clear the Scan Result"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        'btnHelp
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = My.Resources.Resources.i_btn_help
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(23, 22)
        Me.btnHelp.Text = "ToolStripButton1"
        Me.btnHelp.ToolTipText = "Setup Help"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        'btnSplit
        Me.btnSplit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSplit.ForeColor = System.Drawing.Color.Navy
        Me.btnSplit.Image = My.Resources.Resources.it5_split
        Me.btnSplit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSplit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplit.Name = "btnSplit"
        Me.btnSplit.Size = New System.Drawing.Size(56, 22)
        Me.btnSplit.Text = "Split  "
        Me.btnSplit.ToolTipText = "Split Window"
        'Timer1
        Me.Timer1.Interval = 1000
        'ResultGrid
        Me.ResultGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGrid.BackColor = System.Drawing.Color.Transparent
        Me.ResultGrid.Location = New System.Drawing.Point(0, 23)
        Me.ResultGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.ResultGrid.Name = "ResultGrid"
        Me.ResultGrid.Size = New System.Drawing.Size(709, 459)
        Me.ResultGrid.TabIndex = 2
        'uc_scanp
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.ResultGrid)
        Me.Controls.Add(Me.Toolbar)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "uc_scanp"
        Me.Size = New System.Drawing.Size(709, 482)
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnScan As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResultGrid As LandaLin.uc__ancestor_dg
    Friend WithEvents btnClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSplit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
