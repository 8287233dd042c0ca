''' <summary>
''' Each button handler stores the user's choice of add, delete or replace in _result and then
''' closes the dialog. If the dialog closes any other way, _result keeps its initial _nothing value,
''' so the caller should read _result after the dialog returns.
''' </summary>
Public Class dlg_askAddDeleteReplace
    Enum _resultVal
        _nothing
        _add
        _delete
        _replace
    End Enum
    Public _result As _resultVal = _resultVal._nothing
    
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        _result = _resultVal._add
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        _result = _resultVal._delete
        Me.Close()
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        _result = _resultVal._replace
        Me.Close()
    End Sub

End Class
