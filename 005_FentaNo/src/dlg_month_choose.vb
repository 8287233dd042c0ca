''' <summary>
''' Lets the user pick a month and year. The caller calls _init with a starting month and year.
''' _init fills the year list from F._yearMin to F._yearMax, fills the month list with twelve
''' translated names, then selects the starting values. After OK, m (1 to 12) and y hold the choice.
''' Before _init runs, they default to today.
''' </summary>
Public Class dlg_month_choose
    Inherits System.Windows.Forms.Form

    Public m As Integer = Today.Month
    Public y As Integer = Today.Year

    Public Sub _init(ByVal pMonth As Integer, ByVal pYear As Integer)

        Dim k As Integer

        cbYear.Items.Clear()
        For k = F._yearMin To F._yearMax
            cbYear.Items.Add(k)
        Next
        cbMonth.Items.Clear()
        cbMonth.Items.Add(F.fl("Jan"))
        cbMonth.Items.Add(F.fl("Feb"))
        cbMonth.Items.Add(F.fl("Mar"))
        cbMonth.Items.Add(F.fl("Apr"))
        cbMonth.Items.Add(F.fl("May"))
        cbMonth.Items.Add(F.fl("Jun"))
        cbMonth.Items.Add(F.fl("Jul"))
        cbMonth.Items.Add(F.fl("Aug"))
        cbMonth.Items.Add(F.fl("Sep"))
        cbMonth.Items.Add(F.fl("Oct"))
        cbMonth.Items.Add(F.fl("Nov"))
        cbMonth.Items.Add(F.fl("Dec"))

        _setDate(pMonth, pYear)

    End Sub

    Private Sub _setDate(ByVal pMonth As Integer, ByVal pYear As Integer)

        m = pMonth : y = pYear

        ' If pYear is not in the listed range, FindStringExact returns -1 and no year is selected.
        cbYear.SelectedIndex = cbYear.FindStringExact(pYear.ToString)
        ' The month list is zero-based, so month 3 selects index 2.
        cbMonth.SelectedIndex = pMonth - 1

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        m = cbMonth.SelectedIndex + 1
        ' When the year box is empty, y keeps its earlier value.
        If cbYear.Text.Length > 0 Then y = CInt(cbYear.Text)

        Me.DialogResult = Windows.Forms.DialogResult.OK : Me.Close()

    End Sub

End Class
