Imports Microsoft.Win32
Public Class _cREGISTRY
    ''' <summary>
    ''' Two forms of the same key: regTree is relative to HKEY_LOCAL_MACHINE for the RegistryKey
    ''' calls in delete and readAllKeysAndValues, and regKey is the full path for
    ''' My.Computer.Registry; changing one without the other splits reads from deletes.
    ''' </summary>
    Public Const regTree As String = "Software\NORTAREL\"
    Public Const regKey As String = "HKEY_LOCAL_MACHINE\Software\NORTAREL\"

#Region "GET / READ"
    ''' <summary>
    ''' Case-insensitive match against the stored string; a missing value reads as "", so
    ''' check(name, "") is True when nothing is stored.
    ''' </summary>
    Public Function check(ByVal pNam As String, ByVal pVal As String) As Boolean

        ' Read that value and see if it matches
        If read(pNam).ToLower = pVal.ToLower Then Return True
        Return False

    End Function

    ''' <summary>
    ''' Any exception from SetValue, such as no write access to HKEY_LOCAL_MACHINE, becomes a False
    ''' result instead of propagating.
    ''' </summary>
    Public Function write(ByVal nam As String, ByVal val As String) As Boolean
        Try
            My.Computer.Registry.SetValue(regKey, nam, val)

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' GetValue returns Nothing when the key or the value is absent, and that case, like a read
    ''' error, comes back as "".
    ''' </summary>
    Public Function read(ByVal nam As String) As String

        Dim v As Object
        Try
            v = My.Computer.Registry.GetValue(regKey, nam, Nothing)

        Catch ex As Exception
            Return ""

        Finally

        End Try

        If v = Nothing Then Return ""
        Return v.ToString
    End Function

    Public Function read(ByVal nam As String, ByRef val As String) As Boolean
        val = read(nam)
        If val Is Nothing Then Return False
        Return True
    End Function

    ''' <summary>
    ''' CInt converts the stored value; text that is not numeric throws and leaves val at 0. Because
    ''' Integer Nothing is 0, a stored "42" gives 42 and True, while a stored "0" or "abc" gives
    ''' False.
    ''' </summary>
    Public Function read(ByRef nam As String, ByRef val As Integer) As Boolean
        Try
            val = CInt(My.Computer.Registry.GetValue(regKey, nam, Nothing))
        Catch ex As Exception
            val = Nothing
        Finally
        End Try
        If val = Nothing Then Return False
        Return True
    End Function


#End Region

    ''' <summary>
    ''' Works from a snapshot of the value names taken before deleting; a name that fails to delete
    ''' is skipped silently.
    ''' </summary>
    Public Sub deleteAll()
        For Each s As String In readAllKeys()
            delete(s)
        Next
    End Sub

    ''' <summary>
    ''' Opens the key writable and disposes it through Using; DeleteValue throws for a name that
    ''' does not exist, which yields False.
    ''' </summary>
    Public Function delete(ByVal nam As String)
        Try
            Dim key As RegistryKey = Registry.LocalMachine
            Using sw As RegistryKey = key.OpenSubKey(regTree, True)
                sw.DeleteValue(nam)
            End Using
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function

    Public Function readAllKeys() As String()
        ' keys(-1) is an empty array, so a key that cannot be opened returns zero names rather
        ' than Nothing.
        Dim keys(-1) As String, vals(-1) As String
        Try
            readAllKeysAndValues(keys, vals)
        Catch ex As Exception

        End Try
        Return keys
    End Function
    Public Sub readAllKeysAndValues(ByRef keys() As String, ByRef vals() As String)
        Try
            Dim key As RegistryKey = Registry.LocalMachine
            Dim sw As RegistryKey = key.OpenSubKey(regTree)

            ' Both arrays are sized to ValueCount so that index i pairs a name in keys with its
            ' value in vals; if an exception stops the loop, the remaining entries stay Nothing.
            ReDim keys(sw.ValueCount - 1)
            ReDim vals(sw.ValueCount - 1)

            Dim i As Int32 = 0
            For Each s As String In sw.GetValueNames
                keys(i) = s.ToString
                vals(i) = sw.GetValue(s).ToString
                i += 1
            Next

            sw.Close()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub frmLocGet(ByRef pFrm As Form, ByVal pResize As Boolean)
        Try
            ' The key joins the form name with its caption, spaces turned into underscores, and
            ' the stored value is "X:Y:W:H". A missing value reads as "", which splits into one
            ' field.
            Dim vals() As String = read("app_pos_" & pFrm.Name & "_" & pFrm.Text.Replace(" ", "_")).Split(":")

            ' With no usable record, the form named F keeps its current place; other forms get
            ' four zeros, which sends them to the centring below.
            If vals.Length < 4 Then
                If pFrm.Name = "F" Then Return
                ReDim Preserve vals(3)
                For i As Int32 = 0 To 3
                    vals(i) = 0
                Next
            End If

            If CInt(vals(0)) < 1 Or CInt(vals(1)) < 1 Then
                ' Centres over FM, for example FM at 100,100 sized 800x600 and a 400x300 form
                ' gives X = 100 + 400 - 200 = 300 and Y = 100 + 300 - 150 = 250.
                vals(0) = CInt(FM.Location.X + (FM.Width / 2) - (pFrm.Width / 2)).ToString
                vals(1) = CInt(FM.Location.Y + (FM.Height / 2) - (pFrm.Height / 2)).ToString
            End If

            ' Location
            pFrm.Location = New Point(vals(0), vals(1))

            ' Size
            If pResize AndAlso (CInt(vals(2)) > 100 Or CInt(vals(3)) > 100) Then
                pFrm.Size = New Size(vals(2), vals(3))
            End If

        Catch ex As Exception

        End Try
    End Sub
    Public Sub frmLocSave(ByRef pFrm As Form)
        Try
            ' Clear position if minimized or maximized
            Select Case pFrm.WindowState
                ' Deleting the record means the next frmLocGet centres the form over FM.
                Case FormWindowState.Minimized, FormWindowState.Maximized
                    delete("app_pos_" & pFrm.Name & "_" & pFrm.Text.Replace(" ", "_"))
                    Exit Sub

                Case Else

                    write("app_pos_" & pFrm.Name & "_" & pFrm.Text.Replace(" ", "_"), _
                          pFrm.Location.X.ToString & ":" & pFrm.Location.Y.ToString & ":" & _
                          pFrm.Width.ToString & ":" & pFrm.Height.ToString)

            End Select

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Name-keyed form position: key "app_pos_" plus the caller's name plus the form name, value
    ''' "X:Y:W:H". Without a saved value, F keeps its own place and other forms centre over FM.
    ''' </summary>
    Public Sub frmLocGet(ByVal pNam As String, ByRef pFrm As Form, ByVal pResize As Boolean)
        Try
            Dim vals() As String = read("app_pos_" & pNam & "_" & pFrm.Name).Split(":")
            If vals.Length < 4 Then
                If pFrm.Name = "F" Then Return
                vals = New String() {"0", "0", "0", "0"}
            End If
            If CInt(vals(0)) < 1 Or CInt(vals(1)) < 1 Then
                vals(0) = CInt(FM.Location.X + (FM.Width / 2) - (pFrm.Width / 2)).ToString
                vals(1) = CInt(FM.Location.Y + (FM.Height / 2) - (pFrm.Height / 2)).ToString
            End If
            pFrm.Location = New Point(vals(0), vals(1))
            If pResize AndAlso (CInt(vals(2)) > 100 Or CInt(vals(3)) > 100) Then pFrm.Size = New Size(vals(2), vals(3))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Saves what the name-keyed frmLocGet reads; a minimized or maximized form clears it.
    ''' </summary>
    Public Sub frmLocSave(ByVal pNam As String, ByRef pFrm As Form)
        Try
            If pFrm.WindowState <> FormWindowState.Normal Then
                delete("app_pos_" & pNam & "_" & pFrm.Name)
            Else
                write("app_pos_" & pNam & "_" & pFrm.Name, pFrm.Location.X & ":" & pFrm.Location.Y & ":" & pFrm.Width & ":" & pFrm.Height)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True when a value can be written to the program's registry key and read back.
    ''' </summary>
    Public Function writeCheck() As Boolean
        ' The current tick count gives a value that an earlier run is unlikely to have left
        ' behind, so a match proves this write reached the registry; the write_check value stays
        ' stored afterwards.
        Dim wVal As String = Now.Ticks.ToString
        Return write("write_check", wVal) AndAlso read("write_check") = wVal
    End Function
    Public Sub fLocGet(ByRef pfrm As Form, ByVal pResize As Boolean)
        Try

            ' Records here have five fields, "X:Y:W:H:state", as posSave writes them under a key
            ' without the caption.
            If read("app_pos_" & pfrm.Name) = "" And pfrm.Name = "F" Then Return

            Dim vals() As String = read("app_pos_" & pfrm.Name).Split(":")
            If vals.Length < 5 Then Return

            ' In a single-line If, both colon-separated assignments depend on pResize.
            If pResize Then _
                pfrm.Width = vals(2) : pfrm.Height = vals(3)

            ' A min or max state returns before the location step, so such a form keeps whatever
            ' location it already had.
            Select Case vals(4).ToLower.Trim

                Case "min" : pfrm.WindowState = FormWindowState.Minimized : Return
                Case "max" : pfrm.WindowState = FormWindowState.Maximized : Return

            End Select

            ' Location is applied only when both stored coordinates are positive.
            If CInt(vals(0)) > 0 And CInt(vals(1)) > 0 Then
                pfrm.Location = New Point(vals(0), vals(1))
            End If

        Catch ex As Exception

        End Try
    End Sub
    Public Sub fLocGet(ByRef pFrm As Form, ByVal pInitialPos As String)
        Try

            ' The stored record is applied first, and then the caller's pInitialPos decides the
            ' window state; any value other than min or max forces Normal, overriding a stored
            ' min.
            fLocGet(pFrm, True)

            Select Case pInitialPos.ToLower.Trim
                Case "min" : pFrm.WindowState = FormWindowState.Minimized : Exit Sub
                Case "max" : pFrm.WindowState = FormWindowState.Maximized : Exit Sub
            End Select

            pFrm.WindowState = FormWindowState.Normal

        Catch ex As Exception

        End Try
    End Sub
    Public Sub fLocGet(ByRef pFrm As Form)
        fLocGet(pFrm, True)
    End Sub
    Public Sub posSave(ByRef pFrm As Form)
        Try
            ' Clear position if minimized or maximized
            Select Case pFrm.WindowState
                Case FormWindowState.Minimized, FormWindowState.Maximized
                    ' Either non-normal state is stored as the fixed record 100:100:425:425:min,
                    ' so a later fLocGet with resizing applies 425x425 and minimizes without
                    ' moving.
                    write("app_pos_" & pFrm.Name, "100:100:425:425:min")

                    Exit Sub

                Case Else

                    write("app_pos_" & pFrm.Name, _
                          pFrm.Location.X.ToString & ":" & pFrm.Location.Y.ToString & ":" & _
                          pFrm.Width.ToString & ":" & pFrm.Height.ToString & ":nor")

            End Select

        Catch ex As Exception

        End Try
    End Sub


End Class
