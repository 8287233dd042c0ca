<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F))
        Me.sStrip = New System.Windows.Forms.StatusStrip()
        Me.btnSumShowHide = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lTOD = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lVer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lStat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.L01 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.L02 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tTOD = New System.Windows.Forms.Timer(Me.components)
        Me.pnlLine = New System.Windows.Forms.Panel()
        Me.tRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.btnP2 = New System.Windows.Forms.Label()
        Me.btnP1 = New System.Windows.Forms.Label()
        Me.btnP3 = New System.Windows.Forms.Label()
        Me.btnP4 = New System.Windows.Forms.Label()
        Me.p4 = New FentaNo.ucTC()
        Me.p3 = New FentaNo.ucAttend()
        Me.p1 = New FentaNo.ucESDStatus()
        Me.p2 = New FentaNo.ucLog()
        Me.sStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'sStrip
        '
        Me.sStrip.AutoSize = False
        Me.sStrip.BackColor = System.Drawing.Color.White
        Me.sStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSumShowHide, Me.lTOD, Me.lVer, Me.lStat, Me.L01, Me.L02})
        Me.sStrip.Location = New System.Drawing.Point(0, 542)
        Me.sStrip.Name = "sStrip"
        Me.sStrip.Size = New System.Drawing.Size(784, 20)
        Me.sStrip.TabIndex = 18
        Me.sStrip.Text = "StatusStrip1"
        '
        'btnSumShowHide
        '
        Me.btnSumShowHide.BackColor = System.Drawing.Color.White
        Me.btnSumShowHide.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSumShowHide.ForeColor = System.Drawing.Color.Navy
        Me.btnSumShowHide.Image = My.Resources.Resources.i_btn_down
        Me.btnSumShowHide.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSumShowHide.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSumShowHide.Name = "btnSumShowHide"
        Me.btnSumShowHide.Size = New System.Drawing.Size(99, 20)
        Me.btnSumShowHide.Text = "Hide Summary"
        '
        'lTOD
        '
        Me.lTOD.BackColor = System.Drawing.Color.Transparent
        Me.lTOD.ForeColor = System.Drawing.Color.Navy
        Me.lTOD.Name = "lTOD"
        Me.lTOD.Size = New System.Drawing.Size(594, 15)
        Me.lTOD.Spring = True
        Me.lTOD.Text = "tod"
        '
        'lVer
        '
        Me.lVer.BackColor = System.Drawing.Color.Transparent
        Me.lVer.ForeColor = System.Drawing.Color.Gray
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(24, 15)
        Me.lVer.Text = "Ver"
        '
        'lStat
        '
        Me.lStat.Name = "lStat"
        Me.lStat.Size = New System.Drawing.Size(26, 15)
        Me.lStat.Text = "stat"
        '
        'L01
        '
        Me.L01.BackColor = System.Drawing.Color.Silver
        Me.L01.Name = "L01"
        Me.L01.Size = New System.Drawing.Size(13, 15)
        Me.L01.Text = "0"
        '
        'L02
        '
        Me.L02.BackColor = System.Drawing.Color.MistyRose
        Me.L02.Name = "L02"
        Me.L02.Size = New System.Drawing.Size(13, 15)
        Me.L02.Text = "0"
        '
        'tTOD
        '
        Me.tTOD.Enabled = True
        Me.tTOD.Interval = 500
        '
        'pnlLine
        '
        Me.pnlLine.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlLine.Location = New System.Drawing.Point(644, 9)
        Me.pnlLine.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(128, 4)
        Me.pnlLine.TabIndex = 36
        Me.pnlLine.Visible = False
        '
        'tRefresh
        '
        Me.tRefresh.Interval = 1000
        '
        'btnP2
        '
        Me.btnP2.ForeColor = System.Drawing.Color.Navy
        Me.btnP2.Image = My.Resources.Resources.it5_tab_noselect
        Me.btnP2.Location = New System.Drawing.Point(135, 3)
        Me.btnP2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnP2.Name = "btnP2"
        Me.btnP2.Size = New System.Drawing.Size(130, 28)
        Me.btnP2.TabIndex = 37
        Me.btnP2.Text = "Test Log"
        Me.btnP2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnP1
        '
        Me.btnP1.ForeColor = System.Drawing.Color.Navy
        Me.btnP1.Image = My.Resources.Resources.it5_tab_select
        Me.btnP1.Location = New System.Drawing.Point(5, 3)
        Me.btnP1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnP1.Name = "btnP1"
        Me.btnP1.Size = New System.Drawing.Size(130, 28)
        Me.btnP1.TabIndex = 37
        Me.btnP1.Text = "ESD Status"
        Me.btnP1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnP3
        '
        Me.btnP3.ForeColor = System.Drawing.Color.Navy
        Me.btnP3.Image = My.Resources.Resources.it5_tab_noselect
        Me.btnP3.Location = New System.Drawing.Point(265, 3)
        Me.btnP3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnP3.Name = "btnP3"
        Me.btnP3.Size = New System.Drawing.Size(130, 28)
        Me.btnP3.TabIndex = 38
        Me.btnP3.Text = "Attendance Log"
        Me.btnP3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnP4
        '
        Me.btnP4.ForeColor = System.Drawing.Color.Navy
        Me.btnP4.Image = My.Resources.Resources.it5_tab_noselect
        Me.btnP4.Location = New System.Drawing.Point(395, 3)
        Me.btnP4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnP4.Name = "btnP4"
        Me.btnP4.Size = New System.Drawing.Size(130, 28)
        Me.btnP4.TabIndex = 41
        Me.btnP4.Text = "Time Clock Log"
        Me.btnP4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnP4.Visible = False
        '
        'p4
        '
        Me.p4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.p4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p4.Location = New System.Drawing.Point(9, 420)
        Me.p4.Margin = New System.Windows.Forms.Padding(0)
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(763, 104)
        Me.p4.TabIndex = 40
        '
        'p3
        '
        Me.p3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.p3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.p3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p3.Location = New System.Drawing.Point(9, 312)
        Me.p3.Margin = New System.Windows.Forms.Padding(0)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(763, 108)
        Me.p3.TabIndex = 39
        '
        'p1
        '
        Me.p1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.p1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.p1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p1.Location = New System.Drawing.Point(9, 47)
        Me.p1.Margin = New System.Windows.Forms.Padding(0)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(763, 122)
        Me.p1.TabIndex = 35
        '
        'p2
        '
        Me.p2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.p2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p2.Location = New System.Drawing.Point(9, 183)
        Me.p2.Margin = New System.Windows.Forms.Padding(0)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(763, 108)
        Me.p2.TabIndex = 31
        Me.p2.Visible = False
        '
        'F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.btnP4)
        Me.Controls.Add(Me.p4)
        Me.Controls.Add(Me.p3)
        Me.Controls.Add(Me.btnP3)
        Me.Controls.Add(Me.pnlLine)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.btnP2)
        Me.Controls.Add(Me.btnP1)
        Me.Controls.Add(Me.p2)
        Me.Controls.Add(Me.sStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(700, 200)
        Me.Name = "F"
        Me.Text = "FentaNo"
        Me.sStrip.ResumeLayout(False)
        Me.sStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents lTOD As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lVer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tTOD As System.Windows.Forms.Timer
    Friend WithEvents p2 As FentaNo.ucLog
    Friend WithEvents btnSumShowHide As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents p1 As FentaNo.ucESDStatus
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents btnP1 As System.Windows.Forms.Label
    Friend WithEvents btnP2 As System.Windows.Forms.Label
    Friend WithEvents tRefresh As System.Windows.Forms.Timer
    Friend WithEvents lStat As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents L01 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents L02 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnP3 As System.Windows.Forms.Label
    Friend WithEvents p3 As FentaNo.ucAttend
    Friend WithEvents p4 As FentaNo.ucTC
    Friend WithEvents btnP4 As System.Windows.Forms.Label

End Class
