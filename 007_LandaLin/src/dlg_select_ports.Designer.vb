<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_select_ports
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
        Me.pnlCP = New System.Windows.Forms.Panel
        Me.lbCP = New System.Windows.Forms.CheckedListBox
        Me.btnCOMRefresh = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSelect = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlCP.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCP
        '
        Me.pnlCP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlCP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlCP.Controls.Add(Me.lbCP)
        Me.pnlCP.Controls.Add(Me.btnCOMRefresh)
        Me.pnlCP.Location = New System.Drawing.Point(9, 12)
        Me.pnlCP.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlCP.Name = "pnlCP"
        Me.pnlCP.Size = New System.Drawing.Size(60, 93)
        Me.pnlCP.TabIndex = 27
        '
        'lbCP
        '
        Me.lbCP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbCP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbCP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbCP.CheckOnClick = True
        Me.lbCP.ForeColor = System.Drawing.Color.Black
        Me.lbCP.FormattingEnabled = True
        Me.lbCP.IntegralHeight = False
        Me.lbCP.Location = New System.Drawing.Point(3, 20)
        Me.lbCP.Margin = New System.Windows.Forms.Padding(0)
        Me.lbCP.Name = "lbCP"
        Me.lbCP.Size = New System.Drawing.Size(57, 70)
        Me.lbCP.TabIndex = 0
        '
        'btnCOMRefresh
        '
        Me.btnCOMRefresh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnCOMRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCOMRefresh.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnCOMRefresh.ForeColor = System.Drawing.Color.Navy
        Me.btnCOMRefresh.Image = My.Resources.Resources.it5_tab_60
        Me.btnCOMRefresh.Location = New System.Drawing.Point(0, 0)
        Me.btnCOMRefresh.Name = "btnCOMRefresh"
        Me.btnCOMRefresh.Size = New System.Drawing.Size(60, 18)
        Me.btnCOMRefresh.TabIndex = 0
        Me.btnCOMRefresh.Text = "COM Ports"
        Me.btnCOMRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(72, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(103, 93)
        Me.Panel1.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Select Ports"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSelect})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 68)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(103, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSelect
        '
        Me.btnSelect.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSelect.ForeColor = System.Drawing.Color.Navy
        Me.btnSelect.Image = My.Resources.Resources.it5_process
        Me.btnSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSelect.ImageTransparentColor = System.Drawing.Color.White
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(57, 22)
        Me.btnSelect.Text = "Select"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(9, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Select one or more COM Ports"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlg_select_ports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(184, 116)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlCP)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(200, 400)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(200, 150)
        Me.Name = "dlg_select_ports"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "No Ports Selected"
        Me.pnlCP.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCP As System.Windows.Forms.Panel
    Friend WithEvents lbCP As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnCOMRefresh As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
