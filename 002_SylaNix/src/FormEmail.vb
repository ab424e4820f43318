' Composes and sends a plain-text email from a Windows form. Combo boxes filled from
' AppGlobals._users and AppGlobals._records pick the sender and recipients, and their selection
' handlers copy the chosen address into the matching text box. SendButton_Click calls sendEmail,
' which checks the fields, builds a MailMessage with the listed attachments, gets the SMTP
' password from the stored user or from FormLogin, and sends it through SmtpClient. The public
' flags sendingEmail and sendEmailError carry the progress and outcome of an asynchronous send,
' which SmtpClient_OnCompleted finishes.
Imports System.ComponentModel
Imports System.Net.Mail
Public Class FormEmail
    ''' <summary>
    ''' True from the start of a send attempt until it ends. A synchronous send or any failure
    ''' inside sendEmail resets it before returning, but an asynchronous send leaves it True until
    ''' SmtpClient_OnCompleted runs.
    ''' </summary>
    Public sendingEmail As Boolean = False
    ''' <summary>
    ''' Reset to False when a send starts. SmtpClient_OnCompleted sets it True and clears it again
    ''' only when the completed send reported no error, so callers should read it once sendingEmail
    ''' is False.
    ''' </summary>
    Public sendEmailError As Boolean = False
    ' Files the user attached through the dialog: they are the user's own and stay on disk.
    Private userFiles As New List(Of String)
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Every path the program listed and still listed at close is deleted from disk. ClearFields
    ''' empties the list on send, so after a send nothing is deleted here.
    ''' </summary>
    Private Sub FormEmail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For i As Integer = 0 To lstAttachment.Items.Count - 1
            ' List.Contains compares strings exactly, so the same file listed with different
            ' letter case is not treated as a user file.
            If SystemHelpers.FileExists(lstAttachment.Items(i)) AndAlso Not userFiles.Contains(lstAttachment.Items(i)) Then
                My.Computer.FileSystem.DeleteFile(lstAttachment.Items(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' ClearFields empties the name, subject, body and attachments. Refilling the combo boxes then
    ''' re-selects the default entries, whose SelectedIndexChanged handlers rewrite the To and From
    ''' text boxes, while CcTextBox keeps its text.
    ''' </summary>
    Public Sub resetToNewEmail()
        Call ClearFields()
        Call FillToAddress()
        Call FillFromAddress()
    End Sub
    Private Sub FormEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillToAddress()
        FillFromAddress()
    End Sub
    Private Sub FillToAddress()
        ' The last record with IsDefault True wins, and with none the first record is selected.
        ' Example: with three records and IsDefault on items 0 and 2, item 2 is selected.
        Dim SelectedIndex As Integer = 0
        If AppGlobals._records Is Nothing Then Exit Sub
        ' Both lists are rebuilt from the same records, so item i in either box matches
        ' _records(i), which the SelectedIndexChanged handlers rely on.
        CcComboBox.Items.Clear()
        ToComboBox.Items.Clear()

        For i As Integer = 0 To AppGlobals._records.Count - 1
            CcComboBox.Items.Add(AppGlobals._records(i).DefaultEmailAcc)
            ToComboBox.Items.Add(AppGlobals._records(i).DefaultEmailAcc)
            If AppGlobals._records(i).IsDefault = True Then SelectedIndex = i
        Next
        ' Setting ToComboBox.SelectedIndex raises ToComboBox_SelectedIndexChanged, which fills
        ' ToTextBox; CC starts with no selection.
        If AppGlobals._records.Count > 0 Then
            ToComboBox.SelectedIndex = SelectedIndex
            CcComboBox.SelectedIndex = -1
        End If
    End Sub
    Private Sub FillFromAddress()
        ' As with the To list, the last user with a nonzero cmbIndex is chosen, and the first user
        ' is the default. Item i of CB_From matches _users(i), which sendEmail indexes by
        ' CB_From.SelectedIndex.
        Dim SelectedIndex As Integer = 0
        If AppGlobals._users Is Nothing Then Exit Sub
        CB_From.Items.Clear()

        For i As Integer = 0 To AppGlobals._users.Count - 1
            CB_From.Items.Add(AppGlobals._users(i).DefaultEmailAcc)
            If AppGlobals._users(i).cmbIndex <> 0 Then SelectedIndex = i
        Next
        If AppGlobals._users.Count > 0 Then
            CB_From.SelectedIndex = SelectedIndex
        End If
    End Sub
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        AttachmentDialog.CheckFileExists = True
        AttachmentDialog.Title = "Selectaţi fişierul pentru ataşare"
        AttachmentDialog.ShowDialog()
        ' Recorded in userFiles so that FormClosing leaves these files on disk.
        userFiles.AddRange(AttachmentDialog.FileNames)
        For i As Integer = 0 To UBound(AttachmentDialog.FileNames)
            lstAttachment.Items.Add(AttachmentDialog.FileNames(i))
        Next
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes only the list entry and leaves the path in userFiles. A program-added file removed
    ''' here is no longer listed, so FormClosing will not delete it.
    ''' </summary>
    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        If lstAttachment.SelectedIndex > -1 Then _
            lstAttachment.Items.RemoveAt(lstAttachment.SelectedIndex)
    End Sub

   
    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        ' A message that was not sent (validation failed or the login was cancelled) keeps the form
        ' as it is.
        If Not SendEmail() Then Exit Sub
        ' Only for the service named by LangText(395) is the send also recorded in the patient
        ' export table and the export list regenerated. Any other service just clears the fields
        ' and keeps the form open.
        If AppGlobals._serviceName <> m_lang.LangText(395) Then
            Call ClearFields()
            Exit Sub
        End If
        Dim pExport As New CentralService(AppGlobals._connectionString)
        pExport.insertIntoPatientExportTable((m_lang.LangText(395) & Trim(m_lang.LangText(675))), AppGlobals._currentKey, AppGlobals._scanState.getUserName())
        ' When regeneration succeeds, the central service view reloads. Otherwise a second entry
        ' under LangText(554), with the final argument True, is inserted for the trimmed current
        ' key.
        If pExport.regeneratePatientExportList((m_lang.LangText(395) & Trim(m_lang.LangText(675))), AppGlobals._currentKey) Then
            My.Forms.FormMasterMain.loadServiceCentral(False)
        Else
            pExport.insertIntoPatientExportTable(m_lang.LangText(554), Trim(AppGlobals._currentKey), My.Forms.FormMasterMain.UserName, True)
        End If
        Call ClearFields()
        ' The form is hidden, not closed, so FormClosing does not run here, and ClearFields has
        ' already emptied the attachment list.
        Me.Hide()
        My.Forms.FormConsole.BringToFront()
        pExport.Dispose()
    End Sub
   
    ''' <summary>
    ''' Returns False when validation fails, because Exit Function leaves the Boolean at its
    ''' default. With assync True, True only means the send was queued; the outcome is reported
    ''' later in SmtpClient_OnCompleted. SmtpException and a malformed address's FormatException
    ''' are caught here; other exceptions reach the caller.
    ''' </summary>
    Public Function sendEmail(Optional ByVal assync As Boolean = True) As Boolean
        ' Each failed check shows a message and returns False. The order From, To, Subject decides
        ' which message the user sees first.
        If FromTextBox.Text = String.Empty Then
            MsgBox(m_lang.LangText(728), MsgBoxStyle.Information, "Valbenex - Scrie email")
            Exit Function
        End If
        If ToTextBox.Text = String.Empty Then
            MsgBox(m_lang.LangText(718), MsgBoxStyle.Information, "Valbenex - Scrie email")
            Exit Function
        End If
        ' An empty display name falls back to the address itself, and the text box keeps that
        ' value afterwards.
        If ToNameTextBox.Text = String.Empty Then _
        ToNameTextBox.Text = ToTextBox.Text

        If SubjectTextBox.Text = String.Empty Then
            MsgBox(m_lang.LangText(698), MsgBoxStyle.Information, "Valbenex - Scrie email")
            Exit Function
        End If
        Dim index As Integer = CB_From.SelectedIndex
        ' msg is created outside the Try so that the Catch block can dispose it.
        Dim msg As New MailMessage
        Try
            sendingEmail = True
            sendEmailError = False
            Dim smtp As New System.Net.Mail.SmtpClient
            msg.From = New MailAddress(AppGlobals._users(index).DefaultEmailAddress, AppGlobals._users(index).DefaultEmailAcc)
            Dim m_MailAddress As New MailAddress(ToTextBox.Text, ToNameTextBox.Text)
            msg.To.Add(m_MailAddress)
            ' MailAddressCollection.Add(String) accepts a comma-separated list, so several CC
            ' addresses can be typed. A malformed one throws FormatException, which the Catch
            ' handles.
            If CcTextBox.Text <> String.Empty Then msg.CC.Add(CcTextBox.Text)
            msg.Subject = SubjectTextBox.Text
            msg.Body = MessageTextBox.Text
            msg.IsBodyHtml = False
            For i As Integer = 0 To lstAttachment.Items.Count - 1
                ' Listed paths that no longer exist are skipped silently instead of failing the
                ' send.
                If SystemHelpers.FileExists(lstAttachment.Items(i)) Then
                    msg.Attachments.Add(New Attachment(lstAttachment.Items(i)))
                End If
            Next
            Dim m_Reply As New MailAddress(AppGlobals._users(index).DefaultEmailAddress)
            msg.ReplyTo = m_Reply
            smtp.Host = AppGlobals._users(index).SmtpServer.Host
            smtp.Port = AppGlobals._users(index).SmtpServer.Port
            Dim Mypass As String = String.Empty
            ' With no stored password, the non-modal FormLogin is shown with the sender address
            ' filled in. FormLogin.Pass is blanked so that an earlier entry is not reused.
            If AppGlobals._users(index).MyPassword = String.Empty Then
                My.Forms.FormLogin.Text = m_lang.LangText(728)
                My.Forms.FormLogin.GetUsernameTextBox.Text = AppGlobals._users(index).DefaultEmailAddress
                FormLogin.Pass = String.Empty
                My.Forms.FormLogin.Show()
            Else
                Mypass = AppGlobals._users(index).MyPassword
            End If
            ' Polls every 200 ms while pumping messages, so the login form stays responsive. The
            ' loop ends on a stored or typed password and returns False on cancel. If the login
            ' closes with an empty password, it is shown again.
            Do
                While My.Forms.FormLogin.Visible = True
                    SystemHelpers.ProcessMessages()
                    SystemHelpers.SleepMilliseconds(200)
                End While
                If Mypass <> String.Empty Then Exit Do
                If FormLogin.Canceled Then
                    msg.Dispose()
                    sendingEmail = False
                    Return False
                End If
                If FormLogin.Pass <> String.Empty Then
                    Mypass = FormLogin.Pass
                    Exit Do
                End If
                My.Forms.FormLogin.GetUsernameTextBox.Text = AppGlobals._users(index).DefaultEmailAddress
                My.Forms.FormLogin.Show()
            Loop

            smtp.EnableSsl = AppGlobals._users(index).SmtpServer.EnableSsl
            ' Credentials must be set after UseDefaultCredentials, so that the typed password is
            ' the one sent. False: Mono refuses default credentials, and the password replaces them.
            smtp.UseDefaultCredentials = False
            smtp.Credentials = New System.Net.NetworkCredential(AppGlobals._users(index).DefaultEmailAddress, Mypass)

            ' msg is passed as the user state, so SmtpClient_OnCompleted can read its subject and
            ' dispose it; it is not disposed here.
            If assync Then
                AddHandler smtp.SendCompleted, New SendCompletedEventHandler(AddressOf SmtpClient_OnCompleted)
                smtp.SendAsync(msg, msg)
                Return True
            Else
                ' Send blocks until the server accepts the message or throws. An SmtpException
                ' goes to the Catch, which disposes msg.
                smtp.Send(msg)
                smtp = Nothing
                msg.Dispose()
                sendingEmail = False
                Return True
            End If
        Catch ex As Exception When TypeOf ex Is SmtpException OrElse TypeOf ex Is FormatException
            MsgBox(ex.ToString, MsgBoxStyle.Information, "Valbenex")
            msg.Dispose()
            sendingEmail = False
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Completion handler for SendAsync. It reports a cancel with LangText(727) and an error with
    ''' LangText(725) and (726) around the subject. Disposing the message at the end also disposes
    ''' its attachments and releases the attached files.
    ''' </summary>
    Sub SmtpClient_OnCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        Dim message As MailMessage
        message = e.UserState
        sendEmailError = True
        Dim m_SubjectSend As String
        m_SubjectSend = message.Subject
        Try
            If e.Cancelled Then
                MsgBox(m_lang.LangText(727) & m_SubjectSend)
            End If
            If Not (e.Error Is Nothing) Then
                MsgBox(m_lang.LangText(725) & m_SubjectSend & m_lang.LangText(726) & e.Error.ToString)
            Else
                sendEmailError = False
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, "Valbenex")
        End Try
        sendingEmail = False
        message.Dispose()
    End Sub

    Private Sub CB_From_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_From.SelectedIndexChanged
        If AppGlobals._users Is Nothing Then Exit Sub
        ' Stops on an index past the end of _users. Example: with 2 users and SelectedIndex 2, the
        ' check 2 < 3 exits.
        If AppGlobals._users.Count < (CB_From.SelectedIndex + 1) Then Exit Sub
        FromTextBox.Text = AppGlobals._users(CB_From.SelectedIndex).DefaultEmailAddress
    End Sub

    Private Sub ToComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToComboBox.SelectedIndexChanged
        If AppGlobals._records Is Nothing Then Exit Sub
        ' Same bound check as for the sender, applied to _records.
        If AppGlobals._records.Count < (ToComboBox.SelectedIndex + 1) Then Exit Sub
        ToTextBox.Text = AppGlobals._records(ToComboBox.SelectedIndex).DefaultEmailAddress
    End Sub

    Private Sub CcComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CcComboBox.SelectedIndexChanged
        If AppGlobals._records Is Nothing Then Exit Sub
        ' Same bound check, so item i of CcComboBox maps to _records(i).
        If AppGlobals._records.Count < (CcComboBox.SelectedIndex + 1) Then Exit Sub
        CcTextBox.Text = AppGlobals._records(CcComboBox.SelectedIndex).DefaultEmailAddress
    End Sub

    Private Sub lstAttachment_doubleclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAttachment.DoubleClick
        ' Passes the selected path to Explorer, quoted so that spaces survive, and Explorer opens
        ' it with its associated program.
        Shell("Explorer """ & lstAttachment.SelectedItem & """", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' The From, To and CC text boxes and the combo selections are left as they are, so a follow-up
    ''' message keeps the same sender and recipients.
    ''' </summary>
    Private Sub ClearFields()
        ToNameTextBox.Text = String.Empty
        SubjectTextBox.Text = String.Empty
        lstAttachment.Items.Clear()
        MessageTextBox.Text = String.Empty
    End Sub

   
End Class
