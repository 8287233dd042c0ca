<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc__log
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lTitle = New System.Windows.Forms.ToolStripLabel()
        Me.btnMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnLogCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnLogClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lTitle, Me.btnMenu})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(179, 22)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lTitle
        '
        Me.lTitle.ForeColor = System.Drawing.Color.Navy
        Me.lTitle.Image = Global.LandaLin.My.Resources.Resources.it5_tab_70
        Me.lTitle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lTitle.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(70, 19)
        Me.lTitle.Text = " Log"
        Me.lTitle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lTitle.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btnMenu
        '
        Me.btnMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLogCopy, Me.btnLogClear, Me.btnReport})
        Me.btnMenu.ForeColor = System.Drawing.Color.Navy
        Me.btnMenu.Image = Global.LandaLin.My.Resources.Resources.it5_button_arrow_down
        Me.btnMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMenu.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMenu.ShowDropDownArrow = False
        Me.btnMenu.Size = New System.Drawing.Size(19, 19)
        Me.btnMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnMenu.ToolTipText = " Log Menu..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copy / Clear / Report"
        '
        'btnLogCopy
        '
        Me.btnLogCopy.ForeColor = System.Drawing.Color.Navy
        Me.btnLogCopy.Image = Global.LandaLin.My.Resources.Resources.it5_process
        Me.btnLogCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLogCopy.ImageTransparentColor = System.Drawing.Color.White
        Me.btnLogCopy.Name = "btnLogCopy"
        Me.btnLogCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLogCopy.Size = New System.Drawing.Size(155, 22)
        Me.btnLogCopy.Text = "Copy Log"
        '
        'btnLogClear
        '
        Me.btnLogClear.ForeColor = System.Drawing.Color.Navy
        Me.btnLogClear.Image = Global.LandaLin.My.Resources.Resources.i_btn_trash
        Me.btnLogClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLogClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLogClear.ImageTransparentColor = System.Drawing.Color.White
        Me.btnLogClear.Name = "btnLogClear"
        Me.btnLogClear.Size = New System.Drawing.Size(155, 22)
        Me.btnLogClear.Text = "Clear Log"
        '
        'btnReport
        '
        Me.btnReport.ForeColor = System.Drawing.Color.Navy
        Me.btnReport.Image = Global.LandaLin.My.Resources.Resources.it5_btn_report
        Me.btnReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReport.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(155, 22)
        Me.btnReport.Text = "Report"
        '
        'Grid
        '
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(0, 18)
        Me.Grid.Margin = New System.Windows.Forms.Padding(0)
        Me.Grid.Name = "dg"
        Me.Grid.Size = New System.Drawing.Size(179, 132)
        Me.Grid.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'uc__log
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "uc__log"
        Me.Size = New System.Drawing.Size(179, 150)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnLogCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLogClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents btnReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
