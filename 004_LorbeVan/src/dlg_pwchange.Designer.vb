<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_pwchange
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
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
    Me.btnChangePW = New System.Windows.Forms.ToolStripButton
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.tbPWNew2 = New System.Windows.Forms.TextBox
    Me.tbPWNew1 = New System.Windows.Forms.TextBox
    Me.tbPWCur = New System.Windows.Forms.TextBox
    Me.Panel1.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
    Me.Panel1.Controls.Add(Me.ToolStrip1)
    Me.Panel1.Controls.Add(Me.Label3)
    Me.Panel1.Controls.Add(Me.Label2)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Controls.Add(Me.tbPWNew2)
    Me.Panel1.Controls.Add(Me.tbPWNew1)
    Me.Panel1.Controls.Add(Me.tbPWCur)
    Me.Panel1.Location = New System.Drawing.Point(12, 12)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(234, 174)
    Me.Panel1.TabIndex = 1
    '
    'ToolStrip1
    '
    Me.ToolStrip1.BackColor = System.Drawing.Color.White
    Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
    Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnChangePW})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 149)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(234, 25)
    Me.ToolStrip1.TabIndex = 4
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'btnChangePW
    '
    Me.btnChangePW.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.btnChangePW.Image = My.Resources.Resources._continue
    Me.btnChangePW.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnChangePW.Name = "btnChangePW"
    Me.btnChangePW.Size = New System.Drawing.Size(122, 22)
    Me.btnChangePW.Text = "Change Password   "
    '
    'Label3
    '
    Me.Label3.ForeColor = System.Drawing.Color.Navy
    Me.Label3.Location = New System.Drawing.Point(18, 98)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(204, 13)
    Me.Label3.TabIndex = 1
    Me.Label3.Text = "Re-Enter New Password"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2
    '
    Me.Label2.ForeColor = System.Drawing.Color.Navy
    Me.Label2.Location = New System.Drawing.Point(18, 55)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(204, 13)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "New Password"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1
    '
    Me.Label1.ForeColor = System.Drawing.Color.Navy
    Me.Label1.Location = New System.Drawing.Point(18, 14)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(204, 13)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Current Password"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'tbPWNew2
    '
    Me.tbPWNew2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tbPWNew2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbPWNew2.Location = New System.Drawing.Point(18, 114)
    Me.tbPWNew2.Name = "tbPWNew2"
    Me.tbPWNew2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.tbPWNew2.Size = New System.Drawing.Size(195, 20)
    Me.tbPWNew2.TabIndex = 2
    '
    'tbPWNew1
    '
    Me.tbPWNew1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tbPWNew1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbPWNew1.Location = New System.Drawing.Point(18, 71)
    Me.tbPWNew1.Name = "tbPWNew1"
    Me.tbPWNew1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.tbPWNew1.Size = New System.Drawing.Size(195, 20)
    Me.tbPWNew1.TabIndex = 1
    '
    'tbPWCur
    '
    Me.tbPWCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tbPWCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbPWCur.Location = New System.Drawing.Point(18, 30)
    Me.tbPWCur.Name = "tbPWCur"
    Me.tbPWCur.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.tbPWCur.Size = New System.Drawing.Size(195, 20)
    Me.tbPWCur.TabIndex = 3
    '
    'dlg_pwchange
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightSteelBlue
    Me.ClientSize = New System.Drawing.Size(258, 198)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "dlg_pwchange"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Change Password"
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents tbPWNew1 As System.Windows.Forms.TextBox
  Friend WithEvents tbPWCur As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents tbPWNew2 As System.Windows.Forms.TextBox
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents btnChangePW As System.Windows.Forms.ToolStripButton
End Class
