<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FM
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.spacer1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lDTRestartLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lDTRestart = New System.Windows.Forms.ToolStripStatusLabel()
        Me.spacer2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lVer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lMemCur = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.lStat1 = New System.Windows.Forms.Label()
        Me.lMemMax = New System.Windows.Forms.Label()
        Me.lMemMin = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbMB = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lStat2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lMem = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Gainsboro
        Me.StatusStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.spacer1, Me.lDTRestartLabel, Me.lDTRestart, Me.spacer2, Me.lVer})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 163)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(815, 16)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'spacer1
        '
        Me.spacer1.BackColor = System.Drawing.Color.Transparent
        Me.spacer1.Name = "spacer1"
        Me.spacer1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.spacer1.Size = New System.Drawing.Size(266, 11)
        Me.spacer1.Spring = True
        '
        'lDTRestartLabel
        '
        Me.lDTRestartLabel.BackColor = System.Drawing.Color.Transparent
        Me.lDTRestartLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lDTRestartLabel.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lDTRestartLabel.Name = "lDTRestartLabel"
        Me.lDTRestartLabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.lDTRestartLabel.Size = New System.Drawing.Size(56, 15)
        Me.lDTRestartLabel.Text = "Restart in"
        Me.lDTRestartLabel.Visible = False
        '
        'lDTRestart
        '
        Me.lDTRestart.BackColor = System.Drawing.Color.Transparent
        Me.lDTRestart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lDTRestart.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lDTRestart.Name = "lDTRestart"
        Me.lDTRestart.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.lDTRestart.Size = New System.Drawing.Size(34, 15)
        Me.lDTRestart.Text = "00:00"
        Me.lDTRestart.Visible = False
        '
        'spacer2
        '
        Me.spacer2.BackColor = System.Drawing.Color.Transparent
        Me.spacer2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.spacer2.Name = "spacer2"
        Me.spacer2.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.spacer2.Size = New System.Drawing.Size(266, 15)
        Me.spacer2.Spring = True
        '
        'lVer
        '
        Me.lVer.BackColor = System.Drawing.Color.Transparent
        Me.lVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lVer.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVer.ForeColor = System.Drawing.Color.Gray
        Me.lVer.Margin = New System.Windows.Forms.Padding(0, 3, -15, 2)
        Me.lVer.Name = "lVer"
        Me.lVer.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.lVer.Size = New System.Drawing.Size(281, 11)
        Me.lVer.Spring = True
        Me.lVer.Text = "V0.0.00"
        Me.lVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'lMemCur
        '
        Me.lMemCur.AutoSize = True
        Me.lMemCur.Location = New System.Drawing.Point(56, 52)
        Me.lMemCur.Name = "lMemCur"
        Me.lMemCur.Size = New System.Drawing.Size(13, 13)
        Me.lMemCur.TabIndex = 3
        Me.lMemCur.Text = "0"
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(209, 28)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(644, 108)
        Me.ListBox1.TabIndex = 4
        '
        'lStat1
        '
        Me.lStat1.AutoSize = True
        Me.lStat1.ForeColor = System.Drawing.Color.DarkGray
        Me.lStat1.Location = New System.Drawing.Point(3, 5)
        Me.lStat1.Name = "lStat1"
        Me.lStat1.Size = New System.Drawing.Size(13, 13)
        Me.lStat1.TabIndex = 5
        Me.lStat1.Text = "o"
        '
        'lMemMax
        '
        Me.lMemMax.AutoSize = True
        Me.lMemMax.Location = New System.Drawing.Point(56, 34)
        Me.lMemMax.Name = "lMemMax"
        Me.lMemMax.Size = New System.Drawing.Size(13, 13)
        Me.lMemMax.TabIndex = 3
        Me.lMemMax.Text = "0"
        '
        'lMemMin
        '
        Me.lMemMin.AutoSize = True
        Me.lMemMin.Location = New System.Drawing.Point(56, 70)
        Me.lMemMin.Name = "lMemMin"
        Me.lMemMin.Size = New System.Drawing.Size(13, 13)
        Me.lMemMin.TabIndex = 3
        Me.lMemMin.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(27, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Peak"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(18, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Current"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(11, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Minimum"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(103, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "MB"
        '
        'tbMB
        '
        Me.tbMB.Location = New System.Drawing.Point(272, 4)
        Me.tbMB.Name = "tbMB"
        Me.tbMB.Size = New System.Drawing.Size(45, 20)
        Me.tbMB.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(323, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Set Mem"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(53, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Monitoring"
        '
        'lStat2
        '
        Me.lStat2.AutoSize = True
        Me.lStat2.ForeColor = System.Drawing.Color.DarkGray
        Me.lStat2.Location = New System.Drawing.Point(147, 5)
        Me.lStat2.Name = "lStat2"
        Me.lStat2.Size = New System.Drawing.Size(15, 13)
        Me.lStat2.TabIndex = 5
        Me.lStat2.Text = "O"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(8, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "use exceeds"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(7, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "NORTAREL will restart if memory"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lMem)
        Me.Panel1.Location = New System.Drawing.Point(5, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(163, 50)
        Me.Panel1.TabIndex = 17
        '
        'lMem
        '
        Me.lMem.Location = New System.Drawing.Point(70, 29)
        Me.lMem.Margin = New System.Windows.Forms.Padding(0)
        Me.lMem.Name = "lMem"
        Me.lMem.Size = New System.Drawing.Size(35, 13)
        Me.lMem.TabIndex = 18
        Me.lMem.Text = "1000"
        Me.lMem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.lMemCur)
        Me.Panel2.Controls.Add(Me.lMemMin)
        Me.Panel2.Controls.Add(Me.lMemMax)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(5, 61)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(163, 93)
        Me.Panel2.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.Controls.Add(Me.lStat1)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.lStat2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(163, 24)
        Me.Panel3.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(213, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Max Mem"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5000
        '
        'FM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(815, 179)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tbMB)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FM"
        Me.Text = "GalsaNix"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents spacer1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lVer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lMemCur As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents lStat1 As System.Windows.Forms.Label
    Friend WithEvents lMemMax As System.Windows.Forms.Label
    Friend WithEvents lMemMin As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbMB As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lStat2 As System.Windows.Forms.Label
    Friend WithEvents lDTRestartLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lDTRestart As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents spacer2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lMem As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

End Class
