<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_master_reset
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbxV4Baud = New System.Windows.Forms.CheckBox
        Me.Smartlog3Panel = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Smartlog3Grid = New uc__ancestor_dg
        Me.Smartlog4Panel = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Smartlog4Grid = New uc__ancestor_dg
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabellNNN = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnOK = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.btnCancel = New System.Windows.Forms.ToolStripButton
        Me.Panel1.SuspendLayout()
        Me.Smartlog3Panel.SuspendLayout()
        Me.Smartlog4Panel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.cbxV4Baud)
        Me.Panel1.Controls.Add(Me.Smartlog3Panel)
        Me.Panel1.Controls.Add(Me.Smartlog4Panel)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LabellNNN)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(538, 429)
        Me.Panel1.TabIndex = 0
        '
        'cbxV4Baud
        '
        Me.cbxV4Baud.AutoSize = True
        Me.cbxV4Baud.Checked = True
        Me.cbxV4Baud.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxV4Baud.ForeColor = System.Drawing.Color.Navy
        Me.cbxV4Baud.Location = New System.Drawing.Point(289, 21)
        Me.cbxV4Baud.Name = "cbxV4Baud"
        Me.cbxV4Baud.Size = New System.Drawing.Size(197, 17)
        Me.cbxV4Baud.TabIndex = 6
        Me.cbxV4Baud.Text = "Do not reset baud rate Smartlog V4/5"
        Me.cbxV4Baud.UseVisualStyleBackColor = True
        '
        'Smartlog3Panel
        '
        Me.Smartlog3Panel.Controls.Add(Me.Label8)
        Me.Smartlog3Panel.Controls.Add(Me.Smartlog3Grid)
        Me.Smartlog3Panel.Location = New System.Drawing.Point(19, 49)
        Me.Smartlog3Panel.Name = "Smartlog3Panel"
        Me.Smartlog3Panel.Size = New System.Drawing.Size(247, 181)
        Me.Smartlog3Panel.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(247, 15)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Smartlog V3"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Smartlog3Grid
        '
        Me.Smartlog3Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Smartlog3Grid.BackColor = System.Drawing.Color.Transparent
        Me.Smartlog3Grid.Location = New System.Drawing.Point(0, 15)
        Me.Smartlog3Grid.Margin = New System.Windows.Forms.Padding(0)
        Me.Smartlog3Grid.Name = "Smartlog3Grid"
        Me.Smartlog3Grid.Size = New System.Drawing.Size(247, 166)
        Me.Smartlog3Grid.TabIndex = 6
        '
        'Smartlog4Panel
        '
        Me.Smartlog4Panel.Controls.Add(Me.Label5)
        Me.Smartlog4Panel.Controls.Add(Me.Smartlog4Grid)
        Me.Smartlog4Panel.Location = New System.Drawing.Point(286, 49)
        Me.Smartlog4Panel.Name = "Smartlog4Panel"
        Me.Smartlog4Panel.Size = New System.Drawing.Size(237, 181)
        Me.Smartlog4Panel.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(237, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Smartlog V4/5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Smartlog4Grid
        '
        Me.Smartlog4Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Smartlog4Grid.BackColor = System.Drawing.Color.Transparent
        Me.Smartlog4Grid.Location = New System.Drawing.Point(0, 15)
        Me.Smartlog4Grid.Margin = New System.Windows.Forms.Padding(0)
        Me.Smartlog4Grid.Name = "Smartlog4Grid"
        Me.Smartlog4Grid.Size = New System.Drawing.Size(237, 166)
        Me.Smartlog4Grid.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(19, 246)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(504, 106)
        Me.Panel2.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(16, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(434, 19)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "ALL data (ID Lists and Transaction) will be deleted."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(504, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = " Important Note"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(15, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(434, 44)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "After Baud Rate is reset to 9600,  baud rate in TEAM must be changed to 9600" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "each Smartlog's baud must be reset using setup buttons on back" & _
            " of each Smartlog."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(212, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Master Reset will set the following values... "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Maroon
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(538, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "   WARNING"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(295, 378)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Do you want to continue?"
        '
        'LabellNNN
        '
        Me.LabellNNN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabellNNN.AutoSize = True
        Me.LabellNNN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabellNNN.ForeColor = System.Drawing.Color.Navy
        Me.LabellNNN.Location = New System.Drawing.Point(295, 359)
        Me.LabellNNN.Name = "LabellNNN"
        Me.LabellNNN.Size = New System.Drawing.Size(223, 15)
        Me.LabellNNN.TabIndex = 1
        Me.LabellNNN.Text = "You are about to reset NNN Smartlog(s)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOK, Me.ToolStripLabel1, Me.btnCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 404)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(538, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnOK
        '
        Me.btnOK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnOK.ForeColor = System.Drawing.Color.Navy
        Me.btnOK.Image = Global.LandaLin.My.Resources.Resources.it5_btn_reset
        Me.btnOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(178, 22)
        Me.btnOK.Text = "Continue with Master Reset  "
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel1.Text = "   "
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.Color.Navy
        Me.btnCancel.Image = Global.LandaLin.My.Resources.Resources.it5_process_stop
        Me.btnCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(93, 22)
        Me.btnCancel.Text = "Cancel Reset"
        '
        'dlg_master_reset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(562, 453)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_master_reset"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confirm Master Reset"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Smartlog3Panel.ResumeLayout(False)
        Me.Smartlog4Panel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabellNNN As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Smartlog3Grid As uc__ancestor_dg
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Smartlog4Grid As uc__ancestor_dg
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Smartlog3Panel As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Smartlog4Panel As System.Windows.Forms.Panel
    Friend WithEvents cbxV4Baud As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
