<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_login))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbxIDRemember = New System.Windows.Forms.CheckBox
        Me.tbPIN = New System.Windows.Forms.TextBox
        Me.tbID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnLogin = New System.Windows.Forms.ToolStripButton
        Me.btnPINChange = New System.Windows.Forms.ToolStripButton
        Me.btnDebug = New System.Windows.Forms.ToolStripButton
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
        Me.Panel1.Controls.Add(Me.cbxIDRemember)
        Me.Panel1.Controls.Add(Me.tbPIN)
        Me.Panel1.Controls.Add(Me.tbID)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(309, 165)
        Me.Panel1.TabIndex = 0
        '
        'cbxIDRemember
        '
        Me.cbxIDRemember.AutoSize = True
        Me.cbxIDRemember.ForeColor = System.Drawing.Color.Navy
        Me.cbxIDRemember.Location = New System.Drawing.Point(20, 104)
        Me.cbxIDRemember.Name = "cbxIDRemember"
        Me.cbxIDRemember.Size = New System.Drawing.Size(91, 17)
        Me.cbxIDRemember.TabIndex = 3
        Me.cbxIDRemember.Text = "Remember ID"
        Me.cbxIDRemember.UseVisualStyleBackColor = True
        '
        'tbPIN
        '
        Me.tbPIN.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPIN.Location = New System.Drawing.Point(20, 76)
        Me.tbPIN.Name = "tbPIN"
        Me.tbPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPIN.Size = New System.Drawing.Size(274, 22)
        Me.tbPIN.TabIndex = 2
        '
        'tbID
        '
        Me.tbID.Location = New System.Drawing.Point(20, 28)
        Me.tbID.Name = "tbID"
        Me.tbID.Size = New System.Drawing.Size(274, 20)
        Me.tbID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(17, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Enter PIN"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(17, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter ID"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLogin, Me.btnPINChange, Me.btnDebug})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 140)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(309, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnLogin
        '
        Me.btnLogin.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLogin.ForeColor = System.Drawing.Color.Navy
        Me.btnLogin.Image = My.Resources.Resources.it5_arrow_rt
        Me.btnLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLogin.ImageTransparentColor = System.Drawing.Color.White
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(56, 22)
        Me.btnLogin.Text = "Login"
        '
        'btnPINChange
        '
        Me.btnPINChange.ForeColor = System.Drawing.Color.Navy
        Me.btnPINChange.Image = My.Resources.Resources.it5_arrow_rt
        Me.btnPINChange.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPINChange.ImageTransparentColor = System.Drawing.Color.White
        Me.btnPINChange.Margin = New System.Windows.Forms.Padding(10, 1, 10, 2)
        Me.btnPINChange.Name = "btnPINChange"
        Me.btnPINChange.Size = New System.Drawing.Size(89, 22)
        Me.btnPINChange.Text = "Change PIN"
        '
        'btnDebug
        '
        Me.btnDebug.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDebug.Image = CType(resources.GetObject("btnDebug.Image"), System.Drawing.Image)
        Me.btnDebug.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.Size = New System.Drawing.Size(23, 22)
        Me.btnDebug.Text = "ToolStripButton1"
        '
        'dlg_login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(333, 189)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_login"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Login"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbPIN As System.Windows.Forms.TextBox
    Friend WithEvents tbID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxIDRemember As System.Windows.Forms.CheckBox
    Friend WithEvents btnPINChange As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDebug As System.Windows.Forms.ToolStripButton
End Class
