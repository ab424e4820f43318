Public Class FormLogin
    Public Shared User As String = String.Empty
    Public Shared Pass As String = String.Empty
    Public Shared Canceled As Boolean = False

    ' Callers run the form modeless and wait while it is Visible, so OK and Cancel hide it.
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        User = txtUser.Text
        Pass = txtPasswd.Text
        Canceled = False
        Me.Hide()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        User = String.Empty
        Pass = String.Empty
        Canceled = True
        Me.Hide()
    End Sub

    Public Function GetUsernameTextBox() As TextBox
        Return txtUser
    End Function

    Public Function GetPasswordTextBox() As TextBox
        Return txtPasswd
    End Function
End Class
