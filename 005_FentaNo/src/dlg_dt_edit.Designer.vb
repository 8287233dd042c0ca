<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_dt_edit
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
        Me.dF = New System.Windows.Forms.DateTimePicker
        Me.tFH = New System.Windows.Forms.ComboBox
        Me.lDateFrom = New System.Windows.Forms.Label
        Me.lTF = New System.Windows.Forms.Label
        Me.dT = New System.Windows.Forms.DateTimePicker
        Me.lDateTo = New System.Windows.Forms.Label
        Me.pnl = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.lTT = New System.Windows.Forms.Label
        Me.tTS = New System.Windows.Forms.ComboBox
        Me.tTM = New System.Windows.Forms.ComboBox
        Me.tFS = New System.Windows.Forms.ComboBox
        Me.tTH = New System.Windows.Forms.ComboBox
        Me.tFM = New System.Windows.Forms.ComboBox
        Me.pnl.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dF
        '
        Me.dF.Location = New System.Drawing.Point(123, 17)
        Me.dF.Name = "dF"
        Me.dF.Size = New System.Drawing.Size(200, 20)
        Me.dF.TabIndex = 1
        Me.dF.TabStop = False
        '
        'tFH
        '
        Me.tFH.FormattingEnabled = True
        Me.tFH.Location = New System.Drawing.Point(123, 40)
        Me.tFH.Name = "tFH"
        Me.tFH.Size = New System.Drawing.Size(35, 21)
        Me.tFH.TabIndex = 2
        Me.tFH.TabStop = False
        '
        'lDateFrom
        '
        Me.lDateFrom.ForeColor = System.Drawing.Color.Navy
        Me.lDateFrom.Location = New System.Drawing.Point(6, 19)
        Me.lDateFrom.Name = "lDateFrom"
        Me.lDateFrom.Size = New System.Drawing.Size(111, 13)
        Me.lDateFrom.TabIndex = 3
        Me.lDateFrom.Text = "From Date"
        Me.lDateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lTF
        '
        Me.lTF.ForeColor = System.Drawing.Color.Navy
        Me.lTF.Location = New System.Drawing.Point(6, 43)
        Me.lTF.Name = "lTF"
        Me.lTF.Size = New System.Drawing.Size(111, 13)
        Me.lTF.TabIndex = 3
        Me.lTF.Text = "Time H:M"
        Me.lTF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dT
        '
        Me.dT.Location = New System.Drawing.Point(123, 76)
        Me.dT.Name = "dT"
        Me.dT.Size = New System.Drawing.Size(200, 20)
        Me.dT.TabIndex = 1
        Me.dT.TabStop = False
        '
        'lDateTo
        '
        Me.lDateTo.ForeColor = System.Drawing.Color.Navy
        Me.lDateTo.Location = New System.Drawing.Point(6, 78)
        Me.lDateTo.Name = "lDateTo"
        Me.lDateTo.Size = New System.Drawing.Size(111, 13)
        Me.lDateTo.TabIndex = 3
        Me.lDateTo.Text = "To Date"
        Me.lDateTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnl
        '
        Me.pnl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnl.Controls.Add(Me.ToolStrip1)
        Me.pnl.Controls.Add(Me.dF)
        Me.pnl.Controls.Add(Me.dT)
        Me.pnl.Controls.Add(Me.lTT)
        Me.pnl.Controls.Add(Me.lTF)
        Me.pnl.Controls.Add(Me.tTS)
        Me.pnl.Controls.Add(Me.tTM)
        Me.pnl.Controls.Add(Me.tFS)
        Me.pnl.Controls.Add(Me.tTH)
        Me.pnl.Controls.Add(Me.tFM)
        Me.pnl.Controls.Add(Me.tFH)
        Me.pnl.Controls.Add(Me.lDateTo)
        Me.pnl.Controls.Add(Me.lDateFrom)
        Me.pnl.Location = New System.Drawing.Point(4, 7)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(373, 165)
        Me.pnl.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 140)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(373, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSave
        '
        Me.btnSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSave.ForeColor = System.Drawing.Color.Navy
        Me.btnSave.Image = My.Resources.Resources.it5_arrow_rt
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.White
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 22)
        Me.btnSave.Text = "Select"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(13, 22)
        Me.ToolStripLabel1.Text = "  "
        '
        'lTT
        '
        Me.lTT.ForeColor = System.Drawing.Color.Navy
        Me.lTT.Location = New System.Drawing.Point(6, 102)
        Me.lTT.Name = "lTT"
        Me.lTT.Size = New System.Drawing.Size(111, 13)
        Me.lTT.TabIndex = 3
        Me.lTT.Text = "Time H:M"
        Me.lTT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tTS
        '
        Me.tTS.FormattingEnabled = True
        Me.tTS.Location = New System.Drawing.Point(201, 99)
        Me.tTS.Name = "tTS"
        Me.tTS.Size = New System.Drawing.Size(35, 21)
        Me.tTS.TabIndex = 2
        Me.tTS.TabStop = False
        Me.tTS.Visible = False
        '
        'tTM
        '
        Me.tTM.FormattingEnabled = True
        Me.tTM.Location = New System.Drawing.Point(162, 99)
        Me.tTM.Name = "tTM"
        Me.tTM.Size = New System.Drawing.Size(35, 21)
        Me.tTM.TabIndex = 2
        Me.tTM.TabStop = False
        '
        'tFS
        '
        Me.tFS.FormattingEnabled = True
        Me.tFS.Location = New System.Drawing.Point(201, 40)
        Me.tFS.Name = "tFS"
        Me.tFS.Size = New System.Drawing.Size(35, 21)
        Me.tFS.TabIndex = 2
        Me.tFS.TabStop = False
        Me.tFS.Visible = False
        '
        'tTH
        '
        Me.tTH.FormattingEnabled = True
        Me.tTH.Location = New System.Drawing.Point(123, 99)
        Me.tTH.Name = "tTH"
        Me.tTH.Size = New System.Drawing.Size(35, 21)
        Me.tTH.TabIndex = 2
        Me.tTH.TabStop = False
        '
        'tFM
        '
        Me.tFM.FormattingEnabled = True
        Me.tFM.Location = New System.Drawing.Point(162, 40)
        Me.tFM.Name = "tFM"
        Me.tFM.Size = New System.Drawing.Size(35, 21)
        Me.tFM.TabIndex = 2
        Me.tFM.TabStop = False
        '
        'dlg_dt_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(381, 177)
        Me.Controls.Add(Me.pnl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_dt_edit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Date Range"
        Me.pnl.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dF As System.Windows.Forms.DateTimePicker
    Friend WithEvents tFH As System.Windows.Forms.ComboBox
    Friend WithEvents lDateFrom As System.Windows.Forms.Label
    Friend WithEvents lTF As System.Windows.Forms.Label
    Friend WithEvents dT As System.Windows.Forms.DateTimePicker
    Friend WithEvents lDateTo As System.Windows.Forms.Label
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents lTT As System.Windows.Forms.Label
    Friend WithEvents tTS As System.Windows.Forms.ComboBox
    Friend WithEvents tTM As System.Windows.Forms.ComboBox
    Friend WithEvents tFS As System.Windows.Forms.ComboBox
    Friend WithEvents tTH As System.Windows.Forms.ComboBox
    Friend WithEvents tFM As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
End Class
