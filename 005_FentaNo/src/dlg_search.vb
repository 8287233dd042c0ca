''' <summary>
''' Modal search over a DataGridView column. The caller first runs one of the _init overloads to
''' bind the grid and fill the column list. That column list is either every visible column other
''' than "#", or only the columns named in a colon-delimited list. Each search saves the chosen
''' column, mode and value under keys prefixed by typ, so every caller gets its last search back
''' next time. Repeated clicks walk forward from the last match. At the end of the grid the user is
''' asked whether to start again from the top.
''' </summary>
Public Class dlg_search
    Private dg As DataGridView

    ''' <summary>
    ''' Index of the last matched row; the next search begins at the row after it, and -1 means
    ''' start from row 0.
    ''' </summary>
    Private startRow As Integer = -1
    ''' <summary>
    ''' Row matched by the previous search, used to notice that a later search found nothing new.
    ''' </summary>
    Private lastRow As Integer = -1
    Private typ As String = ""

    Private Sub dlg_search_one_col_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' _search switches the grid to FullRowSelect to highlight a match, so the grid is put back
        ' to cell selection when the dialog closes.
        dg.SelectionMode = DataGridViewSelectionMode.CellSelect
        dg.ClearSelection()
    End Sub

    Private Sub dlg_search_one_col_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label1.Text = F.fl("Search Column")
        Label2.Text = F.fl("Search Value")
        rbPart.Text = F.fl("Find Partial Value")
        rbExact.Text = F.fl("Find Exact Value")
        btnSearch.Text = F.fl("Search")
        Me.Text = F.fl("Search")

        tbVal.Focus()
    End Sub

    ''' <summary>
    ''' Delegates to the two-argument overload, so the column list comes from the first grid's
    ''' visible columns.
    ''' </summary>
    Public Overloads Sub _init(ByVal pTyp As String, ByRef pDG As DataGridView, ByRef pDG2 As DataGridView)

        _init(pTyp, pDG)

    End Sub

    Public Overloads Sub _init(ByVal pTyp As String, ByRef pDG As DataGridView, ByVal pCols As String)
        typ = pTyp
        dg = pDG

        cb1.Font = F.G._fontData

        Dim ii As Integer = -1
        Dim saveSearchColIdx As Integer = -1

        Dim saveSearchColName As String = F.R.read(typ & "_SearchCol")
        For Each col As DataGridViewColumn In dg.Columns
            ' pCols must wrap each column name in colons, e.g. ":name:code:"; the match ignores
            ' case, and ii counts only added columns so it lines up with the combo index.
            If pCols.ToLower.Contains(":" & col.Name.ToLower & ":") Then
                ii += 1
                If col.HeaderText = saveSearchColName Then saveSearchColIdx = ii
                cb1.Items.Add(col.HeaderText)
            End If
        Next
        If saveSearchColIdx > -1 Then cb1.SelectedIndex = saveSearchColIdx
        ' Falls back to the first entry when no column was saved or the saved header is no longer
        ' listed.
        If cb1.SelectedIndex < 0 Then cb1.SelectedIndex = 0

        rbExact.Checked = F.R.check(typ & "_SearchExact", "Y")
        rbPart.Checked = Not rbExact.Checked

        tbVal.Text = F.R.read(typ & "_SearchVal")
        tbVal.Focus()
    End Sub


    Public Overloads Sub _init(ByVal pTyp As String, ByRef pDG As DataGridView)
        typ = pTyp
        dg = pDG

        cb1.Font = F.G._fontData

        Dim ii As Integer = -1
        Dim saveSearchColIdx As Integer = -1

        Dim saveSearchColName As String = F.R.read(typ & "_SearchCol")
        For Each col As DataGridViewColumn In dg.Columns
            If col.Visible And col.HeaderText <> "#" Then
                ii += 1
                If col.HeaderText = saveSearchColName Then saveSearchColIdx = ii
                cb1.Items.Add(col.HeaderText)
            End If
        Next
        If saveSearchColIdx > -1 Then cb1.SelectedIndex = saveSearchColIdx
        If cb1.SelectedIndex < 0 Then cb1.SelectedIndex = 0

        rbExact.Checked = F.R.check(typ & "_SearchExact", "Y")
        rbPart.Checked = Not rbExact.Checked

        tbVal.Text = F.R.read(typ & "_SearchVal")
        tbVal.Focus()
    End Sub
    Private Sub _search()
        If tbVal.Text = "" Then
            F.mb("Please enter a search value", , "Nothing Entered")
            Exit Sub
        End If

        F.R.write(typ + "_SearchExact", IIf(rbExact.Checked, "Y", "N"))
        F.R.write(typ + "_SearchCol", cb1.Text)
        F.R.write(typ + "_SearchVal", tbVal.Text)

        Dim ColName As String = F.G.dg_col_name_from_headerText(dg, cb1.Text)

        Dim fndRow As Integer = -1

        ' A row is scrolled into view through the first visible column, so a hidden cell is never
        ' the scroll target.
        Dim colStartIdx As Integer = -1
        For Each col As DataGridViewColumn In dg.Columns
            If col.Visible Then
                colStartIdx = col.Index : Exit For
            End If
        Next

        Dim r As DataGridViewRow
        For i As Integer = startRow + 1 To dg.RowCount - 1
            r = dg.Rows(i)
            If rbExact.Checked Then
                If Convert.ToString(r.Cells(ColName).Value).ToLower = tbVal.Text.ToLower Then
                    fndRow = i
                    dg.FirstDisplayedCell = r.Cells(colStartIdx)
                    Exit For
                End If
            Else
                If Convert.ToString(r.Cells(ColName).Value).ToLower.Contains(tbVal.Text.ToLower) Then
                    fndRow = i

                    dg.FirstDisplayedCell = r.Cells(colStartIdx)
                    Exit For
                End If
            End If
        Next

        If fndRow > -1 Then
            dg.ClearSelection()
            dg.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dg.Rows(fndRow).Selected = True
            startRow = fndRow
        End If

        ' Reached only when a fresh search from row 0 finds nothing.
        If fndRow = -1 And startRow = -1 Then
            dg.ClearSelection()
            F.mb("Search value not found", , "Search Complete")
            Exit Sub
        End If

        ' Prompts when the match is on the last row, or when startRow still equals lastRow. For
        ' example, a match at row 3 sets both to 3, and if the next pass from row 4 finds nothing,
        ' the two stay equal.
        If (fndRow = dg.RowCount - 1) Or (startRow = lastRow) Then
            If F.mb(F.fl("Search reached end of list.") & vbCrLf & vbCrLf & F.fl("Do you want to continue search from beginning of list?"), MsgBoxStyle.YesNo, "End of List") <> DialogResult.Yes Then Exit Sub

            dg.FirstDisplayedCell = dg.Rows(0).Cells(F.G.dg_first_displayed_column_idx(dg))

            fndRow = -1
            startRow = -1
            lastRow = -1
            ' After the reset, the recursive call scans from row 0. If it still finds nothing, the
            ' not-found message appears.
            _search()  'search beginning to end
        Else
            lastRow = fndRow
        End If
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        _search()
    End Sub
End Class
