''' <summary>
''' The edit panel of one user (F.pEdit): F sets uC and calls _uSet; Save hands uC to F._updtUsr, Delete
''' deletes it, Cancel and Return go back to the menu (through dlg_ce when there are unsaved changes).
''' </summary>
Public Class uc_admin
    Public uC As _cDatUser
    Private _loading As Boolean = False
    Private _changed As Boolean = False

    ''' <summary>
    ''' The required-test buttons; each Tag holds its code (fot and wri), e.g. "21".
    ''' </summary>
    Private Function _reqButtons() As RadioButton()
        Return New RadioButton() {rbT01, rbT20, rbT21, rbT00, rbT33, rbT99, rbT95}
    End Function

    ''' <summary>
    ''' Shows uC in the panel and its leave days in F._leaveUsr; uidOrig keeps the user ID as loaded.
    ''' </summary>
    Public Sub _uSet()
        _loading = True
        Try
            uC.uidOrig = uC.uid
            tbLN.Text = uC.lnam
            tbFN.Text = uC.fnam
            tbMN.Text = uC.mnam
            tbUID.Text = uC.uid
            tbTID.Text = uC.tid
            For Each rb As RadioButton In _reqButtons()
                rb.Checked = (rb.Tag = uC.fot & uC.wri)
            Next
            nudHr.Value = Math.Min(Val(Mid(uC.ret & "", 1, 2)), nudHr.Maximum)
            nudMin.Value = Math.Min(Val(Mid(uC.ret & "", 3, 2)), nudMin.Maximum)
            cbxPer.Checked = (uC.per = "Y")
            cbxPIN.Checked = False
            cbxCert.Checked = (uC.cert > F.G.dtFirst)
            dtCert.Value = IIf(cbxCert.Checked, uC.cert, Today)
            dtCert.Enabled = cbxCert.Checked
            cbDept.SelectedIndex = cbDept.FindStringExact(IIf(F._adminDeptLimit, F._adminDept, uC.dep & ""))
            cbDept.Enabled = Not F._adminDeptLimit
            btnDeptNew.Enabled = Not F._adminDeptLimit
            cbxMgr.Checked = (uC.mgr = "Y")
            tbEmail.Text = uC.email
            cbShift.SelectedIndex = cbShift.FindStringExact(uC.shi & "")
            cbGroup1.SelectedIndex = cbGroup1.FindStringExact(uC.group1 & "")
            cbGroup2.SelectedIndex = cbGroup2.FindStringExact(uC.group2 & "")
            ReDim F._leaveUsr(-1)
            If uC.bleave Then
                For Each l As String In uC.leave.Split("|")
                    ReDim Preserve F._leaveUsr(F._leaveUsr.Length)
                    F._leaveUsr(F._leaveUsr.Length - 1) = New _cDatLeave(uC.uid, l)
                Next
            End If
            _leaveShow()
        Catch ex As Exception
            If F._appDebug Then F._fmb(ex.Message, MsgBoxStyle.OkOnly, "_uSet")
        End Try
        _loading = False
        _changed = False
    End Sub

    ''' <summary>
    ''' Copies the panel into uC; the leave days go back as "yyMMddHHmmss^type" joined by "|".
    ''' </summary>
    Private Sub _uGet()
        uC.lnam = tbLN.Text.Trim
        uC.fnam = tbFN.Text.Trim
        uC.mnam = tbMN.Text.Trim
        uC.uid = tbUID.Text.Trim
        uC.tid = tbTID.Text.Trim
        For Each rb As RadioButton In _reqButtons()
            If rb.Checked Then uC.req = rb.Tag
        Next
        uC.ret = nudHr.Value.ToString("00") & nudMin.Value.ToString("00")
        uC.per = IIf(cbxPer.Checked, "Y", "N")
        uC.pin = IIf(cbxPIN.Checked, "0000", "")
        uC.cert = IIf(cbxCert.Checked, dtCert.Value.Date, F.G.dtFirst)
        uC.dep = cbDept.Text
        uC.mgr = IIf(cbxMgr.Checked, "Y", "N")
        uC.email = tbEmail.Text.Trim
        uC.shi = cbShift.Text
        uC.group1 = cbGroup1.Text
        uC.group2 = cbGroup2.Text
        Dim s As String = ""
        For Each l As _cDatLeave In F._leaveUsr
            s &= F.G.dtToString(l.ldt) & "^" & l.ltyp & "|"
        Next
        uC.leave = s.TrimEnd("|"c)
        uC.bleave = (uC.leave.Length > 11)
    End Sub

    ''' <summary>
    ''' Checks the panel; a user or test ID must be 4 or more letters/digits and not held by another
    ''' user. Lists every problem in one message and returns False.
    ''' </summary>
    Private Function _uCheck() As Boolean
        Dim m As String = "", x As Integer
        If tbLN.Text.Trim = "" Or Not F.G.isTextValid(tbLN.Text) Then m &= F.fl("Invalid") & " " & F.fl("Last Name") & vbCrLf
        If tbFN.Text.Trim <> "" And Not F.G.isTextValid(tbFN.Text) Then m &= F.fl("Invalid") & " " & F.fl("First Name") & vbCrLf
        If tbMN.Text.Trim <> "" And Not F.G.isTextValid(tbMN.Text) Then m &= F.fl("Invalid") & " " & F.fl("Middle Name") & vbCrLf
        If Not F.G.isAlphaNum(tbUID.Text) Or tbUID.Text.Length < 4 Then m &= F.fl("Invalid") & " " & F.fl("User ID") & vbCrLf
        If Not F.G.isAlphaNum(tbTID.Text) Or tbTID.Text.Length < 4 Then m &= F.fl("Invalid") & " " & F.fl("Test ID") & vbCrLf
        x = F.dgU._find("uid", tbUID.Text)
        If x > -1 AndAlso F.dgU._getValue("uid", x).ToString.ToLower <> uC.uidOrig.ToLower Then m &= F.fl("User") & " " & F.fl("ID assigned to another user") & vbCrLf
        x = F.dgU._find("tid", tbTID.Text)
        If x > -1 AndAlso F.dgU._getValue("uid", x).ToString.ToLower <> uC.uidOrig.ToLower Then m &= F.fl("Test") & " " & F.fl("ID assigned to another user") & vbCrLf
        If Array.Find(_reqButtons(), Function(rb) rb.Checked) Is Nothing Then m &= F.fl("Invalid") & " " & F.fl("Required Test") & vbCrLf
        If tbEmail.Text.Trim <> "" And Not F.G._emailIsValid(tbEmail.Text) Then m &= F.fl("Invalid") & " " & F.fl("Email") & vbCrLf
        If m <> "" Then
            F._fmb(m, MsgBoxStyle.OkOnly, F.fl("Error"))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the panel: a new user is added, a changed user ID is a uidChange, else an update.
    ''' </summary>
    Public Function _save() As Boolean
        If Not _uCheck() Then Return False
        _uGet()
        Dim t As F._aduTyp = F._aduTyp.updUser
        If uC.bnew Then
            t = F._aduTyp.addUser
        ElseIf uC.uid <> uC.uidOrig Then
            t = F._aduTyp.uidChange
        End If
        If Not F._updtUsr(uC, t) Then Return False
        uC.bnew = False
        uC.uidOrig = uC.uid
        _changed = False
        Return True
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not _save() Then Exit Sub
        F._setPanel(F._pnltyp.menu)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If uC.uid = F._adminID Then
            F._fmb(F.fl("The currently logged in administrator can not be deleted") & vbCrLf & vbCrLf & F.fl("To delete, log in as another administrator"), MsgBoxStyle.OkOnly, F.fl("Error"))
            Exit Sub
        End If
        If Not F._updtUsr(uC, F._aduTyp.delUser) Then Exit Sub
        _changed = False
        F._setPanel(F._pnltyp.menu)
    End Sub

    ''' <summary>
    ''' Cancel and Return leave the panel; unsaved changes first ask dlg_ce whether to save them,
    ''' drop them, or go back to the panel.
    ''' </summary>
    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click, btnCancel.Click
        If _changed Then
            Dim d As New dlg_ce
            d._init(F.fl("Changes have not been saved") & vbCr & vbCr & tbLN.Text & ", " & tbFN.Text)
            d.ShowDialog(Me)
            Select Case d._rv
                Case dlg_ce.rvtyp._return : Exit Sub
                Case dlg_ce.rvtyp._save : If Not _save() Then Exit Sub
            End Select
        End If
        _changed = False
        F._setPanel(F._pnltyp.menu)
    End Sub

    Private Sub _edited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbLN.TextChanged, tbFN.TextChanged, tbMN.TextChanged, tbUID.TextChanged, tbTID.TextChanged, tbEmail.TextChanged, _
            rbT01.CheckedChanged, rbT20.CheckedChanged, rbT21.CheckedChanged, rbT00.CheckedChanged, rbT33.CheckedChanged, rbT99.CheckedChanged, rbT95.CheckedChanged, _
            nudHr.ValueChanged, nudMin.ValueChanged, cbxPer.CheckedChanged, cbxPIN.CheckedChanged, cbxCert.CheckedChanged, dtCert.ValueChanged, cbxMgr.CheckedChanged, _
            cbDept.SelectedIndexChanged, cbShift.SelectedIndexChanged, cbGroup1.SelectedIndexChanged, cbGroup2.SelectedIndexChanged
        If _loading Then Exit Sub
        _changed = True
        dtCert.Enabled = cbxCert.Checked
    End Sub

    ''' <summary>
    ''' A new department, shift or group name through dlg_edit_text, added to its list and chosen.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptNew.Click, btnShiftNew.Click, btnGroup1New.Click, btnGroup2New.Click
        Dim cb As ComboBox = cbDept, t As dlg_edit_text.editType = dlg_edit_text.editType.dept, ttl As String = lDeptTitle.Text
        If sender Is btnShiftNew Then cb = cbShift : t = dlg_edit_text.editType.shift : ttl = lshiftTitle.Text
        If sender Is btnGroup1New Then cb = cbGroup1 : t = dlg_edit_text.editType.g1 : ttl = lGroup1Title.Text
        If sender Is btnGroup2New Then cb = cbGroup2 : t = dlg_edit_text.editType.g2 : ttl = lGroup2Title.Text
        Dim d As New dlg_edit_text
        d._init(F.fl("New") & " " & ttl, t)
        If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If cb.FindStringExact(d._txt) < 0 Then cb.Items.Add(d._txt)
        cb.SelectedIndex = cb.FindStringExact(d._txt)
    End Sub

    ''' <summary>
    ''' Shows F._leaveUsr, sorted by day, in the leave grid.
    ''' </summary>
    Private Sub _leaveShow()
        Array.Sort(F._leaveUsr, Function(a As _cDatLeave, b As _cDatLeave) a.ldt.CompareTo(b.ldt))
        dgLeave.Rows.Clear()
        For Each l As _cDatLeave In F._leaveUsr
            dgLeave.Rows.Add(l.lwds, l.ldts, l.ltyp)
        Next
    End Sub

    ''' <summary>
    ''' Adds leave days through dlg_leave, which appends them to F._leaveUsr.
    ''' </summary>
    Private Sub btnLeaveAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeaveAdd.Click
        Dim n As Integer = F._leaveUsr.Length
        Dim dts(-1) As DateTime
        For Each l As _cDatLeave In F._leaveUsr : F.G.aAddDt(dts, l.ldt) : Next
        Dim leaves() As String = IIf(F._leaveTyps = "", New String() {}, F._leaveTyps.Split("^"))
        Dim d As New dlg_leave
        d._init(dts, leaves)
        d.ShowDialog(Me)
        If F._leaveUsr.Length = n Then Exit Sub
        _leaveShow()
        _changed = True
    End Sub

    ''' <summary>
    ''' Removes the leave days of the selected grid rows.
    ''' </summary>
    Private Sub btnLeaveDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeaveDel.Click
        Dim keep(-1) As _cDatLeave
        For i As Integer = 0 To dgLeave.Rows.Count - 1
            If Not dgLeave.Rows(i).Selected Then
                ReDim Preserve keep(keep.Length) : keep(keep.Length - 1) = F._leaveUsr(i)
            End If
        Next
        If keep.Length = F._leaveUsr.Length Then Exit Sub
        F._leaveUsr = keep
        _leaveShow()
        _changed = True
    End Sub
End Class
