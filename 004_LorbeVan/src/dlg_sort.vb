''' <summary>
''' Dialog that lets the user pick up to four grid columns and a direction, then hands the chosen
''' sort back to the caller. _init fills four combo boxes with column header texts, restores the
''' last picks and direction from stored settings, and selects the first entry of the first box if
''' nothing was restored. The Sort button turns each chosen header text back into the grid's column
''' name and joins the names with ^. It then stores the settings and closes with OK, leaving
''' _colNames and _order for the caller to read.
''' </summary>
Public Class dlg_sort
    ''' <summary>
    ''' Holds header texts while the dialog is open; after Sort it holds grid column names instead,
    ''' in sort order.
    ''' </summary>
    Public _colNames() As String = {}
    Public _order As String = ""
    Dim dg As uc__ancestor_dg

    ''' <summary>
    ''' Maps each given name to its header text through dg._colHeadGet, then finishes setup in the
    ''' other overload. Arrays are references, so the caller's array is changed in place too.
    ''' </summary>
    Public Sub _init(ByRef pDg As uc__ancestor_dg, ByVal pColNams() As String)
        Me.Text = F.fl("Sort")
        Me.l1.Text = F.fl("Sort") & " " & F.fl("By")
        Me.l2.Text = F.fl("Then") & " " & F.fl("By")
        Me.l3.Text = F.fl("Then") & " " & F.fl("By")
        Me.l4.Text = F.fl("Then") & " " & F.fl("By")
        Me.rbAsc.Text = F.fl("Ascending") & " A-Z"
        Me.rbDesc.Text = F.fl("Descending")
        Me.cbxDefault.Text = F.fl("Save As") & " " & F.fl("Default")
        Me.btnSort.Text = "        " & F.fl("Sort")

        dg = pDg
        Me._colNames = pColNams
        For n As Integer = 0 To _colNames.Length - 1
            _colNames(n) = dg._colHeadGet(Me._colNames(n))
        Next
        _init(pDg)
    End Sub
    Public Sub _init(ByRef pDg As uc__ancestor_dg)
        dg = pDg


        Dim n As Integer
        ' When no list was given, the header text of every visible column is offered.
        If _colNames.Length < 1 Then
            For n = 0 To dg.dg.Columns.Count - 1
                If pDg.dg.Columns(n).Visible Then
                    F.G.aAdd(_colNames, dg.dg.Columns(n).HeaderText)
                End If
            Next
        End If

        Me.cb1.Font = F.G._fontData
        Me.cb2.Font = F.G._fontData
        Me.cb3.Font = F.G._fontData
        Me.cb4.Font = F.G._fontData


        Me.cb1.Items.AddRange(_colNames)
        Me.cb2.Items.AddRange(_colNames)
        Me.cb3.Items.AddRange(_colNames)
        Me.cb4.Items.AddRange(_colNames)
        ' Saved picks are header texts joined by ^, one per box. FindStringExact gives -1 for a
        ' missing text, which leaves that box unselected.
        last = F.R.read("sortcol").Split("^"c)
        If last.Length > 0 Then
            Try
                Me.cb1.SelectedIndex = Me.cb1.FindStringExact(last(0))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 1 Then
            Try
                Me.cb2.SelectedIndex = Me.cb2.FindStringExact(last(1))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 2 Then
            Try
                Me.cb3.SelectedIndex = Me.cb3.FindStringExact(last(2))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 3 Then
            Try
                Me.cb4.SelectedIndex = Me.cb4.FindStringExact(last(3))
            Catch ex As Exception
            End Try
        End If
        ' The (None) entries are added after the restore, so only boxes two to four offer a way to
        ' stop the chain.
        Me.cb2.Items.Add("(" & F.fl("None") & ")")
        Me.cb3.Items.Add("(" & F.fl("None") & ")")
        Me.cb4.Items.Add("(" & F.fl("None") & ")")


        Dim dir As String = F.R.read("sortdir")
        If dir = "D" Then
            Me.rbAsc.Checked = False
            Me.rbDesc.Checked = True
        Else
            Me.rbAsc.Checked = True
            Me.rbDesc.Checked = False
        End If
        If Me.cb1.SelectedIndex < 0 Then Me.cb1.SelectedIndex = 0
    End Sub
    Dim last() As String = {}
    Private Sub btnSort_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        Dim ss As String = dg.dg.Columns(dg._getColNumByHeadText(Me.cb1.Text)).Name

        ' Later boxes count only while each earlier one is not (None). For example, cb1 Name, cb2
        ' Date and cb3 (None) give the Name values of those two columns, joined as Name^Date.
        If Me.cb2.Text.Contains("(" & F.fl("None") & ")") = False Then
            If Me.cb2.SelectedIndex > -1 Then
                ss += "^" & dg.dg.Columns(dg._getColNumByHeadText(Me.cb2.Text)).Name
            End If
            If Me.cb3.Text.Contains("(" & F.fl("None") & ")") = False Then
                If Me.cb3.SelectedIndex > -1 Then
                    ss += "^" & dg.dg.Columns(dg._getColNumByHeadText(Me.cb3.Text)).Name
                End If
                If Me.cb4.Text.Contains("(" & F.fl("None") & ")") = False Then
                    If Me.cb4.SelectedIndex > -1 Then
                        ss += "^" & dg.dg.Columns(dg._getColNumByHeadText(Me.cb4.Text)).Name
                    End If
                End If
            End If
        End If

        If cbxDefault.Checked Then
            F.R.write("sortcol", ss)
            F.R.write("sortdir", IIf(Me.rbAsc.Checked, "A", "D"))
        End If


        F.R.write("sortcol", Me.cb1.Text & "^" & Me.cb2.Text & "^" & Me.cb3.Text & "^" & Me.cb4.Text)

        ' After the OK result, the caller reads _colNames and _order, which is "A" or "D".
        _colNames = ss.Split("^"c)
        _order = IIf(Me.rbAsc.Checked, "A", "D")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

End Class
