''' <summary>
''' Dialog that collects a user ID and a test ID and checks both before closing with an OK result,
''' so the caller can read the public _uid and _tid fields.
''' </summary>
Public Class dlg_newID

    ''' <summary>
    ''' Set from the text boxes on every save attempt, even when the checks then fail.
    ''' </summary>
    Public _uid As String
    Public _tid As String

    Private Sub dlg_newID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = My.Forms.F.fl("New") & " " & My.Forms.F.fl("User")

        Label1.Text = My.Forms.F.fl("Test ID")
        Label2.Text = My.Forms.F.fl("User ID")
        btnSave.Text = My.Forms.F.fl("Continue")


        btnTest.Visible = My.Forms.F._appDebug

    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

        tbTID.Text = "1000"
        tbUID.Text = "2000"

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim _m As String = ""

        _uid = tbUID.Text
        _tid = tbTID.Text

        ' "abc" fails on length 3 even if alphanumeric.
        If Not My.Forms.F.G.isAlphaNum(_uid) Or _uid.Length < 4 Then _m &= My.Forms.F.fl("Invalid") & " " & My.Forms.F.fl("User ID") & vbCrLf
        If Not My.Forms.F.G.isAlphaNum(_tid) Or _tid.Length < 4 Then _m &= My.Forms.F.fl("Invalid") & " " & My.Forms.F.fl("Test ID") & vbCrLf

        ' A _find result above -1 counts as a match, so the ID is refused as already taken.
        If My.Forms.F.dgU._find("uid", tbUID.Text) > -1 Then _m &= My.Forms.F.fl("User") & " " & My.Forms.F.fl("ID assigned to another user") & vbCrLf
        If My.Forms.F.dgU._find("tid", tbTID.Text) > -1 Then _m &= My.Forms.F.fl("Test") & " " & My.Forms.F.fl("ID assigned to another user") & vbCrLf

        ' One message box reports all problems, and the dialog stays open.
        If _m <> "" Then
            My.Forms.F._fmb(_m, MsgBoxStyle.OkOnly, My.Forms.F.fl("Error"))
            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

End Class
