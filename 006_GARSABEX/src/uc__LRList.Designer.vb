<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class uc__LRList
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
        Me.lText = New System.Windows.Forms.Label()
        Me.btnDefESDLeft = New System.Windows.Forms.Label()
        Me.btnDefESDRight = New System.Windows.Forms.Label()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'lText
        '
        Me.lText.BackColor = System.Drawing.Color.Transparent
        Me.lText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lText.ForeColor = System.Drawing.Color.Black
        Me.lText.Location = New System.Drawing.Point(48, 0)
        Me.lText.Margin = New System.Windows.Forms.Padding(0)
        Me.lText.Name = "lText"
        Me.lText.Size = New System.Drawing.Size(171, 46)
        Me.lText.TabIndex = 5
        Me.lText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDefESDLeft
        '
        Me.btnDefESDLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefESDLeft.Image = My.Resources.Resources.btn_arrowLeft
        Me.btnDefESDLeft.Location = New System.Drawing.Point(0, 0)
        Me.btnDefESDLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDefESDLeft.Name = "btnDefESDLeft"
        Me.btnDefESDLeft.Size = New System.Drawing.Size(48, 46)
        Me.btnDefESDLeft.TabIndex = 4
        Me.btnDefESDLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDefESDRight
        '
        Me.btnDefESDRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefESDRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefESDRight.Image = My.Resources.Resources.btn_arrowRight
        Me.btnDefESDRight.Location = New System.Drawing.Point(219, 0)
        Me.btnDefESDRight.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDefESDRight.Name = "btnDefESDRight"
        Me.btnDefESDRight.Size = New System.Drawing.Size(48, 46)
        Me.btnDefESDRight.TabIndex = 3
        Me.btnDefESDRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp
        '
        Me.tlp.ColumnCount = 3
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.tlp.Controls.Add(Me.lText, 1, 0)
        Me.tlp.Controls.Add(Me.btnDefESDRight, 2, 0)
        Me.tlp.Controls.Add(Me.btnDefESDLeft, 0, 0)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 1
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Size = New System.Drawing.Size(267, 46)
        Me.tlp.TabIndex = 6
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'uc__LRList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.tlp)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "uc__LRList"
        Me.Size = New System.Drawing.Size(267, 46)
        Me.tlp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lText As System.Windows.Forms.Label
    Friend WithEvents btnDefESDLeft As System.Windows.Forms.Label
    Friend WithEvents btnDefESDRight As System.Windows.Forms.Label
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
