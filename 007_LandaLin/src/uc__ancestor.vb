''' <summary>
''' Forwards each change of the _cbxAll checkbox to listeners as _cbxAllCheckChange, passing its new
''' checked state.
''' </summary>
Public Class uc__ancestor

    Private Sub _cbxAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cbxAll.CheckedChanged
        RaiseEvent _cbxAllCheckChange(_cbxAll.Checked)
    End Sub
    Public Event _cbxAllCheckChange(ByVal pChecked As Boolean)
End Class
