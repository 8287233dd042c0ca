''' <summary>
''' Shows the default settings for the Smartlog3 and Smartlog4 devices side by side in two grids,
''' then lets the user confirm or cancel. Callers should run LoadSettings before showing the dialog.
''' It formats both grids, adds the rows, puts pNum into the label and sets row and panel heights.
''' The buttons only set DialogResult and close.
''' </summary>
Public Class dlg_master_reset

    Public Sub LoadSettings(ByVal pNum As Integer)

        Smartlog3Grid._formatGrid("Setting^Value")
        Smartlog3Grid._colHeadVis(False)

        Smartlog4Grid._formatGrid("Setting^Value")
        Smartlog4Grid._colHeadVis(False)

        Smartlog3Grid._add("Baud Rate", "9600")
        Smartlog4Grid._add("Baud Rate", "9600")

        ' These two rows read from MainForm.CurrentSmartlog, so it must be set before LoadSettings
        ' runs.
        Smartlog3Grid._add("Default Test ", MainForm.CurrentSmartlog._getTestDes("192"))
        Smartlog4Grid._add("Default Test", MainForm.CurrentSmartlog._getTestDes("199"))

        Smartlog3Grid._add("Display Language", "English")
        Smartlog4Grid._add("Display Language", "English")

        Smartlog3Grid._add("ID Length", "8")
        Smartlog4Grid._add("ID Length", "8")

        Smartlog3Grid._add("ID Start Position", "1")
        Smartlog4Grid._add("ID Start Position", "1")

        Smartlog3Grid._add("ID Table", "None")
        Smartlog4Grid._add("ID Table", "None")

        Smartlog3Grid._add("Relay Timer", "2 seconds")
        Smartlog4Grid._add("Relay Timer", "0 seconds")

        ' Only the Smartlog4 grid gets these two extra rows.
        Smartlog4Grid._add("PIN Checking", "Disabled")
        Smartlog4Grid._add("Time Clock", "Disabled")

        Smartlog3Grid._footSet(False)
        Smartlog4Grid._footSet(False)

        ' For example, pNum 12 turns "NNN" into "12". If the label holds no "NNN", its text stays
        ' as it was.
        LabellNNN.Text = LabellNNN.Text.Replace("NNN", pNum.ToString)

        ' Rows are resized after all rows are added, so every row, the last included, gets height
        ' 18.
        For J As Integer = 0 To Smartlog3Grid.dg.RowCount - 1
            Smartlog3Grid.dg.Rows(J).Height = 18
        Next

        For j As Integer = 0 To Smartlog4Grid.dg.RowCount - 1
            Smartlog4Grid.dg.Rows(j).Height = 18
        Next

        ' The Smartlog4 panel is 35 pixels taller to make room for its two extra rows.
        Smartlog3Panel.Height = 143
        Smartlog4Panel.Height = 178

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK does nothing beyond closing. The caller reads DialogResult and acts on it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
