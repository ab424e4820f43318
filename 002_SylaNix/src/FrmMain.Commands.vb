' Handles FrmMain's commands: menu, toolbar and list events for the outbox of queued reports,
' report PDFs, display filter modes, layout persistence and form startup. Queued jobs live in
' AppGlobals._pendingJobs, and RefreshOutboxList mirrors them into lbDestinations in the same
' order; the open, delete and send paths change the queue and then call it to resync. Sending
' groups jobs by recipient and mails each group through FormEmail. After a confirmed send, each
' job is recorded, its file is deleted and it leaves the queue; SetSendingState colours the list
' and starts ChronoTimer, whose tick handler OnClearOutputClick resets it. GenerateReportPdf
' captures FormPrint's graph panel for both the save and print paths. Filter state sits in
' _filterMode and _denoiseModel, which RefreshMenuChecks shows and the user record stores.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lbDestinations from _pendingJobs. Each entry's display text is derived from the
    ''' job's ecgFile rather than stored separately.
    ''' </summary>
    Private Sub RefreshOutboxList()
        lbDestinations.Items.Clear()

        ' List entries are added in _pendingJobs order, so a SelectedIndex in lbDestinations can be
        ' used directly as an index into _pendingJobs. The open and delete handlers rely on this.
        For i = 0 To AppGlobals._pendingJobs.Count - 1
            ' Several substitutions turn the file name back into display text. The separator key
            ' that PrintCurrentReport puts between the name, file and stamp is swapped for the key
            ' used between subject fields. The key GenerateReportPdf appends to temp PDF names is
            ' dropped, and '^' goes back to ':'.
            lbDestinations.Items.Add(AppGlobals._pendingJobs.Item(i).ecgFile _
                                  .Replace(StringLookup.LookupString(-1790715078), StringLookup.LookupString(-1790717142)) _
                                  .Replace(StringLookup.LookupString(-1790728175), String.Empty) _
                                  .Replace("^"c, ":"c))
        Next

        ' Str gives a leading space for non-negative numbers, which Trim removes, so three items
        ' show as "3".
        lblHistory.Text = Trim(Str(lbDestinations.Items.Count))

        ' Selects the last entry. An empty list is skipped, as SetSelected would throw for index
        ' -1.
        If lbDestinations.Items.Count > 0 Then
            lbDestinations.SetSelected(lbDestinations.Items.Count - 1, True)
        End If
    End Sub

    Public Sub sendEmailOutbox()
        ' With an empty queue there is nothing to send, and the list is left as it is.
        If AppGlobals._pendingJobs.Count = 0 Then Return

        ' A send already running on FormEmail blocks a new one, as both would fill the same form's
        ' fields and attachment list.
        If My.Forms.FormEmail.sendingEmail Then
            MsgBox(StringLookup.LookupString(-1790708199), MsgBoxStyle.Information, StringLookup.LookupString(-1790708231))
            Return
        End If

        Dim i As Integer
        Dim startIndexRemove As New List(Of Integer)
        ' count caps how many jobs this call handles at the queue length seen on entry.
        Dim count As Integer = AppGlobals._pendingJobs.Count
        Dim processed As Integer = 0

        ' The list is disabled while sending. The double-click and delete handlers index
        ' _pendingJobs by SelectedIndex, and this stops them removing entries while
        ' startIndexRemove holds queue indices.
        lbDestinations.Enabled = False

        Try
            ' Each pass takes the first queued job's recipient and gathers every queued job for
            ' that recipient into one mail. Example: recipients [A, B, A] give a first pass with
            ' indices 0 and 2 (processed 2). After those are removed, a second pass handles B
            ' (processed 3), which ends the loop.
            Do While AppGlobals._pendingJobs.Count > 0 And processed < count
                Dim reciever As String = AppGlobals._pendingJobs.Item(0).emailTo
                Dim part2 As String = StringLookup.LookupString(-1790708271)
                Dim part1 As String = StringLookup.LookupString(-1790708283) & reciever
                Dim part3 As String = String.Empty

                ' Holds this pass's queue indices, in ascending order, for the removal step after
                ' a successful send.
                startIndexRemove.Clear()

                ' FormEmail is reset before its fields and attachment list are filled for this
                ' recipient.
                My.Forms.FormEmail.resetToNewEmail()
                My.Forms.FormMsg.Show()
                lblDestinations.Visible = True

                For i = 0 To AppGlobals._pendingJobs.Count - 1
                    If processed >= count Then Exit For

                    My.Forms.FormMsg.setMsg(part1)

                    ' Jobs for other recipients are skipped and stay queued for a later pass.
                    If AppGlobals._pendingJobs.Item(i).emailTo = reciever Then
                        ' part1 is the progress text shown in FormMsg. It grows by one record name
                        ' for each attached job.
                        part1 = part1 & StringLookup.LookupString(-1790708307) & AppGlobals._pendingJobs.Item(i).ecgDataFile.ecgName

                        My.Forms.FormMsg.setMsg(part1)

                        ' The attachment path is the startup folder, then a fixed sub-path key,
                        ' then the job's ecgFile. CleanupTempFiles creates this folder at startup.
                        My.Forms.FormEmail.lstAttachment.Items.Add(Trim(Application.StartupPath & StringLookup.LookupString(-1790708179)) & AppGlobals._pendingJobs.Item(i).ecgFile)
                        ' The subject collects the record names of every job in this mail, each
                        ' followed by the subject separator key.
                        part2 = part2 & AppGlobals._pendingJobs.Item(i).ecgDataFile.ecgName & StringLookup.LookupString(-1790717142)
                        startIndexRemove.Add(i)
                        processed = processed + 1
                    End If

                    ' These fields are set on every iteration, skipped jobs included, but they
                    ' hold only this recipient's values. The body is the sender of the first
                    ' queued job.
                    My.Forms.FormEmail.SubjectTextBox.Text = part2
                    My.Forms.FormEmail.ToTextBox.Text = reciever
                    My.Forms.FormEmail.MessageTextBox.Text = AppGlobals._pendingJobs.Item(0).sender
                Next

                ' After the loop, i is the queue count if the loop ran to the end, or the index
                ' reached if the processed check left early.
                part1 = part1 & StringLookup.LookupString(-1790708331) & i & StringLookup.LookupString(-1790708358)
                My.Forms.FormMsg.setMsg(part1)

                ' sendEmail(True) returning True means a send was started. The error flag is then
                ' cleared, and messages are pumped until FormEmail drops sendingEmail, so the
                ' check below reads the finished result.
                If My.Forms.FormEmail.sendEmail(True) Then
                    My.Forms.FormEmail.sendEmailError = False

                    While My.Forms.FormEmail.sendingEmail
                        SystemHelpers.ProcessMessages()
                    End While
                End If

                ' Only a send with no error dequeues its jobs. On error the loop stops and every
                ' remaining job, this pass's included, stays queued.
                If Not My.Forms.FormEmail.sendEmailError Then
                    My.Forms.FormMsg.setMsg(part1 & StringLookup.LookupString(-1790708398))

                    Dim ecgPersist As New CentralService(AppGlobals._connectionString)
                    ' Removal runs from the highest index down, so each RemoveAt leaves the lower
                    ' indices still valid. With indices [0, 2], removing 2 and then 0 works.
                    ' Removing 0 first would shift the job at 2 to 1, and the second RemoveAt
                    ' would hit the wrong job or run past the end.
                    For I4 = startIndexRemove.Count - 1 To 0 Step -1
                        ' Writes one log line per removed job, except in debug mode.
                        If Not AppGlobals.EventHolder.IsDebugMode() Then AppGlobals.GetCurrentSession().writeToLog(Now.ToString & StringLookup.LookupString(-1790730481) & I4.ToString)

                        Dim idx As Integer = startIndexRemove.Item(I4)
                        ' For each job, the scan state records it from the outbox, CentralService
                        ' marks it sent, and its file is deleted from the folder CleanupTempFiles
                        ' prunes. Then its CentralService record is removed and it leaves the
                        ' queue. RemoveAt comes last because the earlier steps read the job
                        ' through idx.
                        Call AppGlobals._scanState.dataRecordOutbox(AppGlobals._pendingJobs.Item(idx).ecgFileName, CStr(AppGlobals._pendingJobs.Item(idx).creator))
                        ecgPersist.MarkSent(StringLookup.LookupString(-1790732642) & Trim(StringLookup.LookupString(-1790729717)), CStr(AppGlobals._pendingJobs.Item(idx).creator), AppGlobals._pendingJobs.Item(idx).ecgFileName)

                        System.IO.File.Delete(Trim(Application.StartupPath & StringLookup.LookupString(-1790730913)) & AppGlobals._pendingJobs.Item(idx).ecgFileName)

                        ecgPersist.RemoveRecord(StringLookup.LookupString(-1790732642) & Trim(StringLookup.LookupString(-1790729717)), CStr(AppGlobals._pendingJobs.Item(idx).creator))

                        AppGlobals._pendingJobs.RemoveAt(idx)
                    Next I4
                    ' One CentralService connection serves the whole pass and is closed after all
                    ' of its jobs.
                    ecgPersist.Close()

                    lblDestinations.Text = StringLookup.LookupString(-1790708430)
                    ' Shows the green state and starts ChronoTimer. A following pass may overwrite
                    ' this state.
                    SetSendingState(True)
                Else
                    My.Forms.FormMsg.setMsg(part1 & StringLookup.LookupString(-1790708445))
                    lblDestinations.Text = StringLookup.LookupString(-1790708476)
                    SetSendingState(False)
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            ' Any exception in sending or removal ends all passes. Jobs already removed stay
            ' removed, and the rest stay queued.
            My.Forms.FormMsg.setMsg(StringLookup.LookupString(-1790708489))
            lblDestinations.Text = StringLookup.LookupString(-1790708476)
            Call SetSendingState(False)
        End Try

        ' Runs on every way out of the loop: success, error or exception. The list is rebuilt from
        ' whatever is left in the queue.
        My.Forms.FormMsg.Hide()
        Call RefreshOutboxList()
        lbDestinations.Enabled = True
    End Sub

    ''' <summary>
    ''' OnClearOutputClick undoes this: it restores white and black and stops ChronoTimer.
    ''' </summary>
    Private Sub SetSendingState(ByVal success As Boolean)
        ' success picks light green and blue; failure picks tomato and red.
        If success Then
            lbDestinations.BackColor = Color.FromArgb(192, 255, 192) 'light green
            lblDestinations.ForeColor = Color.Blue
        Else
            lbDestinations.BackColor = Color.Tomato
            lblDestinations.ForeColor = Color.Red
        End If
        lbDestinations.Refresh()
        lblDestinations.Refresh()
        ' Pumps messages so the new colours paint before sendEmailOutbox carries on.
        Call SystemHelpers.ProcessMessages()
        ' The colours stay until ChronoTimer's first tick or a click on lblDestinations.
        ChronoTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns -1 when there is no current license account, otherwise whatever FindRecord returns
    ''' for recordName.
    ''' </summary>
    Private Function GetRecordIndex(ByVal recordName As String) As Integer
        Dim account As CreditAccount = AppGlobals.GetCurrentLicense()

        GetRecordIndex = -1

        If account Is Nothing = False Then
            GetRecordIndex = account.FindRecord(recordName)
        End If
    End Function

    ''' <summary>
    ''' Returns False when there is no license account. After a successful Login, the account's
    ''' credits are shown through setCredits.
    ''' </summary>
    Private Function TryLogin(ByVal recordName As String) As Boolean
        Dim account As CreditAccount = AppGlobals.GetCurrentLicense()

        TryLogin = False

        If account Is Nothing = False Then
            TryLogin = account.Login(recordName)

            If TryLogin Then
                Call setCredits(CStr(account.GetCredits()))
            End If
        End If
    End Function

    Private Sub OnSaveReportClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsPdf.Click
        Call SaveReportAs(True)
    End Sub

    ''' <summary>
    ''' Asks for an output path, offering the document's default PDF name, and writes the report PDF
    ''' there. Cancelling ends the call.
    ''' </summary>
    Private Sub SaveReportAs(ByVal prompt As Boolean)
        Dim tempFile As String = My.Computer.FileSystem.GetTempFileName
        Dim ecgFileName As String = AppGlobals._currentDocument.getPdfFileName()

        Dim dlgSave As New SaveFileDialog
        dlgSave.FileName = ecgFileName
        dlgSave.Filter = StringLookup.LookupString(-1790708536)
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            ecgFileName = dlgSave.FileName
        Else
            My.Computer.FileSystem.DeleteFile(tempFile)
            Return
        End If

        ' With a non-empty output path, this first argument does not name the file; it is only
        ' passed on to CreateECGPdf.
        Call GenerateReportPdf(StringLookup.LookupString(-1790708271) & AppGlobals._currentDocument.ecgFileName, prompt, ecgFileName)

        My.Computer.FileSystem.DeleteFile(tempFile)
    End Sub

    ''' <summary>
    ''' Captures FormPrint's graph panel as an image and builds the PDF from it with patient,
    ''' clinic, report and signer data. It then deletes the image and returns the PDF path. An empty
    ''' pdfOutputFile puts the PDF in the temp folder under a name built from fileName, which gives
    ''' PrintCurrentReport a file to attach.
    ''' </summary>
    Private Function GenerateReportPdf(ByVal fileName As String, ByVal prompt As Boolean, ByVal pdfOutputFile As String) As String
        Dim tempImage As String

        ' GetTempFileName creates an empty file. The loop takes new names until one has at most 5
        ' bytes, so the screenshot goes into a file with no earlier content.
        Do
            tempImage = My.Computer.FileSystem.GetTempFileName
        Loop While My.Computer.FileSystem.GetFileInfo(tempImage).Length > 5

        Dim ecgImage As String = SystemHelpers.SaveControlScreenshot(My.Forms.FormPrint, My.Forms.FormPrint.GraphSplitContainer.Panel1, prompt, tempImage)

        ' After an interactive capture, the main form is raised and repainted.
        If prompt Then
            SystemHelpers.ProcessMessages()
            Me.BringToFront()
            Me.Refresh()
        End If

        Dim pdfName As String
        If pdfOutputFile = String.Empty Then
            pdfName = System.IO.Path.GetTempPath & StringLookup.LookupString(-1790726158) & fileName & StringLookup.LookupString(-1790728175)
        Else
            pdfName = pdfOutputFile
        End If

        Dim pdf As New ccPDFCreator.PDFGenerator
        pdf.InitPDF(StringLookup.LookupString(-1790732174), StringLookup.LookupString(-1790708566))

        Dim institution As String
        ' The label is printed only when the MenuReportPrintInstName option (_isEnabled) is on.
        institution = IIf(AppGlobals._isEnabled, AppGlobals._defaultLabel, String.Empty)

        pdf.CreateECGPdf(pdfName, ecgImage, institution, _
                         AppGlobals._currentDocument.ecgFileName, _
                         My.Forms.FormPrint.printAdmin, _
                         My.Forms.FormPrint.printClinic, _
                         My.Forms.FormPrint.printReport, _
                         AppGlobals.Resources.GetString(StringLookup.LookupString(-1790715697)) & StringLookup.LookupString(-1790715489) & AppGlobals._currentUserRecord.SignName, _
                         AppGlobals._outputPath, _
                         fileName, _
                         AppGlobals._currentUserRecord.SignName, _
                         AppGlobals.Resources.GetString(StringLookup.LookupString(-1790715726)).ToUpper, _
                         True, False, False, False)

        ' Only the screenshot is deleted; the PDF stays at pdfName for the caller.
        My.Computer.FileSystem.DeleteFile(tempImage)

        Return pdfName
    End Function

    ''' <summary>
    ''' Each zoom preset passes a fixed factor to setScale; for example, 120 percent is 1.2.
    ''' </summary>
    Private Sub OnGainPreset12Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoom120.Click
        Call setScale(1.2D)
    End Sub

    Private Sub OnGainPreset1Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoom100.Click
        Call setScale(1D)
    End Sub

    Private Sub OnGainPreset04Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoom40.Click
        Call setScale(0.4D)
    End Sub

    Private Sub OnGainPreset06Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoom60.Click
        Call setScale(0.6D)
    End Sub

    Private Sub OnGainPreset08Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoom80.Click
        Call setScale(0.8D)
    End Sub

    Private Sub OnGainPreset14Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoom140.Click
        Call setScale(1.4D)
    End Sub

    Private Sub OnGainPreset16Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoom160.Click
        Call setScale(1.6D)
    End Sub

    Private Sub OnCustomGainClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuComboBoxZoom.SelectedIndexChanged
        ' MenuComboBoxZoom holds a percentage, so "120" gives a gain of 1.2. Val returns 0 for text
        ' that is not numeric, which gives a gain of 0.
        Call setScale(CDec(Val(MenuComboBoxZoom.Text) / 100))
    End Sub

    Private Sub OnSaveToolClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar9Item2.Click
        Call SaveReportAs(True)
    End Sub

    Private Sub OnShowAccountClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar10Item5.Click
        Call ShowAccountDialog()
    End Sub

    Private Sub ShowAccountDialog()
        ' Users whose record does not allow account edits get an error box and no dialog.
        If Not AppGlobals._currentUserRecord.CanEditAccount() Then
            MsgBox(StringLookup.LookupString(-1790708581), MsgBoxStyle.Critical, StringLookup.LookupString(-1790708613))
            Exit Sub
        End If

        ' Shown modeless, with this form as its owner.
        My.Forms.FormAccount.Show(Me)
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden until startup succeeds.
        Me.Visible = False

        If AppStartup.StartSession() Then

            ' Saved state is restored before the title is set and before the temp folders are
            ' cleaned.
            Call RestoreSavedState()
            Me.Text = StringLookup.LookupString(-1790708638) & AppGlobals._currentUserRecord.SignName

            Call CleanupTempFiles()

            ' Administrative users who are not administrators get FormSupport, and the main form
            ' stays hidden for them. All other users see the main form.
            If AppGlobals._currentUserRecord.Administrative AndAlso Not AppGlobals._currentUserRecord.Administrator Then
                My.Forms.FormSupport.Show()
            Else
                Me.Visible = True
            End If

            ' UpdateTimer runs only for a session that started.
            UpdateTimer.Enabled = True
        Else
            AppGlobals._loadFailed = True
            ' The exit waits for the message loop (Mono disposes a form closed inside its Load), so
            ' the lines after End If still run on this path.
            Me.BeginInvoke(New MethodInvoker(AddressOf Application.Exit))
        End If

        ' Runs on both paths. LoadDocument returns at once when _loadFailed is set, so a failed
        ' start loads no record.
        Call LoadDocument(Nothing)

        ' The network handler is attached on both paths. It repeats the login check only when
        ' _users is set.
        AddHandler System.Net.NetworkInformation.NetworkChange.NetworkAddressChanged, AddressOf Me.OnNetworkAddressChanged

        AppGlobals._isDemo = True
    End Sub

    ''' <summary>
    ''' Rebuilds txtAutoComplete's suggestions from FormTable's translation records, replacing any
    ''' earlier list. It suggests and appends as the user types.
    ''' </summary>
    Public Sub setReportAutocomplete()
        Dim values As New AutoCompleteStringCollection
        For Each C As String In My.Forms.FormTable.translationRecords()
            values.Add(C)
        Next
        txtAutoComplete.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtAutoComplete.AutoCompleteCustomSource.Clear()
        txtAutoComplete.AutoCompleteCustomSource = values
        txtAutoComplete.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        txtAutoComplete.Font = txtContent.Font
    End Sub

    Private Sub UpdateAutocompletePosition()
        ' The box spans txtContent's width less 19 pixels and is set 4 pixels in from its left
        ' edge.
        txtAutoComplete.Width = txtContent.Width - 19
        txtAutoComplete.Left = txtContent.Left + 4

        ' The caret's zero-based line index L sets the vertical position. For line index 3 and a
        ' 20-pixel box, Top is 62.
        Dim c As Integer = txtContent.SelectionStart
        Dim L As Integer = txtContent.GetLineFromCharIndex(c)

        ' Places the box over the caret's line. This assumes txtContent lines have the textbox's
        ' height, which is why setReportAutocomplete gives both the same font.
        txtAutoComplete.Top = (L * txtAutoComplete.Height) + 2

        txtAutoComplete.BringToFront()
        txtAutoComplete.Show()

        ' InStrRev gives the 1-based position of the key's last match, or 0 when it is absent.
        ' Used as a 0-based Substring start, that lands on the character after the match, so
        ' pattern is the text after the last match, or the whole text. For a one-character key
        ' last found at position 3 of "abXcd", pattern is "cd". The search covers the whole text,
        ' not just up to the caret.
        Dim pattern As String = txtContent.Text.Substring(InStrRev(txtContent.Text, StringLookup.LookupString(-1790733119)))

        ' When the text ends with the first key, pattern is empty, and the text after the last
        ' match of a second key is used instead.
        If pattern = String.Empty Then pattern = txtContent.Text.Substring(InStrRev(txtContent.Text, StringLookup.LookupString(-1790716168)))

        ' The partial word is moved out of txtContent into txtAutoComplete, which completes it.
        txtContent.Text = txtContent.Text.Substring(0, txtContent.Text.Length - pattern.Length)
        txtAutoComplete.Text = Trim(pattern)
        txtAutoComplete.Focus()
        txtAutoComplete.SelectionStart = txtAutoComplete.Text.Length
    End Sub

    ''' <summary>
    ''' Prunes the outbox file folder and makes sure both it and the attachment folder exist.
    ''' </summary>
    Private Sub CleanupTempFiles()
        Dim sdir As String = Trim(Application.StartupPath & StringLookup.LookupString(-1790730913))
        If System.IO.Directory.Exists(sdir) Then
            Dim files() As String = IO.Directory.GetFiles(sdir)
            For Each f In files
                ' Age is counted in whole days since last access. Abs makes a future access time
                ' count the same as a past one.
                Dim days As Long = Math.Abs(DateDiff(DateInterval.Day, (New System.IO.FileInfo(f)).LastAccessTime, Date.Now))
                ' Deletion stops at the first file accessed less than 5 days ago. Files listed
                ' after it are kept, whatever their age.
                If days < 5 Then
                    Exit For
                Else
                    System.IO.File.Delete(f)
                End If
            Next
        Else
            System.IO.Directory.CreateDirectory(sdir)
        End If

        ' This is the attachment folder that sendEmailOutbox reads mailed files from.
        sdir = Trim(Application.StartupPath & StringLookup.LookupString(-1790708179))
        If System.IO.Directory.Exists(sdir) = False Then
            System.IO.Directory.CreateDirectory(sdir)
        End If
    End Sub

    Private Sub OnOpenSettingsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar10Item3.Click
        My.Forms.FormSettings.Show(Me)
    End Sub

    Private Sub OnPrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReport.Click
        Call menu_print_Click(sender, e)
    End Sub

    Private Sub OnPrintReportClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSittedUp.Click, MenuBar9Item1.Click
        Call PrintCurrentReport()
    End Sub

    ''' <summary>
    ''' Builds a PDF of the current record in the temp folder and makes it FormEmail's only
    ''' attachment, along with a filled-in subject, then shows FormEmail. With no current document,
    ''' FormEmail opens with whatever it already held.
    ''' </summary>
    Private Sub PrintCurrentReport()
        Dim pdfFile As String = String.Empty

        If AppGlobals._currentDocument Is Nothing = False Then
            Dim stamp As String = AppGlobals._currentDocument.header.timeStamp
            ' The header stamp is cut at offsets 0, 4, 6, 8 and 10 into fields of 4, 2, 2, 2 and 2
            ' characters, joined by separator keys. A stamp shorter than 12 characters makes
            ' Substring throw.
            stamp = stamp.Substring(0, 4) & StringLookup.LookupString(-1790722624) & _
                    stamp.Substring(4, 2) & StringLookup.LookupString(-1790722624) & _
                    stamp.Substring(6, 2) & StringLookup.LookupString(-1790737674) & _
                    stamp.Substring(8, 2) & StringLookup.LookupString(-1790736967) & _
                    stamp.Substring(10, 2)

            My.Forms.FormEmail.SubjectTextBox.Text = StringLookup.LookupString(-1790708651) & AppGlobals._currentDocument.ecgName & _
                    StringLookup.LookupString(-1790717142) & AppGlobals._currentDocument.ecgFileName & _
                    StringLookup.LookupString(-1790717142) & stamp

            ' ':' becomes '^' because the stamp goes into the PDF file name; RefreshOutboxList
            ' turns '^' back into ':' for display.
            stamp = stamp.Replace(":"c, "^"c)

            ' The file name joins the record name, record file and stamp with one separator key.
            ' RefreshOutboxList swaps that same key back for display.
            pdfFile = Me.GenerateReportPdf(Trim(AppGlobals._currentDocument.ecgName) & StringLookup.LookupString(-1790715078) & _
                                           Trim(AppGlobals._currentDocument.ecgFileName) & StringLookup.LookupString(-1790715078) & _
                                           Trim(stamp), True, String.Empty)

            ' Earlier attachments are cleared so the mail carries only this PDF.
            My.Forms.FormEmail.lstAttachment.Items.Clear()
            My.Forms.FormEmail.lstAttachment.Items.Add(pdfFile)
        End If

        My.Forms.FormEmail.Show()
    End Sub

    Private Sub OnExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuQuickExit.Click
        Close()
    End Sub

    Private Sub OnConnectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar10Item2.Click
        Call ShowLoginOrConfirm()
    End Sub

    Private Sub OnReconnectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRest.Click
        Call ShowLoginOrConfirm()
    End Sub

    ''' <summary>
    ''' Without a user list, the user is asked, and a Yes opens the account dialog. With a user
    ''' list, FormServiceCentral is shown, painted and loaded with the custom-path setting, and then
    ''' the site label is refreshed.
    ''' </summary>
    Private Sub ShowLoginOrConfirm()
        If AppGlobals._users Is Nothing Then
            If MsgBox(StringLookup.LookupString(-1790708676), MsgBoxStyle.YesNo, StringLookup.LookupString(-1790708734)) = MsgBoxResult.Yes Then
                Call ShowAccountDialog()
                Return
            End If
        Else
            My.Forms.FormServiceCentral.Show()
            My.Forms.FormServiceCentral.Refresh()
            My.Forms.FormServiceCentral.loadServiceCentral(AppGlobals._usesCustomPath)
            Call loadServiceStatus(PanelInfo)
        End If
    End Sub

    Private Sub OnEditRecordClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar10Item1.Click
        ' Editing needs a current document.
        If AppGlobals._currentDocument Is Nothing Then Return

        ' Closing first disposes the default instance, so Show creates a fresh form, which doLoad
        ' then fills for the current document.
        My.Forms.FormEditRecord.Close()
        My.Forms.FormEditRecord.Show()
        My.Forms.FormEditRecord.doLoad()
    End Sub

    Private Sub OnSendOutboxClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStomacPain.Click, SecondToolStripMenuItem.Click
        ' The button stays disabled for the whole send. sendEmailOutbox pumps messages, so a
        ' second click could otherwise start a nested send.
        btnStomacPain.Enabled = False

        Call sendEmailOutbox()

        btnStomacPain.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves a queued job back into the editor. The record is fetched from the scan state, becomes
    ''' the current document with its report text, and leaves the queue. If the fetch fails, nothing
    ''' changes.
    ''' </summary>
    Private Sub OnOutboxOpenClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbDestinations.DoubleClick
        Dim an As Integer = lbDestinations.SelectedIndex
        If an < 0 Then Return

        If AppGlobals._scanState.dataRecordFetch(AppGlobals._pendingJobs.Item(an).ecgFileName, CStr(AppGlobals._pendingJobs.Item(an).creator)) Then
            AppGlobals._currentDocument = AppGlobals._pendingJobs.Item(an).ecgDataFile

            txtContent.Text = AppGlobals._pendingJobs.Item(an).reportText

            txtContent.Enabled = True

            ' Marks the current record as reopened from the outbox and enables Button1.
            _reopenedFromOutbox = True
            Button1.Enabled = True

            Call loadECGMemory()

            ' The job is removed only after its fields have been read above.
            AppGlobals._pendingJobs.RemoveAt(an)

            Call RefreshOutboxList()

            Call loadCustomPrintAdmin(PanelInfo)
        End If
    End Sub

    Private Sub OnOutboxKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbDestinations.KeyDown
        ' KeyDown, as the Delete key raises no KeyPress. No selection means there is nothing to delete.
        Dim an As Integer = lbDestinations.SelectedIndex
        If an < 0 Then Return

        ' Backspace and Delete both remove the entry, after a Yes. This drops the job from the
        ' queue only, without sendEmailOutbox's file or CentralService steps.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            If MsgBox(StringLookup.LookupString(-1790706709) + lbDestinations.Items.Item(an) + StringLookup.LookupString(-1790706736), MsgBoxStyle.YesNo, StringLookup.LookupString(-1790725196)) = MsgBoxResult.Yes Then
                AppGlobals._pendingJobs.RemoveAt(an)
                Call RefreshOutboxList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the hovered entry's full text as a tooltip only when it is wider than the list's
    ''' client area; narrower entries clear the tooltip. Nothing changes when the pointer is over no
    ''' entry.
    ''' </summary>
    Private Sub OnOutboxMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbDestinations.MouseMove
        Dim ti As Integer
        Dim tp As Point = lbDestinations.PointToClient(MousePosition)
        ti = lbDestinations.IndexFromPoint(tp)
        If ti > -1 Then
            Dim itm As String = lbDestinations.Items.Item(ti).ToString
            ' The Graphics object from CreateGraphics is disposed after measuring.
            Dim gmd As Graphics = lbDestinations.CreateGraphics
            If gmd.MeasureString(itm, lbDestinations.Font).Width > lbDestinations.ClientRectangle.Width Then
                ToolTip.SetToolTip(lbDestinations, itm)
            Else
                ToolTip.SetToolTip(lbDestinations, String.Empty)
            End If
            gmd.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Copies the saved display settings and splitter distances onto the form, loads the user's
    ''' settings and refreshes the menus. It then reloads contact entries and items from their
    ''' files.
    ''' </summary>
    Private Sub RestoreSavedState()
        _speed = AppGlobals._savedSpeed
        _amplitudeFactor = AppGlobals._savedAmplitude
        _scale = AppGlobals._savedScale
        _currentPage = AppGlobals._savedPage

        ' A saved distance of 0 counts as unset. An equal value leaves the splitter untouched.
        If AppGlobals._mainSplitterDistance <> 0 And AppGlobals._mainSplitterDistance <> SplitContainer1.SplitterDistance Then
            SplitContainer1.SplitterDistance = AppGlobals._mainSplitterDistance
        End If
        If AppGlobals._eventSplitterDistance <> 0 And AppGlobals._eventSplitterDistance <> splitEventPanel.SplitterDistance Then
            splitEventPanel.SplitterDistance = AppGlobals._eventSplitterDistance
        End If
        If AppGlobals._communicationSplitterDistance <> 0 And AppGlobals._communicationSplitterDistance <> splitCommunicationArea.SplitterDistance Then
            splitCommunicationArea.SplitterDistance = AppGlobals._communicationSplitterDistance
        End If
        If AppGlobals._transmitSplitterDistance <> 0 And AppGlobals._transmitSplitterDistance <> splitTransmitArea.SplitterDistance Then
            splitTransmitArea.SplitterDistance = AppGlobals._transmitSplitterDistance
        End If

        If AppGlobals._currentUserRecord Is Nothing = False Then
            ' The menu refreshes that follow read _filterMode, _denoiseModel, _isEnabled and
            ' _isLocked, so they run after the settings load.
            Call UserDatabase.LoadUserSettings(AppGlobals._currentUserRecord.ID)

            RefreshMenuChecks()
            RefreshTimestampMenu()
            RefreshFullScreenMenu()
        End If

        ' The scale, speed and channel menus are filled whether or not a user is loaded.
        fillMenuScale()
        fillMenuSpeed()
        fillMenuScale_ml()
        fillChannelDisplayMenu()

        AppGlobals._records = ContactEntry.LoadEntries(AppGlobals.GetLogPath())
        AppGlobals._items = ItemRecord.LoadItems(AppGlobals.GetConfigPath())
    End Sub

    Private Sub OnViewOneClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar2Item1.Click
        Call setNewSignalDisplay(1)
    End Sub

    Private Sub OnViewTwoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar2Item2.Click
        Call setNewSignalDisplay(2)
    End Sub

    ''' <summary>
    ''' Bound to both the ChronoTimer tick and a click on lblDestinations.
    ''' </summary>
    Private Sub OnClearOutputClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChronoTimer.Tick, lblDestinations.Click
        lbDestinations.BackColor = Color.White
        lblDestinations.Visible = False
        lblDestinations.ForeColor = Color.Black
        lblDestinations.Text = StringLookup.LookupString(-1790716220)
        ChronoTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs when splitEventPanel's splitter is let go and writes only its distance to the config.
    ''' </summary>
    Private Sub OnSplitterMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles splitEventPanel.MouseUp
        AppGlobals._eventSplitterDistance = splitEventPanel.SplitterDistance
        Call Refresher.WriteConfig()
    End Sub

    Private Sub OnLayoutSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' All four splitter distances are stored and written to config together. The button stays
        ' disabled until a mouse press on a split container enables it again.
        AppGlobals._mainSplitterDistance = SplitContainer1.SplitterDistance
        AppGlobals._eventSplitterDistance = splitEventPanel.SplitterDistance
        AppGlobals._communicationSplitterDistance = splitCommunicationArea.SplitterDistance
        AppGlobals._transmitSplitterDistance = splitTransmitArea.SplitterDistance
        Refresher.WriteConfig()

        BtnSave.Enabled = False

    End Sub

    Private Sub OnPanelMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        BtnSave.Enabled = True
    End Sub

    Private Sub OnPanelMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        BtnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' splitEventPanel is not listed here because its own MouseUp handler writes its distance
    ''' directly.
    ''' </summary>
    Private Sub OnPanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SplitContainer1.MouseDown, splitCommunicationArea.MouseDown, splitTransmitArea.MouseDown
        BtnSave.Enabled = True
    End Sub

    Private Sub OnPanelMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        BtnSave.Enabled = True
    End Sub

    Private Sub OnToggleModeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaying.Click
        ' Mode 0 switches on both filter flags (3); any other value clears both.
        If AppGlobals._filterMode = 0 Then
            Call SetMode(3)
        Else
            Call SetMode(0)
        End If
    End Sub

    Private Sub ApplyDisplayMode(ByVal value As Integer)
        ' Values 0 to 3 set _denoiseModel, and other values are ignored. The signal is redrawn
        ' only while the display filter flag is on; the menus and user record are updated either
        ' way.
        If Not (value < 0 Or value > 3) Then
            AppGlobals._denoiseModel = value

            If AppGlobals._filterMode = 1 Or AppGlobals._filterMode = 3 Then Call renewTimer()

            Call RefreshMenuChecks()

            Call UserDatabase.SaveUserRecord(AppGlobals._currentUserRecord)
        End If
    End Sub

    Private Sub SetMode(ByVal value As Integer)
        Dim eraseSubReports As Boolean = False

        ' A value equal to the current mode, or outside 0 to 3, changes nothing. Otherwise
        ' _filterMode is set, then the display is redrawn, the menus refreshed and the user record
        ' saved.
        If AppGlobals._filterMode = value Then Exit Sub

        If value < 0 Or value > 3 Then
            Exit Sub
        End If

        If (AppGlobals._filterMode = 1 Or AppGlobals._filterMode = 3) And value = 0 Then
            eraseSubReports = True
        End If

        If AppGlobals._filterMode = 0 And (value = 1 Or value = 3) Then eraseSubReports = True

        AppGlobals._filterMode = value

        Call renewTimer()

        Call RefreshMenuChecks()

        Call UserDatabase.SaveUserRecord(AppGlobals._currentUserRecord)

    End Sub

    Private Sub RefreshMenuChecks()
        MenuFilterDisplay.Checked = False
        MenuFilterReport.Checked = False
        MenuFilterNoiseBaselineWander.Checked = False
        MenuFilterNoiseHighFrequency.Checked = False
        MenuFilterNoiseBoth.Checked = False

        ' _filterMode is read as two flags. 1 or 3 checks MenuFilterDisplay, and 2 or 3 checks
        ' MenuFilterReport, so 3 means both.
        If AppGlobals._filterMode = 1 Or AppGlobals._filterMode = 3 Then
            MenuFilterDisplay.Checked = True
            LbMsg.Text = StringLookup.LookupString(-1790706737)
            LbMsg.ForeColor = Color.Blue
        Else
            LbMsg.Text = StringLookup.LookupString(-1790706759)
            LbMsg.ForeColor = Color.Black
        End If

        If AppGlobals._filterMode = 2 Or AppGlobals._filterMode = 3 Then
            MenuFilterReport.Checked = True
        End If

        ' Denoise model 0 leaves all three noise items unchecked.
        If AppGlobals._denoiseModel = 1 Then
            MenuFilterNoiseBaselineWander.Checked = True
        ElseIf AppGlobals._denoiseModel = 2 Then
            MenuFilterNoiseHighFrequency.Checked = True
        ElseIf AppGlobals._denoiseModel = 3 Then
            MenuFilterNoiseBoth.Checked = True
        End If

    End Sub

    Private Sub OnModeItemAClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilterNoiseBaselineWander.Click
        Call ApplyDisplayMode(1)
    End Sub

    Private Sub OnModeItemBClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilterNoiseHighFrequency.Click
        Call ApplyDisplayMode(2)
    End Sub

    Private Sub OnModeItemCClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilterNoiseBoth.Click
        Call ApplyDisplayMode(3)
    End Sub

    Private Sub OnToggleModeMenuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilterDisplay.Click
        ' Any non-zero mode, report-only 2 included, goes to 0, so turning the display filter off
        ' also turns off the report flag.
        If AppGlobals._filterMode = 0 Then
            Call SetMode(3)
        Else
            Call SetMode(0)
        End If
    End Sub

    Private Sub OnCycleModeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilterReport.Click
        ' Flips only the report flag: 0 to 2, 1 to 3, 2 to 0, 3 to 1. The display flag stays as it
        ' was.
        If AppGlobals._filterMode = 0 Then
            Call SetMode(2)
        ElseIf AppGlobals._filterMode = 1 Then
            Call SetMode(3)
        ElseIf AppGlobals._filterMode = 2 Then
            Call SetMode(0)
        ElseIf AppGlobals._filterMode = 3 Then
            Call SetMode(1)
        End If
    End Sub

    Private Sub RefreshTimestampMenu()
        MenuReportPrintInstName.Checked = False
        If AppGlobals._isEnabled Then
            MenuReportPrintInstName.Checked = True
        End If
        Call RefreshLanguageMenu()
    End Sub

    Private Sub RefreshLanguageMenu()
        ' All language items are unchecked first. A _language value outside the three cases leaves
        ' none checked.
        For Each itm As ToolStripMenuItem In MenuLanguage.DropDownItems
            itm.Checked = False
        Next
        Select Case AppGlobals._language
            Case AppGlobals.ValbenexLanguage.English
                MenuLanguageEnglish.Checked = True
            Case AppGlobals.ValbenexLanguage.Portuguese
                MenuLanguagePortuguese.Checked = True
            Case AppGlobals.ValbenexLanguage.Spanish
                MenuLanguageSpanish.Checked = True
        End Select
    End Sub

    Private Sub OnToggleTimestampClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuReportPrintInstName.Click
        ' Toggles the flag, refreshes its check mark and saves it with the user record.
        AppGlobals._isEnabled = Not AppGlobals._isEnabled
        RefreshTimestampMenu()
        Call UserDatabase.SaveUserRecord(AppGlobals._currentUserRecord)
    End Sub

    Private Sub OnDeviceResetClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar10Item4.Click
        ' A reset needs both an active scan index and a current document. The record is reloaded
        ' from memory after the reset.
        If AppGlobals._scanState.ActiveIndex <> -1 And AppGlobals._currentDocument IsNot Nothing Then
            AppGlobals._scanState.Reset()
            Call loadECGMemory()
        End If
    End Sub

    Private Sub OnShowInfoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar10Item6.Click
        ' The first config value is shown, then used as the prefix of a second key whose text is
        ' shown too.
        Dim info As String = ConfigReader.ReadValue(StringLookup.LookupString(-1790706776), String.Empty)
        MessageBox.Show(info)
        info = ConfigReader.ReadText(info & StringLookup.LookupString(-1790706785), String.Empty)
        MessageBox.Show(info)
    End Sub

    Private Sub RefreshFullScreenMenu()
        MenuBar8Item5Sub2.Checked = False
        If AppGlobals._isLocked Then
            MenuBar8Item5Sub2.Checked = True
        End If
    End Sub

    Private Sub OnToggleFullScreenClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar8Item5Sub2.Click
        ' The toggle is saved with the user record.
        AppGlobals._isLocked = Not AppGlobals._isLocked
        RefreshFullScreenMenu()
        Call UserDatabase.SaveUserRecord(AppGlobals._currentUserRecord)
    End Sub

    Private Overloads Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When closeProgram returns False, the close is cancelled and the form stays open.
        If Not closeProgram() Then
            e.Cancel = True
        End If
    End Sub

    Private Sub OnOpenFileClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        ' CompleteStage runs before the dialog, whether or not a file is then chosen.
        AppGlobals.CompleteStage()

        OpenFileDialog1.FileName = String.Empty
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fname As String = OpenFileDialog1.FileName

            ' Files of 50 bytes or fewer are ignored, with no message.
            If FileLen(fname) > 50 Then
                loadECGFile(fname)
            End If
        End If
    End Sub

    Private Sub OnSaveSessionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextRecording.Click
        saveAndChangeFile()
    End Sub

    Private Sub OnShowSupportClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar10Item7.Click
        My.Forms.FormSupport.Show()
    End Sub

    Private Sub OnShowAboutClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutValbenexToolStripMenuItem.Click
        ' Without a current user record, a message is shown instead of the about box.
        If AppGlobals._currentUserRecord Is Nothing Then
            MsgBox(StringLookup.LookupString(-1790714791))
            Return
        End If

        My.Forms.FormAbout.Show()
    End Sub

    Public Sub setCredits(ByVal credits As String)
        ' Credits are shown in lblClock.
        lblClock.Text = credits
    End Sub

    Private Sub setPanelText(ByVal panel As Control)
        ' The report box takes text only while a record is on screen; reopening a queued report
        ' enables it again.
        panel.Enabled = AppGlobals._currentDocument IsNot Nothing
    End Sub

    Private Sub LoadDocument(ByVal doc As DocumentInfo)
        ' Nothing shows the empty screen: captions and the bare grid. A session that failed to
        ' start has no screen to fill.
        If AppGlobals._loadFailed Then Exit Sub
        AppGlobals._currentDocument = doc
        If doc Is Nothing Then
            Me.changeRecord_createNewOne(False)
        Else
            Me.loadECGMemory()
        End If
        ' The report box's enabled state follows the document set above.
        Me.setPanelText(txtContent)
    End Sub

    Private Sub loadServiceStatus(ByVal panel As Control)
        ' The site label reads the service central just chosen.
        Me.fillLabelSiteEcgPacientData(AppGlobals._currentDocument)
        panel.Refresh()
    End Sub

    Private Sub loadCustomPrintAdmin(ByVal panel As Control)
        ' The print form's patient block (printAdmin) follows the reopened record.
        My.Forms.FormPrint.setAllData(AppGlobals._currentDocument)
        panel.Refresh()
    End Sub

    Private Sub OnNetworkAddressChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A new address may bring the mail server back: the login check of the start runs again.
        If AppGlobals._users IsNot Nothing Then UserDatabase.EnsureLoggedIn(True)
    End Sub

    Private Sub renewTimer()
        ' The new filter state is drawn at once; fillSignalDisplay runs the denoiser.
        Me.fillSignalDisplay()
    End Sub

End Class
