Imports System.Drawing.Imaging
Imports System.Reflection
Imports SylaNix

Public Class FrmMainTests

    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' Runs the action while a timer answers each message box with the button of that name (Mono's
    ' Yes button carries no DialogResult; the refusal box, having only OK, is closed) and lets
    ' onTick work any other dialog. Returns the number of boxes so answered.
    Friend Shared Function Answer(ByVal result As DialogResult, ByVal action As Action, Optional ByVal onTick As Action = Nothing) As Integer
        Dim answered As Integer = 0
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name <> "MessageBoxForm" Then Continue For
                                       Dim b As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Text = result.ToString())
                                       If b Is Nothing Then
                                           f.Close()
                                       Else
                                           answered += 1
                                           b.PerformClick()
                                       End If
                                   Next
                                   If onTick IsNot Nothing Then onTick()
                               End Sub
            t.Start()
            action()
        End Using
        Return answered
    End Function

    ' The file dialog, once shown, gets the path typed in and its Open button pressed, as a user would.
    Friend Shared Sub ChooseFile(ByVal dialog As FileDialog, ByVal file As String)
        Dim box As Form = CType(GetType(FileDialog).GetField("form", Hidden).GetValue(dialog), Form)
        If box Is Nothing OrElse Not box.Visible Then Return
        CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog), ComboBox).Text = file
        CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog), Button).PerformClick()
    End Sub

    ' Behind the gate: the first use of AppGlobals shows the refusal, which is dismissed. Mono
    ' starts a module when it compiles a method that names it, so AppGlobals is named only in
    ' helpers that are not inlined and run after this.
    Private Shared Function NewForm() As FrmMain
        Dim frm As FrmMain = Nothing
        RefusalBox.Dismiss(Sub()
                               frm = New FrmMain()
                               ' As the session's start does after the log-in.
                               AppGlobals.LoadResources()
                               Jobs().Clear()
                               SetDocument(Nothing)
                           End Sub)
        Return frm
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function Jobs() As List(Of PendingJob)
        Return AppGlobals._pendingJobs
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub SetDocument(ByVal doc As DocumentInfo)
        ' As the open-file menu does: a file of its own, outside the central service's stages.
        AppGlobals.CompleteStage()
        AppGlobals._currentDocument = doc
    End Sub

    ' Signed in, on a record of the idle stage that has no key of the central service.
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub IdleWithoutKey()
        AppGlobals._currentUserRecord = AppGlobals.CreateDefaultUser()
        AppGlobals.ResetStage()
        AppGlobals._currentKey = String.Empty
    End Sub

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function Document() As DocumentInfo
        Return AppGlobals._currentDocument
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function Scan() As ScanState
        Return AppGlobals._scanState
    End Function

    ' An administrator signed in on a machine with no mail accounts yet.
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function SignInWithoutAccounts() As String
        AppGlobals._currentUserRecord = AppGlobals.CreateDefaultUser()
        AppGlobals._users = Nothing
        AppGlobals.SetCurrentUser(Nothing)
        Return AppGlobals.GetBackupPath()
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function CurrentSystem() As MenuItemInfo
        Return AppGlobals.GetCurrentSystem()
    End Function

    Private Shared Function Snapshot(ByVal frm As FrmMain) As Byte()
        Dim sheet As SignalDisplay.GraphSheet = CType(GetType(FrmMain).GetField("_GraphSheet", Hidden).GetValue(frm), SignalDisplay.GraphSheet)
        Dim file As String = Path.GetTempFileName()
        sheet.SaveBitmap(file, ImageFormat.Png)
        Snapshot = IO.File.ReadAllBytes(file)
        IO.File.Delete(file)
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function Label(ByVal id As Integer) As String
        Return AppGlobals.Resources.GetString(StringLookup.LookupString(id))
    End Function

    Private Shared Function QueuedJob() As PendingJob
        Return New PendingJob(New DocumentInfo(), "Ana_rec1.pdf", "doctor@localhost", "text", "7", "rec1.ecg", "report")
    End Function

    <Fact>
    Public Sub OpeningAnEcgFileFromTheMenuFillsThePatientLabelsAndPlotsAtItsScales()
        Dim frm As FrmMain = NewForm()
        Dim file As String = Path.Combine(Path.GetTempPath(), "frmmain_record.xml")
        Dim name As String = SylaNixDocumentTests.WriteEcgFile(file)
        Dim told As Integer = Answer(DialogResult.OK, Sub() frm.MenuOpenFile.PerformClick(), Sub() ChooseFile(frm.OpenFileDialog1, file))
        IO.File.Delete(file)
        Assert.Equal(name, Document().ecgFileName)
        ' The record's (empty) patient id takes the caption's place; the name label keeps its caption.
        Assert.Equal(String.Empty, frm.LbId.Text)
        Assert.StartsWith(Label(-1790715500), frm.LbName.Text)
        ' The plot takes the record's scales; a token-built file holds none, so the plotter's
        ' zero-scale message is what shows.
        Assert.Equal(1, told)
        ' Finished without a key: nothing is stored, and the next load does not wait for the save.
        IdleWithoutKey()
        Answer(DialogResult.OK, Sub() frm.MenuBar8Item1.PerformClick())
        Assert.False(CBool(GetType(FrmMain).GetField("_isSaving", Hidden).GetValue(frm)))
    End Sub

    <Fact>
    Public Sub SpeedAndAmplitudeItemsReplotAtTheNewScale()
        Dim frm As FrmMain = NewForm()
        Dim doc As New DocumentInfo()
        For Each lead As String In {"I", "II"}
            doc.wichtig_ch.Add(New ChannelEntry With {.sh_ID = lead, .sh_ChPara = String.Join(" ", Enumerable.Range(0, 1000).Select(Function(i) CStr((i Mod 100) * 4)))})
            doc.wichtig_sh.Add(New ChannelEntry With {.sh_ChPara = "1 2"})
        Next
        EcgXmlImporter.BuildSampleArrays(doc)
        doc.Info.SampleRate = 500
        doc.Info.Resolution = 10
        SetDocument(doc)
        frm.loadECGMemory()
        Dim shown As Byte() = Snapshot(frm)
        frm.MenuTemp400.PerformClick()
        Dim faster As Byte() = Snapshot(frm)
        Assert.True(frm.MenuTemp400.Checked)
        Assert.StartsWith(Str(12.5), frm.Label2.Text)
        Assert.NotEqual(shown, faster)
        frm.MenuAmplitude1.PerformClick()
        Assert.True(frm.MenuAmplitude1.Checked)
        Assert.Contains(StringLookup.LookupString(-1790715680) & Str(5) & StringLookup.LookupString(-1790715694), frm.Label2.Text)
        Assert.NotEqual(faster, Snapshot(frm))
    End Sub

    <Fact>
    Public Sub OutboxListsAQueuedReportAndDeletesItOnDelete()
        Dim frm As FrmMain = NewForm()
        Jobs().Add(QueuedJob())
        GetType(FrmMain).GetMethod("RefreshOutboxList", Hidden).Invoke(frm, Nothing)
        Assert.Equal(New Object() {"Ana_rec1.pdf"}, frm.lbDestinations.Items.Cast(Of Object).ToArray())
        Assert.Equal("1", frm.lblHistory.Text)
        Dim asked As Integer = Answer(DialogResult.Yes, Sub() GetType(Control).GetMethod("OnKeyDown", Hidden).Invoke(frm.lbDestinations, {New KeyEventArgs(Keys.Delete)}))
        Assert.Equal(1, asked)
        Assert.Empty(Jobs())
        Assert.Equal(0, frm.lbDestinations.Items.Count)
    End Sub

    <Fact>
    Public Sub ExitWithAPendingReportAsksAndStaysOpenOnCancel()
        Dim frm As FrmMain = NewForm()
        Jobs().Add(QueuedJob())
        Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
        Dim onClosing As MethodInfo = GetType(Form).GetMethod("OnFormClosing", Hidden, Nothing, {GetType(FormClosingEventArgs)}, Nothing)
        Dim asked As Integer = Answer(DialogResult.Cancel, Sub() onClosing.Invoke(frm, {closing}))
        Assert.Equal(1, asked)
        Assert.True(closing.Cancel)
        Assert.False(frm.IsDisposed)
        Assert.Single(Jobs())
    End Sub

    <Fact>
    Public Sub ViewReportAndToolsItemsEachRunTheirHandler()
        Dim frm As FrmMain = NewForm()
        ' Shown as after a log-in: its Load, the gated session start, is left out.
        GetType(Form).GetEvent("Load").RemoveEventHandler(frm, [Delegate].CreateDelegate(GetType(EventHandler), frm, GetType(FrmMain).GetMethod("OnFormLoad", Hidden)))
        frm.Show()
        ' View: the layout is redone.
        frm.ButtonReport.Left = 0
        frm.MenuBar8Item4.PerformClick()
        Assert.Equal(CInt(frm.PanelInfo.Width - 1.5 * frm.ButtonReport.Width), frm.ButtonReport.Left)
        Dim doc As New DocumentInfo()
        doc.patientName = "Ana"
        doc.Info.SampleRate = 500
        doc.Info.Resolution = 10
        SetDocument(doc)
        ' Report: the save dialog offers the record's PDF name; cancelled, it writes nothing.
        Dim offered As String = Nothing
        Answer(DialogResult.OK, Sub() frm.MenuBar9Item2.PerformClick(),
               Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                       Dim dialog As FileDialog = CType(f.GetType().GetField("owner", Hidden).GetValue(f), FileDialog)
                       offered = dialog.FileName
                       CType(GetType(FileDialog).GetField("cancelButton", Hidden).GetValue(dialog), Button).PerformClick()
                   Next
               End Sub)
        Assert.Equal(doc.getPdfFileName(), offered)
        ' Tools: edit record opens on the record, device reset lets go of the file in hand, info
        ' shows its two texts, support opens, exit closes the main window.
        frm.MenuBar10Item1.PerformClick()
        Dim edit As FormEditRecord = Application.OpenForms.OfType(Of FormEditRecord)().Single()
        Assert.Equal("Ana", edit.txtName.Text)
        Scan().ActiveIndex = 0
        frm.MenuBar10Item4.PerformClick()
        Assert.Equal(-1, Scan().ActiveIndex)
        Assert.Equal(2, Answer(DialogResult.OK, Sub() frm.MenuBar10Item6.PerformClick()))
        frm.MenuBar10Item7.PerformClick()
        Dim support As FormSupport = Application.OpenForms.OfType(Of FormSupport)().Single()
        edit.Close()
        support.Close()
        frm.MenuQuickExit.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub AccountSetUpInItsDialogSendsTheQueuedReport()
        Dim frm As FrmMain = NewForm()
        Dim accounts As String = SignInWithoutAccounts()
        Dim port As Integer = SylaNixServiceTests.FreePort()
        Using server As Process = SylaNixServiceTests.StartSmtpServer(port)
            Dim output As Threading.Tasks.Task(Of String) = server.StandardOutput.ReadToEndAsync()
            frm.MenuBar10Item5.PerformClick()
            Dim dialog As FormAccount = Application.OpenForms.OfType(Of FormAccount)().Single()
            dialog.txtName.Text = "Clinic"
            dialog.txtAddress.Text = "clinic@example.org"
            dialog.txtPassword.Text = "secret"
            dialog.txtHost.Text = "127.0.0.1"
            dialog.numPort.Value = port
            dialog.OK.PerformClick()
            Assert.Equal("clinic@example.org", MailAccount.LoadAccounts(accounts).Single().DefaultEmailAddress)
            ' Its server is also the IMAP store that the user records are read from.
            Assert.Equal({"127.0.0.1", "clinic@example.org", "secret"}, {CurrentSystem().Code, CurrentSystem().Label, CurrentSystem().Hint})
            ' The outbox sends through FormEmail, whose From now offers the account.
            Jobs().Add(QueuedJob())
            frm.SecondToolStripMenuItem.PerformClick()
            Assert.Equal(New Object() {"Clinic"}, SylaNix.My.MyProject.Forms.FormEmail.CB_From.Items.Cast(Of Object).ToArray())
            server.Kill()
            Assert.Contains("From: ""Clinic"" <clinic@example.org>", output.Result)
            Assert.Contains("To: ""doctor@localhost"" <doctor@localhost>", output.Result)
        End Using
        IO.File.Delete(accounts)
    End Sub

End Class
