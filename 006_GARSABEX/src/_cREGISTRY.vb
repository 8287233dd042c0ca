''' <summary>
''' Stores and reads string values under a fixed subtree of HKEY_CURRENT_USER, reporting failures as
''' empty strings, False, 0 or -1 instead of throwing. Both write overloads end in the
''' three-argument one, and the read overloads all look up names under regKey. readAllKeys fills a
''' pair of parallel name and value arrays through readAllKeysAndValues, then keeps only the names.
''' </summary>
Public Class _cREGISTRY
    Public Const regTree = "Software\GARSABEX\"
    Public Const regKey = "HKEY_CURRENT_USER\Software\GARSABEX\"

    Function check(ByVal pNam As String, ByVal pVal As String) As Boolean
        ' Case-insensitive match; a missing value reads as "", so check(name, "") is True when the
        ' name is absent.
        If read(pNam).ToLower = pVal.ToLower Then Return True Else Return False
    End Function
    Function write(ByVal nam As String, ByVal val As String) As Boolean
        Return write(regKey, nam, val)
    End Function
    Function write(ByVal pRegKey As String, ByVal pNam As String, ByVal pVal As String) As Boolean
        Try
            My.Computer.Registry.SetValue(pRegKey, pNam, pVal)
            System.Threading.Thread.Sleep(1)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Function read(ByVal nam As String) As String
        Dim val As Object
        Try
            val = My.Computer.Registry.GetValue(regKey, nam, Nothing)
        Catch ex As Exception
            Return ""
        End Try
        ' A missing name or subtree gives "", the same as a stored empty string; the ByRef
        ' overload below can tell these apart.
        If val Is Nothing Then Return ""
        Return val.ToString
    End Function
    Function read(ByVal nam As String, ByRef val As String) As Boolean
        Dim o As Object = Nothing
        Try
            o = My.Computer.Registry.GetValue(regKey, nam, Nothing)
        Catch ex As Exception
        End Try
        ' val is always assigned, so callers get "" even when the result is False.
        val = If(o Is Nothing, "", o.ToString)
        If o Is Nothing Then
            Return False
        End If
        Return True
    End Function
    Function read(ByRef nam As String, ByRef val As Integer) As Boolean
        Try
            ' Late-bound conversion to Integer: a missing value becomes 0, so a stored 0 also
            ' returns False.
            val = My.Computer.Registry.GetValue(regKey, nam, Nothing)
        Catch ex As Exception
            val = 0
        End Try
        If val = 0 Then Return False Else Return True
    End Function
    Function readInt(ByVal nam As String) As Integer
        Try
            Return F._toInt(read(nam))
        Catch ex As Exception
        End Try
        ' -1 is reached only when the conversion throws.
        Return -1
    End Function
    Function readAllKeys() As String()
        Dim keys() As String = {}
        Dim vals() As String = {}
        Try
            readAllKeysAndValues(keys, vals)
        Catch ex As Exception
        End Try
        Return keys
    End Function
    Sub readAllKeysAndValues(ByRef keys() As String, ByRef vals() As String)
        Try
            Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            ' regTree is relative to CurrentUser, so this opens the same location that regKey
            ' names.
            Dim regsubkey As Microsoft.Win32.RegistryKey = regKey.OpenSubKey(regTree)
            'resize the arrays based on the number of values stored
            ReDim keys(regsubkey.ValueCount - 1)
            ' keys(i) and vals(i) describe the same registry value, because both use the same
            ' index.
            ReDim vals(regsubkey.ValueCount - 1)
            Dim i As Integer = 0
            For Each s As String In regsubkey.GetValueNames()
                keys(i) = s.ToString()
                vals(i) = regsubkey.GetValue(s).ToString()
                i += 1
            Next
            regsubkey.Close()
        Catch ex As Exception
        End Try
    End Sub

End Class
