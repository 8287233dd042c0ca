''' <summary>
''' A left/right arrow selector that cycles a label through a list of display strings, each paired
''' with a code at the same array position. The current selection is not held as a stored index.
''' Navigation and the getters recover it by matching the label text against displayVals. Pressing
''' an arrow steps once and raises the events, then Timer1 keeps stepping while the button stays
''' held, until MouseUp clears the shared press state. One of the _init overloads must fill the
''' lists before navigation has anything to show.
''' </summary>
Public Class uc__LRList

    ''' <summary>
    ''' codes and displayVals are parallel arrays: codes(i) is the code belonging to displayVals(i).
    ''' </summary>
    Public codes() As String = {}
    Public displayVals() As String = {}
    ''' <summary>
    ''' Written by _navLeft and _navRight to the index they just showed; other methods work out the
    ''' position from the label text instead.
    ''' </summary>
    Public idx As Integer = -1

    ''' <summary>
    ''' Press state shared by the MouseDown handlers, Timer1_Tick and MouseUp; _mouseLR is "L", "R"
    ''' or "", and a _mouseRepCount of 0 means the initial half-second delay still applies.
    ''' </summary>
    Dim _mouseDown As Boolean
    Dim _mousePressDT As Date
    Dim _mouseDownTS As TimeSpan
    Dim _mouseLR As String = ""
    Dim _mouseRepCount As Integer = 0
    Dim _Font As Object = New Font("Microsoft Sans Serif", 18, FontStyle.Regular, _
                                GraphicsUnit.Point, CType(0, Byte))

    Public Sub New()
        InitializeComponent()
        AddHandler Timer1.Tick, AddressOf Timer1_Tick
    End Sub

    ''' <summary>
    ''' Accepts sizes 8 to 24; any other size shows a message box and reapplies the current font,
    ''' which is 18 pt if none was set before.
    ''' </summary>
    Public Sub _initFont(ByVal pSize As Integer)
        Select Case pSize
            Case 8 To 24
                _Font = New Font("Microsoft Sans Serif", pSize, FontStyle.Regular, _
                                    GraphicsUnit.Point, CType(0, Byte))
            Case Else
                MsgBox("Invalid font size: " & pSize.ToString & vbCrLf & _
                       "on object: " & Parent.Name & ":" & Name)
        End Select
        Me.lText.Font = _Font
    End Sub

    Private Sub uc__LRList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The label takes the control's colours before the control itself turns transparent.
            lText.BackColor = Me.BackColor
            lText.ForeColor = Me.ForeColor
            Me.BackColor = Color.Transparent
            Me.btnDefESDRight.Image = IIf(Me.Height < 40, My.Resources.btn_arrowRight_small, _
                                           My.Resources.btn_arrowRight)
            Me.btnDefESDLeft.Image = IIf(Me.Height < 40, My.Resources.btn_arrowLeft_small, _
                                         My.Resources.btn_arrowLeft)
            ' A height under 40 selects the small layout. For example, height 30 gives the small
            ' arrow images, height 32 and 32-wide arrow columns, while height 60 gives height 48
            ' and 46-wide columns.
            Me.Height = IIf(Me.Height < 40, 32, 48)
            Me.tlp.ColumnStyles(0).Width = IIf(Me.Height < 40, 32, 46)
            Me.tlp.ColumnStyles(2).Width = IIf(Me.Height < 40, 32, 46)

            lText.BringToFront()
            Timer1.Start()
        Catch ex As Exception
        End Try

    End Sub


    Public Function _itemCount() As Integer
        Return codes.Length
    End Function

    ''' <summary>
    ''' Each value serves as its own code; with an empty array, indexing element 0 fails and the
    ''' catch blanks the label.
    ''' </summary>
    Public Sub _init(ByVal pDisplayVals() As String)
        codes = {}
        displayVals = {}

        For Each v As String In pDisplayVals
            F.G.aAdd(displayVals, v)
            F.G.aAdd(codes, v)
        Next
        Try
            lText.Text = displayVals(0)
        Catch ex As Exception
            lText.Text = ""
        End Try

    End Sub

    Public Sub _init(ByVal pCodes() As String, ByVal pDisplayVals() As String)
        ' Loops to the longer array's length, so when one array is shorter its missing entries are
        ' skipped by the catches.
        For i As Object = 0 To IIf(pCodes.Length >= pDisplayVals.Length, _
                                    pCodes.Length - 1, pDisplayVals.Length - 1)
            Try : F.G.aAdd(codes, pCodes(i)) : Catch ex As Exception : End Try
            Try : F.G.aAdd(displayVals, pDisplayVals(i)) : Catch ex As Exception : End Try
        Next
        If pDisplayVals.Length > 0 Then lText.Text = pDisplayVals(0) Else lText.Text = ""
    End Sub

    Public Sub _setText(ByVal pText As String)
        For i As Integer = 0 To displayVals.Length - 1
            ' Case-insensitive and ignores surrounding spaces; with no match the label stays
            ' unchanged.
            If pText.ToLower.Trim = displayVals(i).ToLower.Trim Then
                _setIndex(i)
                Exit For
            End If
        Next
    End Sub

    Public Sub _setCode(ByVal pCode As String)
        For i As Integer = 0 To codes.Length - 1
            ' Exact, case-sensitive match; with no match the label stays unchanged.
            If pCode = codes(i) Then
                lText.Text = displayVals(i)
                Exit For
            End If
        Next
    End Sub

    Public Sub _selectNext()
        ' Wraps around: with 3 entries, index 2 goes to 0. A label that matches nothing gives -1,
        ' which becomes 0.
        If _getIdx() = codes.Length - 1 Then
            _setIndex(0)
        Else
            _setIndex(_getIdx() + 1)
        End If
    End Sub

    Public Sub _setIndex(ByVal pIdx As Integer)
        ' An out-of-range index falls back to the first entry; an empty list leaves the label
        ' alone.
        Select Case pIdx
            Case 0 To displayVals.Length - 1
                lText.Text = displayVals(pIdx)
            Case Else
                If displayVals.Length > 0 Then lText.Text = displayVals(0)
        End Select
    End Sub

    Public Function _getIdx() As Integer

        For i As Integer = 0 To displayVals.Length - 1
            ' With duplicate display texts the first match wins.
            If lText.Text = displayVals(i) Then Return i
        Next
        Return -1
    End Function


    Public Function _getMaxIdx() As Integer
        Return codes.Length
    End Function


    Public Function _getCode() As String

        For i As Integer = 0 To displayVals.Length - 1
            ' Returns "" when the label matches no entry.
            If lText.Text = displayVals(i) Then Return codes(i)
        Next
        Return ""
    End Function

    Public Function _getText() As String
        Return lText.Text
    End Function

    Private Sub btnDefESDLeft_MouseDown(sender As Object, e As EventArgs) Handles btnDefESDLeft.MouseDown
        _navLeft()
        _mouseRepCount = 0
        RaiseEvent _selectLeft()
        RaiseEvent _selectChanged()
    End Sub

    ''' <summary>
    ''' Steps back one position with wrap-around: at index 0 of 4 entries it shows index 3. A label
    ''' that matches nothing shows entry 0. Press time and direction are recorded before the
    ''' empty-list check, so repeating still runs for an empty list.
    ''' </summary>
    Private Sub _navLeft()
        _mousePressDT = Now
        _mouseDown = True
        _mouseLR = "L"
        If displayVals Is Nothing Then Return
        If displayVals.Length < 1 Then Return
        idx = -1
        For i As Integer = 0 To displayVals.Length - 1
            If lText.Text = displayVals(i) Then
                idx = i - 1
                If idx >= 0 Then Exit For
                idx = displayVals.Length - 1
                Exit For
            End If
        Next
        If idx > displayVals.Length - 1 Then idx = 0
        If idx < 0 Then idx = 0
        lText.Text = displayVals(idx)
    End Sub

    Private Sub btnDefESDRight_MouseDown(sender As Object, e As EventArgs) Handles btnDefESDRight.MouseDown
        _navRight()
        _mouseRepCount = 0
        RaiseEvent _selectRight()
        RaiseEvent _selectChanged()
    End Sub

    ''' <summary>
    ''' Mirrors _navLeft forward: at the last index it wraps to 0, and an unmatched label shows
    ''' entry 0.
    ''' </summary>
    Private Sub _navRight()
        _mousePressDT = Now
        _mouseDown = True
        _mouseLR = "R"
        If displayVals Is Nothing Then Return
        If displayVals.Length < 1 Then Return
        idx = -1
        For i As Integer = 0 To displayVals.Length - 1
            If lText.Text = displayVals(i) Then
                idx = i + 1
                If idx <= displayVals.Length - 1 Then Exit For
                idx = 0
                Exit For
            End If
        Next
        If idx < 0 Then idx = 0
        lText.Text = displayVals(idx)
    End Sub

    ''' <summary>
    ''' While an arrow is held, steps again each tick once half a second has passed since the press.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        If Not _mouseDown Then Return
        If _mouseRepCount = 0 AndAlso Now.Subtract(_mousePressDT).TotalMilliseconds < 500 Then Return
        _mouseRepCount += 1
        Select Case _mouseLR
            Case "L" : _navLeft() : RaiseEvent _selectLeft()
            Case "R" : _navRight() : RaiseEvent _selectRight()
            Case Else : Return
        End Select
        RaiseEvent _selectChanged()
    End Sub

    ''' <summary>
    ''' A single handler serves both buttons' MouseUp, so releasing either arrow stops the repeat.
    ''' </summary>
    Private Sub btnDefESDRight_MouseUp(sender As Object, e As MouseEventArgs) Handles btnDefESDRight.MouseUp, btnDefESDLeft.MouseUp
        _mouseDown = False
        _mouseLR = ""
        _mouseRepCount = 0
    End Sub


    Public Event _selectLeft()
    Public Event _selectRight()
    Public Event _selectChanged()
End Class
