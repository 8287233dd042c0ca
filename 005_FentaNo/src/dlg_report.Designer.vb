<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_report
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
        Me.wb = New System.Windows.Forms.WebBrowser
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.btnEmail = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.tsSaveAs = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnTxt = New System.Windows.Forms.ToolStripMenuItem
        Me.btnFixed = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.btnHTML = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.tsCopy = New System.Windows.Forms.ToolStripSplitButton
        Me.btnClipTxt = New System.Windows.Forms.ToolStripMenuItem
        Me.btnClipFixed = New System.Windows.Forms.ToolStripMenuItem
        Me.btnClipExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.btnClipHTML = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'wb
        '
        Me.wb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.wb.Location = New System.Drawing.Point(0, 28)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(551, 286)
        Me.wb.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btnEmail, Me.ToolStripLabel3, Me.btnPrint, Me.ToolStripLabel4, Me.tsSaveAs, Me.ToolStripLabel2, Me.tsCopy})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(551, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(13, 22)
        Me.ToolStripLabel1.Text = "  "
        '
        'btnEmail
        '
        Me.btnEmail.ForeColor = System.Drawing.Color.Navy
        Me.btnEmail.Image = My.Resources.Resources.i_btn_email
        Me.btnEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(61, 22)
        Me.btnEmail.Text = "Email  "
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel3.Image = My.Resources.Resources.it5_menu_seperator
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel3.Text = "ToolStripLabel2"
        '
        'btnPrint
        '
        Me.btnPrint.ForeColor = System.Drawing.Color.Navy
        Me.btnPrint.Image = My.Resources.Resources.i_btn_print
        Me.btnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 22)
        Me.btnPrint.Text = "Print  "
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel4.Image = My.Resources.Resources.it5_menu_seperator
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel4.Text = "ToolStripLabel2"
        '
        'tsSaveAs
        '
        Me.tsSaveAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTxt, Me.btnFixed, Me.btnExcel, Me.btnHTML})
        Me.tsSaveAs.ForeColor = System.Drawing.Color.Navy
        Me.tsSaveAs.Image = My.Resources.Resources.i_btn_save_as
        Me.tsSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSaveAs.Name = "tsSaveAs"
        Me.tsSaveAs.Size = New System.Drawing.Size(82, 22)
        Me.tsSaveAs.Text = "Save As.."
        '
        'btnTxt
        '
        Me.btnTxt.ForeColor = System.Drawing.Color.Navy
        Me.btnTxt.Image = My.Resources.Resources.i_btn_save_as_txt
        Me.btnTxt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTxt.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnTxt.Name = "btnTxt"
        Me.btnTxt.ShowShortcutKeys = False
        Me.btnTxt.Size = New System.Drawing.Size(226, 22)
        Me.btnTxt.Text = "Text ( Tab Delimited )"
        Me.btnTxt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFixed
        '
        Me.btnFixed.ForeColor = System.Drawing.Color.Navy
        Me.btnFixed.Image = My.Resources.Resources.i_btn_save_as_txt
        Me.btnFixed.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFixed.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnFixed.Name = "btnFixed"
        Me.btnFixed.Size = New System.Drawing.Size(226, 22)
        Me.btnFixed.Text = "Text ( Fixed Width Columns )"
        '
        'btnExcel
        '
        Me.btnExcel.ForeColor = System.Drawing.Color.Navy
        Me.btnExcel.Image = My.Resources.Resources.i_btn_save_as_excell
        Me.btnExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnExcel.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(226, 22)
        Me.btnExcel.Text = "Excel"
        Me.btnExcel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btnHTML
        '
        Me.btnHTML.ForeColor = System.Drawing.Color.Navy
        Me.btnHTML.Image = My.Resources.Resources.i_btn_save_as_html
        Me.btnHTML.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnHTML.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnHTML.Name = "btnHTML"
        Me.btnHTML.Size = New System.Drawing.Size(226, 22)
        Me.btnHTML.Text = "HTML"
        Me.btnHTML.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHTML.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel2.Image = My.Resources.Resources.it5_menu_seperator
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel2.Text = "ToolStripLabel2"
        '
        'tsCopy
        '
        Me.tsCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnClipTxt, Me.btnClipFixed, Me.btnClipExcel, Me.btnClipHTML})
        Me.tsCopy.Image = My.Resources.Resources.i_btn_clipboard
        Me.tsCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCopy.Name = "tsCopy"
        Me.tsCopy.Size = New System.Drawing.Size(140, 22)
        Me.tsCopy.Text = "Copy to Clipboard"
        '
        'btnClipTxt
        '
        Me.btnClipTxt.ForeColor = System.Drawing.Color.Navy
        Me.btnClipTxt.Image = My.Resources.Resources.i_btn_save_as_txt
        Me.btnClipTxt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClipTxt.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnClipTxt.Name = "btnClipTxt"
        Me.btnClipTxt.ShowShortcutKeys = False
        Me.btnClipTxt.Size = New System.Drawing.Size(226, 22)
        Me.btnClipTxt.Text = "Text ( Tab Delimited )"
        Me.btnClipTxt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClipFixed
        '
        Me.btnClipFixed.ForeColor = System.Drawing.Color.Navy
        Me.btnClipFixed.Image = My.Resources.Resources.i_btn_save_as_txt
        Me.btnClipFixed.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClipFixed.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnClipFixed.Name = "btnClipFixed"
        Me.btnClipFixed.Size = New System.Drawing.Size(226, 22)
        Me.btnClipFixed.Text = "Text ( Fixed Width Columns )"
        '
        'btnClipExcel
        '
        Me.btnClipExcel.ForeColor = System.Drawing.Color.Navy
        Me.btnClipExcel.Image = My.Resources.Resources.i_btn_save_as_excell
        Me.btnClipExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClipExcel.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnClipExcel.Name = "btnClipExcel"
        Me.btnClipExcel.Size = New System.Drawing.Size(220, 22)
        Me.btnClipExcel.Text = "Excel"
        Me.btnClipExcel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClipExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btnClipHTML
        '
        Me.btnClipHTML.ForeColor = System.Drawing.Color.Navy
        Me.btnClipHTML.Image = My.Resources.Resources.i_btn_save_as_html
        Me.btnClipHTML.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClipHTML.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnClipHTML.Name = "btnClipHTML"
        Me.btnClipHTML.Size = New System.Drawing.Size(220, 22)
        Me.btnClipHTML.Text = "HTML"
        Me.btnClipHTML.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClipHTML.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'dlg_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(551, 311)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.wb)
        Me.MinimizeBox = False
        Me.Name = "dlg_report"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "dlg_report"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsSaveAs As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnTxt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFixed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsCopy As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnClipTxt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClipFixed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClipExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClipHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
