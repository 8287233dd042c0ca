<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucLeaveEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnLogin = New System.Windows.Forms.ToolStripButton
        Me.btnSelectPerson = New System.Windows.Forms.ToolStripButton
        Me.lLogin = New System.Windows.Forms.Label
        Me.pEdit = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lName = New System.Windows.Forms.Label
        Me.dgl = New FentaNo.uo_DGV
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.pEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Gainsboro
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLogin, Me.btnSelectPerson})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(625, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnLogin
        '
        Me.btnLogin.ForeColor = System.Drawing.Color.Navy
        Me.btnLogin.Image = My.Resources.Resources.it5_arrow_rt
        Me.btnLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLogin.ImageTransparentColor = System.Drawing.Color.White
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(56, 22)
        Me.btnLogin.Text = "Login"
        '
        'btnSelectPerson
        '
        Me.btnSelectPerson.ForeColor = System.Drawing.Color.Navy
        Me.btnSelectPerson.Image = My.Resources.Resources.it5_list
        Me.btnSelectPerson.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelectPerson.Name = "btnSelectPerson"
        Me.btnSelectPerson.Size = New System.Drawing.Size(97, 22)
        Me.btnSelectPerson.Text = "Select Person"
        '
        'lLogin
        '
        Me.lLogin.AutoSize = True
        Me.lLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLogin.ForeColor = System.Drawing.Color.Navy
        Me.lLogin.Location = New System.Drawing.Point(3, 25)
        Me.lLogin.Name = "lLogin"
        Me.lLogin.Size = New System.Drawing.Size(357, 16)
        Me.lLogin.TabIndex = 3
        Me.lLogin.Text = "Click Login to edit leave time for people in your department."
        '
        'pEdit
        '
        Me.pEdit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pEdit.Controls.Add(Me.Label2)
        Me.pEdit.Controls.Add(Me.dgl)
        Me.pEdit.Controls.Add(Me.lName)
        Me.pEdit.Controls.Add(Me.Label1)
        Me.pEdit.Location = New System.Drawing.Point(6, 55)
        Me.pEdit.Name = "pEdit"
        Me.pEdit.Size = New System.Drawing.Size(616, 260)
        Me.pEdit.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(39, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'lName
        '
        Me.lName.AutoSize = True
        Me.lName.Location = New System.Drawing.Point(83, 20)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(35, 13)
        Me.lName.TabIndex = 1
        Me.lName.Text = "Name"
        '
        'dgl
        '
        Me.dgl._table = Nothing
        Me.dgl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgl.Location = New System.Drawing.Point(42, 70)
        Me.dgl.Margin = New System.Windows.Forms.Padding(0)
        Me.dgl.Name = "dgl"
        Me.dgl.Size = New System.Drawing.Size(359, 177)
        Me.dgl.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(39, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Current Leave Dates"
        '
        'ucLeaveEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.pEdit)
        Me.Controls.Add(Me.lLogin)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ucLeaveEdit"
        Me.Size = New System.Drawing.Size(625, 318)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pEdit.ResumeLayout(False)
        Me.pEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents lLogin As System.Windows.Forms.Label
    Friend WithEvents pEdit As System.Windows.Forms.Panel
    Friend WithEvents btnSelectPerson As System.Windows.Forms.ToolStripButton
    Friend WithEvents lName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgl As FentaNo.uo_DGV

End Class
