''' <summary>
''' Fills a print preview form with patient details, report text, clinical measurements and a
''' plotted signal graph, and keeps plain-text copies in printReport, printAdmin and printClinic.
''' Each time the form becomes visible, setVisibleChanged reloads everything from
''' AppGlobals._currentDocument through setAllData. It then sizes the graph, writes the scale
''' caption, loads the signer's name and signature image, and plots the graph again. zoomFactor and
''' scaleAmplitude are shared by the scale caption and the plotting calls, so changing either one
''' changes both.
''' </summary>
Public Class FormPrint

    ''' <summary>
    ''' With 200, the scale caption works out to 1000 / 200 * 5 = 25 mm/s, and the same value is
    ''' passed to both PlotGraph calls.
    ''' </summary>
    Private zoomFactor As Short = 200
    ''' <summary>
    ''' Gives 1 / 0.5 * 5 = 10 ad/mV in the caption, and 0.5 / 0.5 = 1 as the amplitude argument of
    ''' the blank plot.
    ''' </summary>
    Private scaleAmplitude As Decimal = 0.5D
    ''' <summary>
    ''' Plain-text versions of the report, patient block and clinical block, rebuilt on every
    ''' setAllData call.
    ''' </summary>
    Public printReport, printAdmin, printClinic As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The print strings are cleared first because setInfo only appends to printAdmin. With
    ''' Nothing, the labels show only their headers, printReport and printAdmin stay empty, and
    ''' printClinic is " - ".
    ''' </summary>
    Public Sub setAllData(ByVal result_analysis As DocumentInfo)

        printReport = String.Empty
        printAdmin = String.Empty
        printClinic = String.Empty

        setReport(result_analysis)
        setInfo(result_analysis)
        setClinic(result_analysis)

        If result_analysis IsNot Nothing Then
            setGraph(1)
        End If
    End Sub

    Private Sub setInfo(ByVal e As DocumentInfo)
        NameLabel.Text = AppGlobals.Resources.GetString("Paciente") + ": "
        IdLabel.Text = AppGlobals.Resources.GetString("Identificação") + ": "
        SexLabel.Text = AppGlobals.Resources.GetString("Sexo") + ": "
        AgeLabel.Text = AppGlobals.Resources.GetString("Idade") + ": "
        DateTimeLabel.Text = AppGlobals.Resources.GetString("QH_QTC") + ": "

        If e IsNot Nothing Then
            NameLabel.Text += e.PatientName
            IdLabel.Text += e.ID
            SexLabel.Text += e.Sex
            AgeLabel.Text += e.Age.ToString

            Dim datetime As String = e.Info.DateTimeText
            ' Takes the first four characters, then two-character groups at offsets 4, 6, 8 and
            ' 10, so "123456789012" becomes "1234/56/78 - 90:12". A non-empty text shorter than 12
            ' characters makes Substring throw.
            If Not (datetime Is Nothing Or datetime = String.Empty) Then
                DateTimeLabel.Text += datetime.Substring(0, 4) + "/" + datetime.Substring(4, 2) + "/" + datetime.Substring(6, 2) + " - " + datetime.Substring(8, 2) + ":" + datetime.Substring(10, 2)
            End If

            'PRINT_INFO
            If e.ID <> String.Empty Then
                ' The ID line is added only when an ID is present; this assignment overwrites
                ' printAdmin, which setAllData has just emptied.
                printAdmin = AppGlobals.Resources.GetString("Identificação") + ": " + e.ID + vbCrLf
            End If

            printAdmin = printAdmin + AppGlobals.Resources.GetString("Sexo") + ": " + e.Sex + ", " + _
                         AppGlobals.Resources.GetString("Idade") + ": " + e.Age.ToString + vbCrLf

            ' Appends the finished date label, including its localized header, rather than the raw
            ' DateTimeText.
            printAdmin += DateTimeLabel.Text

        End If
    End Sub

    Private Sub setReport(ByVal e As DocumentInfo)
        ReportTextBox.Text = String.Empty
        If e IsNot Nothing Then
            ReportTextBox.ReadOnly = False
            ' The report text comes from FrmMain's txtContent, not from the document. ReadOnly is
            ' lifted only for the moment it takes to write.
            ReportTextBox.Text = My.Forms.FrmMain.txtContent.Text
            ReportTextBox.AppendText(String.Empty)
            ReportTextBox.ReadOnly = True
        End If

        ' Copies whatever the text box holds, so printReport is empty when there is no document.
        printReport = ReportTextBox.Text
    End Sub

    Private Sub setClinic(ByVal e As DocumentInfo)
        ClinicFieldLabel1.Text = AppGlobals.Resources.GetString("PR/PQ") + ": "
        ClinicFieldLabel2.Text = AppGlobals.Resources.GetString("QRS") + ": "
        ClinicFieldLabel3.Text = AppGlobals.Resources.GetString("Fc-E") + ": "
        ClinicFieldLabel4.Text = AppGlobals.Resources.GetString("Fc-D") + ": "
        ClinicFieldLabel5.Text = AppGlobals.Resources.GetString("Rel_R-R") + ": "

        ClinicHeLabel.Text = " - "
        ClinicMultiValueLabel.Text = " - "
        ClinicHmLabel.Text = " - "
        ClinicValueLabel.Text = " - "
        ClinicIntervalLabel.Text = " - "

        'PRINT
        printClinic = " - "
        If e IsNot Nothing Then
            ' The label names differ from their headers, so the PR/PQ row shows RR in ms. The
            ' print lines below reuse the label text, which keeps the printed output the same as
            ' the screen.
            ClinicHeLabel.Text = e.Info.RR.ToString + " ms"
            ClinicMultiValueLabel.Text = e.Info.QTi.ToString + "/" + e.Info.QT_QTc.ToString + "/" + e.Info.QTd.ToString
            ClinicHmLabel.Text = e.Info.HR_E.ToString + " bpm"
            ClinicValueLabel.Text = e.Info.HR_D.ToString + " bpm"
            ClinicIntervalLabel.Text = e.Info.RR_D.ToString + "/" + e.Info.RR_E.ToString + " bpm"

            printClinic = AppGlobals.Resources.GetString("PR/PQ") + ": " + ClinicHeLabel.Text + vbCrLf
            printClinic += AppGlobals.Resources.GetString("QRS") + ": " + ClinicMultiValueLabel.Text + vbCrLf
            printClinic += AppGlobals.Resources.GetString("Fc-E") + ": " + ClinicHmLabel.Text + vbCrLf
            printClinic += AppGlobals.Resources.GetString("Fc-D") + ": " + ClinicValueLabel.Text + vbCrLf
            printClinic += AppGlobals.Resources.GetString("Rel_R-R") + ": " + ClinicIntervalLabel.Text
        End If
    End Sub

    Private Sub setGraphSize()
        ' Sizing is skipped while minimized, so the graph keeps its last size.
        If WindowState = Windows.Forms.FormWindowState.Minimized Then Exit Sub

        SignalGraph.Top = GraphSplitContainer.Top
        SignalGraph.Left = 0
        SignalGraph.Width = GraphSplitContainer.Panel1.Width
        ' The height fills Panel1 minus the top offset.
        SignalGraph.Height = GraphSplitContainer.Panel1.Height - SignalGraph.Top

    End Sub

    Private Sub setScale()
        ' Str puts a leading space before positive numbers, which gives " 25 mm/s -  10 ad/mV"
        ' with the defaults.
        BottomScaleLabel.Text = Str(1000 / zoomFactor * 5) + " mm/s - " + Str(1D / scaleAmplitude * 5D) + " ad/mV"
    End Sub

    Private Sub setSignStandard()
        DoctorLabel.Text = AppGlobals.Resources.GetString("Médico") + ": " + AppGlobals._currentUserRecord.SignName
        InstitutionLabel.Text = AppGlobals._defaultLabel
        If Not AppGlobals._currentUserRecord.ImageData Is Nothing Then
            ' The image is decoded only when there are more than 100 bytes; otherwise the current
            ' picture stays.
            If AppGlobals._currentUserRecord.ImageData.Length > 100 Then
                Dim strmTmp As New IO.MemoryStream(AppGlobals._currentUserRecord.ImageData)
                SignaturePicture.Image = Bitmap.FromStream(strmTmp)
            End If
        End If
    End Sub

    Private Sub FormPrint_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        setVisibleChanged()
    End Sub

    Private Sub setVisibleChanged()
        ' Reloading happens only when the form is shown; hiding it changes nothing.
        If Me.Visible = True Then
            setAllData(AppGlobals._currentDocument)
            setGraphSize()
            setScale()
            setSignStandard()
            setGraph(1)
        End If
    End Sub

    Private Sub setGraph(Optional ByVal page As Decimal = 1D)
        ' Without a document, an empty DocumentInfo is plotted as a blank grid at a fixed rate of
        ' 1000 and resolution of 400.
        If AppGlobals._currentDocument Is Nothing Then
            'CONSTRUCTOR SIGNALSDISPLAY
            SeriesPlotter.PlotGraph(SignalGraph, New DocumentInfo().Data, New DocumentInfo().LeadNames, SeriesPlotter.PlotKind.Blank, 1000, 400, zoomFactor, False, CDec(0.5 / scaleAmplitude), 1D)
            Exit Sub
        End If

        Dim checkFilters As Boolean = False
        Dim data2DArray()() As Short

        ' Denoising only runs for filter modes 2 or 3 with a nonzero _denoiseModel, and it works on
        ' the array from CloneJaggedArray rather than on the document's Data.
        If (AppGlobals._filterMode = 2 Or AppGlobals._filterMode = 3) And AppGlobals._denoiseModel <> 0 And Not IsNothing(AppGlobals._currentDocument) Then
            data2DArray = SystemHelpers.CloneJaggedArray(AppGlobals._currentDocument.Data)
            EcgNative.DenoiseWithDefault(data2DArray, AppGlobals._denoiseModel)
            checkFilters = True
        Else
            data2DArray = AppGlobals._currentDocument.Data
        End If

        ' checkFilters tells PlotGraph whether denoised data is being drawn. CShort throws
        ' OverflowException if the sample rate or resolution exceeds 32767.
        SeriesPlotter.PlotGraph(SignalGraph, data2DArray, AppGlobals._currentDocument.LeadNames, SeriesPlotter.PlotKind.Signals, CShort(AppGlobals._currentDocument.Info.SampleRate), CShort(AppGlobals._currentDocument.Info.Resolution), zoomFactor, checkFilters, 1D, 1D)

    End Sub

    Private Sub FormPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The title is set once on load, while all other labels are reset every time the form is
        ' shown.
        TitleLabel.Text = AppGlobals.Resources.GetString("Relatório de Exame")
    End Sub
End Class
