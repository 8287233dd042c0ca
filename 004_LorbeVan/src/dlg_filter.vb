''' <summary>
''' Lets the user filter a grid wrapped by uc__ancestor_dg by choosing, for each listed column,
''' which of its distinct cell values to keep. _loadIt fills the form. It collects each column's
''' distinct values and builds one hidden ListBox per column inside Panel2, stacked over lbVal and
''' tagged "lb-" plus a two-digit column index. Picking a column in lbCol runs getCol and
''' selectListBox, which bring that column's list to the front. Apply passes the unselected values
''' of each partly selected column to dg._filter and records the selected values in fltrs. Clear All
''' calls dg._filterClear and empties fltrs, and both buttons close the dialog with OK.
''' </summary>
Public Class dlg_filter
    Private dg As uc__ancestor_dg
    ''' <summary>
    ''' For each grid column, this holds its own index when the column is listed in the dialog, else
    ''' -1. The position also indexes colNames and vals.
    ''' </summary>
    Private colNums() As Integer = {}
    Private colNames() As String = {}
    ''' <summary>
    ''' Jagged array of distinct, non-empty cell values, one inner array per grid column.
    ''' </summary>
    Private vals()() As String = {}
    ''' <summary>
    ''' One segment per grid column, joined by "|". Each segment holds that column's selected values
    ''' joined by "^", and is empty when all values are selected or the column is not listed.
    ''' </summary>
    Public fltrs As String = ""
    Private lastVal As String = ""

    Private Sub dlg_filter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Paired with the F.R.frmLocGet call at the end of the first _loadIt overload.
        F.R.frmLocSave(Me)
    End Sub
    ''' <summary>
    ''' Lists every visible grid column except one named "cbx" or with no name, then hands that list
    ''' to the second overload. Any exception stops loading silently.
    ''' </summary>
    Public Sub _loadIt(ByRef pDg As uc__ancestor_dg)
        Try
            Me.Text = F.fl("Filter") & " " & F.fl("Data")
            Me.Label1.Text = "  " & F.fl("Columns")
            Me.Label2.Text = "  " & F.fl("Select") & " " & F.fl("Values")
            Me.btnClear.Text = F.fl("Clear All")
            Me.btnFilter.Text = F.fl("Apply") & " " & F.fl("Filter") & "  "

            ' This string lists the columns to show. Each index has "^" on both
            ' sides, so columns 0 and 3 give "^0^3^", and a lookup for "^3^" can never match
            ' inside "^13^".
            Dim shownCols As String = "^"
            Dim colName As String = ""
            For ix As Integer = 0 To pDg.dg.Columns.Count - 1
                colName = pDg.dg.Columns(ix).Name.ToLower()
                ' Names are compared in lower case, so a column named "CBX" is skipped too.
                If pDg.dg.Columns(ix).Visible = True _
                    And Not colName = "cbx" _
                    And Not colName = "" _
                Then
                    shownCols &= ix.ToString & "^"
                End If
            Next
            _loadIt(pDg, shownCols)
            F.R.frmLocGet(Me, False)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sizes colNums, colNames and vals to the grid's full column count, so all three are indexed
    ''' by grid column number even for columns that pCols leaves out.
    ''' </summary>
    Public Sub _loadIt(ByRef pDg As uc__ancestor_dg, ByVal pCols As String)
        Try
            dg = pDg
            ReDim colNums(dg.dg.Columns.Count - 1)
            ReDim colNames(dg.dg.Columns.Count - 1)
            ReDim vals(dg.dg.Columns.Count - 1)
            Dim colVal As String = ""

            Dim vList As String = ""
            For iCol As Integer = 0 To dg.dg.Columns.Count - 1
                vList = ""
                If pCols.Contains("^" & iCol.ToString & "^") Then
                    colNums(iCol) = iCol
                    colNames(iCol) = dg.dg.Columns(iCol).HeaderText
                    Me.lbCol.Items.Add(dg.dg.Columns(iCol).HeaderText)
                    Dim vNum As Integer = -1
                    For ix As Integer = 0 To dg.dg.Rows.Count - 1
                        ' Wrapping each value in ":" turns vList into a running set of values
                        ' already seen. An empty cell gives "::" and is skipped. For example,
                        ' cells "a", "", "b", "a" leave vals(iCol) = {"a", "b"}.
                        colVal = ":" & dg.dg.Item(iCol, ix).Value.ToString & ":"
                        If Not colVal = "::" Then
                            If Not vList.Contains(colVal) Then
                                vList &= colVal
                                vNum = vNum + 1
                                ' The inner array grows by one for each new distinct value and
                                ' stores the text without the colons.
                                ReDim Preserve vals(iCol)(vNum)
                                vals(iCol)(vNum) = dg.dg.Item(iCol, ix).Value.ToString
                            End If
                        End If
                    Next
                Else
                    ' No list box is made for a column marked -1, and later loops skip it.
                    colNums(iCol) = -1
                End If
            Next
            Dim i As Integer = 0
            Dim lb As ListBox = Nothing
            For ix As Integer = 0 To colNums.Length - 1
                If colNums(ix) > -1 Then
                    Me.Panel2.Controls.Add(New ListBox)
                    i = Me.Panel2.Controls.Count - 1
                    lb = Me.Panel2.Controls.Item(i)
                    lb.Visible = False
                    ' Column 3 gives "lb-03". The other methods find a list by searching tags for
                    ' this text with Contains.
                    lb.Tag = "lb-" & colNums(ix).ToString("00")
                    lb.Location = Me.lbVal.Location
                    lb.Size = Me.lbVal.Size
                    lb.BorderStyle = BorderStyle.None
                    ' A listed column whose cells are all empty has no array yet; an empty array
                    ' lets AddRange run.
                    If vals(ix) Is Nothing Then
                        ReDim vals(ix)(-1)
                    End If
                    lb.Items.AddRange(vals(ix))
                    lb.SelectionMode = SelectionMode.MultiExtended
                    lb.Sorted = True
                    lb.Font = F.G._fontData
                    lb.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
                    ' Every value starts selected, which applyFilter reads as no filter on this
                    ' column. The search runs over Panel2's controls, so the box must already have
                    ' been added there.
                    selectAllVals(True, lb.Tag)
                    lb.BackColor = lbVal.BackColor
                    lb.IntegralHeight = False
                End If
            Next
            ' Raises lbCol_SelectedIndexChanged, which shows the first column's value list.
            Me.lbCol.SetSelected(0, True)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dlg_filter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.lbCol.Font = F.G._fontData
            For i As Integer = 0 To Me.Panel2.Controls.Count - 1
                Try
                    ' Controls without a Tag throw on ToString, and the inner Try skips them so
                    ' the loop continues.
                    If Me.Panel2.Controls.Item(i).Tag.ToString.Contains("lb-") Then
                        Dim lb As ListBox = Me.Panel2.Controls.Item(i)
                        lb.TopIndex = 0
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' For each listed column whose list is only partly selected, cols gets the column index and
    ''' the local vals gets the unselected values joined by "^". fltrs gets the selected values of
    ''' every column. For example, items a, b, c with only b selected give a vals entry "a^c" and a
    ''' fltrs segment "b".
    ''' </summary>
    Private Sub applyFilter()
        Try
            fltrs = ""
            Dim cols() As Integer = {}
            ' Shadows the vals field. Here it holds one "^"-joined string per column added to
            ' cols.
            Dim vals() As String = {}

            For iCol As Integer = 0 To colNums.Length - 1
                Dim val As String = ""
                If Not colNums(iCol) <= -1 Then
                    Dim lbTag As String = "lb-" & colNums(iCol).ToString("00")
                    For ix As Integer = 0 To Me.Panel2.Controls.Count - 1
                        Try
                            If Me.Panel2.Controls.Item(ix).Tag.ToString.Contains(lbTag) Then
                                Dim lb As ListBox = Me.Panel2.Controls.Item(ix)
                                ' they selected a bunch
                                If Not lb.SelectedItems.Count = lb.Items.Count Then
                                    ' they selected a few
                                    F.G.aAddI(cols, colNums(iCol))
                                    ' The new slot starts as Nothing, which += treats as an empty
                                    ' string.
                                    ReDim Preserve vals(vals.Length)
                                    For iSel As Integer = 0 To lb.Items.Count - 1
                                        If lb.SelectedIndices.IndexOf(iSel) < 0 Then
                                            vals(vals.Length - 1) += lb.Items.Item(iSel) + "^"
                                        Else
                                            val += lb.Items.Item(iSel) + "^"
                                        End If
                                    Next
                                    vals(vals.Length - 1) = vals(vals.Length - 1).Trim("^"c)
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End If
                ' fltrs built thusly...
                fltrs &= val.Trim("^"c) + "|"
            Next
            ' Drops the trailing "|". With three grid columns where only column 1 keeps b, fltrs
            ' goes "|", "|b|", "|b||" and ends as "|b|".
            fltrs = Mid(fltrs, 1, fltrs.Length - 1)
            dg._filter(cols, vals)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Maps the header text selected in lbCol back to a grid column index through the parallel
    ''' colNames and colNums, taking the first matching header. Returns -1 when nothing matches or
    ''' nothing is selected, because the failed lookup is caught.
    ''' </summary>
    Private Function getCol() As Integer
        Dim colNum As Integer = -1
        Try
            For ix As Integer = 0 To colNames.Length - 1
                If Me.lbCol.Items.Item(Me.lbCol.SelectedIndex) = colNames(ix) Then
                    colNum = colNums(ix)
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return colNum
    End Function
    ''' <summary>
    ''' Takes a fragment such as "03" from getCol. That fragment never equals a full "lb-03" tag, so
    ''' the first loop hides every value list. The second loop shows and raises the first list whose
    ''' tag contains the fragment. A fragment of "-01" matches no list, so all stay hidden.
    ''' </summary>
    Private Sub selectListBox(ByVal pTag As String)
        Try
            For ix As Integer = 0 To Me.Panel2.Controls.Count - 1
                Try
                    If Me.Panel2.Controls.Item(ix).Tag.ToString.Contains("lb-") Then
                        If pTag <> Me.Panel2.Controls.Item(ix).Tag Then
                            Me.Panel2.Controls.Item(ix).Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
            For ix As Integer = 0 To Me.Panel2.Controls.Count - 1
                Try
                    If Me.Panel2.Controls.Item(ix).Tag.ToString.Contains(pTag) Then
                        Dim lb As ListBox = Me.Panel2.Controls.Item(ix)
                        lb.Visible = True
                        lb.BringToFront()
                        Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Selects or deselects every item in each list whose tag contains pTag, walking from the last
    ''' item to the first.
    ''' </summary>
    Private Sub selectAllVals(ByVal pAll As Boolean, ByVal pTag As String)
        Try
            For ix As Integer = 0 To Me.Panel2.Controls.Count - 1
                Try
                    If Me.Panel2.Controls.Item(ix).Tag.ToString.Contains(pTag) Then
                        Dim lb As ListBox = Me.Panel2.Controls.Item(ix)
                        For ix2 As Integer = lb.Items.Count - 1 To 0 Step -1
                            lb.SetSelected(ix2, pAll)
                        Next
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes the grid's filter first, then sets every value list back to fully selected and
    ''' scrolled to its top.
    ''' </summary>
    Private Sub clear()
        Try
            dg._filterClear()
            For iCol As Integer = 0 To colNums.Length - 1
                ' Columns marked -1 give "lb--01", which matches no tag, so only listed columns
                ' are reselected.
                selectAllVals(True, "lb-" & colNums(iCol).ToString("00"))
            Next
            For ix As Integer = 0 To Me.Panel2.Controls.Count - 1
                Try
                    If Me.Panel2.Controls.Item(ix).Tag.ToString.Contains("lb-") Then
                        Dim lb As ListBox = Me.Panel2.Controls.Item(ix)
                        lb.TopIndex = 0
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub lbCol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCol.SelectedIndexChanged
        Me.selectListBox(Me.getCol.ToString("00"))
    End Sub
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        ' fltrs keeps the new selections after the dialog closes.
        applyFilter()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' getCol supplies the two-digit fragment that finds the current column's list.
        Me.selectAllVals(False, Me.getCol.ToString("00"))
    End Sub
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.selectAllVals(True, Me.getCol.ToString("00"))
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        clear()
        ' Set after clear so fltrs reports no filter when the dialog closes.
        fltrs = ""
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
