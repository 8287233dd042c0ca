' Collects a begin date, an end date and a leave type, and on save appends one record to
' F._leaveUsr for every day in that range not already among the known dates. _init must be called
' before the dialog is shown: it takes the known dates and leave types, sorts both, and restores
' the last used type and the close-after-save choice that btnSave_Click stores. New types come
' from dlg_leave_new, which gets the same _leaves array so that it can reject duplicates. When the
' save checkbox is clear, the dialog stays open for more ranges.
Partial Public Class dlg_leave

    Private _dt As DateTime
    Private _dtB As DateTime
    Private _dtE As DateTime
    Private _leaveTyp As String = ""
    Private _dts As DateTime()
    Private _leaves As String()

    Public Sub New()
        InitializeComponent()
        ' btnSave is wired here and not through Handles, so adding a Handles clause as well would
        ' run the save twice per click.
        AddHandler btnSave.Click, AddressOf btnSave_Click
    End Sub

    Public Sub _init(ByVal pDts As DateTime(), ByVal pLeaves As String())
        Dim ni As Integer
        ' Any stored value other than "0", including an empty one, leaves the box checked.
        If F.R.read("last_leave_save_exit") = "0" Then
            cbxSaveExit.Checked = False
        Else
            cbxSaveExit.Checked = True
        End If
        _dts = pDts
        ' This sorts the caller's array in place, because the parameter refers to the same array
        ' object.
        Array.Sort(_dts)

        _leaves = pLeaves
        Array.Sort(_leaves)

        ' for add
        cbLeave.Items.AddRange(_leaves)
        F._lastLeaveTyp = F.R.read("last_leave_typ")
        If cbLeave.Items.Count > 0 Then
            ni = 0
            ' FindStringExact gives -1 when the stored type is no longer in the list, so the first
            ' item is selected instead.
            ni = cbLeave.FindStringExact(F._lastLeaveTyp)
            If (ni < 0) Then
                ni = 0
            End If
            cbLeave.SelectedIndex = ni
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlg_leave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = (F.fl("Add") & " " & F.fl("Leave Time"))
        Label1.Text = F.fl("Begin Date")
        Label2.Text = F.fl("End Date")
        Label3.Text = F.fl("Leave Type")
        btnNewLeave.Text = (F.fl("New") & " " & F.fl("Leave Type"))
        btnSave.Text = F.fl("Save")
    End Sub

    ''' <summary>
    ''' Adds each day from cbDTB to cbDTE, not yet in the user's leave, to F._leaveUsr with the type of
    ''' cbLeave; remembers the type and the close choice, and closes only when cbxSaveExit is checked.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _leaveTyp = cbLeave.Text
        If _leaveTyp = "" Then
            F._fmb(F.fl("Leave Type") & " " & F.fl("Invalid"), MsgBoxStyle.OkOnly, F.fl("Error"))
            Exit Sub
        End If
        ' Taking .Date drops the time of day, so the loop steps over whole days and IndexOf can
        ' match stored dates. For example, a begin of the 3rd and an end of the 5th gives three
        ' passes. An end before the begin gives none, but the settings are still written below.
        _dtB = cbDTB.Value.Date
        _dtE = cbDTE.Value.Date
        _dt = _dtB
        Do While _dt <= _dtE
            ' Days already in _dts are skipped, so saving an overlapping range again adds no
            ' duplicate records.
            If Array.IndexOf(_dts, _dt) < 0 Then
                F.G.aAddDt(_dts, _dt)
                ' Grows the array by one slot. F._leaveUsr must not be Nothing here, or .Length
                ' throws.
                ReDim Preserve F._leaveUsr(F._leaveUsr.Length)
                ' The record text is the date string, then "^", then the type name.
                F._leaveUsr(F._leaveUsr.Length - 1) = New _cDatLeave(F.pEdit.uC.uid, F.G.dtToString(_dt) & "^" & _leaveTyp)
            End If
            _dt = _dt.AddDays(1)
        Loop
        F.R.write("last_leave_typ", _leaveTyp)
        F.R.write("last_leave_save_exit", IIf(cbxSaveExit.Checked, "1", "0"))
        ' With the box clear, the records already added stay in place and the dialog remains open.
        If Not cbxSaveExit.Checked Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnNewLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewLeave.Click
        Using d As New dlg_leave_new
            d._init(_leaves)
            If d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            cbLeave.Items.Add(d._leaveName)
            ' _leaves grows too, so a later dlg_leave_new also sees this name as a duplicate.
            ReDim Preserve _leaves(_leaves.Length)
            _leaves(_leaves.Length - 1) = d._leaveName
            ' Switching Sorted off and on again re-sorts the list so that it includes the added
            ' name.
            cbLeave.Sorted = False
            cbLeave.Sorted = True
            cbLeave.SelectedIndex = cbLeave.FindStringExact(d._leaveName)
        End Using
    End Sub


End Class
