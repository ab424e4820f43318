' Loads one ECG record from disk into AppGlobals._currentDocument, then fills the patient labels,
' the annotation text and the header line, and draws the leads on GraphSheet through
' SeriesPlotter.PlotGraph. The speed, scale, amplitude and page menus each change a form field and
' its saved copy in AppGlobals, call Refresher.RefreshOptions, recheck their menu items and redraw
' through fillSignalDisplay. Saving passes the record to GenerateReportPdf and moves the resulting
' file into an archive folder or into the outbox folder, where it is tied to a PendingJob. The
' screen is then cleared and, where the stage allows, the next record is loaded. _isSaving stays
' True for the whole save, so WaitForSave in loadECGFile holds back a new load until the save
' ends.
Imports System.IO

Partial Public Class FrmMain
    Inherits Form

#Region "Form Events"

    ''' <summary>
    ''' Redraws the graph when the form is closing and whenever DemoSource raises Changed.
    ''' </summary>
    Private Sub refreshDisplay_Event(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing, DemoSource.Changed
        Me.fillSignalDisplay()
    End Sub

    ''' <summary>
    ''' Every resize goes through sizeControls, which keeps its own guards against minimized and
    ''' handle-less states.
    ''' </summary>
    Private Sub FrmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Me.sizeControls()
    End Sub

    Private Sub sizeControls()

		' A minimized form reports a tiny size, so no layout is computed from it. Nor before the
		' window exists: a graph drawn then takes a window of its own, which Mono sizes to zero.
		If (Me.WindowState = FormWindowState.Minimized) Or Not Me.IsHandleCreated Then
			Exit Sub
		End If

        PanelInfo.Top = 0
		PanelInfo.Left = 0
		PanelInfo.Width = Me.Width

        ' Positions run right to left: the report button sits half its width in from the panel
        ' edge, and each control after it is placed 10 px left of the one before. Reordering these
        ' lines would place a control against a stale Left value.
        ButtonReport.Left = PanelInfo.Width - 1.5 * ButtonReport.Width

		btnNextRecording.Left = ButtonReport.Left - btnNextRecording.Width - 10
		chRecording.Left = btnNextRecording.Left - chRecording.Width - 10


		pb_zoer.Left = Me.PanelInfo.Width - Me.pb_zoer.Width - 20

		ButtonReport.Refresh()

		' The graph starts just below the info panel. Its height is the split panel's height minus
		' that offset and a 2 px margin.
		GraphSheet.Top = Me.PanelInfo.Top + Me.PanelInfo.Height
		GraphSheet.Left = 0
        GraphSheet.Width = SplitContainer1.Panel1.Width
        GraphSheet.Height = SplitContainer1.Panel1.Height - GraphSheet.Top - 2

        ' The overlay labels are placed after the graph is sized, and the graph is redrawn last so
        ' it fits the new bounds.
        btnMail.Left = Me.txtContent.Width - 90
        Me.setOverLayPosition()
        Me.setOverLayPositionBottom()
        Me.fillSignalDisplay()

	End Sub

    ''' <summary>
    ''' Blocks while _isSaving is True, which saveCurrentFile sets during a save. It polls every
    ''' 500 ms. After four polls (about 2 s) it asks the user; Yes stops waiting, and No restarts
    ''' the 2 s count.
    ''' </summary>
    Private Sub WaitForSave()
        Dim cont As Integer = 0
        While Me._isSaving
            SystemHelpers.SleepMilliseconds(500)
            cont += 1
            If cont = 4 Then
                If (MsgBox(StringLookup.LookupString(-1790709502), MsgBoxStyle.YesNo, StringLookup.LookupString(-1790709553)) = MsgBoxResult.Yes) Then
                    Exit While
                Else : cont = 0
                End If
            End If
        End While
    End Sub

#End Region

#Region "Open ECG File"

    ''' <summary>
    ''' If the given path is missing, the same path with its last four characters cut off is tried;
    ''' for example, "rec01.xyz" falls back to "rec01". If neither exists, the call returns and
    ''' nothing changes.
    ''' </summary>
    Public Sub loadECGFile(ByVal filename As String)
        Dim origFile As String
        origFile = filename
        If Not SystemHelpers.FileExists(filename) Then
            If Not SystemHelpers.FileExists(filename.Substring(0, filename.Length - 4)) Then
                Exit Sub
            Else : origFile = filename.Substring(0, filename.Length - 4)
            End If
        End If
        ' Waits for any running save so the load does not replace _currentDocument while
        ' saveCurrentFile is still using it.
        Me.WaitForSave()
        'procés per a llegir l'arxiu ecg
        Dim reader As New EcgFileReader(origFile)
        ' The old document is dropped before reading. After a failed read no stale record remains,
        ' and the error box is shown with _currentDocument still Nothing.
        AppGlobals._currentDocument = Nothing

        _reopenedFromOutbox = False
        _isFiltering = False
        btnMail.Visible = False
        ' The event panel's second pane is visible only while the stage is idle.
        splitEventPanel.Panel2Collapsed = Not AppGlobals.IsStageIdle()
        AppGlobals._currentDocument = reader.EcgRead()
        If AppGlobals._currentDocument Is Nothing Then
            MsgBox(reader.GetErrorText(), vbCritical, StringLookup.LookupString(-1790709581))
            Exit Sub
        End If

        ' The display is filled only after a successful read, and the content text goes to the
        ' panel last.
        Me.loadECGMemory()
        Me.setPanelText(txtContent)
    End Sub
#End Region

#Region "Display ECG data"

    ''' <summary>
    ''' Returns at once when no document is loaded. Otherwise it enables the run and walk controls,
    ''' shows the mail button only for a record reopened from the outbox, and refreshes every
    ''' display part from the loaded document.
    ''' </summary>
    Public Sub loadECGMemory()
        If (AppGlobals._currentDocument Is Nothing) Then
            Exit Sub
        End If
        MenuBar8Item1.Enabled = True
        btnRun.Enabled = True
        btnMail.Visible = _reopenedFromOutbox
        If Not AppGlobals._currentDocument.Header Is Nothing Then
            ' The buffer size follows the header's sample rate, so a header of 500 Hz gives a
            ' _maxBufferSize of 500.
            AppGlobals._maxBufferSize = AppGlobals._currentDocument.Header.SampleRate
        End If
        fillLabelSiteEcgPacientData(AppGlobals._currentDocument)
        ' Annotation text is rebuilt only while _reopenedFromOutbox is False.
        If Not (_reopenedFromOutbox) Then
            allEcgOnMemory(AppGlobals._currentDocument)
        End If

        setECGData(AppGlobals._currentDocument)
        Me.fillLabelMostrats()
        Me.fillSignalDisplay()

        If Not (AppGlobals._currentDocument Is Nothing) Then
            MenuBar8Item2.Enabled = True
            btnWalk.Enabled = True
            MenuBar8Item1.Enabled = True
            btnRun.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Without a document, the graph is drawn from a fresh DocumentInfo's signals and lead names at
    ''' a fixed rate of 1000 and resolution of 400, so the sheet keeps a plot while no record is
    ''' loaded.
    ''' </summary>
    Private Sub fillSignalDisplay()
        If (AppGlobals._currentDocument Is Nothing) Then
            Call SeriesPlotter.PlotGraph(Me.GraphSheet, (New DocumentInfo).Signals, (New DocumentInfo).LeadNames, SeriesPlotter.PlotKind.Standard, 1000, 400, Me._speed, False, 0.5 / Me._amplitudeFactor, Me._scale)
            Exit Sub
        End If
        Dim signals As Short()()
        Dim mesure As Boolean = False

        ' Denoising runs only when _filterMode is 1 or 3 and _denoiseModel is nonzero. It works on a
        ' clone, so the loaded document keeps its raw samples, and mesure tells the plotter the
        ' data was filtered.
        If (AppGlobals._filterMode = 1 Or AppGlobals._filterMode = 3) And Not (AppGlobals._denoiseModel = 0) And Not IsNothing(AppGlobals._currentDocument) Then
            signals = SystemHelpers.CloneJaggedArray(AppGlobals._currentDocument.Signals)
            EcgNative.DenoiseWithDefault(signals, AppGlobals._denoiseModel)
            mesure = True
        Else : signals = AppGlobals._currentDocument.Signals
        End If


        ' Pages 0 and 1 use the standard layout and page 2 the split layout; any other page value
        ' draws nothing. The amplitude argument is 0.5 / _amplitudeFactor, so factors of 0.25, 0.5
        ' and 1 pass 2, 1 and 0.5.
        Select Case Me._currentPage
            Case 0, 1
                Call SeriesPlotter.PlotGraph(Me.GraphSheet, signals, AppGlobals._currentDocument.LeadNames, SeriesPlotter.PlotKind.Standard, CShort(AppGlobals._currentDocument.Header.SampleRate), CShort(AppGlobals._currentDocument.Header.Resolution), Me._speed, mesure, 0.5 / Me._amplitudeFactor, Me._scale)
            Case 2
                Call SeriesPlotter.PlotGraph(Me.GraphSheet, signals, AppGlobals._currentDocument.LeadNames, SeriesPlotter.PlotKind.Split, CShort(AppGlobals._currentDocument.Header.SampleRate), CShort(AppGlobals._currentDocument.Header.Resolution), Me._speed, mesure, 0.5 / Me._amplitudeFactor, Me._scale)
        End Select
    End Sub

    ''' <summary>
    ''' Each call resets the captions to their resource text plus a suffix, so values are never
    ''' appended twice. With Nothing, only the captions remain.
    ''' </summary>
    Private Sub fillLabelSiteEcgPacientData(ByVal cdata As DocumentInfo)
        LbId.Text = AppGlobals.Resources.GetString(StringLookup.LookupString(-1790732407)) + StringLookup.LookupString(-1790715489)
        LbName.Text = AppGlobals.Resources.GetString(StringLookup.LookupString(-1790715500)) + StringLookup.LookupString(-1790715489)
        LbSex.Text = AppGlobals.Resources.GetString(StringLookup.LookupString(-1790715507)) + StringLookup.LookupString(-1790715489)
        LbAge.Text = AppGlobals.Resources.GetString(StringLookup.LookupString(-1790715522)) + StringLookup.LookupString(-1790715489)
        LbPeso.Text = AppGlobals.Resources.GetString(StringLookup.LookupString(-1790709601)) + StringLookup.LookupString(-1790715489)
        LbAltura.Text = AppGlobals.Resources.GetString(StringLookup.LookupString(-1790709624)) + StringLookup.LookupString(-1790715489)
        Label7.Text = AppGlobals.Resources.GetString(StringLookup.LookupString(-1790715532)) + StringLookup.LookupString(-1790715489)
        chRecording.Text = StringLookup.LookupString(-1790722624)
        If Not (cdata Is Nothing) Then
            ' The id label is overwritten with the patient id, while the other labels get their
            ' value appended to the caption.
            LbId.Text = cdata.PatientId
            Dim fecha As String
            Dim siteData() As String
            LbName.Text = LbName.Text & cdata.PatientName
            LbSex.Text = LbSex.Text & cdata.Sex
            LbAge.Text = LbAge.Text & cdata.Age.ToString()
            LbPeso.Text = LbPeso.Text & cdata.PatientWeight.ToString() & StringLookup.LookupString(-1790709627)
            LbAltura.Text = LbAltura.Text & cdata.PatientHeight.ToString() & StringLookup.LookupString(-1790709645)
            fecha = cdata.Header.RecordDate
            ' The record date must have at least 14 characters. Characters 0–3, 4–5, 6–7, 8–9 and
            ' 10–11 are joined with looked-up separators, and a shorter or missing date leaves
            ' only the caption.
            If Not fecha Is Nothing AndAlso fecha.Length >= 14 Then
                Label7.Text = Label7.Text & fecha.Substring(0, 4) & StringLookup.LookupString(-1790722624) & fecha.Substring(4, 2) & StringLookup.LookupString(-1790722624) & fecha.Substring(6, 2) & StringLookup.LookupString(-1790737674) & fecha.Substring(8, 2) & StringLookup.LookupString(-1790736967) & fecha.Substring(10, 2)
            End If
            ' When idle, the recording box shows the second field of the centre lookup for the
            ' current key. When busy, it shows the local site from RcboForm, and any other stage
            ' keeps the looked-up default.
            If AppGlobals.IsStageIdle() Then
                siteData = CentralService.LookupCenter(AppGlobals._serviceName, AppGlobals._currentKey)
                If Not siteData Is Nothing Then
                    chRecording.Text = siteData(1)
                End If
            ElseIf AppGlobals.IsStageBusy() Then
                chRecording.Text = My.Forms.RcboForm.getLocalSiteBox()
            End If
        End If

        ' Pumps pending window messages so the new label text paints before the caller continues.
        SystemHelpers.ProcessMessages()
    End Sub

    ''' <summary>
    ''' A Nothing document blanks the text box, disables the walk menu item and hides mail. A
    ''' document with no annotations returns before clearing, so the earlier text stays.
    ''' </summary>
    Private Sub allEcgOnMemory(ByVal cdata As DocumentInfo)
        If cdata Is Nothing Then
            Me.MenuBar8Item2.Enabled = False
            Me.btnMail.Visible = False
            Me.txtContent.Clear()
            Exit Sub
        End If
        If cdata.Annotations Is Nothing Then
            Exit Sub
        End If

        Me.txtContent.Clear()

        Dim modifiedText As String
        Dim total As Long = cdata.Annotations.Count
        Dim m As LeadData
        Dim i As Short
        ' With zero annotations, the loop runs from 0 to -1 and appends nothing, leaving the box
        ' empty but enabled.
        For i = 0 To CShort(total - 1)
            m = cdata.Annotations(i)
            modifiedText = String.Empty
            ' While filtering is on, each ident is replaced by its FormTable translation. An empty
            ' translation falls back to the ident itself.
            If _isFiltering Then
                modifiedText = My.Forms.FormTable.findRecord(m.Ident)
            End If
            If modifiedText = String.Empty Then
                modifiedText = m.Ident
            End If
            ' Entries with an empty ident, or whose text equals one looked-up marker string, are
            ' skipped. A separator is added only after the box already has text, so there is none
            ' before the first entry.
            If Not m.Ident = String.Empty And Not modifiedText = StringLookup.LookupString(-1790737674) Then
                If Not Me.txtContent.Text = String.Empty Then
                    Me.txtContent.AppendText(StringLookup.LookupString(-1790716168))
                End If
                Me.txtContent.AppendText(modifiedText)
            End If
        Next

        Me.txtContent.Enabled = True
        Me.MenuBar8Item2.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds one line from the header's frequency, heart rate, filter settings, notch and
    ''' threshold between looked-up separators. Nothing yields an empty label.
    ''' </summary>
    Public Sub setECGData(ByVal pt As DocumentInfo)
        Dim str As String = String.Empty
        If Not (pt Is Nothing) Then
            str = StringLookup.LookupString(-1790709655) + pt.Header.Frequency.ToString + StringLookup.LookupString(-1790709665) + pt.Header.HeartRate.ToString + StringLookup.LookupString(-1790733352) + pt.Header.HighPass.ToString + StringLookup.LookupString(-1790733352) + pt.Header.HighPassMax.ToString + StringLookup.LookupString(-1790709704) + pt.Header.LowPass.ToString + StringLookup.LookupString(-1790709707) + pt.Header.Notch.ToString + StringLookup.LookupString(-1790709742) + pt.Header.NotchText.ToString + StringLookup.LookupString(-1790733352) + pt.Header.Threshold.ToString + StringLookup.LookupString(-1790715670)
        End If
        Label1.Text = str
        ' Label1 is right-aligned 5 px from the form edge, using its width after the new text is
        ' set.
        Label1.Left = Me.Width - Label1.Width - 5
    End Sub

#End Region

#Region "Sensitivity"

    Private Sub fillLabelMostrats()
        ' Example: a _speed of 200 gives 1000 / 200 * 5 = 25, and an _amplitudeFactor of
        ' 0.5 gives 1 / 0.5 * 5 = 10. A zero _amplitudeFactor makes Decimal.Divide throw.
        Dim MostrSignal As String = Str(1000 / _speed * 5) & StringLookup.LookupString(-1790715680) & Str(Decimal.Divide(1D, _amplitudeFactor) * 5) & StringLookup.LookupString(-1790715694)

        Me.Label2.Text = MostrSignal

    End Sub


#End Region

#Region "Buffer reading functions"

    Private Sub timerPal_tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick


    End Sub

    ''' <summary>
    ''' Fills signal channels 0 to 5 in order, each from its own file. The sample counts returned
    ''' are not used here.
    ''' </summary>
    Private Sub createDataArray()
        Me.readDataFromBuffer(StringLookup.LookupString(-1790709754), 0)
        Me.readDataFromBuffer(StringLookup.LookupString(-1790707729), 1)
        Me.readDataFromBuffer(StringLookup.LookupString(-1790707755), 2)
        Me.readDataFromBuffer(StringLookup.LookupString(-1790707792), 3)
        Me.readDataFromBuffer(StringLookup.LookupString(-1790707809), 4)
        Me.readDataFromBuffer(StringLookup.LookupString(-1790707846), 5)

    End Sub

    ''' <summary>
    ''' Splits the file text on single spaces and drops the last token. For example, "10 20 30 "
    ''' gives four tokens, stores three samples through Val and returns 3. It needs a loaded
    ''' document.
    ''' </summary>
    Private Function readDataFromBuffer(ByVal fileName As String, ByVal canal As Short) As Integer
        Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim errorText As String = String.Empty
        Dim content As String
        content = SystemHelpers.ReadTextFile(fileName, enc, errorText)
        Dim t() As String = content.Split(New Char() {" "c})
        ' A channel array is allocated only when the channel is still Nothing. An existing array
        ' is written in place from index 0.
        If IsNothing(AppGlobals._currentDocument.Signals(canal)) Then
            Dim trace(t.Length - 2) As Short
            AppGlobals._currentDocument.Signals(canal) = trace
        End If
        Dim i As Long
        For i = 0 To t.Length - 2
            AppGlobals._currentDocument.Signals(canal)(i) = Val(t(i))
        Next
        readDataFromBuffer = t.Length - 1
    End Function

#End Region

#Region "Menu Fitxer"

    Private Sub menuFitxer_LlegirServidorRemmotCGT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMenu.Click
        Me.showRcboForm()


    End Sub

    ''' <summary>
    ''' Without a licence, a message showing the timeout from AppGlobals.GetTimeoutSeconds is shown
    ''' instead of the form.
    ''' </summary>
    Private Sub showRcboForm()
        If Not Licensing.IsLicensed() Then
            MsgBox(StringLookup.LookupString(-1790707871) & CStr(AppGlobals.GetTimeoutSeconds()) & StringLookup.LookupString(-1790707913), MsgBoxStyle.Information, StringLookup.LookupString(-1790707979))
            Exit Sub
        End If
        My.Forms.RcboForm.Show()
    End Sub

    Private Sub menuFitxer_sortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Close()
    End Sub

#End Region

#Region "Close program"

    ''' <summary>
    ''' Returns False only when jobs are pending and the user presses Cancel. With no pending jobs,
    ''' AndAlso skips the dialog.
    ''' </summary>
    Private Function closeProgram() As Boolean
        If AppGlobals._pendingJobs.Count <> 0 AndAlso MsgBox(StringLookup.LookupString(-1790731245) & Str(AppGlobals._pendingJobs.Count) & StringLookup.LookupString(-1790708015), MsgBoxStyle.OkCancel, StringLookup.LookupString(-1790737476)) = MsgBoxResult.Cancel Then
            Return False
        End If
        ' The output file is deleted before cleanup, even if cleanup then fails.
        If File.Exists(AppGlobals._outputPath) Then
            File.Delete(AppGlobals._outputPath)
        End If
        ' If cleanup or closing FormTable throws, the application is told to exit, and the
        ' function still returns True.
        Try
            Me.CleanupTempFiles()
            My.Forms.FormTable.Close()
            AppGlobals._loadFailed = True
        Catch ex As Exception
            Application.Exit()
        End Try
        Return True
    End Function
#End Region

#Region "canvis en el senyal / Grafica"

    Private Sub setNewSignalDisplay(ByVal c As Integer)
        ' Reselecting the current page does nothing. Otherwise the page is copied to _savedPage
        ' before the options refresh.
        If Me._currentPage = c Then
            Exit Sub
        End If
        Me._currentPage = c
        AppGlobals._savedPage = c
        fillChannelDisplayMenu()
        Refresher.RefreshOptions()
        Me.fillSignalDisplay()
    End Sub

#End Region

#Region "Parametres - Velocitat"

    ''' <summary>
    ''' Both items are unchecked first, so page 0 or any other value leaves neither checked.
    ''' </summary>
    Private Sub fillChannelDisplayMenu()
        MenuBar2Item1.CheckState = CheckState.Unchecked
        MenuBar2Item2.CheckState = CheckState.Unchecked

        Select Case Me._currentPage
            Case 1
                MenuBar2Item1.CheckState = CheckState.Checked
            Case 2
                MenuBar2Item2.CheckState = CheckState.Checked
        End Select
    End Sub

    ''' <summary>
    ''' An unchanged speed skips everything. A new speed updates the speed menu, the label (1000 /
    ''' speed * 5) and the graph.
    ''' </summary>
    Private Sub setNewSpeed(ByVal s As Short)
        ' The speed is copied to _savedSpeed before the options refresh.
        If Not (s = Me._speed) Then
            Me._speed = s
            AppGlobals._savedSpeed = s
            Refresher.RefreshOptions()
            fillMenuSpeed()
            fillLabelMostrats()
            Me.fillSignalDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Only 50, 100, 200 and 400 have menu items, and any other speed leaves all four unchecked.
    ''' </summary>
    Private Sub fillMenuSpeed()
        MenuTemp400.CheckState = CheckState.Unchecked
        MenuTemp200.CheckState = CheckState.Unchecked
        MenuTemp100.CheckState = CheckState.Unchecked
        MenuTemp50.CheckState = CheckState.Unchecked

        Select Case Me._speed
            Case 50
                MenuTemp50.CheckState = CheckState.Checked
            Case 100
                MenuTemp100.CheckState = CheckState.Checked
            Case 200
                MenuTemp200.CheckState = CheckState.Checked
            Case 400
                MenuTemp400.CheckState = CheckState.Checked
        End Select

    End Sub

#End Region

#Region "Parametres - Sensibilitat"

    ''' <summary>
    ''' Values outside 0.4 to 1.6 inclusive, or equal to the current scale, are ignored without a
    ''' message. So 0.3 or 1.7 changes nothing.
    ''' </summary>
    Private Sub setScale(ByVal s1 As Decimal)
        If (s1 <> Me._scale) And ((s1 >= 0.4) And (s1 <= 1.6)) Then
            Me._scale = s1
            AppGlobals._savedScale = s1
            Refresher.RefreshOptions()
            fillMenuScale()
            Me.fillSignalDisplay()
        End If
    End Sub

    Private Sub fillMenuScale()
        MenuZoom40.CheckState = CheckState.Unchecked
        MenuZoom60.CheckState = CheckState.Unchecked
        MenuZoom80.CheckState = CheckState.Unchecked
        MenuZoom100.CheckState = CheckState.Unchecked
        MenuZoom120.CheckState = CheckState.Unchecked
        MenuZoom140.CheckState = CheckState.Unchecked
        MenuZoom160.CheckState = CheckState.Unchecked
        MenuCustomSelect.CheckState = CheckState.Unchecked
        ' A scale between the preset steps, such as 1.25, checks the custom item instead.
        Select Case _scale
            Case 0.4D
                MenuZoom40.CheckState = CheckState.Checked
            Case 0.6D
                MenuZoom60.CheckState = CheckState.Checked
            Case 0.8D
                MenuZoom80.CheckState = CheckState.Checked
            Case 1D
                MenuZoom100.CheckState = CheckState.Checked
            Case 1.2D
                MenuZoom120.CheckState = CheckState.Checked
            Case 1.4D
                MenuZoom140.CheckState = CheckState.Checked
            Case 1.6D
                MenuZoom160.CheckState = CheckState.Checked
            Case Else
                MenuCustomSelect.CheckState = CheckState.Checked
        End Select
        ' Int truncates the percentage, so 1.25 shows 125. Str puts a leading space before a
        ' positive number, which stays in the menu text but is trimmed for the combo box.
        MenuZoom.Text = StringLookup.LookupString(-1790708074) + Str(Int(Me._scale * 100)) + StringLookup.LookupString(-1790728853)

        Me.MenuComboBoxZoom.Text = Trim(Str(Int(Me._scale * 100)))
    End Sub
#End Region

#Region "Parametres - Canvis(Ml/min)"

    Private Sub setNewScaleml(ByVal s1 As Decimal)
        ' There is no range check here, and a zero factor makes the later divisions throw. The
        ' value is copied to _savedAmplitude.
        If Not (s1 = _amplitudeFactor) Then
            Me._amplitudeFactor = s1
            AppGlobals._savedAmplitude = s1
            Refresher.RefreshOptions()
            fillMenuScale_ml()
            Me.fillSignalDisplay()
            fillLabelMostrats()
        End If
    End Sub

    ''' <summary>
    ''' Only 0.25, 0.5 and 1 have menu items. Any other factor leaves all three unchecked.
    ''' </summary>
    Private Sub fillMenuScale_ml()
        MenuAmplitude025.CheckState = CheckState.Unchecked
        MenuAmplitude05.CheckState = CheckState.Unchecked
        MenuAmplitude1.CheckState = CheckState.Unchecked
        Select Case _amplitudeFactor
            Case 0.25D
                MenuAmplitude025.CheckState = CheckState.Checked
            Case 0.5D
                MenuAmplitude05.CheckState = CheckState.Checked
            Case 1D
                MenuAmplitude1.CheckState = CheckState.Checked
        End Select
    End Sub

#End Region

#Region "Menu Visual"

    ''' <summary>
    ''' The four speed handlers pass exactly the values that fillMenuSpeed knows how to check.
    ''' </summary>
    Private Sub menu_setEcg_seleccionSensibilitat400_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTemp400.Click
        Me.setNewSpeed(400)
    End Sub

    Private Sub Menu_setEcg_seleccionSensibilitat200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTemp200.Click
        Me.setNewSpeed(200)
    End Sub

    Private Sub Menu_setEcg_seleccionSensibilitat100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTemp100.Click
        setNewSpeed(100)
    End Sub

    Private Sub Menu_setEcg_seleccionSensibilitat50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTemp50.Click
        setNewSpeed(50)
    End Sub

    ''' <summary>
    ''' The three amplitude handlers pass exactly the factors that fillMenuScale_ml checks.
    ''' </summary>
    Private Sub Menu_setEcg_seleccionSensibilitatMasAltaPg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAmplitude025.Click
        Me.setNewScaleml(0.25D)
    End Sub

    Private Sub Menu_setEcg_seleccionSensibilitatAltaPg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAmplitude05.Click
        Me.setNewScaleml(0.5D)
    End Sub

    Private Sub menu_setEcg_seleccionSensibilitadMediaPg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAmplitude1.Click
        Me.setNewScaleml(1D)
    End Sub

#End Region

#Region "Altres Components"

    ''' <summary>
    ''' Places the header label 80 px above the form's bottom edge. When the event pane is shown, it
    ''' moves up by splitEventPanel's height so it stays above that pane.
    ''' </summary>
    Private Sub setOverLayPosition()
        Label1.Left = Me.Width - Label1.Width - 5
        Label1.Top = Me.Height - 80
        If Not (SplitContainer1.Panel2Collapsed) Then
            Label1.Top = Label1.Top - splitEventPanel.Height
        End If
    End Sub

    ''' <summary>
    ''' Places the sensitivity label 1 px from the left edge, with the same vertical rule as Label1.
    ''' </summary>
    Private Sub setOverLayPositionBottom()
        Label2.Left = 1
        Label2.Top = Me.Height - 80
        If Not (SplitContainer1.Panel2Collapsed) Then
            Label2.Top = Label2.Top - splitEventPanel.Height
        End If
    End Sub

    ''' <summary>
    ''' Toggling the pane changes the split panel's size, so the graph is resized and redrawn before
    ''' the overlay labels are repositioned against the new layout. Unlike sizeControls, this path
    ''' keeps no 2 px margin and does not check the window state.
    ''' </summary>
    Private Sub TogglePanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar5.Click
        SplitContainer1.Panel2Collapsed = Not (SplitContainer1.Panel2Collapsed)
        GraphSheet.Top = Me.PanelInfo.Top + Me.PanelInfo.Height
        GraphSheet.Left = 0
        GraphSheet.Width = SplitContainer1.Panel1.Width
        GraphSheet.Height = SplitContainer1.Panel1.Height - GraphSheet.Top
        Me.fillSignalDisplay()
        setOverLayPosition()
        setOverLayPositionBottom()
    End Sub

    Private Sub menuVisual_showEzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTranslationTable.Click
        My.Forms.FormTable.Show()
    End Sub

    Private Sub menuVisual_refreshLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar8Item4.Click
        Me.sizeControls()
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Captures the graph panel of this form with preview off.
    ''' </summary>
    Private Sub menuVisual_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsPicture.Click
        Dim frm As Form = Me
        Dim ctl As Control = Me.SplitContainer1.Panel1
        Dim preview As Boolean = False
        Dim fileName As String = String.Empty
        SystemHelpers.SaveControlScreenshot(frm, ctl, preview, fileName)
    End Sub

    ''' <summary>
    ''' The print form is moved to the screen origin before the document check. It gets the data and
    ''' is shown only when a record is loaded.
    ''' </summary>
    Private Sub menu_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreview.Click
        Dim preview As FormPrint = My.Forms.FormPrint
        preview.Location = New Point(0, 0)
        If Not AppGlobals._currentDocument Is Nothing Then
            My.Forms.FormPrint.setAllData(AppGlobals._currentDocument)
            My.Forms.FormPrint.Show()
        Else
            MsgBox(StringLookup.LookupString(-1790708094), MsgBoxStyle.Information, StringLookup.LookupString(-1790708108))
        End If
    End Sub

    ''' <summary>
    ''' Each click flips between raw idents and translated text and rebuilds the annotation box from
    ''' the loaded document.
    ''' </summary>
    Private Sub menuOptions_afmDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar8Item2.Click, btnWalk.Click
        _isFiltering = Not (_isFiltering)
        If Not AppGlobals._currentDocument Is Nothing Then
            Me.allEcgOnMemory(AppGlobals._currentDocument)
        End If
    End Sub

#End Region

#Region "Open Files"

    Private Sub menuFitxer_guardaArxivActual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBar8Item1.Click, btnRun.Click
        Me.saveAndChangeFile()
    End Sub

    Private Sub saveAndChangeFile()
        Try
            ' Saving controls are disabled during the save; if saving fails they are re-enabled,
            ' as the record stays on screen.
            MenuBar8Item2.Enabled = False
            btnWalk.Enabled = False
            MenuBar8Item1.Enabled = False
            btnRun.Enabled = False
            ' A looked-up marker string is removed from the content text before it is saved.
            txtContent.Text = txtContent.Text.Replace(StringLookup.LookupString(-1790708136), String.Empty)
            splitEventPanel.Panel2.Enabled = False
            splitCommunicationArea.Panel2.Enabled = False
            ' The save runs before changeVisibility, because the next record replaces
            ' _currentDocument.
            Me.saveCurrentFile()
            Me.changeVisibility()
        Catch ex As Exception
            MessageBox.Show(StringLookup.LookupString(-1790708148) + ex.Message, StringLookup.LookupString(-1790708161), MessageBoxButtons.OK)
            MenuBar8Item2.Enabled = True
            btnWalk.Enabled = True
            MenuBar8Item1.Enabled = True
            btnRun.Enabled = True
        End Try
        ' Panel text errors are ignored, so the two panes below are always re-enabled, whether the
        ' save succeeded or not.
        Try
            Me.setPanelText(txtContent)
        Catch ex As Exception
        End Try
        splitEventPanel.Panel2.Enabled = True
        splitCommunicationArea.Panel2.Enabled = True
    End Sub

    ''' <summary>
    ''' First drops only the current document, not the whole session. Then it loads the next record
    ''' by stage: database when idle, RcboForm when busy. Any other stage leaves the screen empty.
    ''' </summary>
    Private Sub changeVisibility()
        Me.changeRecord_createNewOne(False)
        If AppGlobals.IsStageIdle() Then
            setVisiblyDatabase()
        ElseIf AppGlobals.IsStageBusy() Then
            setVisiblyRCBO()
        End If
    End Sub

    Private Sub setVisiblyDatabase()
        ' An index of -1 means no record is left, which resets the session. If PrepareMessageFile
        ' fails, nothing is loaded and the screen stays cleared.
        Dim record As Integer = AppGlobals._scanState.GetNextIndex()
        If record <> -1 Then
            If ImapHelper.PrepareMessageFile(record, AppGlobals._currentKey, Me) Then
                loadECGFile(AppGlobals._dataFolder + AppGlobals._scanState.GetFileName())
            End If
        Else : Me.changeRecord_createNewOne(True)
        End If
    End Sub

    Private Sub setVisiblyRCBO()
        ' The processed item is moved away before checking for a next one, so it is not offered
        ' again.
        My.Forms.RcboForm.moveProcessedECG()

        If My.Forms.RcboForm.hasNextItem() Then
            My.Forms.RcboForm.displayNextItem()
        Else
            changeRecord_createNewOne(True)
        End If
    End Sub

    ''' <summary>
    ''' With endCase True, the whole session is reset through ResetSession; otherwise only the
    ''' document is cleared. Each fill method is then given Nothing to blank its part, and
    ''' sizeControls lays out and redraws the empty screen.
    ''' </summary>
    Private Sub changeRecord_createNewOne(ByVal endCase As Boolean)
        If endCase = True Then
            AppGlobals.ResetSession()
        Else
            AppGlobals._currentDocument = Nothing
        End If
        fillLabelSiteEcgPacientData(Nothing)
        allEcgOnMemory(Nothing)
        setECGData(Nothing)

        Me.fillSignalDisplay()
        My.Forms.FormPrint.setAllData(Nothing)
        Me.sizeControls()
    End Sub

#End Region

#Region "SaveFile"

    Private Sub saveCurrentFile()
        Dim indexInList As Integer
        Dim filenameOrigin As String = String.Empty
        Dim filenameWork As String = String.Empty

        ' -1 means no pending job yet matches this record.
        indexInList = -1
        ' Makes WaitForSave in loadECGFile wait while this save runs.
        _isSaving = True
        ' The Finally block clears _isSaving on every exit, including the Exit Sub for a missing
        ' key and any exception passed up to saveAndChangeFile.
        Try
            If Not (AppGlobals._currentDocument Is Nothing) Then
                filenameOrigin = AppGlobals._currentDocument.GenerateFileName()
                ' The report is generated under the record's base name. The returned work path is
                ' the file moved below, and the stored name is the base name plus a looked-up
                ' extension.
                filenameWork = Me.GenerateReportPdf(filenameOrigin, False, String.Empty)
                filenameOrigin = filenameOrigin + StringLookup.LookupString(-1790728175)
                Dim FichActual As String
                If Not AppGlobals.IsStageIdle() Then
                    Dim pathArch As String = String.Empty
                    If AppGlobals.IsStageBusy() Then
                        ' When busy, the target folder is taken from AppGlobals.GetPendingValue
                        ' and created if missing. In any other non-idle stage, it is the folder of
                        ' the file last chosen in OpenFileDialog1.
                        pathArch = CStr(AppGlobals.GetPendingValue()(CInt(CDbl(StringLookup.LookupString(-1790726158)) + CDbl(AppGlobals.GetServerName()) + CDbl(StringLookup.LookupString(-1790726158)))))
                        If Not SystemHelpers.DirectoryExists(pathArch) Then
                            SystemHelpers.CreateDirectoryIfMissing(pathArch)
                        End If
                    ElseIf File.Exists(OpenFileDialog1.FileName) Then
                        pathArch = Path.GetDirectoryName(OpenFileDialog1.FileName)
                    End If
                    ' If no target folder exists, the report is not moved or counted, but the
                    ' session is still reset.
                    If Directory.Exists(pathArch) Then
                        ' An existing file with the same name is deleted first, so the move does
                        ' not hit a file already at the destination.
                        If SystemHelpers.FileExists(pathArch + StringLookup.LookupString(-1790726158) + filenameOrigin) Then
                            File.Delete(pathArch + StringLookup.LookupString(-1790726158) + filenameOrigin)
                        End If
                        SystemHelpers.MoveFile(filenameWork, Trim(pathArch + StringLookup.LookupString(-1790726158) + filenameOrigin))
                        Licensing.CountUsage(filenameOrigin)
                    End If
                    Me.changeRecord_createNewOne(True)
                Else
                    If AppGlobals._currentKey Is Nothing Or AppGlobals._currentKey = String.Empty Then Exit Sub
                    Dim i1 As Integer = 0
                    ' The loop does not stop at a match, so the last job with the same file name
                    ' and record id wins. The key must parse as a number for CDbl.
                    While i1 <= (AppGlobals._pendingJobs.Count - 1)
                        If AppGlobals._pendingJobs(i1).FileName = filenameOrigin And AppGlobals._pendingJobs(i1).RecordId = CDbl(AppGlobals._currentKey) Then
                            indexInList = i1
                        End If
                        i1 = i1 + 1

                    End While
                    ' Idle saves go to a folder under the application's startup path, which is
                    ' created on first use.
                    FichActual = Trim(Application.StartupPath + StringLookup.LookupString(-1790708179))

                    If Not (New DirectoryInfo(FichActual).Exists) Then
                        Directory.CreateDirectory(FichActual)
                    End If

                    If SystemHelpers.FileExists(FichActual + StringLookup.LookupString(-1790726158) + filenameOrigin) Then
                        File.Delete(FichActual + StringLookup.LookupString(-1790726158) + filenameOrigin)
                    End If

                    ' File.Move fails if the destination exists, which is why the same name was
                    ' deleted just above.
                    File.Move(filenameWork, FichActual + StringLookup.LookupString(-1790726158) + filenameOrigin)
                    ' A matching job gets the current note and document in place. Otherwise a new
                    ' job is built from the centre lookup's first two fields and added, and the
                    ' outbox list is refreshed. If the lookup returns Nothing, the file is moved
                    ' but no job is queued.
                    If (indexInList <> -1) Then
                        AppGlobals._pendingJobs(indexInList).Note = txtContent.Text
                        AppGlobals._pendingJobs(indexInList).Ecg = AppGlobals._currentDocument
                    Else
                        Dim idList() As String = CentralService.LookupCenter(AppGlobals._serviceName, AppGlobals._currentKey)
                        If Not idList Is Nothing Then
                            Dim tratFl As New PendingJob(AppGlobals._currentDocument, filenameOrigin, idList(0), idList(1), AppGlobals._currentKey, AppGlobals._scanState.GetFileName(), txtContent.Text)
                            AppGlobals._pendingJobs.Add(tratFl)
                            Me.RefreshOutboxList()
                        End If
                    End If
                End If
                ' The print form is hidden and this form brought forward after either branch, and
                ' messages are pumped so the change paints at once.
                My.Forms.FormPrint.Hide()
                Me.BringToFront()
                SystemHelpers.ProcessMessages()
            End If
        Finally
            _isSaving = False
        End Try
    End Sub

#End Region

End Class
