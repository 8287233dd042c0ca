''' <summary>
''' Encrypts and decrypts short strings by shifting each character code by the code of a repeating
''' key character, and wraps that in a fixed-length password format. pw_enc takes a password of up
''' to 20 characters and adds random printable characters in front, plus a two-digit count of them
''' at the end. of_set then adds the key codes. pw_dec runs of_decrypt to subtract the key codes
''' again, then of_pad to strip the padding. The constructor sets the key in is_key. Each direction
''' leaves its last input and output in is_raw and is_encrypted, and pw_enc reads its result from
''' there after of_set. Decryption needs the key that was used to encrypt.
''' </summary>
Public Class _cCRYPT4
    ''' <summary>
    ''' One generator shared by both rand overloads, and through them by of_pad and randFill; it is
    ''' created once per instance.
    ''' </summary>
    Private autoRand As New Random
    ''' <summary>
    ''' Plain text of the latest of_set input or of_decrypt output; both methods overwrite it.
    ''' </summary>
    Private is_raw As String       = ""
    ''' <summary>
    ''' Cipher text of the latest of_set output or of_decrypt input.
    ''' </summary>
    Private is_encrypted As String = ""
    ''' <summary>
    ''' Key whose character codes are added when encrypting and subtracted when decrypting; it
    ''' starts again from its first character when the text is longer than the key.
    ''' </summary>
    Private is_key As String       = ""
    '----------------------------------------
    Sub New(ByVal pKey As String)
        ' constructor
        Me.of_setkey(pKey)
    End Sub
    '----------------------------------------
    Function pw_dec(ByVal pw As String) As String
        Dim s As String = pw
        ' Decryption uses whatever key is current in is_key, so it must be the key that pw_enc
        ' used.
        pw = Me.of_decrypt(pw)
        ' Only a 22-character result whose last two characters are numeric yields a password;
        ' anything else comes back as an empty string.
        Return Me.of_pad(pw, "remove")
    End Function
    '----------------------------------------
    Function pw_enc(ByVal pw As String) As String
        ' The limit matches of_pad, which pads to exactly 20 characters and returns an empty
        ' string for longer input.
        If pw.Length > 20 Then Throw New ArgumentException("Password must not exceed 20 characters.", "pw")
        ' After padding every password is 22 characters, so the cipher text has the same length
        ' whatever the password length.
        pw = Me.of_pad(pw, "add")
        Me.of_set(pw)
        ' of_set already returned the cipher text; this reads the same value back from
        ' is_encrypted.
        Return Me.of_getencrypted()
    End Function
    '----------------------------------------
    Private Function of_pad(ByVal pw As String, _
                            ByVal mode As String) As String
        ' 5 Sep 2012
        ' add random padding to the password on the front & back
        ' to complicate the encrypted result.
        ' Add will lengthen the password to 20 chars
        ' REMOVE will REMOVE the padding and restore the original password.
        Dim i As Long
        Dim r As Long
        Dim s As String
        Dim n As Long
        Dim sn As String
        ' 1. Add the padding
        If mode.ToUpper = "ADD" Then
            If pw.Length > 20 Then Return ""
            ' Example: "secret" has 6 characters, so n = 14; fourteen random characters go in
            ' front and "14" is appended, giving 22 characters.
            n = (20 - pw.Length)
            For i = 1 To n
                ' 33 to 126 is printable ASCII without the space, so the padding contains no
                ' control or space characters.
                r = Me.rand(33, 126)
                pw = Chr(r) & pw
            Next
            ' The count is always written as two digits (5 becomes "05") so that the remove branch
            ' can read it from the last two characters.
            If n < 10 Then
                sn = "0" & n.ToString
            Else
                sn = n.ToString
            End If
            Return pw & sn
        End If
        ' Remove the padding
        If mode.ToUpper = "REMOVE" Then
            ' Valid input is 20 characters of padding plus password, followed by the two count
            ' digits.
            If pw.Length <> 22 Then Return ""
            sn = Right(pw, 2)
            Try
                ' A non-numeric tail makes CInt throw, and that is turned into an empty result.
                n = CInt(sn)
            Catch ex As Exception
                Return ""
            End Try
            ' Skips the n padding characters and drops the two count digits; for the example
            ' above, Mid(pw, 15, 22 - 14 - 2) returns the 6 characters "secret".
            Return Mid(pw, n + 1, Len(pw) - n - 2)
        End If
        ' Any mode other than add or remove, in any letter case, gives an empty string.
        Return ""
    End Function
    '--------------------------------------
    Private Function of_decrypt(ByVal thestr As Object) As String
        '---------------------------------
        ' This function accepts ENCRYPTED
        ' Strings and returns RAW Strings
        '---------------------------------
        Dim keyposition As Integer
        Dim kcon As Integer
        Dim ikeylen As Integer
        Dim istrlen As Integer
        Dim i As Integer
        Dim ktemp As Integer
        Dim sttchar As Integer
        Dim newchar As String
        ' The parameter is an Object converted with CStr, so the overload that takes a key can
        ' pass its String straight through.
        Me.is_encrypted = CStr(thestr)
        keyposition = 1
        ikeylen = Len(Me.is_key)
        istrlen = Len(Me.is_encrypted)
        Me.is_raw = ""
        For i = 1 To istrlen
            ' Right keeps the text from position i onward and Asc reads its first character, so
            ' this is the code of the i-th character.
            sttchar = Asc(Microsoft.VisualBasic.Right(Me.is_encrypted, Microsoft.VisualBasic.Len(Me.is_encrypted) - (i) + 1))
            ktemp = Asc(Microsoft.VisualBasic.Right(Me.is_key, Microsoft.VisualBasic.Len(Me.is_key) - (keyposition) + 1))
            ' Reverses of_set: an encrypted code 45 with key code 100 gives -55, and adding 255
            ' restores the original 200.
            sttchar = sttchar - ktemp
            While sttchar < 0
                If sttchar < 0 Then
                    sttchar = sttchar + 255
                End If
            End While
            newchar = Chr(sttchar)
            Me.is_raw = Me.is_raw + newchar
            keyposition = keyposition + 1
            ' Wraps back to the first key character, the same way of_set does, so both directions
            ' pair the same key character with each position.
            If keyposition > Len(Me.is_key) Then
                keyposition = 1
            End If
        Next
        Return Me.is_raw
    End Function
    '----------------------------------------
    Private Function of_decrypt(ByVal thetext As String,  _
                                 ByVal thekey As String) As String

        'this is an overloaded method for Decrypt/Decode
        Me.of_setkey(thekey)
        ' The new key replaces the instance key for every later call, not just this one.
        Return Me.of_decrypt(thetext)
    End Function
    '-------------------------------------
    Private Function of_getencrypted() As String
        Return Me.is_encrypted
    End Function
    '------------------------------------
    Private Function of_getraw() As String
        Return Me.is_raw
    End Function
    '------------------------------------
    Private Function of_set(ByVal thestr As String) As String

        Dim strtemp As String
        Dim i As Integer
        Dim kcun As Integer
        Dim keyposition As Integer
        Dim ikeylen As Integer
        Dim newchar As String
        Dim istrlen As Integer
        '========================================================================
        ' This functions accepts RAW Text And Converts it to an ENCRYPTED string
        '========================================================================

        strtemp = Me.is_raw
        ' The input is stored in is_raw before encoding, so of_getraw returns it afterwards.
        Me.is_raw = thestr
        keyposition = 1
        ikeylen = Len(Me.is_key)
        istrlen = Len(Me.is_raw)
        Me.is_encrypted = ""
        For i = 1 To istrlen
            kcun = Asc(Microsoft.VisualBasic.Right(Me.is_raw, Microsoft.VisualBasic.Len(Me.is_raw) - (i) + 1))
            Dim ktemp As Integer
            Dim sttchar As Integer
            ktemp = Asc(Microsoft.VisualBasic.Right(Me.is_key, Microsoft.VisualBasic.Len(Me.is_key) - (keyposition) + 1))

            ' Example: "A" (65) with key character "k" (107) gives 172, stored as Chr(172); any
            ' sum above 255 has 255 taken off, so 300 becomes 45.
            sttchar = kcun + ktemp
            While sttchar > 255
                If sttchar > 255 Then
                    sttchar = sttchar - 255
                End If
            End While

            newchar = Chr(sttchar)

            Me.is_encrypted = Me.is_encrypted + newchar
            keyposition = keyposition + 1
            If keyposition > Len(Me.is_key) Then
                keyposition = 1
            End If
        Next
        Return Me.is_encrypted
    End Function
    '----------------------------------------
    Private Function of_set(ByVal thetext As String, _
                              ByVal thekey As String) As String
        'this is an overloaded method for Encrypt/Encode
        Me.of_setkey(thekey)
        ' Like the decrypt overload, this leaves thekey set for later calls.
        Return Me.of_set(thetext)
    End Function
    '--------------------------------------
    Private Function of_setkey(ByVal thekey As String) As String
        'this function allows you to change the default key
        Dim temp As String
        ' Returns the previous key so a caller can put it back.
        temp = Me.is_key
        Me.is_key = thekey
        Return temp
    End Function
    '----------------------------------------
    Function rand(ByVal ilow As Integer, _
                  ByVal ihi As Integer) As Integer
        Dim tf As Double

        ' Starting below ilow makes the loop body run at least once.
        Dim r As Integer = ilow - 10
        While r < ilow Or r > ihi
            tf = Me.autoRand.NextDouble()
            ' CInt rounds ihi times NextDouble to a value from 0 to ihi, and draws below ilow are
            ' retried. Only the top half-step rounds to ihi, so ihi comes up about half as often
            ' as values inside the range.
            r = CInt(ihi * tf)
        End While
        Return r
    End Function
    '----------------------------------------
    Function rand(ByVal llow As Long, _
                  ByVal lhi As Long) As Long
        Dim tf As Double

        Dim r As Long = llow - 10
        While r < llow Or r > lhi
            tf = Me.autoRand.NextDouble()
            ' Same rejection sampling as the Integer overload, done in Long arithmetic.
            r = CLng(lhi * tf)
        End While
        Return r
    End Function
    '----------------------------------------
    Public Function randFill(ByVal len As Integer) As String
        Dim i As Integer
        Dim r As Integer
        Dim s As String = ""
        For i = 1 To len
            Do
                ' Codes 48 to 90 cover the digits, a few punctuation marks and the capital
                ' letters; 58, the colon, is redrawn, so it never appears in the result.
                r = Me.rand(48, 90)
            Loop While r = 58
            s = s & Chr(r)
        Next
        Return s
    End Function
End Class
