Public Class dlg_select_ports


    Sub _init()
        ' GET COM PORTS AVAILABLE
        '
        MainForm._ComPortsGet(Me.lbCP)
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' VERIFY AT AT LEAST ONE LIST ITEM SELECTED
        '
        If (Me.lbCP.CheckedIndices.Count < 1) Then
            MsgBox("Select one or COM Ports", MsgBoxStyle.OKOnly, "Nothing Selected")
            Exit Sub
        End If
        ' FOUND LIST ITEM; TRANSFER LIST SELECTION TO CALLING FORM 
        '
        MainForm._ComPortsGet(MainForm.ComPortList)

        ' BOTH LISTS ARE FILLED BY _ComPortsGet, SO A CHECKED INDEX NAMES THE SAME PORT ONLY IF
        ' THE PORTS HAVE NOT CHANGED SINCE _init.
        Dim i As Integer
        For i = 0 To Me.lbCP.CheckedIndices.Count - 1
            MainForm.Globals._clbSelectItem(MainForm.ComPortList, Me.lbCP.CheckedIndices(i))
        Next i

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
