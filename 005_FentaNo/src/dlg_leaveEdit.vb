Public Class dlg_leaveEdit
    Private _isLoaded As Boolean = False
    Public Sub _init(ByRef pU As _cDatUser)
        _u = pU
        lName.Text = _u.nam
        _uNew = New _cDatUser("")
        ' Edits go to this copy, so _u changes only on Save.
        _uNew.leave = _u.leave
        F._leaveTransactionCheck(_uNew)
        F._leaveLoad(dg, _uNew)
    End Sub
    Public _uNew As _cDatUser
    Public _u As _cDatUser = Nothing
    Private Sub dlg_leaveEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load runs once, before any click. (Activated needs a window manager, and there it came
        ' with the click into the dialog and cleared the row that click picked.)
        If _isLoaded = True Then
            Exit Sub
        End If
        dg._multiSelect = True
        dg.dg.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dg._clearSelection()
        _isLoaded = True
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim d As New dlg_leaveAdd
        If d.ShowDialog(Me) <> DialogResult.OK Then
            Exit Sub
        End If


        Dim ds As New Date(d._dtS.Year, d._dtS.Month, d._dtS.Day, 0, 0, 0)
        Dim de As Date = New Date(d._dtE.Year, d._dtE.Month, d._dtE.Day, 23, 59, 59)
        Dim ts As TimeSpan = New TimeSpan(de.Ticks - ds.Ticks)

        Dim ss As String = ""
        Dim aa(-1) As String
        Dim aat(-1) As String

        ' Both ends are whole days, so the span is days minus one second and CInt rounds it up to
        ' a day count: 3 to 5 March gives 2.99999 days, so 3 days; a single day gives 1. If the
        ' end is before the start, nothing is added.
        For J As Integer = 0 To CInt(ts.TotalDays) - 1
            ' Colons around each key let Contains match only a whole yyMMdd entry.
            ss &= ":" & ds.AddDays(J).ToString("yyMMdd") & ":"
            F.G.aAdd(aa, ds.AddDays(J).ToString("yyMMdd"))
            F.G.aAdd(aat, d._typ)
        Next
        ' The new range is listed first, so an existing row on one of its days is dropped and
        ' takes the new type.
        For Each r As DataGridViewRow In dg.Rows
            Dim i As String = ":" & Mid(r.Cells("dt").Value, 1, 6) & ":"
            If ss.Contains(i) = True Then
                'do nothing
            Else
                ss &= i
                F.G.aAdd(aa, Mid(i, 2, 6))
                F.G.aAdd(aat, r.Cells("typ").Value)
            End If
        Next
        ' Sorts both arrays together, so each date keeps its type.
        F.G.arrayPairSort(aa, aat)


        Dim sLeave As String = ""

        For I = 0 To aa.Length - 1
            sLeave &= aa(I) & ":" & aat(I) & "|"
        Next

        If sLeave <> "" Then
            sLeave = Mid(sLeave, 1, sLeave.Length - 1)
        End If

        _uNew.leave = sLeave

        F._leaveLoad(dg, _uNew)
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim iC = dg.dg.SelectedRows.Count
        If iC < 1 Then
            F.mb("Select one or more items", MsgBoxStyle.OkOnly, "Nothing Selected")
            Exit Sub
        End If
        If F.mb(F.fl("Do you want to delete") & " " & iC.ToString & " " & F.fl("item(s)") & "?", MsgBoxStyle.YesNo, "Confirm Delete") <> DialogResult.Yes Then
            Exit Sub
        End If
        ' The picks are read before any delete: on Mono a delete moves the selection to a neighbouring row.
        Dim aSel(dg.RowCount - 1) As Boolean
        For I = 0 To dg.RowCount - 1
            aSel(I) = dg.Rows(I).Selected
        Next
        ' Going backwards keeps the indices still to be checked valid after each delete.
        For I = dg.RowCount - 1 To 0 Step -1
            If aSel(I) = True Then
                ' The row is deleted from the bound view, as RemoveAt does on .NET; Mono's RemoveAt on a
                ' bound grid drops the wrong row and leaves the data as it was.
                CType(dg.Rows(I).DataBoundItem, System.Data.DataRowView).Delete()
            End If
        Next


    End Sub
    Sub _txSave(ByVal pDat As String)
        Dim ss As String = F._appDir & "NORTAREL_RS_TX_" & Now.ToString("yyMMddHHmmss_ttt_") & _u.uid & "_LT_.t5t"
        Dim d() As Byte = System.Text.Encoding.Default.GetBytes(pDat)
        IO.File.WriteAllBytes(ss, d)
        IO.File.SetAttributes(ss, IO.FileAttributes.Hidden)
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim ss As String = ""
        Dim s As String = ""
        Dim st As String = ""

        For Each r As DataGridViewRow In dg.Rows
            s = Mid(r.Cells("dt").Value, 1, 6)
            st = r.Cells("typ").Value
            ss &= s & ":" & st & "|"
        Next
        If ss <> "" Then
            ss = Mid(ss, 1, ss.Length - 1)
        End If
        _u.leave = ss

        F._LeaveSave(_u)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

End Class
