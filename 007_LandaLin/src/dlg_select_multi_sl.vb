Public Class dlg_select_multi_sl


    ''' <summary>
    ''' ITEMS ARE ADDED IN THE MAIN LIST'S ORDER, SO AN INDEX HERE NAMES THE SAME SMARTLOG THERE.
    ''' </summary>
    Sub _init()
        ' COPIES SMARTLOG LIST OBJECT TO LOCAL FORM LISTBOX
        '
        For Each o As Object In MainForm.SmartlogList.Items
            Me.lbSL.Items.Add(o)
        Next
        lbSL.ColumnWidth = 50
        lbSL.HorizontalExtent = 0
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' VERIFY AT LEAST ONE LIST ITEM IS SELECTED
        '
        If (lbSL.CheckedIndices.Count < 1) Then
            MsgBox("Select one or more Smartlogs", MsgBoxStyle.OKOnly, "Nothing Selected")
            Exit Sub
        End If
        '
        ' FOUND LIST ITEM; SO TRANSFER  LIST VALUE SELECTION TO MAIN FORM LIST AND CLOSE
        '
        Dim i As Integer
        MainForm.Globals._clbSelectNone(MainForm.SmartlogList)
        ' CHECKED INDICES ARE APPLIED STRAIGHT TO THE MAIN LIST; THIS HOLDS ONLY WHILE THAT LIST
        ' IS UNCHANGED SINCE _init.
        For i = 0 To Me.lbSL.CheckedIndices.Count - 1
            MainForm.Globals._clbSelectItem(MainForm.SmartlogList, Me.lbSL.CheckedIndices(i))
        Next i

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
