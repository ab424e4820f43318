''' <summary>
''' Checks SylaNix's IMAP, SMTP and translation-table code against local servers and in-memory data.
''' For a live test, FreePort picks an unused loopback port, a python aiosmtpd or dovecot process is
''' started on it, and WaitForPort polls until it accepts connections. The IMAP helper tests instead
''' aim at a free port nobody listens on and check the empty results they return. The e-mail test
''' fills AppGlobals with one account and two contacts, drives FormEmail, then kills the server and
''' searches what it printed.
''' </summary>
Public Class SylaNixServiceTests

    ''' <summary>
    ''' Binding to port 0 makes the system choose an unused port, which is read before the listener
    ''' stops, so the caller receives a port that was free a moment earlier.
    ''' </summary>
    Friend Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    ' A sender whose server is a local port nobody listens on.
    Private Shared Function DeadServer() As SylaNix.MenuItemInfo
        Return New SylaNix.MenuItemInfo("127.0.0.1:" & FreePort(), "user", True, "", "secret")
    End Function

    <Fact>
    Public Sub FindMessageUidBySubject_NoneFound_GivesMinusOne()
        ' With nothing listening, the lookup yields -1 rather than throwing.
        Assert.Equal(-1, SylaNix.ImapHelper.FindMessageUidBySubject(DeadServer(), "users", "bob"))
    End Sub

    <Fact>
    Public Sub FetchBodyText_Absent_GivesNothing()
        ' A fetch that cannot reach the server returns Nothing.
        Assert.Null(SylaNix.ImapHelper.FetchBodyText(DeadServer(), "users", "7"))
    End Sub

    <Fact>
    Public Sub GetMessages_IsNeverNothing()
        ' An unreachable server gives an empty collection, not Nothing.
        Assert.Empty(SylaNix.ImapHelper.GetMessages(DeadServer(), "users"))
    End Sub

    <Fact>
    Public Sub TraducaoTable_TakesAndReturnsRowsThroughItsColumns()
        Dim ds As New SylaNix.TraducaoDataSet()
        ' NewRow returns a plain DataRow, so it is cast to the typed row to reach OldTerm and
        ' NewTerm.
        Dim row As SylaNix.TraducaoDataSet.TraducaoRow = CType(ds.GetTranslationTable().NewRow(), SylaNix.TraducaoDataSet.TraducaoRow)
        row.OldTerm = "Heart rate"
        row.NewTerm = "Frequência cardíaca"
        ds.GetTranslationTable().Rows.Add(row)
        ' FormTable's grid binds through the member "Traducao" and the column names.
        Dim view As New BindingSource(ds, "Traducao")
        Assert.Equal("Frequência cardíaca", CType(view(0), DataRowView)("NewTerm"))
        ' ID is never set on the row, and the first added row is expected to read -1.
        Assert.Equal(-1, CType(view(0), DataRowView)("ID"))
    End Sub

    <Fact>
    Public Sub SendEmail_DeliversTheAttachmentToTheAccountsSmtpServerAndTheCcContact()
        ' The port also goes into the file names, so each run writes files of its own.
        Dim port As Integer = FreePort()
        Dim pdf As String = Path.Combine(Path.GetTempPath(), "report-" & port & ".pdf")
        File.WriteAllText(pdf, "%PDF-1.4 report")
        Dim own As String = Path.Combine(Path.GetTempPath(), "own-" & port & ".txt")
        File.WriteAllText(own, "the user's own file")
        ' The Using block disposes both the server process and the form at its end.
        Using server As Process = StartSmtpServer(port), form As New SylaNix.FormEmail()
            ' Both redirected streams are read asynchronously from the start and their results are
            ' taken only after the server is killed.
            Dim output As Threading.Tasks.Task(Of String) = server.StandardOutput.ReadToEndAsync()
            Dim commands As Threading.Tasks.Task(Of String) = server.StandardError.ReadToEndAsync()
            RefusalBox.Dismiss(Sub()
                                   ' The single mail account points at the local SMTP server. Of
                                   ' the two contacts, the doctor is the default, and CcComboBox
                                   ' index 1 picks the nurse, whose address must appear in the
                                   ' envelope.
                                   SylaNix.AppGlobals._users = New List(Of SylaNix.MailAccount) From {NewAccount(port)}
                                   SylaNix.AppGlobals._records = New List(Of SylaNix.ContactEntry) From {
                                       New SylaNix.ContactEntry With {.DefaultEmailAcc = "Doctor", .DefaultEmailAddress = "doctor@example.org", .IsDefault = True},
                                       New SylaNix.ContactEntry With {.DefaultEmailAcc = "Nurse", .DefaultEmailAddress = "nurse@example.org"}}
                               End Sub)
            form.Show()
            form.resetToNewEmail()
            form.CcComboBox.SelectedIndex = 1
            form.SubjectTextBox.Text = "ECG report"
            form.lstAttachment.Items.Add(pdf)
            ' As FrmMain sends: queued, then messages pumped until the send ends; a failure's box is closed.
            RefusalBox.Dismiss(Sub()
                                   ' sendEmail(True) returns True when the message is queued.
                                   ' Messages are then pumped for at most 20 seconds while
                                   ' sendingEmail stays set.
                                   Assert.True(form.sendEmail(True))
                                   Dim until As Date = Now.AddSeconds(20)
                                   While form.sendingEmail AndAlso Now < until
                                       Application.DoEvents()
                                   End While
                               End Sub)
            Assert.False(form.sendEmailError)
            ' A malformed address is refused with a message, and the form can send again.
            form.ToTextBox.Text = "doctor at example.org"
            ' A malformed recipient makes sendEmail return False, and sendingEmail stays False so
            ' a later send can start.
            RefusalBox.Dismiss(Sub() Assert.False(form.sendEmail(True)))
            Assert.False(form.sendingEmail)
            ' Sent from its button, the form lets go of the report, which closing then keeps.
            form.ToTextBox.Text = "doctor@example.org"
            ' After the send from the button completes, the attachment list must be empty.
            form.SendButton.PerformClick()
            While form.sendingEmail
                Application.DoEvents()
            End While
            Assert.Empty(form.lstAttachment.Items)
            ' A file of the user's own, attached through the dialog, stays when the form closes.
            FrmMainTests.Answer(DialogResult.OK, Sub() form.AddButton.PerformClick(), Sub() FrmMainTests.ChooseFile(form.AttachmentDialog, own))
            Assert.Equal(New Object() {own}, form.lstAttachment.Items.Cast(Of Object).ToArray())
            form.Close()
            ' Closing the form deletes neither the user's file nor the report.
            Assert.True(File.Exists(own))
            Assert.True(File.Exists(pdf))
            File.Delete(own)
            ' Killing the server ends its output streams, so both ReadToEndAsync results complete.
            ' The output must name the attachment and the subject, and the command log must show
            ' the nurse as a recipient.
            server.Kill()
            Assert.Contains("report-" & port & ".pdf", output.Result)
            Assert.Contains("Subject: ECG report", output.Result)
            Assert.Contains("TO:<nurse@example.org>", commands.Result)
        End Using
    End Sub

    <Fact>
    Public Sub UserRecordStoredAtTheImapServerReadsBackEqual()
        ' This class has no constructor that passes the gate, so this test does it itself.
        RefusalBox.PassGate()
        Dim port As Integer = FreePort()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "imap-" & port)
        ' A dovecot of the test's own: one user with a plain password, on 127.0.0.1 without TLS; its
        ' mail user, nobody, writes the maildirs.
        Directory.CreateDirectory(dir & "/mail")
        ' The maildir folder is opened to everyone because dovecot's mail user, nobody, writes
        ' inside it.
        Process.Start("chmod", "777 " & dir & "/mail").WaitForExit()
        File.WriteAllText(dir & "/users", "sylanix:{PLAIN}secret")
        File.WriteAllText(dir & "/dovecot.conf", String.Join(vbLf, {
            "base_dir = " & dir & "/run", "state_dir = " & dir & "/state", "log_path = " & dir & "/log",
            "protocols = imap", "listen = 127.0.0.1", "ssl = no", "disable_plaintext_auth = no",
            "mail_location = maildir:" & dir & "/mail/%u",
            "passdb {", "driver = passwd-file", "args = scheme=PLAIN " & dir & "/users", "}",
            "userdb {", "driver = static", "args = uid=nobody gid=nogroup home=" & dir & "/mail/%u", "}",
            "service imap-login {", "inet_listener imap {", "port = " & port, "}", "inet_listener imaps {", "port = 0", "}", "}"}))
        ' -F keeps dovecot in the foreground so the Process refers to the server itself.
        ' WaitForPort then holds the test until the IMAP port answers.
        Using server As Process = Process.Start("/usr/sbin/dovecot", "-F -c " & dir & "/dovecot.conf")
            WaitForPort(port)
            Dim store As New SylaNix.MenuItemInfo("127.0.0.1:" & port, "sylanix", True, "", "secret")
            Dim user As New SylaNix.UserRecord("bob", "pw", New PictureBox(), "Dr. Bob", True, False)
            ' The record is stored, its message is found by the name "bob", and the loaded record
            ' must equal the one stored.
            Assert.True(SylaNix.UserDatabase.StoreUserRecord(store, "INBOX", user, False))
            Dim uid As Integer = SylaNix.UserDatabase.FindMessageId(store, "INBOX", "bob")
            Assert.Equal(user, SylaNix.UserDatabase.LoadUserRecordFrom(store, "INBOX", CStr(uid), False))
            ' The server is stopped with the kill command, using the process id.
            Process.Start("kill", CStr(server.Id)).WaitForExit()
        End Using
    End Sub

    ' A local SMTP server that prints each message it takes; -d logs the commands, the envelope's
    ' recipients among them, to standard error.
    Friend Shared Function StartSmtpServer(ByVal port As Integer) As Process
        ' The -u flag makes python's output unbuffered so printed messages reach the redirected
        ' standard output. WaitForPort returns once the port accepts connections.
        StartSmtpServer = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -d -l 127.0.0.1:" & port) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        WaitForPort(port)
    End Function

    Private Shared Sub WaitForPort(ByVal port As Integer)
        ' Up to 100 attempts are made 100 ms apart, about ten seconds in all. The loop returns at
        ' the first successful connection; if none succeeds it ends without error and the caller
        ' fails later.
        For i As Integer = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Only the name, address, password and SMTP host and port are set; the other fields keep their
    ''' defaults.
    ''' </summary>
    Private Shared Function NewAccount(ByVal port As Integer) As SylaNix.MailAccount
        Dim account As New SylaNix.MailAccount()
        account.DefaultEmailAcc = "Clinic"
        account.DefaultEmailAddress = "clinic@example.org"
        account.MyPassword = "secret"
        account.SmtpServer.Host = "127.0.0.1"
        account.SmtpServer.Port = port
        Return account
    End Function

End Class
