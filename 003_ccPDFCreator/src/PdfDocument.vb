''' <summary>
''' Writes a PDF 1.4 file bit by bit through one binary file handle. InitPDF writes the header and
''' keeps object numbers 1 to 3 free. Images and page or template content streams go to disk as
''' objects as soon as they are loaded or ended. Drawing calls add operators to a text buffer for
''' the open page, and ClosePDF then writes the fonts, the shared resources, the page dictionaries,
''' the page tree, the outlines, the catalog, the info, the xref and the trailer. The uObjects table
''' of byte offsets ties all writes together, so the order is InitPDF, then fonts, images and pages,
''' then ClosePDF once. Positions are given in cm from the bottom-left corner, shifted by the
''' margin.
''' </summary>
Module ZLibNative
    ''' <summary>
    ''' Gives the worst-case compressed size for srcLen bytes. Size the destination buffer with it
    ''' so compress cannot run out of room.
    ''' </summary>
    Declare Function compressBound Lib "ZLibWAPI.dll" (ByVal srcLen As Integer) As Integer
    ''' <summary>
    ''' Buffer addresses are passed as 32-bit Integers, so buffers must be pinned and the process
    ''' must be 32-bit. destLen goes in as the buffer capacity and comes back as the bytes written.
    ''' A zero return means success.
    ''' </summary>
    Declare Function compress Lib "ZLibWAPI.dll" (ByVal dest As Integer, ByRef destLen As Integer, ByVal src As Integer, ByVal srcLen As Integer) As Integer
End Module

Partial Friend NotInheritable Class PdfDocument

    ''**************************************************************
    ''********************* G L O B A L S **************************
    ''**************************************************************

    Public DocumentTitle As String
    ''' <summary>
    ''' File number taken from FreeFile in InitPDF. Every Put, FilePut and Seek uses it, so nothing
    ''' can be written before InitPDF.
    ''' </summary>
    Private intFileHandle As Short
    Private strFilePath As String
    Private uPageSettings As PageSettings
    Private sngPageWidth As Single
    Private sngPageHeight As Single
    Private uOutlines As OutlineTree
    ''' <summary>
    ''' Offsets(n) is the 0-based byte offset of object n, and Count is the highest number handed
    ''' out. Index 0 stays unused because xref entry 0 is the free-list head.
    ''' </summary>
    Private uObjects As ObjectTable
    Private intCurrentFont As Short
    Private sngFontSize As Single
    Private strOutputFile As String
    ''' <summary>
    ''' Gates Emit: while it is False, drawing operators are dropped, but the state setters still
    ''' store their values.
    ''' </summary>
    Private blnPageOpen As Boolean
    Private blnZipped As Boolean
    ''' <summary>
    ''' Content operators of the open page or template, one per line. BeginStream clears it, and
    ''' EndPage or EndTemplate writes it out.
    ''' </summary>
    Private strStream As String
    Private strResource As String
    Private strFontName As String
    Private strAuthor As String
    Private strSubject As String
    Private strKeywords As String
    Private intPageCount As Short
    Private intImageCount As Short
    Private intFontCount As Short
    Private lngStartPos As Integer
    Private lngLength As Integer
    Private intFontAttrib As Short
    Private sngCurrentX As Single
    Private sngCurrentY As Single
    Private sngScaleFactor As Single
    ''' <summary>
    ''' Parallel to uFonts. Index i is the key of resource font /F(i+1), and Array.IndexOf finds the
    ''' first match, so with duplicate keys the font registered first wins.
    ''' </summary>
    Private strFontNames() As String
    ''' <summary>
    ''' Index i becomes resource name /Im(i+1). InsertImageItem searches from the end, so with
    ''' duplicate keys the image loaded last is drawn.
    ''' </summary>
    Private uImages() As ImageEntry
    Private uFonts() As PageEntry

    ''**************************************************************
    ''********************* I N I T I A L I Z E ********************
    ''**************************************************************

    Public Sub New()
        MyBase.New()
        Initialize()
    End Sub

    ''' <summary>
    ''' One registered font: its standard base font name, its style value and its per-code widths
    ''' used to measure text.
    ''' </summary>
    Private Structure PageEntry
        Public _baseFont As String
        Public _flags As Byte
        Public _revision As Byte
        Public _family As String
        ''' <summary>
        ''' Bounds 0 to 255 give one width per single-byte character code. The attribute does not
        ''' allocate the array.
        ''' </summary>
        <VBFixedArray(255)> Public _glyphWidths() As Integer
        ''' <summary>
        ''' Set only in ClosePDF, when the font dictionary is finally written.
        ''' </summary>
        Public _objectNumber As Integer

        ''' <summary>
        ''' Call this on every new entry before indexing _glyphWidths, which starts as Nothing.
        ''' </summary>
        Public Sub AllocateGlyphWidths()
            ReDim _glyphWidths(255)
        End Sub
    End Structure

    ''**************************************************************
    ''********************* E X P O R T S **************************
    ''**************************************************************
    Public Enum ColorMode As Integer
        Rgb = 0
        pdfGrayScale = 1
    End Enum

    ''' <summary>
    ''' A loaded image. Its ObjectNumber refers to an image stream already on disk.
    ''' </summary>
    Private Structure ImageEntry
        Public _imagePath As String
        Public _imageInfo As ImageInfo
    End Structure

    ''**************************************************************
    ''********************* W R I T E R ****************************
    ''**************************************************************

    Public Structure PageSettings
        Public Const PDF_Portrait As Short = 0
        Public Const PDF_Landscape As Short = 1
        Public Orientation As Short
        Public Margin As Single
        Public TextColorMode As Short
        Public Visibility As Short
        Public EmbedFonts As Boolean
    End Structure

    Public Structure OutlineTree
        Public Const CM_Regular As Short = 0
        Public Titles() As String
        Public Pages() As Integer
        Public Count As Integer
    End Structure

    Public Structure ObjectTable
        Public Const PDF_Visible As Short = 0
        Public Offsets() As Integer
        Public Count As Integer
    End Structure

    Public Structure ImageInfo
        Public Const PDF_Background As Short = 0
        Public Key As String
        Public Width As Integer
        Public Height As Integer
        Public Mode As ColorMode
        Public ObjectNumber As Integer
    End Structure

    ' Text alignment.
    Public Enum FontStyle As Integer
        PDF_AlignLeft = 0
        PDF_AlignRight = 1
        PDF_AlignCenter = 2
    End Enum

    ' Font style: regular, bold, italic, bold italic.
    Public Enum ImageFormat As Integer
        PDF_AlignLeft_Top = 0
        PDF_AlignRight_Top = 1
        PDF_AlignLeft_Hoch = 2
        PDF_AlignRight_Hoch = 3
    End Enum

    Public Enum ShapeKind As Integer
        PDF_Draw = 0
        PDF_Fill = 1
        PDF_DrawStroke = 2
    End Enum

    ' Helvetica and Helvetica-Bold widths (AFM, 1/1000 em) of the WinAnsi codes 32 to 255.
    Private Const HelveticaWidths As String = "278,278,355,556,556,889,667,191,333,333,389,584,278,333,278,278,556,556,556,556,556,556,556,556,556,556,278,278,584,584,584,556,1015,667,667,722,722,667,611,778,722,278,500,667,556,833,722,778,667,778,722,667,611,722,667,944," &
        "667,667,611,278,278,278,469,556,333,556,556,500,556,556,278,556,556,222,222,500,222,833,556,556,556,556,333,500,278,556,500,722,500,500,500,334,260,334,584,0,556,0,222,556,333,1000,556,556,333,1000,667,333,1000,0,611,0," &
        "0,222,222,333,333,350,556,1000,333,1000,500,333,944,0,500,667,278,333,556,556,556,556,260,556,333,737,370,556,584,333,737,333,400,584,333,333,333,556,537,278,333,333,365,556,834,834,834,611,667,667,667,667,667,667,1000,722," &
        "667,667,667,667,278,278,278,278,722,722,778,778,778,778,778,584,778,722,722,722,722,667,667,611,556,556,556,556,556,556,889,500,556,556,556,556,278,278,278,278,556,556,556,556,556,556,556,584,611,556,556,556,556,500,556,500"
    Private Const HelveticaBoldWidths As String = "278,333,474,556,556,889,722,238,333,333,389,584,278,333,278,278,556,556,556,556,556,556,556,556,556,556,333,333,584,584,584,611,975,722,722,722,722,667,611,778,722,278,556,722,611,833,722,778,667,778,722,667,611,722,667,944," &
        "667,667,611,333,278,333,584,556,333,556,611,556,611,556,333,611,611,278,278,556,278,889,611,611,611,611,389,556,333,611,556,778,556,556,500,389,280,389,584,0,556,0,278,556,500,1000,556,556,333,1000,667,333,1000,0,611,0," &
        "0,278,278,500,500,350,556,1000,333,1000,556,333,944,0,500,667,278,333,556,556,556,556,280,556,333,737,370,556,584,333,737,333,400,584,333,333,333,611,556,278,333,333,365,556,834,834,834,611,722,722,722,722,722,722,1000,722," &
        "667,667,667,667,278,278,278,278,722,722,778,778,778,778,778,584,778,722,722,722,722,667,667,611,556,556,556,556,556,556,889,556,556,556,556,556,278,278,278,278,611,611,611,611,611,611,611,584,611,611,611,611,611,556,611,556"

    ''' <summary>
    ''' The remaining fields hold graphics state. BeginStream replays it at the start of every page
    ''' or template, so settings made between pages carry over.
    ''' </summary>
    Private strTitle As String
    Private lngTextColor As Integer
    Private lngLineColor As Integer
    Private sngHScale As Single
    Private sngCharSpace As Single
    Private sngWordSpace As Single
    Private sngTextOutline As Single
    Private sngLineWidth As Single
    Private intLineCap As Short
    Private strDash As String
    ''' <summary>
    ''' Object numbers of finished page content streams, in EndPage order. ClosePDF wraps each one
    ''' in a page dictionary.
    ''' </summary>
    Private lngPageObjects As New List(Of Integer)
    ''' <summary>
    ''' Form XObject numbers. ClosePDF paints every one of them under every page.
    ''' </summary>
    Private lngTemplates As New List(Of Integer)

    ''' <summary>
    ''' Sets defaults before any page: points per cm, A4 portrait, 100 % horizontal scaling and a
    ''' solid dash. The colours start at 0, which is black.
    ''' </summary>
    Private Sub Initialize()
        ' 72 pt per inch over 2.54 cm per inch gives about 28.346 pt per cm, so 1 cm becomes
        ' "28.346" after F.
        sngScaleFactor = 72 / 2.54
        SetOrientation(PageSettings.PDF_Portrait)
        sngHScale = 100
        strDash = "[] 0 d"
    End Sub

    Public Sub SetTitle(ByVal title As String)
        strTitle = title
    End Sub

    Public Sub SetTextColorMode(ByVal mode As Short)
        uPageSettings.TextColorMode = mode
    End Sub

    ' A4 in points; landscape swaps the MediaBox sides.
    Public Sub SetOrientation(ByVal orientation As Short)
        uPageSettings.Orientation = orientation
        ' The size is read again in ClosePDF for every page dictionary, so all pages get the
        ' orientation set last. A template's BBox uses the size in force at EndTemplate.
        sngPageWidth = If(orientation = PageSettings.PDF_Landscape, 841.89F, 595.28F)
        sngPageHeight = If(orientation = PageSettings.PDF_Landscape, 595.28F, 841.89F)
    End Sub

    Public Sub SetMargins(ByVal margin As Single)
        uPageSettings.Margin = margin
    End Sub

    Public Sub SetVisibility(ByVal visibility As Short)
        uPageSettings.Visibility = visibility
    End Sub

    ' Only the standard fonts are used, so nothing is embedded either way.
    Public Sub SetEmbedFonts(ByVal embed As Boolean)
        uPageSettings.EmbedFonts = embed
    End Sub

    Public Sub SetZipCompress(ByVal zip As Boolean)
        blnZipped = zip
    End Sub

    ''' <summary>
    ''' Must be the first call. Every object offset is measured from the start of this file.
    ''' </summary>
    Public Sub InitPDF(ByVal path As String)
        strFilePath = path
        ' File.Delete does nothing when the file is missing. Deleting first keeps stale bytes of
        ' an older, longer file from staying past the new end.
        IO.File.Delete(strFilePath)
        intFileHandle = FreeFile()
        FileOpen(intFileHandle, strFilePath, OpenMode.Binary, OpenAccess.Write)
        ' 1 catalog, 2 pages tree and 3 the shared resources are written by ClosePDF.
        uObjects.Count = 3
        ReDim uObjects.Offsets(3)
        ' The second line is a comment of four bytes above 127, the usual PDF marker that the file
        ' holds binary data. Latin1 keeps each of them as one byte.
        Put("%PDF-1.4" & vbLf & "%" & ChrW(226) & ChrW(227) & ChrW(207) & ChrW(211) & vbLf)
    End Sub

    ' Families other than Courier fall back to Helvetica; the standard 14 fonts need no embedding.
    Public Sub InsertFont(ByVal key As String, ByVal family As String, ByVal style As ImageFormat)
        ' Style 1 and 3 are bold, and style 2 and 3 are italic. For example, 3 gives
        ' Helvetica-BoldOblique, and 2 with family "courier new" gives Courier-Oblique.
        Dim bold As Boolean = (style = ImageFormat.PDF_AlignRight_Top Or style = ImageFormat.PDF_AlignRight_Hoch)
        Dim italic As Boolean = (style >= ImageFormat.PDF_AlignLeft_Hoch)
        Dim courier As Boolean = LCase(family) Like "courier*"
        Dim widths() As String = Split(If(bold, HelveticaBoldWidths, HelveticaWidths), ",")
        Dim i As Integer
        ' Both arrays grow by one together, so index intFontCount is the same font in each.
        ReDim Preserve strFontNames(intFontCount)
        ReDim Preserve uFonts(intFontCount)
        strFontNames(intFontCount) = key
        With uFonts(intFontCount)
            ._baseFont = If(courier, "Courier", "Helvetica") & If(bold Or italic, "-", "") & If(bold, "Bold", "") & If(italic, "Oblique", "")
            ._family = family
            ._flags = style
            .AllocateGlyphWidths()
            For i = 32 To 255
                ' Codes below 32 keep width 0. Courier is monospaced at 600 per 1000 em, and the
                ' Helvetica table starts at code 32, hence index i - 32.
                ._glyphWidths(i) = If(courier, 600, CInt(widths(i - 32)))
            Next
        End With
        intFontCount = intFontCount + 1
    End Sub

    Public Sub RegisterFont(ByVal key As String, ByVal family As String, ByVal style As ImageFormat)
        InsertFont(key, family, style)
    End Sub

    ' Loads the image under key and returns its pixel width and height. A missing or unreadable
    ' file registers nothing and returns 0, 0.
    Public Sub LoadImage(ByVal key As String, ByVal file As String, ByVal mode As ColorMode, ByRef pixWidth As Integer, ByRef pixHeight As Integer)
        Dim bmp As Bitmap, entry As ImageEntry, i As Integer, c As Integer, a As Integer
        pixWidth = 0 : pixHeight = 0
        Try
            ' Copying the bitmap and disposing the one opened on the file lets go of the file. The
            ' copy is then free to be locked and read.
            Using src As New Bitmap(file)
                bmp = New Bitmap(src)
            End Using
        Catch ex As Exception
            Exit Sub
        End Try
        Dim gray As Boolean = (mode = ColorMode.pdfGrayScale)
        ' Gray gives one byte per pixel and RGB gives three. For example, a 10 by 4 image needs 40
        ' or 120 sample bytes.
        Dim px(bmp.Width * bmp.Height - 1) As Integer, rgb(2) As Integer
        Dim data(px.Length * If(gray, 1, 3) - 1) As Byte
        ' With 32-bit pixels the rows have no padding, so one Copy fills px in row order from the
        ' top. That order matches PDF image samples.
        Dim bits As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Runtime.InteropServices.Marshal.Copy(bits.Scan0, px, 0, px.Length)
        bmp.UnlockBits(bits)
        For i = 0 To px.Length - 1
            ' Alpha is flattened onto white.
            a = (px(i) >> 24) And 255
            For c = 0 To 2
                ' Each pixel Integer is AARRGGBB, so shifts of 16, 8 and 0 give red, green and
                ' blue. For example, red 200 at alpha 128 gives 200 * 128 \ 255 + 127 = 227.
                rgb(c) = ((px(i) >> (16 - 8 * c)) And 255) * a \ 255 + 255 - a
            Next
            If gray Then
                ' Luma weights of 299, 587 and 114 per 1000. White gives 255 and black gives 0.
                data(i) = CByte((rgb(0) * 299 + rgb(1) * 587 + rgb(2) * 114) \ 1000)
            Else
                data(3 * i) = rgb(0) : data(3 * i + 1) = rgb(1) : data(3 * i + 2) = rgb(2)
            End If
        Next
        entry._imagePath = file
        entry._imageInfo.Key = key
        entry._imageInfo.Width = bmp.Width
        entry._imageInfo.Height = bmp.Height
        entry._imageInfo.Mode = mode
        ' The image stream is written to disk now, even with no page open. Only its object number
        ' is kept for the /XObject resources.
        entry._imageInfo.ObjectNumber = WriteStream(" /Type /XObject /Subtype /Image /Width " & bmp.Width & " /Height " & bmp.Height & " /ColorSpace /Device" & If(gray, "Gray", "RGB") & " /BitsPerComponent 8", data)
        ReDim Preserve uImages(intImageCount)
        uImages(intImageCount) = entry
        intImageCount = intImageCount + 1
        pixWidth = bmp.Width : pixHeight = bmp.Height
        bmp.Dispose()
    End Sub

    Public Sub InsertEmptyPage()
        ' Pages are counted on open, so AddBookmark can refer to the page being drawn as
        ' intPageCount - 1.
        intPageCount = intPageCount + 1
        BeginStream()
    End Sub

    Public Sub EndPage()
        ' Writes the buffer as a content stream without a page dictionary. ClosePDF adds the
        ' dictionary once the shared resources have a number.
        lngPageObjects.Add(WriteStream("", Latin1(strStream)))
        blnPageOpen = False
    End Sub

    ' A template is painted under every page, also under the pages made before it.
    Public Sub BeginTemplate(ByVal name As String, ByVal kind As Short)
        BeginStream()
    End Sub

    Public Sub EndTemplate()
        ' The form uses resource object 3, which is written only later in ClosePDF. A forward
        ' reference is fine because the xref records every offset.
        lngTemplates.Add(WriteStream(" /Type /XObject /Subtype /Form /BBox [0 0 " & F(sngPageWidth) & " " & F(sngPageHeight) & "] /Resources 3 0 R", Latin1(strStream)))
        blnPageOpen = False
    End Sub

    Public Function PageCount() As Short
        Return intPageCount
    End Function

    Public Sub AddBookmark(ByVal title As String)
        With uOutlines
            ReDim Preserve .Titles(.Count)
            ReDim Preserve .Pages(.Count)
            .Titles(.Count) = title
            ' The 0-based index of the page most recently opened. Before any page it is -1, which
            ' ClosePDF raises to 0.
            .Pages(.Count) = intPageCount - 1
            .Count = .Count + 1
        End With
    End Sub

    ' y is the top edge; the image hangs down and is stretched to w by h cm.
    Public Sub InsertImageItem(ByVal key As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
        Dim i As Integer
        For i = intImageCount - 1 To 0 Step -1
            If uImages(i)._imageInfo.Key = key Then
                ' The cm operator maps the image's unit square to w by h points with its
                ' lower-left corner at y - h. An unknown key draws nothing.
                Emit("q " & F(w * sngScaleFactor) & " 0 0 " & F(h * sngScaleFactor) & " " & P(x, y - h) & " cm /Im" & (i + 1) & " Do Q")
                Exit Sub
            End If
        Next
    End Sub

    ' y is the baseline; x is the start, the right end or the centre as align says; angle in degrees.
    Public Sub InsertTextItem(ByVal x As Single, ByVal y As Single, ByVal txt As String, ByVal fontKey As String, ByVal size As Single, ByVal align As FontStyle, ByVal angle As Single)
        ' An unknown key, or no fonts at all, gives -1, and the text is skipped.
        intCurrentFont = If(strFontNames Is Nothing, -1, Array.IndexOf(strFontNames, fontKey))
        If txt = "" Or intCurrentFont < 0 Then Exit Sub
        sngFontSize = size
        Dim w As Single, c As Byte, r As Double = angle * Math.PI / 180
        For Each c In System.Text.Encoding.GetEncoding(1252).GetBytes(txt)
            ' Widths are in 1/1000 em. For example, a width of 500 at size 12 adds 6 pt, plus the
            ' character spacing, plus the word spacing after each byte 32.
            w = w + uFonts(intCurrentFont)._glyphWidths(c) * size / 1000 + sngCharSpace + If(c = 32, sngWordSpace, 0)
        Next
        w = w * sngHScale / 100
        ' w becomes how far left to shift the start: the full width for right alignment, half for
        ' centre and 0 for left.
        w = If(align = FontStyle.PDF_AlignRight, w, If(align = FontStyle.PDF_AlignCenter, w / 2, 0))
        ' The text matrix rotates by angle about P(x, y). Td then moves -w along the rotated
        ' baseline, so alignment follows the angle. Render mode 2 fills and strokes the text with
        ' width sngTextOutline.
        Emit("q BT /F" & (intCurrentFont + 1) & " " & F(size) & " Tf " & F(sngHScale) & " Tz " & F(sngCharSpace) & " Tc " & F(sngWordSpace) & " Tw " & _
             If(sngTextOutline > 0, "2 Tr " & F(sngTextOutline) & " w ", "0 Tr ") & F(Math.Cos(r)) & " " & F(Math.Sin(r)) & " " & F(-Math.Sin(r)) & " " & F(Math.Cos(r)) & " " & _
             P(x, y) & " Tm " & F(-w) & " 0 Td (" & PdfText(txt) & ") Tj ET Q")
    End Sub

    ' Lines split at CR/LF and, with wrapChars > 0, by TextUtils.SplitText; maxLines of them are
    ' drawn, each lineSpacing cm below the one before.
    Public Sub InsertTextItem(ByVal x As Single, ByVal y As Single, ByVal txt As String, ByVal fontKey As String, ByVal size As Single, ByVal align As FontStyle, ByVal lineSpacing As Single, ByVal wrapChars As Integer, ByVal maxLines As Integer)
        Dim lines As New List(Of String), line As String, i As Integer
        If txt = "" Then Exit Sub
        ' CRLF and lone CR are turned into LF first, so each break counts once. Empty lines are
        ' kept and take up a line slot.
        For Each line In Split(Replace(Replace(txt, vbCrLf, vbLf), vbCr, vbLf), vbLf)
            If wrapChars > 0 And line <> "" Then lines.AddRange(SplitText(line, wrapChars)) Else lines.Add(line)
        Next
        ' maxLines of 0 or less draws nothing. Each line is drawn with angle 0, lineSpacing cm
        ' below the one before.
        For i = 0 To Math.Min(maxLines, lines.Count) - 1
            InsertTextItem(x, y - i * lineSpacing, lines(i), fontKey, size, align, 0)
        Next
    End Sub

    ' VB RGB values; the text colour is the non-stroking one (text, fills), the line colour the stroking one.
    Public Sub SetTextColor(ByVal color As Integer)
        ' A VB RGB value keeps red in the low byte. Masking drops the higher byte, and ColorOp
        ' turns the value into three 0 to 1 parts.
        lngTextColor = color And &HFFFFFF
        Emit(ColorOp(lngTextColor) & " rg")
    End Sub

    Public Sub SetLineColor(ByVal color As Integer)
        lngLineColor = color And &HFFFFFF
        Emit(ColorOp(lngLineColor) & " RG")
    End Sub

    ' Text outline width in pt; 0 fills the text only.
    Public Sub SetTextOutline(ByVal width As Single)
        sngTextOutline = width
    End Sub

    ' Horizontal text scaling in percent.
    Public Sub SetHorizontalScaling(ByVal percent As Single)
        sngHScale = percent
    End Sub

    Public Sub SetCharSpacing(ByVal spacing As Single)
        sngCharSpace = spacing
    End Sub

    Public Sub SetWordSpacing(ByVal spacing As Single)
        sngWordSpace = spacing
    End Sub

    ' Line width of shapes in cm.
    Public Sub SetLineWidth(ByVal width As Single)
        ' Stored in points, so BeginStream can replay it unchanged on later pages.
        sngLineWidth = width * sngScaleFactor
        Emit(F(sngLineWidth) & " w")
    End Sub

    Public Sub SetLineCap(ByVal cap As Short)
        intLineCap = cap
        Emit(intLineCap & " J")
    End Sub

    ' Dash and gap in cm; 0, 0 is a solid line.
    Public Sub SetDash(ByVal dash As Single, ByVal gap As Single)
        ' For example, dash 0.2 and gap 0.1 cm give "[5.669 2.835] 0 d".
        strDash = If(dash = 0 And gap = 0, "[] 0 d", "[" & F(dash * sngScaleFactor) & " " & F(gap * sngScaleFactor) & "] 0 d")
        Emit(strDash)
    End Sub

    Public Sub MoveTo(ByVal x As Single, ByVal y As Single)
        sngCurrentX = x : sngCurrentY = y
        Emit(P(x, y) & " m")
    End Sub

    Public Sub LineTo(ByVal x As Single, ByVal y As Single, ByVal kind As ShapeKind)
        sngCurrentX = x : sngCurrentY = y
        Emit(P(x, y) & " l" & Paint(kind))
    End Sub

    ' A Bezier curve from the current point.
    Public Sub CurveTo(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x3 As Single, ByVal y3 As Single, ByVal kind As ShapeKind)
        sngCurrentX = x3 : sngCurrentY = y3
        Emit(P(x1, y1) & " " & P(x2, y2) & " " & P(x3, y3) & " c" & Paint(kind))
    End Sub

    ' (x, y) is the bottom-left corner; r the corner radius in cm.
    Public Sub DrawRect(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal kind As ShapeKind, ByVal r As Single)
        If r <= 0 Then
            ' The re operator takes the lower-left corner and the size. The width and height are
            ' scaled, but the point also gets the margin through P.
            Emit(P(x, y) & " " & F(w * sngScaleFactor) & " " & F(h * sngScaleFactor) & " re" & Paint(kind))
        Else
            ' The four corner arcs run counter-clockwise from the bottom right. Only the first
            ' starts with m, so each later arc's opening lineto draws the straight edge, and h
            ' closes the left-bottom side.
            Emit(Arc(x + w - r, y + r, r, r, -90, 0, 0, True) & Arc(x + w - r, y + h - r, r, r, 0, 90, 0, False) & _
                 Arc(x + r, y + h - r, r, r, 90, 180, 0, False) & Arc(x + r, y + r, r, r, 180, 270, 0, False) & "h" & Paint(kind))
        End If
    End Sub

    Public Sub DrawCircle(ByVal x As Single, ByVal y As Single, ByVal r As Single, ByVal kind As ShapeKind)
        Emit(Arc(x, y, r, r, 0, 360, 0, True) & "h" & Paint(kind))
    End Sub

    ' An arc of an ellipse with radii r and r * ratio, turned by rotation degrees; a pie is closed
    ' through the centre. The ninth argument is not used by this writer.
    Public Sub DrawArc(ByVal x As Single, ByVal y As Single, ByVal r As Single, ByVal startAngle As Single, ByVal endAngle As Single, ByVal ratio As Single, ByVal pie As Boolean, ByVal rotation As Single, ByVal reserved As Single, ByVal kind As ShapeKind)
        ' A pie moves to the centre first. Its arc then starts with a lineto from the centre, and
        ' h closes it back.
        Emit(If(pie, P(x, y) & " m ", "") & Arc(x, y, r, r * ratio, startAngle, endAngle, rotation, Not pie) & If(pie, "h", "") & Paint(kind))
    End Sub

    Public Sub ClosePDF()
        Dim i As Integer, s As String = "", kids As String = "", under As String = "", info As Integer, n As Integer
        ' One resource dictionary serves every page and template.
        strResource = "<< /ProcSet [/PDF /Text /ImageB /ImageC] /Font <<"
        ' Font objects get numbers here, after every image and content stream, so their numbers
        ' come last.
        For i = 0 To intFontCount - 1
            uFonts(i)._objectNumber = NewObj()
            WriteObj(uFonts(i)._objectNumber, "<< /Type /Font /Subtype /Type1 /BaseFont /" & uFonts(i)._baseFont & " /Encoding /WinAnsiEncoding >>")
            strResource = strResource & " /F" & (i + 1) & " " & uFonts(i)._objectNumber & " 0 R"
        Next
        strResource = strResource & " >> /XObject <<"
        ' The names /Im(i+1) and /Tp(i+1) must match the names InsertImageItem and the underlay
        ' stream use.
        For i = 0 To intImageCount - 1
            strResource = strResource & " /Im" & (i + 1) & " " & uImages(i)._imageInfo.ObjectNumber & " 0 R"
        Next
        For i = 0 To lngTemplates.Count - 1
            strResource = strResource & " /Tp" & (i + 1) & " " & lngTemplates(i) & " 0 R"
            s = s & "q /Tp" & (i + 1) & " Do Q" & vbLf
        Next
        WriteObj(3, strResource & " >> >>")
        ' One shared stream paints all templates. It is put first in each page's Contents array,
        ' so the templates lie under the page's own drawing.
        If s <> "" Then under = WriteStream("", Latin1(s)) & " 0 R "
        Dim pageObj(lngPageObjects.Count - 1) As Integer
        For i = 0 To lngPageObjects.Count - 1
            pageObj(i) = NewObj()
            ' Every page dictionary points at parent 2 and resource 3, the objects kept free in
            ' InitPDF.
            WriteObj(pageObj(i), "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & F(sngPageWidth) & " " & F(sngPageHeight) & "] /Resources 3 0 R /Contents [" & under & lngPageObjects(i) & " 0 R] >>")
            kids = kids & pageObj(i) & " 0 R "
        Next
        WriteObj(2, "<< /Type /Pages /Kids [" & kids & "] /Count " & lngPageObjects.Count & " >>")
        s = ""
        If uOutlines.Count > 0 Then
            Dim root As Integer = NewObj()
            For i = 0 To uOutlines.Count - 1
                ' The root and its items get numbers one after another with nothing in between, so
                ' the items are root + 1 to n. That makes n - 1 and n + 1 valid Prev and Next
                ' links.
                n = NewObj()
                WriteObj(n, "<< /Title (" & PdfText(uOutlines.Titles(i)) & ") /Parent " & root & " 0 R" & If(i > 0, " /Prev " & (n - 1) & " 0 R", "") & _
                         If(i < uOutlines.Count - 1, " /Next " & (n + 1) & " 0 R", "") & " /Dest [" & pageObj(Math.Max(uOutlines.Pages(i), 0)) & " 0 R /XYZ null null null] >>")
            Next
            WriteObj(root, "<< /Type /Outlines /First " & (root + 1) & " 0 R /Last " & n & " 0 R /Count " & uOutlines.Count & " >>")
            s = " /Outlines " & root & " 0 R /PageMode /UseOutlines"
        End If
        WriteObj(1, "<< /Type /Catalog /Pages 2 0 R" & s & " >>")
        info = NewObj()
        ' The Info dictionary gets the last object number, so the trailer can name it. /Author
        ' takes DocumentTitle.
        WriteObj(info, "<< /Title " & InfoText(strTitle) & " /Author " & InfoText(DocumentTitle) & " >>")
        ' Seek is 1-based, so subtracting 1 gives the 0-based offset that startxref needs.
        lngStartPos = Seek(intFileHandle) - 1
        ' Each entry is exactly 20 bytes: a 10-digit offset, a 5-digit generation, n, a space and
        ' LF. Object 0 is the free head with generation 65535.
        s = "xref" & vbLf & "0 " & (uObjects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf
        For i = 1 To uObjects.Count
            s = s & Format(uObjects.Offsets(i), "0000000000") & " 00000 n " & vbLf
        Next
        Put(s & "trailer" & vbLf & "<< /Size " & (uObjects.Count + 1) & " /Root 1 0 R /Info " & info & " 0 R >>" & vbLf & "startxref" & vbLf & lngStartPos & vbLf & "%EOF" & vbLf)
        FileClose(intFileHandle)
    End Sub

    ' A page or template starts with the colours and line state set so far.
    Private Sub BeginStream()
        strStream = ""
        blnPageOpen = True
        ' Replays the stored colours, line width, cap and dash. A new page starts with them even
        ' though earlier operators were dropped while no page was open.
        Emit(ColorOp(lngTextColor) & " rg " & ColorOp(lngLineColor) & " RG " & F(sngLineWidth) & " w " & intLineCap & " J " & strDash)
    End Sub

    Private Sub Emit(ByVal op As String)
        ' Outside a page or template the operator is lost. The state it came from is kept only
        ' where the setter stores it.
        If blnPageOpen Then strStream = strStream & op & vbLf
    End Sub

    Private Function NewObj() As Integer
        uObjects.Count = uObjects.Count + 1
        ' Offsets grows by one for each new number, so WriteObj and WriteStream can store the
        ' offset by object number.
        ReDim Preserve uObjects.Offsets(uObjects.Count)
        Return uObjects.Count
    End Function

    Private Sub WriteObj(ByVal n As Integer, ByVal body As String)
        ' Objects can be written in any number order. The xref in ClosePDF lists the offsets by
        ' number.
        uObjects.Offsets(n) = Seek(intFileHandle) - 1
        Put(n & " 0 obj" & vbLf & body & vbLf & "endobj" & vbLf)
    End Sub

    ' Writes data as a new stream object, deflated with a zlib header and Adler-32 when zipped.
    Private Function WriteStream(ByVal dict As String, ByVal data() As Byte) As Integer
        Dim a As Integer = 1, b As Integer = 0, x As Byte
        If blnZipped Then
            ' Adler-32 of the uncompressed data. For example, empty data leaves a = 1 and b = 0,
            ' giving the trailer 00 00 00 01.
            For Each x In data
                a = (a + x) Mod 65521 : b = (b + a) Mod 65521
            Next
            Using ms As New IO.MemoryStream
                ' A two-byte zlib header, then raw deflate from DeflateStream, then the Adler-32.
                ' Together they form the zlib format that FlateDecode expects.
                ms.WriteByte(&H78) : ms.WriteByte(&H9C)
                ' The stream stays open after z is disposed. Disposing z flushes the last deflate
                ' block, so the Adler-32 bytes must be written after the Using ends.
                Using z As New IO.Compression.DeflateStream(ms, IO.Compression.CompressionMode.Compress, True)
                    z.Write(data, 0, data.Length)
                End Using
                ' Adler-32 is stored big-endian: the high and low bytes of b, then of a.
                For Each n As Integer In New Integer() {b >> 8, b, a >> 8, a}
                    ms.WriteByte(CByte(n And 255))
                Next
                data = ms.ToArray()
            End Using
            dict = dict & " /Filter /FlateDecode"
        End If
        WriteStream = NewObj()
        ' The offset of the stream object itself. lngStartPos below marks where the raw stream
        ' data begins.
        uObjects.Offsets(WriteStream) = Seek(intFileHandle) - 1
        Put(WriteStream & " 0 obj" & vbLf & "<<" & dict & " /Length " & data.Length & " >>" & vbLf & "stream" & vbLf)
        lngStartPos = Seek(intFileHandle) - 1
        lngLength = data.Length
        If lngLength > 0 Then FilePut(intFileHandle, data)
        Put(vbLf & "endstream" & vbLf & "endobj" & vbLf)
    End Function

    Private Sub Put(ByVal s As String)
        ' Latin1 turns every character 0 to 255 into the same byte, so strings built from byte
        ' values go to disk unchanged.
        FilePut(intFileHandle, Latin1(s))
    End Sub

    Private Shared Function Latin1(ByVal s As String) As Byte()
        Return System.Text.Encoding.GetEncoding(28591).GetBytes(s)
    End Function

    ' A literal string body: cp1252 bytes with \ ( ) escaped.
    Private Shared Function PdfText(ByVal s As String) As String
        Dim c As Byte, t As New System.Text.StringBuilder
        ' A null title becomes empty. Each cp1252 byte becomes the character with that code, and
        ' Latin1 later turns it back into the same byte.
        For Each c In System.Text.Encoding.GetEncoding(1252).GetBytes(If(s, ""))
            If c = 92 Or c = 40 Or c = 41 Then t.Append("\")
            t.Append(ChrW(c))
        Next
        Return t.ToString()
    End Function

    ' An Info string: UTF-16BE with the FE FF mark, as hex, so readers don't take it as PDFDocEncoding.
    Private Shared Function InfoText(ByVal s As String) As String
        ' For example, "Hi" gives "<FEFF00480069>".
        Return "<FEFF" & BitConverter.ToString(System.Text.Encoding.BigEndianUnicode.GetBytes(If(s, ""))).Replace("-", "") & ">"
    End Function

    Private Shared Function F(ByVal v As Double) As String
        ' The invariant culture keeps a dot as the decimal sign, and at most three decimals are
        ' kept. For example, 2 gives "2" and 0.12345 gives "0.123".
        Return v.ToString("0.###", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' A point in cm from the bottom-left corner, in pt.
    Private Function P(ByVal x As Double, ByVal y As Double) As String
        ' The margin is added to both coordinates before scaling. For example, (1, 2) with margin
        ' 0 gives "28.346 56.693".
        Return F((x + uPageSettings.Margin) * sngScaleFactor) & " " & F((y + uPageSettings.Margin) * sngScaleFactor)
    End Function

    Private Shared Function ColorOp(ByVal color As Integer) As String
        ' For example, 255, which is pure red in VB, gives "1 0 0".
        Return F((color And 255) / 255) & " " & F((color >> 8 And 255) / 255) & " " & F((color >> 16 And 255) / 255)
    End Function

    Private Shared Function Paint(ByVal kind As ShapeKind) As String
        ' Draw strokes the path and Fill fills it. Any other kind appends nothing, so the path is
        ' left unpainted.
        Return If(kind = ShapeKind.PDF_Draw, " S", If(kind = ShapeKind.PDF_Fill, " f", ""))
    End Function

    ' A polyline along an ellipse arc in 5 degree steps.
    Private Function Arc(ByVal x As Double, ByVal y As Double, ByVal rx As Double, ByVal ry As Double, ByVal a0 As Double, ByVal a1 As Double, ByVal rotation As Double, ByVal first As Boolean) As String
        Dim s As String = "", i As Integer, t As Double, ex As Double, ey As Double, r As Double = rotation * Math.PI / 180
        ' About one segment per 5 degrees, with at least one. For example, a 90 degree arc has 18
        ' segments and 19 points.
        Dim n As Integer = Math.Max(1, CInt(Math.Abs(a1 - a0) / 5))
        For i = 0 To n
            t = (a0 + (a1 - a0) * i / n) * Math.PI / 180
            ex = rx * Math.Cos(t) : ey = ry * Math.Sin(t)
            ' Each point on the ellipse is turned by rotation about (x, y) and then mapped by P.
            ' Only the first point of a first arc uses m.
            s = s & P(x + ex * Math.Cos(r) - ey * Math.Sin(r), y + ex * Math.Sin(r) + ey * Math.Cos(r)) & If(first And i = 0, " m ", " l ")
        Next
        Return s
    End Function
End Class
