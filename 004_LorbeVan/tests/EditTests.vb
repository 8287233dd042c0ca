Imports Xunit
Imports System.Windows.Forms

''' <summary>
''' Add, modify, delete users and their leave time in the edit panel.
''' </summary>
Public Class EditTests
    Const USR As String = "NORTAREL_RA_USER"
    Const PREF As String = "NORTAREL_RA_PREF"

    Shared Function NewId(u As String, t As String) As Action(Of Form)
        Return Sub(x)
                   Dim d As LorbeVan.dlg_newID = x
                   d.tbUID.Text = u : d.tbTID.Text = t
                   d.btnSave.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Picks the user with this ID in dlg_srch.
    ''' </summary>
    Shared Function Pick(uid As String) As Action(Of Form)
        Return Sub(x)
                   Dim d As LorbeVan.dlg_srch = x
                   Dim r As Integer = d.dg._find("uid", uid)
                   If r < 0 Then d.Close() : Return
                   d.dg.dg.CurrentCell = d.dg.dg(0, r)
                   d.btnSelect.PerformClick()
               End Sub
    End Function

    Shared Function Ce(b As Func(Of LorbeVan.dlg_ce, ToolStripButton)) As Action(Of Form)
        Return Sub(x) b(x).PerformClick()
    End Function

    Shared Function Login() As LorbeVan.F
        Dim f As LorbeVan.F = H.Start(Sub() H.Edit(PREF, "aeditall" & vbTab & "1002" & vbTab & "N", "aeditall" & vbTab & "1002" & vbTab & "Y"))
        H.Login(f, "1002", "Secret12")
        Return f
    End Function

    Shared Function Line(uid As String) As String
        For Each l As String In H.FileText(USR).Split(vbCr)
            If l.Contains(vbTab & uid & vbTab) Then Return l.Trim(vbLf)
        Next
        Return ""
    End Function

    Private Shared Sub Save(f As LorbeVan.F, Optional d As Driver = Nothing)
        If d Is Nothing Then d = New Driver({})
        f.pEdit.btnSave.PerformClick()
        d.Finish()
    End Sub

    <Fact>
    Public Sub AddUserChecksIdsThenSavesLineAndTxFile()
        Dim f As LorbeVan.F = Login()
        Try
            Dim d As New Driver({NewId("12", "5003"), Nothing, NewId("1003", "70a1"), Nothing, NewId("2001", "6001")})
            H.Click(f.btnPnlAdd2)
            d.Finish()
            Assert.Contains("Invalid User ID", d.Msgs(0))
            Assert.Contains("Test ID assigned to another user", d.Msgs(0))
            Assert.Contains("User ID assigned to another user", d.Msgs(1))
            Assert.True(f.pEdit.Visible)
            Assert.False(f.pEdit.btnDelete.Visible)
            Assert.Equal("", f.pEdit.tbLN.Text)
            Assert.Equal("2001", f.pEdit.tbUID.Text)
            d = New Driver({Nothing})
            Save(f, d)
            Assert.Contains("Invalid Last Name", d.Msgs(0))
            Assert.Contains("Invalid Required Test", d.Msgs(0))
            Assert.True(f.pEdit.Visible)
            f.pEdit.tbLN.Text = "Nguyen" : f.pEdit.tbFN.Text = "An" : f.pEdit.rbT21.Checked = True
            f.pEdit.nudHr.Value = 2 : f.pEdit.nudMin.Value = 30 : f.pEdit.cbxPIN.Checked = True
            f.pEdit.cbDept.SelectedIndex = f.pEdit.cbDept.FindStringExact("Shipping")
            Save(f)
            Assert.True(f.pMenu.Visible)
            Assert.Equal("Nguyen" & vbTab & "An" & vbTab & vbTab & "2001" & vbTab & "6001" & vbTab & "N" & vbTab & "Shipping" & vbTab & vbTab & vbTab & vbTab & "0230" & vbTab & "2" & vbTab & "1" & vbTab & "N" & vbTab & vbTab & "030101000001" & vbTab, Line("2001"))
            Assert.Single(H.Tx("A_"))
            Assert.Contains(vbTab & "0000" & vbTab, H.FileText(IO.Path.GetFileName(H.Tx("A_")(0))))
            H.Pump(Function() f.dgU._find("uid", "2001") > -1)
            Assert.True(f.dgU._find("uid", "2001") > -1)
            Assert.Equal(6, f.dgU.dg.Rows.Count)
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub ModifyPicksThroughSortAndFilterAndRewritesLine()
        Dim f As LorbeVan.F = H.Start()
        Dim order As String = "", shown As Integer = 0
        Try
            H.Login(f, "1002", "Secret12")
            Dim srch As Action(Of Form) = Sub(x)
                                              Dim d As LorbeVan.dlg_srch = x
                                              d.btnSort.PerformClick()
                                              For Each r As DataGridViewRow In d.dg.dg.Rows : order &= r.Cells("lnam").Value & " " : Next
                                              d.btnFilter.PerformClick()
                                              For Each r As DataGridViewRow In d.dg.dg.Rows : shown += If(r.Visible, 1, 0) : Next
                                              Pick("1003")(d)
                                          End Sub
            Dim sort As Action(Of Form) = Sub(x)
                                              Dim d As LorbeVan.dlg_sort = x
                                              d.rbDesc.Checked = True
                                              H.Click(d.btnSort)
                                          End Sub
            Dim filter As Action(Of Form) = Sub(x)
                                                Dim d As LorbeVan.dlg_filter = x
                                                For Each c As Control In d.Panel2.Controls
                                                    If TypeOf c Is ListBox AndAlso c.Tag = "lb-00" Then
                                                        Dim lb As ListBox = c
                                                        lb.ClearSelected()
                                                        lb.SetSelected(lb.FindStringExact("Smith"), True)
                                                    End If
                                                Next
                                                d.btnFilter.PerformClick()
                                            End Sub
            Dim dr As New Driver({srch, sort, filter})
            H.Click(f.btnPnlEdit2)
            dr.Finish()
            Assert.Equal("Wu Smith Boss ", order)
            Assert.Equal(1, shown)
            Assert.True(f.pEdit.Visible)
            Assert.Equal("Jane", f.pEdit.tbFN.Text)
            Assert.True(f.pEdit.rbT20.Checked)
            Assert.True(f.pEdit.cbxPer.Checked)
            Assert.Equal(4D, f.pEdit.nudHr.Value)
            Assert.Equal("Line B", f.pEdit.cbGroup1.Text)
            f.pEdit.tbFN.Text = "Janet"
            Save(f)
            Assert.StartsWith("Smith" & vbTab & "Janet" & vbTab & "Q" & vbTab & "1003" & vbTab, Line("1003"))
            Assert.Single(H.Tx("U_"))
            Assert.Empty(H.Tx("I_"))
            ' A changed user ID writes T5RA_I_ with the old ID first.
            H.Pump(Function() f._users.Any(Function(u) u IsNot Nothing AndAlso u.fnam = "Janet"))
            dr = New Driver({Pick("1003")})
            H.Click(f.btnPnlEdit2)
            dr.Finish()
            f.pEdit.tbUID.Text = "1013"
            Save(f)
            Assert.Equal("", Line("1003"))
            Assert.StartsWith("Smith" & vbTab & "Janet" & vbTab & "Q" & vbTab & "1013" & vbTab, Line("1013"))
            Assert.StartsWith("1003" & vbTab & "Smith", H.FileText(IO.Path.GetFileName(H.Tx("I_")(0))))
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRefusesLoggedInAdminAndRemovesAnother()
        Dim f As LorbeVan.F = Login()
        Try
            Dim d As New Driver({Pick("1002"), Nothing})
            H.Click(f.btnPnlDelete2)
            d.Finish()
            Assert.Contains("can not be deleted", d.Msgs(0))
            Assert.True(f.pMenu.Visible)
            d = New Driver({Pick("1001"), Nothing})
            H.Click(f.btnPnlDelete2)
            d.Finish()
            Assert.Contains("Click to delete user: Admin, Ada", d.Msgs(0))
            Assert.True(f.pEdit.Visible)
            Assert.False(f.pEdit.btnSave.Visible)
            f.pEdit.btnDelete.PerformClick()
            Assert.True(f.pMenu.Visible)
            Assert.Equal("", Line("1001"))
            Assert.DoesNotContain(vbTab & "1001" & vbTab, H.FileText(PREF))
            Assert.Contains(vbTab & "1002" & vbTab, H.FileText(PREF))
            Assert.Equal("1001", H.FileText(IO.Path.GetFileName(H.Tx("D_")(0))))
            Assert.Equal(4, H.FileText(USR).Split(vbCr).Count(Function(l) l.Contains(vbTab)))
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub LeaveDaysWithNewTypeAreSavedWithTheUser()
        Dim f As LorbeVan.F = Login()
        Dim stayedOpen As Boolean = False
        Try
            Dim dr As New Driver({Pick("1005")})
            H.Click(f.btnPnlEdit2)
            dr.Finish()
            Assert.Equal(1, f.pEdit.dgLeave.Rows.Count)
            Dim d0 As New Date(2027, 3, 1)
            Dim range As Action(Of Form) = Sub(x)
                                               Dim d As LorbeVan.dlg_leave = x
                                               d.cbDTB.Value = d0 : d.cbDTE.Value = d0.AddDays(2)
                                               d.btnNewLeave.PerformClick()
                                               d.btnSave.PerformClick()
                                           End Sub
            Dim newTyp As Action(Of Form) = Sub(x)
                                                Dim d As LorbeVan.dlg_leave_new = x
                                                d.tbLTName.Text = "Training"
                                                d.btnSave.PerformClick()
                                            End Sub
            Dim oneDay As Action(Of Form) = Sub(x)
                                                Dim d As LorbeVan.dlg_leave = x
                                                d.cbxSaveExit.Checked = False
                                                d.cbLeave.SelectedIndex = d.cbLeave.FindStringExact("Sick")
                                                d.cbDTB.Value = d0.AddDays(9) : d.cbDTE.Value = d0.AddDays(9)
                                                d.btnSave.PerformClick()
                                                stayedOpen = d.Visible
                                                d.Close()
                                            End Sub
            dr = New Driver({range, newTyp})
            f.pEdit.btnLeaveAdd.PerformClick()
            dr.Finish()
            dr = New Driver({oneDay})
            f.pEdit.btnLeaveAdd.PerformClick()
            dr.Finish()
            Assert.True(stayedOpen)
            Assert.Equal(5, f.pEdit.dgLeave.Rows.Count)
            Assert.Equal("Training", f.pEdit.dgLeave.Rows(1).Cells(2).Value)
            Dim r As New LorbeVan._cREGISTRY
            Assert.Equal("Sick", r.read("last_leave_typ"))
            Assert.Equal("0", r.read("last_leave_save_exit"))
            f.pEdit.dgLeave.ClearSelection()
            f.pEdit.dgLeave.Rows(0).Selected = True
            f.pEdit.btnLeaveDel.PerformClick()
            Save(f)
            Assert.EndsWith(vbTab & "270301000000^Training|270302000000^Training|270303000000^Training|270310000000^Sick", Line("1005"))
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub LeavingWithUnsavedChangesAsksSaveCancelOrReturn()
        Dim f As LorbeVan.F = Login()
        Try
            Dim dr As New Driver({Pick("1004")})
            H.Click(f.btnPnlEdit2)
            dr.Finish()
            dr = New Driver({})
            f.pEdit.btnReturn.PerformClick()
            dr.Finish()
            Assert.Empty(dr.Seen)
            Assert.True(f.pMenu.Visible)
            dr = New Driver({Pick("1004")})
            H.Click(f.btnPnlEdit2)
            dr.Finish()
            f.pEdit.tbFN.Text = "Tim"
            dr = New Driver({Ce(Function(c) c.btnReturn)})
            f.pEdit.btnCancel.PerformClick()
            dr.Finish()
            Assert.Equal("dlg_ce", dr.Seen(0))
            Assert.True(f.pEdit.Visible)
            dr = New Driver({Ce(Function(c) c.btnCancel)})
            f.pEdit.btnReturn.PerformClick()
            dr.Finish()
            Assert.True(f.pMenu.Visible)
            Assert.StartsWith("Jones" & vbTab & "Tom" & vbTab, Line("1004"))
            Assert.Empty(H.Tx(""))
            dr = New Driver({Pick("1004")})
            H.Click(f.btnPnlEdit2)
            dr.Finish()
            Assert.Equal("Tom", f.pEdit.tbFN.Text)
            f.pEdit.tbFN.Text = "Tim"
            dr = New Driver({Ce(Function(c) c.btnSave)})
            f.pEdit.btnCancel.PerformClick()
            dr.Finish()
            Assert.True(f.pMenu.Visible)
            Assert.StartsWith("Jones" & vbTab & "Tim" & vbTab, Line("1004"))
            Assert.Single(H.Tx("U_"))
        Finally
            H.Done(f)
        End Try
    End Sub
End Class
