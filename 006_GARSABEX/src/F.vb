Imports System.Text
Public Class _cCrypt


    ''' <summary>
    ''' is_raw and is_encrypted hold the plaintext and ciphertext of the last of_set or of_decrypt
    ''' call. encrypt reads is_encrypted right after of_set fills it, so those two calls must stay
    ''' together on the same instance.
    ''' </summary>
    Private is_raw As String = ""
    Private is_encrypted = ""
    Private is_key = "ENCRYPTION_KEY"

    ''' <summary>
    ''' autoRand drives rand, which picks both the random padding characters and the rotation offset
    ''' used by pw_enc.
    ''' </summary>
    Public autoRand As New Random
    Public Sub New(ByVal theKey As String)
        MyBase.New()
        of_setKey(theKey)
    End Sub
    Public Function encrypt(ByVal sDec As String) As String

        of_set(sDec)
        Return of_getEncrypted()
    End Function

    Public Function decrypt(ByVal sEnc As String) As String

        Return of_decrypt(sEnc)
    End Function

    ''' <summary>
    ''' Passwords go through four steps: check, pad, rotate, encrypt. A 3-character password "abc"
    ''' becomes 47 random characters + "abc" + "47" (52 chars), is then rotated with a two-digit
    ''' offset appended (54 chars), and is finally encrypted one character at a time. For input of
    ''' up to 50 valid characters, the output is 54 characters long.
    ''' </summary>
    Public Function pw_enc(ByVal pw As String) As String
        ' Any character outside the alphanumeric set makes the result empty. An empty password
        ' passes the check, because the loop in pw_chars never runs.
        If pw_chars(pw) = False Then Return ""
        pw = pw_pad(pw)
        pw = pw_rotate(pw)

        pw = encrypt(pw)
        Return pw

    End Function

    ''' <summary>
    ''' Undoes pw_enc's steps in reverse order. An empty string carries through: decrypt("") gives
    ''' "", pw_unrotate rejects it because it is shorter than 54, and pw_unpad rejects it because it
    ''' is not 52 long.
    ''' </summary>
    Public Function pw_dec(ByVal pw As String) As String

        pw = decrypt(pw)

        pw = pw_unrotate(pw)
        pw = pw_unpad(pw)
        Return pw

    End Function

    Public Function pw_chars(ByVal pw As String) As Boolean

        Dim ValidChar As String = "1234567890ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        For i As Integer = 0 To Len(pw) - 1
            If ValidChar.IndexOf(pw.Substring(i, 1)) < 0 Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Prepends 50 - length random characters with codes 33 to 126, then appends that count as two
    ''' digits. A 7-character password gets 43 random characters in front and "43" at the end, for
    ''' 52 characters in total.
    ''' </summary>
    Private Function pw_pad(ByVal pw As String) As String

        Dim i, j, k As Integer
        Dim tempPass As String
        Dim badTabs As Integer = 0 'Corruption check - to stop pad loops.
        tempPass = pw
        i = 0
        j = 0
        Dim padlen As String = ""
        i = 50 - pw.Length
        For k = 1 To i
            ' j keeps the millisecond field of Now as a number. The empty loop below spins until
            ' that field changes, so each pad character is added in a different clock millisecond.
            j = Now.ToString("fff")
            pw = Chr(rand(33, 126)) & pw
            Do While j = CInt(Now.ToString("fff"))
                'VB.Net doesn't wait for one millisecond - caused serious performance issues
            Loop
        Next
        ' The count is always written as two digits (7 becomes "07") because pw_unpad reads it
        ' back with Right(pw, 2).
        If i < 10 Then
            padlen = "0" & i.ToString
        Else
            padlen = i.ToString
        End If

        If (tempPass.Contains(vbTab)) Then
            badTabs += 1
            If badTabs < 10 Then
                pw_pad(pw)
            Else
                Return ""
            End If

        End If

        tempPass = pw & padlen

        Return tempPass
    End Function

    Private Function pw_unpad(ByVal pw As String) As String


        ' Only the 52-character shape produced by pw_pad is accepted; anything else gives an empty
        ' result.
        If pw.Length <> 52 Then Return ""

        Dim len As Integer = 0
        Dim pwLen As String = ""
        Try
            pwLen = Right(pw, 2)
            Dim l As Integer = CInt(pwLen)
            ' A count outside 0 to 50, or trailing characters that CInt cannot convert, yields an
            ' empty string instead of a partial password.
            If (l >= 0) AndAlso (l <= 50) Then
                pw = Left(pw, pw.Length - 2)
                len = CInt(pwLen)
                If len > 0 Then
                    ' Substring(len) drops the len random pad characters at the front. With
                    ' "…abc47", after the digits are removed, Substring(47) leaves "abc".
                    pw = pw.Substring((len))
                End If
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""

        End Try


        Return pw


    End Function

    ''' <summary>
    ''' Moves the first p characters (p is 1 to 50) to the end and appends p as two digits. "ABCDE…"
    ''' with p = 2 becomes "CDE…AB02", so the output is two characters longer than the input.
    ''' </summary>
    Private Function pw_rotate(ByVal str As String) As String
        If (str.Length < 52) Then Return ""
        Dim p As Integer = rand(1, 50)
        str = str.Substring(p) & str.Substring(0, p)
        str &= CStr(p.ToString("00"))
        Return str
    End Function

    ''' <summary>
    ''' Reads the two-digit offset and moves the last count characters back to the front. For
    ''' "CDEAB02", count is 2, Right gives "AB", and the first 3 characters give "CDE", producing
    ''' "ABCDE".
    ''' </summary>
    Private Function pw_unrotate(ByVal str As String) As String

        If str.Length < 54 Then Return ""

        Dim count As Integer = CInt(Right(str, 2))

        str = Left(str, str.Length - 2)
        str = Right(str, count) & str.Substring(0, (str.Length - count))
        Return str

    End Function

    ''' <summary>
    ''' Subtracts each key character's code from the matching text character's code, adding 255
    ''' until the result is not negative. Chr(134) with key character 'E' (69) gives 65, which is
    ''' 'A'.
    ''' </summary>
    Private Function of_decrypt(ByVal theStr As String) As String
        If theStr Is Nothing Then Return ""
        If theStr = "" Then Return ""

        Dim rtn As String = ""
        Dim i, j, is_len, ib_len As Integer
        Dim temp As Integer
        Dim tempNumber As Integer
        Dim tempChar As String = ""
        j = 0
        i = 0
        is_len = 0
        ib_len = 0
        tempNumber = 0
        temp = 0
        is_encrypted = theStr
        i = 1
        is_len = is_key.length
        ib_len = is_encrypted.length
        is_raw = ""
        For j = 1 To ib_len
            ' Right(s, Len(s) - j + 1) is the suffix that starts at position j, and Asc reads its
            ' first character, so this is the code of character j.
            tempNumber = Asc(Right(is_encrypted, Len(is_encrypted) - j + 1)) ' get char in txt to be decrypted
            temp = Asc(Right(is_key, Len(is_key) - i + 1)) ' get char in key
            tempNumber = tempNumber - temp ' get ascii for decrypt
            While tempNumber < 0
                If tempNumber < 0 Then
                    tempNumber += 255

                End If
            End While
            tempChar = Chr(tempNumber)
            is_raw = is_raw + tempChar
            i = i + 1
            ' The key index wraps back to 1, so the key repeats across text longer than the key.
            If i > Len(is_key) Then i = 1
        Next
        rtn = is_raw
        Return rtn
    End Function

    Private Function of_decrypt(ByVal theText As String, ByVal theKey As String) As String

        Return ""
    End Function

    Private Function of_getEncrypted() As String

        Return is_encrypted
    End Function

    Private Function of_getRaw() As String

        Return is_raw
    End Function

    ''' <summary>
    ''' Encrypts by adding the code of the repeating key character to each text character's code.
    ''' 'A' (65) with key character 'E' (69) gives Chr(134). The output has exactly as many
    ''' characters as the input.
    ''' </summary>
    Private Function of_set(ByVal theStr As String) As String

        Dim rtn As String = ""
        Dim i, j, is_len, ib_len As Integer
        Dim temp As Integer
        Dim tempNumber As Integer
        Dim tempChar As String = ""
        j = 0
        i = 0
        is_len = 0
        ib_len = 0
        tempNumber = 0
        temp = 0

        rtn = is_raw
        is_raw = theStr
        i = 1
        is_len = is_key.length
        ib_len = is_raw.length
        is_encrypted = ""
        For j = 1 To ib_len
            tempNumber = Asc(Right(is_raw, ib_len - j + 1)) ' get char in txt to be encrypted
            temp = Asc(Right(is_key, is_len - i + 1)) ' get char in key
            tempNumber = tempNumber + temp ' get ascii for encrypt
            ' Sums above 255 are reduced by 255 until they fit. 200 + 100 = 300 becomes 45, and
            ' of_decrypt's 45 - 100 = -55 becomes 200 again.
            While tempNumber > 255
                If tempNumber > 255 Then
                    tempNumber = tempNumber - 255

                End If
            End While
            tempChar = Chr(tempNumber)
            is_encrypted += tempChar
            i = i + 1
            If i > Len(is_key) Then i = 1
        Next


        Return is_encrypted
    End Function

    ''' <summary>
    ''' Replaces the stored key before encrypting, so later encrypt and decrypt calls on this
    ''' instance use the new key.
    ''' </summary>
    Private Function of_set(ByVal theText As String, ByVal theKey As String) As String

        of_setKey(theKey)
        Return of_set(theText)
    End Function

    ''' <summary>
    ''' Returns the key that was in place before the change.
    ''' </summary>
    Private Function of_setKey(ByVal theKey As String) As String
        Dim rtn As String = ""

        rtn = is_key
        is_key = theKey

        Return rtn
    End Function
    ''' <summary>
    ''' Scales NextDouble by ihi and converts the result to Integer, rounding to the nearest value,
    ''' then retries until it lands within ilow to ihi. The starting value ilow - 10 forces at least
    ''' one draw. For rand(33, 126), 0.5 gives 63, while 0.2 gives 25, which is below 33, so it
    ''' draws again.
    ''' </summary>
    Public Function rand(ByVal ilow As Integer, ByVal ihi As Integer) As Integer
        Dim irtn As Integer
        Dim rtn As Double
        irtn = ilow - 10

        Do Until irtn >= ilow And irtn <= ihi
            rtn = autoRand.NextDouble
            irtn = ihi * rtn
        Loop
        Return irtn
    End Function
    ''' <summary>
    ''' Works the same way as the Integer overload, but for Long bounds.
    ''' </summary>
    Public Function rand(ByVal llow As Long, ByVal lhi As Long) As Long
        Dim irtn As Long
        Dim rtn As Double
        irtn = llow - 10

        Do Until irtn >= llow And irtn <= lhi
            rtn = autoRand.NextDouble
            irtn = lhi * rtn
        Loop
        Return irtn
    End Function
    ''' <summary>
    ''' Draws codes 48 to 90 and skips 58 rather than redrawing it, so the returned string can be
    ''' shorter than len.
    ''' </summary>
    Public Function randFill(ByVal len As Integer) As String

        Dim s As String = ""
        Dim r As Integer

        For n As Integer = 1 To len

            r = rand(48, 90)
            If r <> 58 Then s = s & Chr(r)

        Next

        Return s

    End Function
End Class

''' <summary>
''' Uses the same additive cipher as _cCrypt, with a 20-character padding scheme for passwords and a
''' fixed character mapping for 4-digit PINs.
''' </summary>
Public Class _cCRYPT4
    Private autoRand As New Random
    Private is_raw As String = ""
    Private is_encrypted As String = ""
    Private is_key As String = ""
    Public Sub New(ByVal pKey As String)

        of_setkey(pKey)
    End Sub


    ''' <summary>
    ''' Maps each digit d to Chr(130 + d), so "1234" becomes the characters with codes 131, 132, 133
    ''' and 134. Any input that is not 4 characters long or not numeric is encoded as "0000".
    ''' </summary>
    Public Function pin_enc(ByVal pin As String) As String

        If pin Is Nothing Then pin = ""
        If pin.Length <> 4 Or Not IsNumeric(pin) Then pin = "0000"
        Dim i As Integer = 0
        Dim start As Integer = 130
        Dim endpin As String = ""
        For i = 1 To pin.Length
            Select Case CInt(Mid(pin, i, 1))
                Case 0
                    endpin += Chr(start).ToString
                Case 1
                    endpin += Chr(start + 1).ToString
                Case 2
                    endpin += Chr(start + 2).ToString
                Case 3
                    endpin += Chr(start + 3).ToString
                Case 4
                    endpin += Chr(start + 4).ToString
                Case 5
                    endpin += Chr(start + 5).ToString
                Case 6
                    endpin += Chr(start + 6).ToString
                Case 7
                    endpin += Chr(start + 7).ToString
                Case 8
                    endpin += Chr(start + 8).ToString
                Case 9
                    endpin += Chr(start + 9).ToString

            End Select
        Next

        Return endpin
    End Function


    ''' <summary>
    ''' Reverses pin_enc. Input that is not 4 characters long returns the plain text "0000".
    ''' Characters outside codes 130 to 139 match no Case and are dropped, so the result can have
    ''' fewer than 4 digits.
    ''' </summary>
    Public Function pin_dec(ByVal pinenc As String) As String

        If pinenc Is Nothing Then pinenc = ""
        If pinenc.Length <> 4 Then Return "0000"
        Dim i As Integer = 0
        Dim start As Integer = 130
        Dim endpin As String = ""
        For i = 1 To pinenc.Length
            Select Case Asc(Mid(pinenc, i, 1))
                Case start
                    endpin += "0"
                Case start + 1
                    endpin += "1"
                Case start + 2
                    endpin += "2"
                Case start + 3
                    endpin += "3"
                Case start + 4
                    endpin += "4"
                Case start + 5
                    endpin += "5"
                Case start + 6
                    endpin += "6"
                Case start + 7
                    endpin += "7"
                Case start + 8
                    endpin += "8"
                Case start + 9
                    endpin += "9"


            End Select
        Next

        Return endpin

    End Function

    Public Function pw_dec(ByVal pw As String) As String
        Dim temp As String = pw
        pw = of_decrypt(pw)
        Return of_pad(pw, "remove")
    End Function

    ''' <summary>
    ''' Pads to 22 characters and then encrypts, so the output is 22 characters long. A password
    ''' longer than 20 characters pads to "" and therefore encrypts to "".
    ''' </summary>
    Public Function pw_enc(ByVal pw As String) As String
        pw = of_pad(pw, "add")
        of_set(pw)
        Return of_getencrypted()
    End Function

    ''' <summary>
    ''' mode is compared without regard to case. Any value other than "add" or "remove" returns "".
    ''' </summary>
    Private Function of_pad(ByVal pw As String, ByVal mode As String) As String

        Dim i, rnd As Long
        Dim rtn As String
        Dim padlen As Long
        Dim padstr As String

        If mode.ToUpper = "ADD" Then
            If pw.Length > 20 Then Return ""
            ' "abc" gets 17 random characters with codes 33 to 126 in front and "17" at the end,
            ' making 22 characters.
            padlen = 20 - pw.Length
            For i = 1 To padlen
                rnd = rand(33, 126)
                pw = Chr(rnd) & pw
            Next
            If padlen < 10 Then
                padstr = "0" & padlen.ToString
            Else
                padstr = padlen.ToString
            End If
            Return pw & padstr
        ElseIf mode.ToUpper = "REMOVE" Then
            If pw.Length <> 22 Then Return ""
            padstr = Right(pw, 2)
            Try
                padlen = CInt(padstr)
            Catch ex As Exception
                Return ""
            End Try
            ' Skips padlen characters and the two-digit count. For the "abc" example, Mid(pw, 18,
            ' 22 - 17 - 2) returns "abc".
            Return Mid(pw, padlen + 1, Len(pw) - padlen - 2)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Works the same way as _cCrypt.of_decrypt. The Object argument is stored in the string field
    ''' is_encrypted before the loop reads it.
    ''' </summary>
    Private Function of_decrypt(ByVal thestr As Object) As String
        Dim j, ib_len As Integer
        Dim temp As String
        Dim tempnum As Integer
        Dim tempchar As String
        j = 1
        is_encrypted = thestr
        ib_len = Len(is_key)
        Dim is_len As Integer = Len(is_encrypted)
        is_raw = ""
        For l = 1 To is_len
            tempnum = Asc(Right(is_encrypted, Len(is_encrypted) - l + 1))
            temp = Asc(Right(is_key, Len(is_key) - j + 1))
            tempnum = tempnum - temp
            While tempnum < 0
                If tempnum < 0 Then
                    tempnum = tempnum + 255
                End If
            End While
            tempchar = Chr(tempnum)
            is_raw = is_raw + tempchar
            j = j + 1
            If j > Len(is_key) Then j = 1
        Next

        Return is_raw

    End Function

    ''' <summary>
    ''' Replaces the stored key first, so later calls on this instance also use thekey.
    ''' </summary>
    Private Function of_decrypt(ByVal thetext As String, ByVal thekey As String) As String

        of_setkey(thekey)
        Return of_decrypt(thetext)
    End Function

    Private Function of_getencrypted() As String

        Return is_encrypted
    End Function

    Private Function of_getraw() As String

        Return is_raw
    End Function

    ''' <summary>
    ''' Adds the repeating key's character codes to the text's codes, subtracting 255 while a sum
    ''' exceeds 255. The result is stored in is_encrypted for of_getencrypted to read.
    ''' </summary>
    Private Function of_set(ByVal thestr As String) As String
        Dim j, ib_len As Integer
        Dim temp As Integer
        Dim tempnum As Integer
        Dim tempchar As String
        Dim rtn As String = is_raw
        is_raw = thestr
        j = 1
        ib_len = Len(is_key)
        Dim is_len As Integer = Len(is_raw)
        is_encrypted = ""
        For l = 1 To is_len
            tempnum = Asc(Right(is_raw, is_len - l + 1))
            temp = Asc(Right(is_key, ib_len - j + 1))
            tempnum = tempnum + temp
            While tempnum > 255
                If tempnum > 255 Then
                    tempnum = tempnum - 255
                End If
            End While
            tempchar = Chr(tempnum)
            is_encrypted += tempchar
            j = j + 1
            If j > Len(is_key) Then j = 1
        Next


        Return is_encrypted
    End Function

    Private Function of_set(ByVal thetext As String, ByVal thekey As String) As String
        of_setkey(thekey)
        Return of_set(thetext)
    End Function

    ''' <summary>
    ''' Returns the key that was in place before the change.
    ''' </summary>
    Private Function of_setkey(ByVal thekey As String) As String
        Dim rtn As String = is_key
        is_key = thekey
        Return rtn
    End Function



    ''' <summary>
    ''' Scales NextDouble by ihi and retries until the value falls within ilow to ihi. rand(33, 126)
    ''' with 0.1 gives 13, which is rejected, so it draws again.
    ''' </summary>
    Public Function rand(ByVal ilow As Integer, ByVal ihi As Integer) As Integer
        Dim irtn As Integer
        Dim rtn As Double
        irtn = ilow - 10

        Do Until irtn >= ilow And irtn <= ihi
            rtn = autoRand.NextDouble
            irtn = ihi * rtn
        Loop
        Return irtn
    End Function
    Public Function rand(ByVal llow As Long, ByVal lhi As Long) As Long
        Dim irtn As Long
        Dim rtn As Double
        irtn = llow - 10

        Do Until irtn >= llow And irtn <= lhi
            rtn = autoRand.NextDouble
            irtn = lhi * rtn
        Loop
        Return irtn
    End Function
    ''' <summary>
    ''' Codes 48 to 90 are drawn and 58 is skipped without a redraw, so the result may be shorter
    ''' than len.
    ''' </summary>
    Public Function randFill(ByVal len As Integer) As String

        Dim s As String = ""
        Dim r As Integer

        For n As Integer = 1 To len

            r = rand(48, 90)
            If r <> 58 Then s = s & Chr(r)

        Next

        Return s

    End Function
End Class
