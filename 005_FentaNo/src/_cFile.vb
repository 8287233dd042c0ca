' Reads, writes, renames, deletes and lists files, adding a trailing backslash to most directory
' arguments before joining them with file names. Constructing with a directory and a name fills
' info and computes sum, a position-weighted checksum. The checksum comes from the file name when
' the file is empty and from the contents otherwise. Text is converted with the system default
' encoding in both directions. Most methods report failure by returning False or an empty string
' instead of raising an exception.
Imports System.Text
Imports System.IO

Public Class _cFile
    Public fileDir As String = ""
    Public fileName As String = ""
    ''' <summary>
    ''' Checksum result; it stays 0 when the file is absent or reading fails.
    ''' </summary>
    Public sum As Integer = 0 '  mod 968897 (prime) in loop to avoid overflow
    Public info As FileInfo
    Public dat As String = ""


    Sub New()
        fileName = ""
        dat = ""
    End Sub

    Sub New(ByVal dirParm As String, fileNameParm As String)
        Try
            If Right(dirParm, 1) <> "\" Then dirParm &= "\"
            fileDir = dirParm
            fileName = fileNameParm
            If File.Exists(fileDir & fileName) Then
                info = My.Computer.FileSystem.GetFileInfo(fileDir & fileName)
                If info.Length = 0 Then
                    ' An empty file has no content to sum, so the name is used instead.
                    getSumFromFileName()
                Else
                    getSumFromData()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Sub getSumFromFileName()
        sum = 0
        Try
            dat = info.Name
            For i As Integer = 0 To dat.Length - 1
                If sum > 1000000 Then
                    sum = sum Mod 968897
                End If
                ' Each character code is weighted by its zero-based position, so the first
                ' character contributes nothing: "AB" gives 65*0 + 66*1 = 66. Reducing once the
                ' total passes 1,000,000 keeps the running total small.
                sum += (Asc(dat(i))) * i
            Next
            If sum > 968897 Then
                sum = sum Mod 968897
            End If
        Catch ex As Exception
            sum = 0
        End Try
        ' dat is cleared, so only getSumFromData leaves file contents in it.
        dat = ""
    End Sub


    Function fileRead(ByVal dirParm As String, fileNameParm As String) As Boolean
        Try
            If Right(dirParm, 1) <> "\" Then dirParm &= "\"
            If File.Exists(dirParm & fileNameParm) Then
                ' dat is left unchanged when the file does not exist, yet the result is still
                ' True.
                dat = System.Text.Encoding.Default.GetString(File.ReadAllBytes(dirParm & fileNameParm))
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


    Public Function fileReadLine(pFileName As String, pLineName As String) As String
        Dim s As String
        Dim parts() As String = Nothing
        Try
            If File.Exists(pFileName) Then
                s = System.Text.Encoding.Default.GetString(File.ReadAllBytes(pFileName))
                ' Lines are matched case-insensitively by prefix after trimming. The first match
                ' wins, and the text after its first tab is returned trimmed. A missing file, no
                ' match, or a matching line without a tab yields "".
                parts = s.Split(vbCrLf)
                For i As Integer = 0 To parts.Length - 1
                    If parts(i).Trim.ToLower.StartsWith(pLineName.ToLower) Then
                        parts = parts(i).Split(vbTab)
                        Return parts(1).Trim
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        Return ""
    End Function

    '  mod 968897 (prime) in loop to avoid overflow
    Sub getSumFromData()
        sum = 0
        Try
            dat = System.Text.Encoding.Default.GetString(File.ReadAllBytes(fileDir & fileName))
            Dim s As Long = 0
            For i As Integer = 0 To dat.Length - 1
                If s > 1000000 Then
                    s = s Mod 968897
                End If
                ' Uses the same weighting as getSumFromFileName but accumulates in a Long. After
                ' the loop, dat still holds the full file text.
                s += CLng(Asc(dat(i))) * i
            Next
            If s > 968897 Then
                s = s Mod 968897
            End If
            sum = CInt(s)
        Catch ex As Exception
            sum = 0
        End Try
    End Sub

    Function fileDelete(ByVal dirParm As String, fname As String) As Boolean
        Try
            File.Delete(dirParm & fname)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Sub fileWrite(pS As String, pAppend As Boolean)
        fileWrite(fileDir, fileName, pS, pAppend)
    End Sub

    Function fileWrite(ByVal dirParm As String, fname As String, dat() As String) As Boolean
        If Right(dirParm, 1) <> "\" Then dirParm &= "\"
        If Not Directory.Exists(dirParm) Then Return False
        ' The first element overwrites the file and the rest are appended, each followed by CrLf.
        ' ok becomes False if any write fails, but the later writes are still attempted.
        Dim ok As Boolean = fileWrite(dirParm, fname, dat(0) & vbCrLf, False)
        For i As Integer = 1 To UBound(dat)
            ok = fileWrite(dirParm, fname, dat(i) & vbCrLf, True) And ok
        Next
        Return ok
    End Function

    Function fileWrite(ByVal dirParm As String, fname As String, dat As String, append As Boolean) As Boolean
        Dim f As FileStream
        Dim b() As Byte
        Try
            If Right(dirParm, 1) <> "\" Then dirParm &= "\"
            If Not Directory.Exists(dirParm) Then Return False
            fname = dirParm & fname
            If Not append Then
                If File.Exists(fname) Then
                    ' Attributes are reset to Normal so that a read-only file can still be deleted
                    ' before it is rewritten.
                    File.SetAttributes(fname, FileAttributes.Normal)
                    File.Delete(fname)
                End If
            End If
            ' FileMode.Append creates the file when it is absent, so after the delete above this
            ' writes a fresh file.
            f = File.Open(fname, FileMode.Append)
            b = System.Text.Encoding.Default.GetBytes(dat)
            f.Write(b, 0, b.Length)
            f.Close()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Function fileRename(dirOld As String, fnameOld As String, dirNew As String, fnameNew As String) As Boolean
        Try
            If Right(dirOld, 1) <> "\" Then dirOld &= "\"
            If Not Directory.Exists(dirOld) Then Return False
            If Right(dirNew, 1) <> "\" Then dirNew &= "\"
            If Not Directory.Exists(dirNew) Then Return False
            fnameOld = dirOld & fnameOld
            If Not File.Exists(fnameOld) Then Return False
            fnameNew = dirNew & fnameNew
            ' An existing target is deleted first because File.Move does not overwrite. Afterwards
            ' the move is confirmed by checking both paths.
            If File.Exists(fnameNew) Then File.Delete(fnameNew)
            File.Move(fnameOld, fnameNew)
            If File.Exists(fnameOld) Or Not File.Exists(fnameNew) Then Return False
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


    Function fileList(ByVal dirParm As String, spec As String) As String()
        Dim fa As String()
        Dim f As String
        ' Returns the full paths of matching files in dirParm only, not in its subdirectories.
        fa = Directory.GetFiles(dirParm, spec, SearchOption.TopDirectoryOnly)
        For i As Integer = 0 To fa.Length - 1
            f = fa(i)
        Next
        Return fa
    End Function

    Function fileListString(ByVal dirParm As String, spec As String) As String
        Dim fs As String = ""
        Dim fa() As String
        Try
            If Directory.Exists(dirParm) Then
                ' Each name has dirParm removed by Replace, and the names are joined with Chr(30).
                ' dirParm gets no trailing backslash here, so without one each name keeps a
                ' leading backslash. A missing directory yields "".
                fa = Directory.GetFiles(dirParm, spec, SearchOption.TopDirectoryOnly)
                For i As Integer = 0 To UBound(fa)
                    fs &= fa(i).Replace(dirParm, "")
                    If i < UBound(fa) Then fs &= Chr(30)
                Next
            End If
        Catch ex As Exception

        End Try
        Return fs
    End Function

End Class
