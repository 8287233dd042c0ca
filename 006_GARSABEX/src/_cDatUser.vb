' Holds one user record filled from a string array, with elements 0 to 3 going to status, fn, ln
' and mn, each exposed as a read/write property. Every field starts as "", so any element the
' array lacks stays empty.
Option Explicit On

Public Class _cDatUser
    Private _status As String = ""
    Private _fn As String = ""
    Private _ln As String = ""
    Private _mn As String = ""
    Sub New(ByVal pDat() As String)
        ' Each copy has its own Try. With a two-element array, index 2 throws and is swallowed, so
        ' ln and mn keep "" while status and fn still load.
        Try
            _status = pDat(0)
        Catch ex As Exception
        End Try
        Try
            _fn = pDat(1)
        Catch ex As Exception
        End Try
        Try
            _ln = pDat(2)
        Catch ex As Exception
        End Try
        Try
            _mn = pDat(3)
        Catch ex As Exception
        End Try
    End Sub
    Property status() As String
        Get
            status = _status
        End Get
        Set(ByVal vNewValue As String)
            _status = vNewValue
        End Set
    End Property
    Property fn() As String
        Get
            fn = _fn
        End Get
        Set(ByVal vNewValue As String)
            _fn = vNewValue
        End Set
    End Property
    Property ln() As String
        Get
            ln = _ln

        End Get
        Set(ByVal vNewValue As String)
            _ln = vNewValue
        End Set
    End Property

    Property mn() As String
        Get
            mn = _mn

        End Get
        Set(ByVal vNewValue As String)
            _mn = vNewValue
        End Set
    End Property


End Class
