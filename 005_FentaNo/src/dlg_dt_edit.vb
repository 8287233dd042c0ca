' A dialog for picking a start and end date-time, or a single date, whose results are read from
' _dtStart and _dtEnd after Save. The caller must call an _init overload before showing it, which
' fills the hour, minute and second lists and selects values from the given dates. Save joins each
' picker date with its list text into one string for F.G.dtsToDt. Errors in each step are
' swallowed.
Imports System.Math
Public Class dlg_dt_edit
    Public oneDate As Boolean
    Public _dtStart As Date, _dtEnd As Date
    Private _singleDate As Boolean
    Private _saveText As String
    Public _title As String


    Private Sub dlg_dt_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not oneDate Then
            Me.Text = IIf(_title = "", F.fl("Choose Date Range"), _title)
            lDateFrom.Text = F.fl("From Date")
            lTF.Text = F.fl("Time H:M")
            lDateTo.Text = F.fl("To Date")
            lTT.Text = F.fl("Time H:M")
        End If
        btnSave.Text = F.fl(_saveText)
        Try
            ' _singleDate is set only by the one-argument _init.
            If _singleDate Then Me.Height = 132
        Catch ex As Exception
        End Try
    End Sub

    Sub _init(ByVal pDt As Date)
        Try
            oneDate = True
            lDateFrom.Text = "Date"
            If pDt <= F.G.dtFirst Then
                ' Dates not later than F.G.dtFirst are replaced with the current time.
                pDt = Now
            End If
            _init(pDt, Now)
            Me.Text = "Choose Date"
            _singleDate = True
        Catch ex As Exception
        End Try
    End Sub
    Sub _showSecs()
        Try
            tFS.Visible = True
            tTS.Visible = True
            lTF.Text = "Time H:M:S"
            lTT.Text = "Time H:M:S"
        Catch ex As Exception
        End Try
    End Sub

    Sub _init(ByVal pF As Date, ByVal pT As Date)
        Try
            ' Hours get items 00 to 23, while minutes and seconds get 00 to 59.
            For ct As Integer = 0 To 59
                If ct < 24 Then
                    tFH.Items.Add(ct.ToString("00"))
                    tTH.Items.Add(ct.ToString("00"))
                End If
                tFM.Items.Add(ct.ToString("00"))
                tFS.Items.Add(ct.ToString("00"))
                tTM.Items.Add(ct.ToString("00"))
                tTS.Items.Add(ct.ToString("00"))
            Next
            dF.Value = pF
            ' The two-digit string converts to a number that equals the item index, so 14:05
            ' selects "14" at index 14.
            tFH.SelectedIndex = pF.ToString("HH")
            tFM.SelectedIndex = pF.ToString("mm")
            tFS.SelectedIndex = pF.ToString("ss")
            dT.Value = pT
            tTH.SelectedIndex = pT.ToString("HH")
            tTM.SelectedIndex = pT.ToString("mm")
            tTS.SelectedIndex = pT.ToString("ss")
        Catch ex As Exception
        End Try
    End Sub
    Sub _init(ByVal pF As Date, ByVal pT As Date, ByVal pSaveText As String)
        _saveText = pSaveText
        _init(pF, pT)
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If tFS.Visible Then
                _dtStart = F.G.dtsToDt(dF.Value.ToString("yyMMdd") & tFH.Text & tFM.Text & tFS.Text)
                _dtEnd = F.G.dtsToDt(dT.Value.ToString("yyMMdd") & tTH.Text & tTM.Text & tTS.Text)
            Else
                ' With seconds hidden, the seconds are fixed at "00", so 2024-03-15 at 09:30 gives
                ' "240315093000".
                _dtStart = F.G.dtsToDt(dF.Value.ToString("yyMMdd") & tFH.Text & tFM.Text & "00")
                _dtEnd = F.G.dtsToDt(dT.Value.ToString("yyMMdd") & tTH.Text & tTM.Text & "00")
            End If
        Catch ex As Exception
        End Try
        ' This runs even if the conversion throws, and the fields then keep their earlier values.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
