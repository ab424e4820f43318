Public Class FormAccount

    ' Edits the program user's own sender account (Position -1), the one mail goes out from.
    Private Sub FormAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim account As MailAccount = AppGlobals.GetCurrentUser()
        If account Is Nothing Then Exit Sub
        txtName.Text = account.DefaultEmailAcc
        txtAddress.Text = account.DefaultEmailAddress
        txtPassword.Text = account.MyPassword
        txtHost.Text = account.SmtpServer.Host
        numPort.Value = account.SmtpServer.Port
        chkSsl.Checked = account.SmtpServer.EnableSsl
    End Sub

    ' Saves the list as AppStartup.LoadUsers reads it, and takes the account up at once. A new
    ' account keeps the current language and label, which the next start reads from it.
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim accounts As List(Of MailAccount) = If(AppGlobals._users, New List(Of MailAccount))
        Dim account As MailAccount = AppGlobals.GetCurrentUser()
        If account Is Nothing Then
            account = New MailAccount With {.Position = -1, .Language = AppGlobals._language.ToString(), .Label = AppGlobals._defaultLabel}
            accounts.Add(account)
        End If
        account.DefaultEmailAcc = txtName.Text
        account.DefaultEmailAddress = txtAddress.Text
        account.MyPassword = txtPassword.Text
        account.SmtpServer.Host = txtHost.Text
        account.SmtpServer.Port = CInt(numPort.Value)
        account.SmtpServer.EnableSsl = chkSsl.Checked
        MailAccount.SaveAccounts(AppGlobals.GetBackupPath(), accounts)
        AppGlobals._users = accounts
        AppGlobals.SetCurrentUser(account)
        AppGlobals.SetCurrentSystem(account)
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
