''' <summary>
''' Tests the ccPDFCreator library in three parts: PDFGenerator, which InitPDF must first unlock
''' with the password read from the library's own resources; the lower-level PdfDocument calls, made
''' in the order InitPDF, LoadImage, InsertEmptyPage, InsertImageItem, EndPage and ClosePDF; and
''' TextUtils.SplitText. Input bitmaps and output PDFs go to temp paths with GUID names. Each output
''' is checked as text: Inflated reads the file as Latin-1 and appends every Flate stream
''' decompressed, so regexes can match dictionaries, drawing operators and info strings, while byte
''' offsets still equal string indexes for the xref check.
''' </summary>
Public Class PdfTests
    ''' <summary>
    ''' Code page 28591 maps each byte to the character of the same code, so binary stream data
    ''' round-trips through GetString and GetBytes, and a byte offset is a string index.
    ''' </summary>
    Private Shared ReadOnly Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)
    ' The library's own expected password, as the licence gate asks for it.
    Private Shared ReadOnly Pass As String = ccPDFCreator.StringResources.GetString(1378963668)

    Private Shared Function Bmp(ByVal w As Integer, ByVal h As Integer, ByVal c As Color) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".bmp")
        Using b As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(c)
            End Using
            b.Save(file, Imaging.ImageFormat.Bmp)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Only a unique path is built and no file is created, so a test can check that nothing was
    ''' written there.
    ''' </summary>
    Private Shared Function NewPdf() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
    End Function

    ' The file as Latin-1 text, followed by every FlateDecode stream inflated.
    Private Shared Function Inflated(ByVal file As String) As String
        Dim raw As String = Latin1.GetString(IO.File.ReadAllBytes(file))
        Dim all As New Text.StringBuilder(raw)
        ' Singleline lets the lazy group span newlines in the binary data; it stops at the first
        ' newline followed by endstream.
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(raw, "FlateDecode[^>]*>>\nstream\n(.*?)\nendstream", Text.RegularExpressions.RegexOptions.Singleline)
            Dim data() As Byte = Latin1.GetBytes(m.Groups(1).Value)
            ' The first two bytes are the zlib header, which DeflateStream does not read; the
            ' trailing checksum is never reached.
            Using r As New StreamReader(New IO.Compression.DeflateStream(New MemoryStream(data, 2, data.Length - 2), IO.Compression.CompressionMode.Decompress), Latin1)
                all.Append(r.ReadToEnd())
            End Using
        Next
        Return all.ToString()
    End Function

    ' cp1252 has these characters in 0x80-0x9F, where PDFDocEncoding has others.
    Private Shared ReadOnly Title As String = "Relatório ECG – Açaí €", Author As String = "Zoë " & ChrW(&H201C) & "Åström" & ChrW(&H201D)

    ''' <summary>
    ''' Each pair of hex digits becomes one byte, decoded as big-endian UTF-16, so "00410042" gives
    ''' "AB"; callers pass the hex without its FEFF mark.
    ''' </summary>
    Private Shared Function Utf16(ByVal hex As String) As String
        Dim bytes(hex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = Convert.ToByte(hex.Substring(2 * i, 2), 16)
        Next
        Return Text.Encoding.BigEndianUnicode.GetString(bytes)
    End Function

    <Fact>
    Public Sub CreateECGPdfWritesOneLandscapePageWithTextsImagesAndInfo()
        Dim pdf As String = NewPdf(), gen As New ccPDFCreator.PDFGenerator
        ' InitPDF gives 0 for the right password and -1 for a wrong one.
        Assert.Equal(0, gen.InitPDF("", Pass))
        gen.CreateECGPdf(pdf, Bmp(120, 60, Color.Red), "Clinic", "Ana", "Admin", "c1" & vbCrLf & "c2" & vbCrLf & "c3" & vbCrLf & "c4" & vbCrLf & "c5" & vbCrLf & "c6",
                         "Report", "Dr. Silva", Bmp(189, 151, Color.Blue), Title, Author, "ECG", True, False, False, False)
        Dim doc As String = Inflated(pdf)
        ' \b keeps "/Type /Pages" from counting, so exactly one page object must exist.
        Assert.Single(Text.RegularExpressions.Regex.Matches(doc, "/Type /Page\b"))
        ' 841.89 by 595.28 points is A4 in landscape.
        Assert.Contains("/MediaBox [0 0 841.89 595.28]", doc)
        For Each t As String In {"(ECG)", "(Clinic)", "(Ana)", "(Admin)", "(c5)", "(Report)", "(Dr. Silva)"}
            Assert.Contains(t, doc)
        Next
        ' ClinicData keeps at most 5 lines.
        Assert.DoesNotContain("(c6)", doc)
        Assert.Contains("/Width 120 /Height 60 /ColorSpace /DeviceRGB", doc)
        Assert.Contains("/Width 189 /Height 151 /ColorSpace /DeviceGray", doc)
        ' The signature, about 5 x 4 cm, is scaled down to the slot's height of 2.1 cm.
        Dim sign = Text.RegularExpressions.Regex.Match(doc, "q [\d.]+ 0 0 ([\d.]+) [\d.]+ [\d.]+ cm /Im2 Do Q")
        ' The fourth number of the cm matrix is the drawn height: 2.1 * 72 / 2.54 = 59.53 points,
        ' compared to two decimals.
        Assert.Equal(2.1 * 72 / 2.54, Double.Parse(sign.Groups(1).Value, Globalization.CultureInfo.InvariantCulture), 2)
        ' Info strings are UTF-16BE text strings, so they read back as given.
        Dim info = Text.RegularExpressions.Regex.Match(doc, "/Title <FEFF(\w*)> /Author <FEFF(\w*)>")
        Assert.Equal(Title, Utf16(info.Groups(1).Value))
        Assert.Equal(Author, Utf16(info.Groups(2).Value))
        ' Every xref entry points at its object.
        Dim raw As String = Latin1.GetString(IO.File.ReadAllBytes(pdf))
        ' The number after startxref is the table's byte offset, which Latin-1 makes a valid
        ' string index.
        Dim xref As Integer = CInt(Text.RegularExpressions.Regex.Match(raw, "startxref\n(\d+)").Groups(1).Value)
        Assert.StartsWith("xref", raw.Substring(xref))
        ' Only in-use entries match; the free entry of object 0 is skipped, so entries(i) belongs
        ' to object i + 1.
        Dim entries = Text.RegularExpressions.Regex.Matches(raw.Substring(xref), "(\d{10}) 00000 n")
        For i As Integer = 0 To entries.Count - 1
            Assert.StartsWith((i + 1) & " 0 obj", raw.Substring(CInt(entries(i).Groups(1).Value)))
        Next
    End Sub

    <Fact>
    Public Sub CreatePdfPlacesItsImageTopDownInCm()
        Dim pdf As String = NewPdf(), gen As New ccPDFCreator.PDFGenerator
        gen.InitPDF("", Pass)
        ' A centimetre is 72 / 2.54 = 28.346 points, so 28 cm gives 793.701, 18 cm 510.236, the 1
        ' cm left edge 28.346 and the 2 cm bottom 56.693.
        gen.CreatePdf(pdf, Bmp(30, 20, Color.Green), "Title", "Author", False, False, False)
        ' 28 x 18 cm with its top edge at y = 20 cm, so its bottom at 2 cm.
        Assert.Contains("q 793.701 0 0 510.236 28.346 56.693 cm /Im1 Do Q", Inflated(pdf))
    End Sub

    <Fact>
    Public Sub WrongPasswordWritesNoFile()
        Dim pdf As String = NewPdf(), gen As New ccPDFCreator.PDFGenerator
        ' With the gate closed, the CreateECGPdf call that follows must leave no file behind.
        Assert.Equal(-1, gen.InitPDF("", "wrong"))
        gen.CreateECGPdf(pdf, Bmp(10, 10, Color.Red), "", "", "", "", "", "", "", "", "", "", True, False, False, False)
        Assert.False(IO.File.Exists(pdf))
    End Sub

    <Fact>
    Public Sub MissingImageFileRegistersNothing()
        ' w and h start at -1, so the check below shows that LoadImage wrote them back.
        Dim pdf As String = NewPdf(), doc As New ccPDFCreator.PdfDocument, w As Integer = -1, h As Integer = -1
        doc.InitPDF(pdf)
        ' Appending ".bmp" to a fresh temp name gives a path that does not exist.
        doc.LoadImage("k", NewPdf() & ".bmp", ccPDFCreator.PdfDocument.ColorMode.Rgb, w, h)
        doc.InsertEmptyPage()
        doc.InsertImageItem("k", 1, 20, 5, 5)
        doc.EndPage()
        doc.ClosePDF()
        ' Both sizes written back as 0 sum to 0; both left at -1 would give -2.
        Assert.Equal(0, w + h)
        Dim text As String = Inflated(pdf)
        Assert.DoesNotContain("/Subtype /Image", text)
        Assert.DoesNotContain(" Do", text)
    End Sub

    <Fact>
    Public Sub SplitTextGivesNothingForEmptyText()
        ' Empty text gives Nothing, not an empty array.
        Assert.Null(ccPDFCreator.TextUtils.SplitText("", 10))
    End Sub

    <Fact>
    Public Sub SplitTextJoinsFieldsBelowTheLimitAndNeverSplitsOne()
        Dim sep As String = ccPDFCreator.StringResources.GetString(1378961410)
        ' Fields stay joined while they fit: "ab" and "cd" share a line, but one letter more,
        ' "cde", starts a new one; the ten-letter field is over the limit yet is kept whole.
        Assert.Equal(New String() {"ab" & sep & "cd", "efghijklmn"}, ccPDFCreator.TextUtils.SplitText("ab" & sep & "cd" & sep & "efghijklmn", 5))
        Assert.Equal(New String() {"ab", "cde"}, ccPDFCreator.TextUtils.SplitText("ab" & sep & "cde", 5))
    End Sub
End Class
