''' <summary>
''' Lets the user pick up to four grid columns and one shared direction, then builds a sort
''' expression such as "Name ASC, City ASC" and passes it to the uo_DGV's _sort. A caller must run
''' one of the _init overloads before the form loads, because Load relies on _objName and on the
''' combo boxes that _init fills. _init restores the last choice from the shared keys "sortcol" and
''' "sortdir", and Load then overrides it with the keys built from "Sort_" and _objName where they
''' hold a match. btnSort_Click writes both sets of keys back before sorting and closing.
''' </summary>
Public Class dlg_sort

    Dim dgo As uo_DGV
    Dim dg As DataGridView

    ''' <summary>
    ''' A caller may fill this before _init; the column scan is then skipped and these header texts
    ''' are offered as they are.
    ''' </summary>
    Public _colNames() As String = {}
    Public _order As String = ""

    Dim _parent As Object
    Dim _objName As String

    ''' <summary>
    ''' This uses the same _objName key as F.R.frmLocGet in Load, so each named dialog keeps its own
    ''' placement.
    ''' </summary>
    Private Sub dlg_sort_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        F.R.frmLocSave(_objName, Me)
    End Sub

    Private Sub dlg_sort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = F.fl("Sort")
        l1.Text = F.fl("Sort") & " " & F.fl("By")
        l2.Text = F.fl("Then") & " " & F.fl("By")
        l3.Text = F.fl("Then") & " " & F.fl("By")
        l4.Text = F.fl("Then") & " " & F.fl("By")
        rbAsc.Text = F.fl("Ascending") & " A-Z"
        rbDesc.Text = F.fl("Descending")
        cbxDefault.Text = F.fl("Save As") & " " & F.fl("Default")
        btnSort.Text = F.fl("Sort")

        F.R.frmLocGet(_objName, Me, False)

        Dim a As Boolean
        ' The per-name column list is colon-joined in btnSort_Click. When it has fewer than four
        ' parts, the later lookups throw IndexOutOfRange, which is swallowed, so those boxes keep
        ' the choice from _init.
        Dim b() As String = F.R.read("Sort_" & _objName & "_cols").Split(":")
        Try
            ' FindStringExact gives -1 for an unknown name; the choice from _init is then kept.
            If cb1.FindStringExact(b(0)) >= 0 Then cb1.SelectedIndex = cb1.FindStringExact(b(0))
        Catch ex As Exception
            cb1.SelectedIndex = 0
        End Try
        ' Level 1 must always name a column, because btnSort_Click builds the expression from
        ' cb1.Text without any check.
        If cb1.SelectedIndex < 0 Then cb1.SelectedIndex = 0

        Try
            ' Unlike cb1, a name that is not found here sets the index to -1 and clears the _init
            ' choice. That ends the chain at this level.
            cb2.SelectedIndex = cb2.FindStringExact(b(1))
        Catch ex As Exception

        End Try

        Try
            cb3.SelectedIndex = cb3.FindStringExact(b(2))
        Catch ex As Exception

        End Try

        Try
            cb4.SelectedIndex = cb4.FindStringExact(b(3))
        Catch ex As Exception

        End Try
        ' Only the descending button follows a; the ascending button is always its opposite, so
        ' exactly one is checked.
        a = F.R.check("Sort_" & _objName & "_ad", "D")
        rbAsc.Checked = Not a
        rbDesc.Checked = a
        cbxDefault.Checked = F.R.check("Sort_" & _objName & "_save", "Y")
    End Sub

    ''' <summary>
    ''' This overload offers only the visible columns whose Name appears in pCols. Columns headed
    ''' "#" are always excluded.
    ''' </summary>
    Sub _init(ByVal pName As String, ByRef pDGO As uo_DGV, ByRef pParent As Object, ByVal pCols As String)

        dgo = pDGO
        dg = dgo.dg
        _parent = pParent
        _objName = pName
        If _colNames.Length < 1 Then
            Dim i As Integer
            For i = 0 To dg.Columns.Count - 1
                If dg.Columns(i).Visible And dg.Columns(i).HeaderText <> "#" Then
                    ' This is a case-insensitive test of whole names between colons. For example,
                    ' pCols ":Name:City:" keeps columns named "name" and "city", not "nam".
                    If pCols.ToLower.Contains(":" & dg.Columns(i).Name.ToLower & ":") Then
                        F.G.aAdd(_colNames, dg.Columns(i).HeaderText)
                    End If
                End If
            Next
        End If
        cb1.Font = F.G._fontData
        cb2.Font = F.G._fontData
        cb3.Font = F.G._fontData
        cb4.Font = F.G._fontData

        cb1.Items.AddRange(_colNames)
        cb2.Items.AddRange(_colNames)
        cb3.Items.AddRange(_colNames)
        cb4.Items.AddRange(_colNames)

        ' "^"-joined picks from the last sort by any dialog, because this key does not include
        ' _objName.
        last = F.R.read("sortcol").Split("^")
        If last.Length > 0 Then
            Try
                cb1.SelectedIndex = cb1.FindStringExact(last(0))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 1 Then
            Try
                cb2.SelectedIndex = cb2.FindStringExact(last(1))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 2 Then
            Try
                cb3.SelectedIndex = cb3.FindStringExact(last(2))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 3 Then
            Try
                cb4.SelectedIndex = cb4.FindStringExact(last(3))
            Catch ex As Exception
            End Try
        End If
        ' "(None)" is added after the restore, so a stored "(None)" finds no match and gives index
        ' -1. For example, "Name^(None)^^" leaves cb2 empty, which btnSort_Click also treats as
        ' the end of the chain.
        cb2.Items.Add("(None)")
        cb3.Items.Add("(None)")
        cb4.Items.Add("(None)")
        Dim d As String = F.R.read("sortdir")
        If d = "D" Then
            rbAsc.Checked = False
            rbDesc.Checked = True
        Else
            rbAsc.Checked = True
            rbDesc.Checked = False
        End If
        If cb1.SelectedIndex < 0 Then cb1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same as the other overload, except that every visible column not headed "#" is offered.
    ''' </summary>
    Sub _init(ByVal pName As String, ByRef pDGO As uo_DGV, ByRef pParent As Object)

        dgo = pDGO
        dg = dgo.dg
        _parent = pParent
        _objName = pName
        If _colNames.Length < 1 Then
            Dim i As Integer
            For i = 0 To dg.Columns.Count - 1
                If dg.Columns(i).Visible And dg.Columns(i).HeaderText <> "#" Then
                    F.G.aAdd(_colNames, dg.Columns(i).HeaderText)
                End If
            Next
        End If
        cb1.Font = F.G._fontData
        cb2.Font = F.G._fontData
        cb3.Font = F.G._fontData
        cb4.Font = F.G._fontData

        cb1.Items.AddRange(_colNames)
        cb2.Items.AddRange(_colNames)
        cb3.Items.AddRange(_colNames)
        cb4.Items.AddRange(_colNames)

        last = F.R.read("sortcol").Split("^")
        If last.Length > 0 Then
            Try
                cb1.SelectedIndex = cb1.FindStringExact(last(0))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 1 Then
            Try
                cb2.SelectedIndex = cb2.FindStringExact(last(1))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 2 Then
            Try
                cb3.SelectedIndex = cb3.FindStringExact(last(2))
            Catch ex As Exception
            End Try
        End If
        If last.Length > 3 Then
            Try
                cb4.SelectedIndex = cb4.FindStringExact(last(3))
            Catch ex As Exception
            End Try
        End If
        cb2.Items.Add("(None)")
        cb3.Items.Add("(None)")
        cb4.Items.Add("(None)")
        Dim d As String = F.R.read("sortdir")
        If d = "D" Then
            rbAsc.Checked = False
            rbDesc.Checked = True
        Else
            rbAsc.Checked = True
            rbDesc.Checked = False
        End If
        If cb1.SelectedIndex < 0 Then cb1.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' This holds the "^"-split parts of "sortcol" between the steps of _init.
    ''' </summary>
    Dim last() As String = {}

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        'this will setup _sort and close the dialog
        Dim a As String = ""
        ' All levels share one direction. If _colNameFromHeadText returns "Name" for cb1 and
        ' Descending is checked, a starts as "Name DESC".
        a = dgo._colNameFromHeadText(cb1.Text) + " " + IIf(rbAsc.Checked, "ASC", "DESC")
        ' The checks are nested, so an empty or "(None)" level ends the expression. A choice in
        ' cb3 is ignored when cb2 is "(None)". The match ignores case.
        If cb2.Text <> "" And Not cb2.Text.ToLower.Contains("(none)") Then
            a += ", " + dgo._colNameFromHeadText(cb2.Text) + " " + IIf(rbAsc.Checked, "ASC", "DESC")
            If cb3.Text <> "" And Not cb3.Text.ToLower.Contains("(none)") Then
                a += ", " + dgo._colNameFromHeadText(cb3.Text) + " " + IIf(rbAsc.Checked, "ASC", "DESC")
                If cb4.Text <> "" And Not cb4.Text.ToLower.Contains("(none)") Then
                    a += ", " + dgo._colNameFromHeadText(cb4.Text) + " " + IIf(rbAsc.Checked, "ASC", "DESC")
                End If
            End If
        End If

        ' The per-name defaults are written only when the box is checked. The save flag itself is
        ' always written, so Load can restore the box either way.
        If cbxDefault.Checked Then
            F.R.write("Sort_" & _objName & "_sort", a)
            F.R.write("Sort_" & _objName & "_cols", cb1.Text & ":" & cb2.Text & ":" & cb3.Text & ":" & cb4.Text)
            F.R.write("Sort_" & _objName & "_ad", IIf(rbAsc.Checked, "A", "D"))
        End If
        F.R.write("Sort_" & _objName & "_save", IIf(cbxDefault.Checked, "Y", "N"))

        ' These shared keys are written on every sort. _init reads them back for any dialog name.
        F.R.write("sortcol", cb1.Text & "^" & cb2.Text & "^" & cb3.Text & "^" & cb4.Text)
        F.R.write("sortdir", IIf(rbAsc.Checked, "A", "D"))
        dgo._sort(a)

        ' This sets the dialog's result to OK and closes it. Closing the form by any other path
        ' never calls _sort or writes these keys.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

End Class
