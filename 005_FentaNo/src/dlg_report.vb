' Shows a report in a browser control and lets the user print, email, save or copy it. _init must
' run first: it stores the _cReport in rpt, sets the title, restores the saved window position and
' loads the report's HTML into wb. Every command handler then works from rpt. Save buttons go
' through saveIt and copy buttons through clipIt, each passing a report type and, for saves, a
' delimiter. The form position and the last save folder for each report name are kept through F.R,
' under keys built from _objName and rpt._name.
Option Strict Off
Option Explicit On

Public Class dlg_report
#Region "INITIALIZATION"
    ''' <summary>
    ''' Key under which this form's position is read when loading and written when closing.
    ''' </summary>
    Dim _objName As String = "dlg_report"
    ''' <summary>
    ''' Set by _init, and read by the email, save and copy commands.
    ''' </summary>
    Public rpt As _cReport
    Private Sub dlg_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each caption is passed through F.fl, so the label shown comes from that lookup of the
        ' English text.
        btnEmail.Text = F.fl("Email")

        btnPrint.Text = F.fl("Print")
        tsSaveAs.Text = F.fl("Save As") & ".."
        btnTxt.Text = F.fl("Text ( Tab Delimited )")
        btnFixed.Text = F.fl("Text ( Fixed Width Columns )")
        tsCopy.Text = F.fl("Copy to Clipboard")
        btnClipTxt.Text = F.fl("Text ( Tab Delimited )")
        btnClipFixed.Text = F.fl("Text ( Fixed Width Columns )")
    End Sub
    ''' <summary>
    ''' Returns False when the user declines a large report or when loading fails. In both cases the
    ''' form is already disposed, so the caller must not show it. Only pDg.RowCount is read from the
    ''' grid.
    ''' </summary>
    Public Function _init(ByVal pRpt As _cReport, ByRef pDg As uo_DGV) As Boolean
        Try
            ' The prompt appears for 501 rows or more, not for exactly 500.
            If pDg.RowCount > 500 Then
                If F.mb("Reports over 500 lines may take several minutes to generate." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo, "Confirm Continue") <> Windows.Forms.DialogResult.Yes Then
                    Me.Dispose()
                    Return (False)
                End If
            End If

            ' This progress monitor is closed on both the success path and the exception path.
            F.W._mon(F.fl("Reading report data"))

            System.Threading.Thread.Sleep(1)

            rpt = pRpt
            Me.Text = rpt._name
            ' Reads the position stored under _objName, the same key that FormClosing writes with
            ' frmLocSave.
            F.R.frmLocGet(_objName, Me, True)

            ' The browser control shows the report's HTML, and Print works from this rendered
            ' page.
            wb.DocumentText = rpt._htmlGet()

            F.W._monClose()


        Catch ex As Exception
            F.W._monClose()
            Me.Dispose()
            Return (False)
        End Try
        ' Failures above close the monitor, dispose the form and return False, like declining.
        Return (True)
    End Function
    Private Sub dlg_report_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Any error while saving the position is ignored, so it cannot stop the form from
            ' closing.
            F.R.frmLocSave(_objName, Me)
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "COMMANDS"
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        Try
            ' The email dialog gets the same report object and is disposed when the Using block
            ' ends. Any error is dropped silently.
            Using d As New dlg_email_smtp
                d._init(rpt)
                d.ShowDialog(Me)
            End Using
        Catch ex As Exception
            Exit Try
        End Try

    End Sub
#End Region
#Region "PRINT"
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            wb.ShowPrintDialog()
        Catch ex As Exception
            Exit Try
        End Try
    End Sub

#End Region
#Region "SAVE AS FILE"
    Private Sub btnTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTxt.Click
        saveIt(_cReport._typ.txt, _cReport._delim.tab)
    End Sub
    Private Sub btnFixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixed.Click
        saveIt(_cReport._typ.txt, _cReport._delim.fixed)
    End Sub
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        saveIt(_cReport._typ.xls, _cReport._delim.tab)
    End Sub
    Private Sub btnHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHTML.Click
        saveIt(_cReport._typ.html, _cReport._delim.none)
    End Sub
    ''' <summary>
    ''' Asks for a folder, writes the file for the chosen type, then remembers the folder and
    ''' reports where the file went. Exceptions carry the control flow: the message "cancel" marks a
    ''' user cancel, and anything else, such as "err" from a failed write, shows a generic error. In
    ''' either case the folder is not remembered.
    ''' </summary>
    Private Sub saveIt(ByVal pTyp As _cReport._typ, ByVal pDelim As _cReport._delim)
        Try

            Using b As New FolderBrowserDialog

                Try
                    ' Opens the browser in the folder last used for this report name. If that read
                    ' fails, the dialog keeps its default path.
                    b.SelectedPath = F.R.read("dir_rpt_" & rpt._name)
                Catch ex As Exception

                End Try

                If b.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Throw New Exception("cancel")
                End If

                Select Case pTyp
                    Case _cReport._typ.html
                        If rpt._fileWrite(b.SelectedPath, pTyp) = False Then
                            Throw New Exception("err")
                        End If

                    Case _cReport._typ.txt
                        ' Both delimiters call _txtGet before writing with the txt type, and only
                        ' the delimiter passed to it differs.
                        If pDelim = _cReport._delim.tab Then
                            rpt._txtGet(_cReport._delim.tab)
                            If rpt._fileWrite(b.SelectedPath, pTyp) = False Then
                                Throw New Exception("err")
                            End If
                        Else
                            rpt._txtGet(_cReport._delim.fixed)
                            If rpt._fileWrite(b.SelectedPath, pTyp) = False Then
                                Throw New Exception("err")
                            End If
                        End If

                    Case _cReport._typ.xls

                        ' Only the xls case passes an explicit file name, stamped with the current
                        ' time in yyMMdd_HHmmss form, so saves made in different seconds get
                        ' different names.
                        If rpt._fileWrite(b.SelectedPath, "NORTAREL_ESDStatus_" & Now.ToString("yyMMdd_HHmmss") & ".xls", pTyp) = False Then
                            Throw New Exception("err")
                        End If

                    Case Else

                End Select
            End Using

        Catch ex As Exception
            If ex.Message = "cancel" Then
                F.mb("Save Canceled", MsgBoxStyle.OkOnly, "Canceled")
                Exit Sub
            End If
            F.mb("Save As Error", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try

        Try
            ' Stores rpt._dir so the next save of this report opens there, then shows rpt._dir and
            ' rpt._file as the saved location.
            F.R.write("dir_rpt_" & rpt._name, rpt._dir)

            F.mb(F.fl("Saved to folder") & ":" & vbCrLf & rpt._dir & vbCrLf & vbCrLf & F.fl("File name") & ":" & vbCrLf & rpt._file, MsgBoxStyle.OkOnly, "Save As Complete")

        Catch ex As Exception

        End Try

    End Sub

#End Region
#Region "COPY TO CLIPBOARD"

    ''' <summary>
    ''' Each copy button maps to one report type. A False result from _clipWrite becomes an
    ''' exception whose message is shown to the user, and the success message appears only when no
    ''' exception was raised.
    ''' </summary>
    Private Sub clipIt(ByVal pTyp As _cReport._typ)

        Try
            Select Case pTyp
                Case _cReport._typ.html
                    If rpt._clipWrite(_cReport._typ.html) = False Then
                        Throw New Exception("err")
                    End If

                Case _cReport._typ.txt
                    If rpt._clipWrite(_cReport._typ.txt) = False Then
                        Throw New Exception("err")
                    End If

                Case _cReport._typ.fixed
                    If rpt._clipWrite(_cReport._typ.fixed) = False Then
                        Throw New Exception("err")
                    End If

                Case _cReport._typ.xls
                    If rpt._clipWrite(_cReport._typ.xls) = False Then
                        Throw New Exception("err")
                    End If

                Case Else

            End Select

        Catch ex As Exception
            F.mb(F.fl("Copy data failed") & ":" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try

        F.mb("Data copied to clipboard", MsgBoxStyle.OkOnly, "Complete")

    End Sub



    ''' <summary>
    ''' The button part of the split button copies the first choice of its list, tab delimited text.
    ''' </summary>
    Private Sub tsCopy_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCopy.ButtonClick
        clipIt(_cReport._typ.txt)
    End Sub
    Private Sub btnClipTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipTxt.Click
        clipIt(_cReport._typ.txt)
    End Sub
    Private Sub btnClipFixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipFixed.Click
        ' Fixed-width copies use their own report type, whereas saveIt expresses fixed width as
        ' txt with the fixed delimiter.
        clipIt(_cReport._typ.fixed)
    End Sub


    Private Sub btnClipExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipExcel.Click
        clipIt(_cReport._typ.xls)
    End Sub

    Private Sub btnClipHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipHTML.Click
        clipIt(_cReport._typ.html)
    End Sub

#End Region



End Class
