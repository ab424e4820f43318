Imports System.Drawing.Imaging
Imports SignalDisplay
Imports SylaNix

Public Class SylaNixDocumentTests

    ' The element name a lookup token stands for: the text before its bar, as its XPath union reads.
    Private Shared Function Node(ByVal id As Integer) As String
        Return StringLookup.LookupString(id).Split("|"c)(0)
    End Function

    Private Shared Function Plot(ByVal doc As DocumentInfo, Optional ByVal kind As SeriesPlotter.PlotKind = SeriesPlotter.PlotKind.Split, Optional ByVal sampleRate As Short = 200, Optional ByVal pixelScale As Decimal = 4D) As Bitmap
        Dim sheet As New GraphSheet With {.Size = New Size(400, 300)}
        ' 25 mm/s and 10 mm/mV at 4 units a square; the first touch of AppGlobals shows the refusal.
        RefusalBox.Dismiss(Sub() SeriesPlotter.PlotGraph(sheet, doc.Signals, doc.LeadNames, kind, 25, 10, sampleRate, False, 1D, pixelScale))
        Dim file As String = Path.GetTempFileName()
        sheet.SaveBitmap(file, ImageFormat.Png)
        Using loaded As New Bitmap(file)
            Plot = New Bitmap(loaded)
        End Using
        IO.File.Delete(file)
    End Function

    Private Shared Function HasInk(ByVal bmp As Bitmap, ByVal x0 As Integer, ByVal x1 As Integer, ByVal y0 As Integer, ByVal y1 As Integer, ByVal test As Func(Of Color, Boolean)) As Boolean
        For x As Integer = x0 To x1
            For y As Integer = y0 To y1
                If test(bmp.GetPixel(x, y)) Then Return True
            Next
        Next
        Return False
    End Function

    ' The parser's marker, a span it cuts out before parsing (here text that is no XML), a token it
    ' shortens by 11 characters, and the record node. Attribute names can't hold the tokens' bar, so
    ' the file carries no values; the record's name is its file name.
    Friend Shared Function WriteEcgFile(ByVal file As String) As String
        IO.File.WriteAllText(file, "<r><!--" & StringLookup.LookupString(-1790730335) & "--><!--" & StringLookup.LookupString(-1790707132) &
                             "--> <<no xml>> <!--" & StringLookup.LookupString(-1790707148) & "--><!--" & StringLookup.LookupString(-1790707173) &
                             "--><" & Node(-1790707191) & "/></r>")
        Return Path.GetFileNameWithoutExtension(file)
    End Function

    <Fact>
    Public Sub ReportFileLoadsThroughTheReaderAndPlots()
        Dim file As String = Path.Combine(Path.GetTempPath(), "docs_record.txt")
        WriteEcgFile(file)
        Dim doc As DocumentInfo = New EcgFileReader(file).EcgRead()
        IO.File.Delete(file)
        Assert.NotNull(doc)
        Assert.Equal("docs_record", doc.ecgFileName)
        Assert.Empty(doc.LeadNames)
        ' No channel in the file: the grid is drawn (major lines 255,192,192) and no curve.
        Dim bmp As Bitmap = Plot(doc)
        Assert.True(HasInk(bmp, 0, 399, 0, 299, Function(c) c.R = 255 AndAlso c.G = 192 AndAlso c.B = 192))
        Assert.False(HasInk(bmp, 0, 399, 0, 299, Function(c) c.A = 255 AndAlso c.R < 60 AndAlso c.G < 60))
    End Sub

    <Fact>
    Public Sub FileOfNeitherFormatGivesTheReadersErrorText()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "<ecg/>")
        Dim reader As New EcgFileReader(file)
        Assert.Null(reader.EcgRead())
        Assert.Equal(StringLookup.LookupString(-1790737743), reader.GetErrorText())
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ChannelsBecomeTheSignalsAndLeadNamesThePlotterDraws()
        ' As LoadEcg leaves them: one entry per lead with its samples, and the second sequences,
        ' here fewer than the leads.
        Dim doc As New DocumentInfo()
        For Each lead As String In {"I", "II"}
            doc.wichtig_ch.Add(New ChannelEntry With {.sh_ID = lead, .sh_ChPara = String.Join(" ", Enumerable.Repeat("5", 1000))})
        Next
        doc.wichtig_sh.Add(New ChannelEntry With {.sh_ChPara = "1 2"})
        EcgXmlImporter.BuildSampleArrays(doc)
        ' Each row gets one slot more than its samples, left at 0.
        Assert.Equal(1001, doc.Signals(0).Length)
        Assert.Equal(0, doc.Signals(1)(1000))
        Assert.Equal(New String() {"I", "II"}, doc.LeadNames)
        Dim bmp As Bitmap = Plot(doc)
        ' Two rows, 100 units apart: lead I near y 31 px, lead II near y 67 px, each labelled 30 px above.
        Assert.True(HasInk(bmp, 100, 100, 28, 34, Function(c) c.A = 255 AndAlso c.R < 60 AndAlso c.G < 60 AndAlso c.B < 60))
        Assert.True(HasInk(bmp, 100, 100, 64, 70, Function(c) c.A = 255 AndAlso c.R < 60 AndAlso c.G < 60 AndAlso c.B < 60))
        Assert.True(HasInk(bmp, 8, 40, 37, 50, Function(c) c.B > 100 AndAlso c.R < 100 AndAlso c.G < 100))
        ' Twelve leads with two rhythm strips below them, at 400 Hz and a unit a square.
        For Each lead As String In {"III", "aVR", "aVL", "aVF", "V1", "V2", "V3", "V4", "V5", "V6"}
            doc.wichtig_ch.Add(New ChannelEntry With {.sh_ID = lead, .sh_ChPara = String.Join(" ", Enumerable.Repeat("5", 1000))})
        Next
        EcgXmlImporter.BuildSampleArrays(doc)
        bmp = Plot(doc, SeriesPlotter.PlotKind.Blank, 400, 1D)
        ' The strips (near y 228 and 261 px) end where the leads do, near x 184 px.
        Assert.True(HasInk(bmp, 100, 100, 215, 270, Function(c) c.A = 255 AndAlso c.R < 60 AndAlso c.G < 60 AndAlso c.B < 60))
        Assert.False(HasInk(bmp, 250, 350, 215, 270, Function(c) c.A = 255 AndAlso c.R < 60 AndAlso c.G < 60 AndAlso c.B < 60))
    End Sub
End Class
