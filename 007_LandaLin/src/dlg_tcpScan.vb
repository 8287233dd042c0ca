' On load, picks the first address from MainForm.Globals._ips() that contains a dot. It then tries
' to start and stop a TcpListener on each port from 1 to 9999 of that address. Each port where
' this throws is stored as a TcpScanResult holding the exception message and the port number. The
' collected array is then bound to the grid. TcpScanResult reads the listener socket's state once,
' when it is built, and exposes it through Object-typed properties.
Imports System.Net
Imports System.Net.Sockets

Public Class dlg_tcpScan

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Public tcps() As TcpScanResult = {}
    Private Sub dlg_tcpScan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim listener As TcpListener = Nothing
        Dim t As String = ""

        Try

            Dim ipn As String = ""
            For Each ip As String In MainForm.Globals._ips()
                If ip.Contains(".") Then
                    ipn = ip
                    Exit For
                End If
            Next
            ' With no dotted address nothing is scanned, and Exit Try jumps straight to the grid
            ' setup, which binds the empty array.
            If ipn = "" Then Exit Try

            For i As Integer = 1 To 9999
                Try
                    listener = New TcpListener(IPAddress.Parse(ipn), i)
                    listener.Start()
                    listener.Stop()
                Catch ex As Exception
                    Try
                        ' Sets the upper bound to the old length, which adds one slot; for
                        ' example, length 2 becomes 3 and the new entry is index 2.
                        ReDim Preserve tcps(tcps.Length)
                        tcps(tcps.Length - 1) = New TcpScanResult(listener)
                        tcps(tcps.Length - 1)._message = ex.Message
                        ' Replaces the endpoint text taken in the constructor with the plain port
                        ' number.
                        tcps(tcps.Length - 1).Port = i
                    Catch ex2 As Exception
                    End Try
                    ' Closes the socket of the listener that failed before the next port is tried.
                    If listener IsNot Nothing Then listener.Server.Close()
                    t &= String.Format("Port {0}", i.ToString("00000"))
                End Try
            Next

        Catch ex As Exception

        End Try

        dg._formatGrid("")
        dg.dg.DataSource = tcps
        dg.dg.AutoResizeRows()

    End Sub
End Class

''' <summary>
''' Socket state is read once in the constructor, so later changes to the socket do not show through
''' these properties.
''' </summary>
Public Class TcpScanResult
    Public Listener As TcpListener
    Public Socket As Object
    Public _message As String
    Private _port As Object
    Private _addressFamily As Object
    Private _blocking As Object
    Private _connected As Object
    Private _localEndPoint As Object
    Private _socketType As Object

    Public Sub New(ByVal pTCPL As TcpListener)
        Listener = pTCPL
        Socket = pTCPL.Server
        _addressFamily = Socket.AddressFamily
        _blocking = Socket.Blocking
        _connected = Socket.Connected
        _localEndPoint = Socket.LocalEndPoint
        ' The endpoint is Nothing when the socket never bound, and in that case Port stays Nothing
        ' until it is set.
        If _localEndPoint IsNot Nothing Then
            _port = _localEndPoint.ToString
        End If
        _socketType = Socket.SocketType
    End Sub

    Public Property Message() As Object
        Get
            Return _message
        End Get
        Set(ByVal value As Object)
            _message = value
        End Set
    End Property

    Public Property Port() As Object
        Get
            Return _port
        End Get
        Set(ByVal value As Object)
            _port = value
        End Set
    End Property

    Public Property AddressFamily() As Object
        Get
            Return _addressFamily
        End Get
        Set(ByVal value As Object)
            _addressFamily = value
        End Set
    End Property

    Public Property Blocking() As Object
        Get
            Return _blocking
        End Get
        Set(ByVal value As Object)
            _blocking = value
        End Set
    End Property

    Public Property Connected() As Object
        Get
            Return _connected
        End Get
        Set(ByVal value As Object)
            _connected = value
        End Set
    End Property

    Public Property LocalEndPoint() As Object
        Get
            Return _localEndPoint
        End Get
        Set(ByVal value As Object)
            _localEndPoint = value
        End Set
    End Property

    Public Property SocketType() As Object
        Get
            Return _socketType
        End Get
        Set(ByVal value As Object)
            _socketType = value
        End Set
    End Property
End Class
