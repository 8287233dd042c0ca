''' <summary>
''' Shows a report held in a _cReport as HTML in a browser control and lets the user print it, email
''' it, save it to a folder or copy it to the clipboard in several formats. _init must run before
''' any button is used, since every handler reads the rpt field it sets. Save buttons route through
''' saveIt with a type and a delimiter, and clipboard buttons route through clipIt with a type only.
''' The window position is restored in _init and stored again on closing through MainForm.Registry.
''' </summary>
Public Class dlg_report
    Public rpt As _cReport

    ''' <summary>
    ''' Reports with more than 500 rows open a wait monitor before the HTML is built. _monClose runs
    ''' after the document text is set, so the monitor stays up for the whole HTML build.
    ''' </summary>
    Public Sub _init(ByVal pRpt As _cReport)
        rpt = pRpt

        If rpt.dg.Rows.Count > 500 Then
            MainForm.Waiter._mon("Reading report data")
            Threading.Thread.Sleep(1) 'refresh monitor
        End If

        Me.Text = rpt._name

        ' The saved location is applied before the browser gets its content, so the form appears
        ' in place before the document loads.
        MainForm.Registry.frmLocGet(Me, True)
        Me.wb.DocumentText = rpt._htmlGet()
        MainForm.Waiter._monClose()

    End Sub


    Private Sub dlg_report_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MainForm.Registry.frmLocSave(Me)
    End Sub

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        Using dlgEmail As New dlg_email_smtp
            dlgEmail.LoadSettings(rpt)
            dlgEmail.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Any exception from the print dialog is discarded, so a failed print shows no
            ' message.
            wb.ShowPrintDialog()
        Catch ex As Exception
            Exit Try
        End Try
    End Sub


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
    ''' The folder picker is pre-filled with the last folder used for this report, keyed as dir_rpt_
    ''' plus the report name. A failed registry read just leaves the picker at its default.
    ''' Cancelling throws an exception with the message cancel, which the catch below tells apart
    ''' from write failures.
    ''' </summary>
    Private Sub saveIt(ByVal pTyp As _cReport._typ, ByVal pDelim As _cReport._delim)

        Try
            Using dlgDir As New FolderBrowserDialog
                Try
                    dlgDir.SelectedPath = MainForm.Registry.read("dir_rpt_" & rpt._name)
                Catch ex As Exception
                End Try

                If dlgDir.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Throw New Exception("cancel")
                End If

                Dim lMsg As String = ""
                Select Case pTyp
                    Case _cReport._typ.html
                        If Not rpt._fileWrite(dlgDir.SelectedPath, pTyp) Then
                            Throw New Exception("err")
                        End If
                    Case _cReport._typ.txt
                        lMsg = dlgDir.SelectedPath
                        ' The text body is built with the chosen delimiter, tab or fixed width,
                        ' before _fileWrite is called with the same txt type.
                        If pDelim = _cReport._delim.tab Then
                            rpt._txtGet(_cReport._delim.tab)
                            If Not rpt._fileWrite(dlgDir.SelectedPath, pTyp) Then
                                Throw New Exception("err")
                            End If
                        Else
                            rpt._txtGet(_cReport._delim.fixed)
                            If Not rpt._fileWrite(dlgDir.SelectedPath, pTyp) Then
                                Throw New Exception("err")
                            End If
                        End If
                    Case _cReport._typ.xls
                        lMsg = dlgDir.SelectedPath
                        ' Excel output reuses tab-delimited text and differs from tab text only in
                        ' the type passed to _fileWrite.
                        rpt._txtGet(_cReport._delim.tab)
                        If Not rpt._fileWrite(dlgDir.SelectedPath, pTyp) Then
                            Throw New Exception("err")
                        End If
                End Select
            End Using

        Catch ex As Exception
            ' The exception message is the only thing that separates a user cancel from a failure,
            ' so the thrown strings and this test must match.
            If ex.Message = "cancel" Then
                MsgBox("File save as canceled", MsgBoxStyle.OkOnly, "Save as Canceled")
                Exit Sub
            End If
            MsgBox("File save as failed", MsgBoxStyle.OkOnly, "Save as Failed")
            Exit Sub
        End Try

        ' Reached only after a successful write. The folder remembered and shown is read back from
        ' rpt._dir, together with rpt._file, rather than taken from the picker.
        MainForm.Registry.write("dir_rpt_" & rpt._name, rpt._dir)
        MsgBox("Saved to folder:" & vbCrLf & rpt._dir & vbCrLf & vbCrLf & "File name:" & vbCrLf & rpt._file, MsgBoxStyle.OkOnly, "Save as Complete")

    End Sub

    ''' <summary>
    ''' Each type goes to _clipWrite unchanged. A False result is turned into an exception, so a
    ''' refused copy and a thrown error share one failure message that includes the exception text.
    ''' </summary>
    Private Sub clipIt(ByVal pTyp As _cReport._typ)
        Try

            Select Case pTyp
                Case _cReport._typ.html
                    If Not rpt._clipWrite(_cReport._typ.html) Then
                        Throw New Exception("err")
                    End If
                Case _cReport._typ.txt
                    If Not rpt._clipWrite(_cReport._typ.txt) Then
                        Throw New Exception("err")
                    End If
                ' Fixed-width copy uses its own _typ.fixed value, whereas saving expresses fixed
                ' width through the delimiter argument.
                Case _cReport._typ.fixed
                    If Not rpt._clipWrite(_cReport._typ.fixed) Then
                        Throw New Exception("err")
                    End If
                Case _cReport._typ.xls
                    If Not rpt._clipWrite(_cReport._typ.xls) Then
                        Throw New Exception("err")
                    End If
            End Select

        Catch ex As Exception

            MsgBox("Copy data failed:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Copy Data Failed")
            Exit Sub
        End Try

        MsgBox("Data copied to clipboard", MsgBoxStyle.OkOnly, "Copy Complete")

    End Sub

    Private Sub btnClipTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipTxt.Click
        clipIt(_cReport._typ.txt)
    End Sub

    Private Sub btnClipFixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipFixed.Click
        clipIt(_cReport._typ.fixed)
    End Sub

    Private Sub btnClipExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipExcel.Click
        clipIt(_cReport._typ.xls)
    End Sub

    Private Sub btnClipHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipHTML.Click
        clipIt(_cReport._typ.html)
    End Sub
End Class
