<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_email_smtp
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
        Me.btnDefault = New System.Windows.Forms.Button
        Me.tbTo4 = New System.Windows.Forms.TextBox
        Me.tbTo3 = New System.Windows.Forms.TextBox
        Me.tbTo2 = New System.Windows.Forms.TextBox
        Me.tbTo1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSend = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbServ = New System.Windows.Forms.TextBox
        Me.tbFrom = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cbxRemember = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.btnDefault)
        Me.Panel1.Controls.Add(Me.tbTo4)
        Me.Panel1.Controls.Add(Me.tbTo3)
        Me.Panel1.Controls.Add(Me.tbTo2)
        Me.Panel1.Controls.Add(Me.tbTo1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(12, 99)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(419, 146)
        Me.Panel1.TabIndex = 0
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(10, 87)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(48, 23)
        Me.btnDefault.TabIndex = 0
        Me.btnDefault.TabStop = False
        Me.btnDefault.Text = "default"
        Me.btnDefault.UseVisualStyleBackColor = True
        Me.btnDefault.Visible = False
        '
        'tbTo4
        '
        Me.tbTo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTo4.CausesValidation = False
        Me.tbTo4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTo4.ForeColor = System.Drawing.Color.Black
        Me.tbTo4.Location = New System.Drawing.Point(73, 89)
        Me.tbTo4.Name = "tbTo4"
        Me.tbTo4.Size = New System.Drawing.Size(321, 21)
        Me.tbTo4.TabIndex = 8
        '
        'tbTo3
        '
        Me.tbTo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTo3.CausesValidation = False
        Me.tbTo3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTo3.ForeColor = System.Drawing.Color.Black
        Me.tbTo3.Location = New System.Drawing.Point(73, 63)
        Me.tbTo3.Name = "tbTo3"
        Me.tbTo3.Size = New System.Drawing.Size(321, 21)
        Me.tbTo3.TabIndex = 7
        '
        'tbTo2
        '
        Me.tbTo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTo2.CausesValidation = False
        Me.tbTo2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTo2.ForeColor = System.Drawing.Color.Black
        Me.tbTo2.Location = New System.Drawing.Point(73, 37)
        Me.tbTo2.Name = "tbTo2"
        Me.tbTo2.Size = New System.Drawing.Size(321, 21)
        Me.tbTo2.TabIndex = 6
        '
        'tbTo1
        '
        Me.tbTo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTo1.CausesValidation = False
        Me.tbTo1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTo1.ForeColor = System.Drawing.Color.Black
        Me.tbTo1.Location = New System.Drawing.Point(73, 11)
        Me.tbTo1.Name = "tbTo1"
        Me.tbTo1.Size = New System.Drawing.Size(321, 21)
        Me.tbTo1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(47, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "To"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSend})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 121)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(419, 25)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSend
        '
        Me.btnSend.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSend.ForeColor = System.Drawing.Color.Navy
        Me.btnSend.Image = My.Resources.Resources.i_btn_email
        Me.btnSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(91, 22)
        Me.btnSend.Text = "Send Email  "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Mail Server"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(37, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "From"
        '
        'tbServ
        '
        Me.tbServ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbServ.CausesValidation = False
        Me.tbServ.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbServ.ForeColor = System.Drawing.Color.Black
        Me.tbServ.Location = New System.Drawing.Point(73, 8)
        Me.tbServ.Name = "tbServ"
        Me.tbServ.Size = New System.Drawing.Size(321, 21)
        Me.tbServ.TabIndex = 1
        '
        'tbFrom
        '
        Me.tbFrom.AcceptsReturn = True
        Me.tbFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbFrom.CausesValidation = False
        Me.tbFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFrom.ForeColor = System.Drawing.Color.Black
        Me.tbFrom.Location = New System.Drawing.Point(73, 34)
        Me.tbFrom.Name = "tbFrom"
        Me.tbFrom.Size = New System.Drawing.Size(321, 21)
        Me.tbFrom.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.cbxRemember)
        Me.Panel2.Controls.Add(Me.tbServ)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.tbFrom)
        Me.Panel2.Location = New System.Drawing.Point(12, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(419, 90)
        Me.Panel2.TabIndex = 0
        '
        'cbxRemember
        '
        Me.cbxRemember.AutoSize = True
        Me.cbxRemember.ForeColor = System.Drawing.Color.Navy
        Me.cbxRemember.Location = New System.Drawing.Point(73, 63)
        Me.cbxRemember.Name = "cbxRemember"
        Me.cbxRemember.Size = New System.Drawing.Size(199, 17)
        Me.cbxRemember.TabIndex = 0
        Me.cbxRemember.TabStop = False
        Me.cbxRemember.Text = "Remember Server and From Address"
        Me.cbxRemember.UseVisualStyleBackColor = True
        '
        'dlg_email_smtp
        '
        Me.AcceptButton = Me.btnDefault
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(443, 257)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_email_smtp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Email"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbTo3 As System.Windows.Forms.TextBox
    Friend WithEvents tbTo2 As System.Windows.Forms.TextBox
    Friend WithEvents tbTo1 As System.Windows.Forms.TextBox
    Friend WithEvents tbFrom As System.Windows.Forms.TextBox
    Friend WithEvents tbServ As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbTo4 As System.Windows.Forms.TextBox
    Friend WithEvents cbxRemember As System.Windows.Forms.CheckBox
    Friend WithEvents btnDefault As System.Windows.Forms.Button
End Class
