''' <summary>
''' Builds PDF files through a PdfDocument object. The outputs are single-page landscape reports,
''' each with one main image and text fields, plus a portrait sample document of two pages. A
''' private flag gates every builder: until InitPDF gets a pass string equal to a stored resource
''' string, the builders return without writing anything. Each builder configures a fresh
''' PdfDocument, calls its InitPDF with a target path, registers fonts and loads images under string
''' keys from StringResources, then draws items by those keys on pages before ClosePDF. The finished
''' file can then be opened through Shell with a command prefix taken from the resources.
''' </summary>
Public Class PDFGenerator
    ''' <summary>
    ''' Only InitPDF sets this to True, and only after a matching pass. Each builder tests it first
    ''' and exits silently while it is False.
    ''' </summary>
    Private bGoodFlag As Boolean
    ''' <summary>
    ''' A new instance starts locked, so InitPDF has to succeed before any builder produces output.
    ''' </summary>
    Sub New()
        bGoodFlag = False
    End Sub


    ''' <summary>
    ''' Returns 0 when pass equals the stored resource string and -1 otherwise. String.Equals is an
    ''' ordinal, case-sensitive comparison. A pass of Nothing raises NullReferenceException before
    ''' any comparison is made.
    ''' </summary>
    Public Function InitPDF(ByRef pdfFileName As String, ByRef pass As String) As Integer
        InitPDF = 0
        ' In a single-line If, every statement after Then belongs to the condition. So the -1
        ' assignment and Exit Function both run only on a mismatch, and the flag below is set only
        ' on a match.
        If pass.Equals(StringResources.GetString(1378963668)) = False Then InitPDF = -1 : Exit Function
        bGoodFlag = True
    End Function

    ''' <summary>
    ''' Draws one landscape page with a single image and an optional watermark. demoFlag defaults to
    ''' True, so a caller has to pass False explicitly to get a page without the watermark text and
    ''' its font.
    ''' </summary>
    Public Sub CreatePdf(ByRef inFile As String, ByRef outFile As String, ByRef title As String, ByRef autor As String, Optional zipCompress As Boolean = False, Optional forceGray As Boolean = False, _
                                Optional demoFlag As Boolean = True, Optional openApp As Boolean = False)


        ' A locked instance returns with no error and no file, so callers cannot tell a skipped
        ' call from a finished one.
        If bGoodFlag = False Then Exit Sub
        ' inFile is the path handed to the document's InitPDF and the one opened at the end.
        ' outFile is passed to LoadImage under the same image key that InsertImageItem draws
        ' below.
        Dim o As PdfDocument = New PdfDocument

        ' Document-wide settings are applied before InitPDF, in the same order every builder in
        ' this class uses.
        With o
            .SetTitle(title)
            .DocumentTitle = autor
            .SetTextColorMode(PdfDocument.OutlineTree.CM_Regular)
            .SetOrientation(PdfDocument.PageSettings.PDF_Landscape)
            .SetMargins(0)
            .SetVisibility(PdfDocument.ObjectTable.PDF_Visible)
            .SetEmbedFonts(False)
            .SetZipCompress(zipCompress) : .InitPDF(inFile)
            ' The watermark font is registered only in demo mode, under the same key that the
            ' watermark text item uses as its font name.
            If demoFlag Then
                .InsertFont(StringResources.GetString(1378964115), StringResources.GetString(1378965796), PdfDocument.ImageFormat.PDF_AlignLeft_Hoch)
            End If
            ' IIf evaluates both branches and returns Object, which is converted to the parameter
            ' type. forceGray therefore only picks between the grayscale and RGB modes for this
            ' one image.
            .LoadImage(StringResources.GetString(1378964164), outFile, IIf(forceGray = True, PdfDocument.ColorMode.pdfGrayScale, PdfDocument.ColorMode.Rgb), -1, -1)
            ' Items are placed on the current page, so the page is opened after all fonts and
            ' images are registered and before anything is drawn.
            .InsertEmptyPage()
            ' The key matches the LoadImage call above. The four numbers place and size the image
            ' on the landscape page.
            .InsertImageItem(StringResources.GetString(1378964164), 1, 20, 28, 18)

            ' The watermark uses yellow text with a pink outline at 130 percent horizontal scaling
            ' and size 200. The outline and scaling are not reset because the page ends right
            ' after.
            If demoFlag Then
                .SetTextColor(RGB(255, 255, 0))
                .SetLineColor(RGB(246, 154, 154))
                .SetTextOutline(1) : .SetHorizontalScaling(130)
                .InsertTextItem(4, 2, StringResources.GetString(1378963687), StringResources.GetString(1378964115), 200, PdfDocument.FontStyle.PDF_AlignLeft, 30)
                ' Text colour goes back to 0 so anything added after the watermark is not drawn
                ' in its colour.
                .SetTextColor(0)
            End If

            ' EndPage closes the page before ClosePDF finishes the file. Both run even when demo
            ' mode added nothing.
            .EndPage()
            .ClosePDF()
        End With

        ' The command is the resource prefix joined directly to the path given to the document's
        ' InitPDF. The window opens maximized with focus.
        If openApp Then Shell(StringResources.GetString(1378964315) & inFile, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Builds a one-page landscape report like CreateECGPdf, with signFile an optional grayscale
    ''' image scaled by the same rule as the signature there.
    ''' </summary>
    Private Sub CreateDocu(ByRef outFile As String, ByRef ecgFile As String, ByRef title As String, ByRef ti As String, ByRef sampleNr As String, ByRef speLabel As String, ByRef spe As String,
                                ByRef answer2 As String, ByRef signFile As String, ByRef docTitle As String, ByRef autor As String,
                                zipCompress As Boolean, forceGray As Boolean, demoFlag As Boolean, openApp As Boolean)
        ' Same silent early return as the other builders while the instance is locked.
        If bGoodFlag = False Then Exit Sub
        Dim o As PdfDocument = New PdfDocument, pixWidth As Integer, pixHeight As Integer, x As Single, y As Single
        Dim width As Single, height As Single
        ' All items below are offsets from this origin. Its x is 2.35 here, against 2.65 in
        ' CreateECGPdf.
        x = 2.35 : y = 19.4

        With o
            .SetTitle(docTitle)
            .DocumentTitle = autor
            .SetTextColorMode(PdfDocument.OutlineTree.CM_Regular)
            .SetOrientation(PdfDocument.PageSettings.PDF_Landscape)
            .SetMargins(0)
            .SetVisibility(PdfDocument.ObjectTable.PDF_Visible)
            .SetEmbedFonts(False)
            .SetZipCompress(zipCompress) : .InitPDF(outFile)
            ' One font key serves the sample number, the spe fields, the fixed label and answer2.
            ' The other serves the title and ti lines.
            .InsertFont(StringResources.GetString(1378966896), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignLeft_Top)
            .InsertFont(StringResources.GetString(1378963696), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignRight_Top)
            If demoFlag Then
                .InsertFont(StringResources.GetString(1378964115), StringResources.GetString(1378965796), PdfDocument.ImageFormat.PDF_AlignLeft_Hoch)
            End If

            ' Both sizes are zeroed before each LoadImage. The size step below therefore reads
            ' values from the most recent load, or 0 if nothing was written.
            pixWidth = 0
            pixHeight = 0

            .LoadImage(StringResources.GetString(1378964164), ecgFile, IIf(forceGray = True, PdfDocument.ColorMode.pdfGrayScale, PdfDocument.ColorMode.Rgb), pixWidth, pixHeight)
            ' The signature key is only loaded here, so the insert further down keeps the same test.
            If signFile <> "" Then
                pixWidth = 0
                pixHeight = 0
                .LoadImage(StringResources.GetString(1378963457), signFile, PdfDocument.ColorMode.pdfGrayScale, pixWidth, pixHeight)
            End If
            .InsertEmptyPage()
            ' The ECG image sits 3 units below the origin and is drawn at 24.52 by 13.41.
            .InsertImageItem(StringResources.GetString(1378964164), x, y - 3, 24.52, 13.41)
            ' Title and ti are stacked 0.6 apart at sizes 13 and 12. The next three rows use 10
            ' with extra layout arguments, like the data blocks in CreateECGPdf.
            .InsertTextItem(x, y - 0.1, title, StringResources.GetString(1378963696), 13, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            .InsertTextItem(x, y - 0.7, ti, StringResources.GetString(1378963696), 12, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            .InsertTextItem(x, y - 1.4, sampleNr, StringResources.GetString(1378966896), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0.5, 0, 4)
            .InsertTextItem(x + 7.5, y - 0.7, speLabel, StringResources.GetString(1378966896), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0.45, 0, 5)
            .InsertTextItem(x + 13.5, y - 0.7, spe, StringResources.GetString(1378966896), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0.45, 52, 8)

            ' The fixed label sits 16.3 below the origin, level with the signature slot to its
            ' right.
            .InsertTextItem(x + 0.2, y - 16.3, StringResources.GetString(1378963471), StringResources.GetString(1378966896), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            ' Example: a 189 by 40 px signature gives a width of 4.999 and a height of 1.058.
            width = pixWidth / 37.808 : height = pixHeight / 37.808
            ' Continuing the example, 4.999 / 5.6 = 0.893 and 1.058 / 2.1 = 0.504. The larger
            ' value is 0.893, which is raised to 1, so the image keeps its size.
            Dim sf As Single = (width / 5.6) : sf = IIf(sf > (height / 2.1), sf, height / 2.1) : sf = IIf(sf >= 1, sf, 1)
            ' With sf at 1 the example gives tt = (2.1 - 1.058) / 2 = 0.521, which moves the image
            ' down to centre it in the slot.
            Dim tt As Single = (2.1 - (height / sf)) / 2
            ' The signature is drawn at x + 18.9, against x + 18.7 in CreateECGPdf. The same
            ' signFile test as the LoadImage call keeps the key loaded before it is used.
            If signFile <> "" Then .InsertImageItem(StringResources.GetString(1378963457), x + 18.9, y - 16.6 - tt, width / sf, height / sf)
            ' answer2 is placed 17.7 below the origin, under the label and signature row.
            .InsertTextItem(x + 11.8, y - 17.7, answer2, StringResources.GetString(1378966896), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            ' This is the same watermark sequence as in CreateDemoPdf and CreatePdf, and it uses
            ' the font registered only in demo mode.
            If demoFlag Then
                .SetTextColor(RGB(255, 255, 0))
                .SetLineColor(RGB(246, 154, 154))
                .SetTextOutline(1) : .SetHorizontalScaling(130)
                .InsertTextItem(4, 2, StringResources.GetString(1378963687), StringResources.GetString(1378964115), 200, PdfDocument.FontStyle.PDF_AlignLeft, 30)
                .SetTextColor(0)
            End If

            .EndPage()
            .ClosePDF()
        End With

        ' The file opened is outFile, the path this method passed to InitPDF.
        If openApp Then Shell(StringResources.GetString(1378964315) & outFile, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Builds the one-page ECG report: the ECG image, a heading row, institution and patient lines,
    ''' three data blocks, a cardiologist line and an optional signature. demoFlag defaults to True,
    ''' so a caller who leaves it out gets the watermark.
    ''' </summary>
    Public Sub CreateECGPdf(ByRef outFile As String, ByRef ecgFile As String, ByRef Institution As String, ByRef patientName As String, ByRef AdminData As String, ByRef ClinicData As String, ByRef ReportData As String, ByRef Cardiologist As String, ByRef signFile As String, ByRef title As String, ByRef autor As String, ByRef ECGLabel As String, Optional zipCompress As Boolean = False, Optional forceGray As Boolean = False, Optional demoFlag As Boolean = True, Optional openApp As Boolean = False)
        ' A locked instance returns silently.
        If bGoodFlag = False Then Exit Sub
        Dim o As PdfDocument = New PdfDocument, pixWidth As Integer, pixHeight As Integer
        Dim x As Single, y As Single
        Dim width As Single, height As Single
        ' Every item on the page is placed relative to x and y, so changing them moves the whole
        ' layout together.
        x = 2.65 : y = 19.4

        With o
            .SetTitle(title)
            .DocumentTitle = autor
            .SetTextColorMode(PdfDocument.OutlineTree.CM_Regular)
            .SetOrientation(PdfDocument.PageSettings.PDF_Landscape)
            .SetMargins(0)
            .SetVisibility(PdfDocument.ObjectTable.PDF_Visible)
            .SetEmbedFonts(False)
            ' Compression is set before InitPDF opens the output file, the order shared with the
            ' other builders.
            .SetZipCompress(zipCompress) : .InitPDF(outFile)
            ' Font keys map to items as follows. The first key is for the fixed label, the second
            ' for Institution, the third for ECGLabel and the fourth for patientName. The
            ' RegisterFont key is for the admin, clinic and report blocks and the cardiologist
            ' line.
            .InsertFont(StringResources.GetString(1378966896), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignLeft_Top)
            .InsertFont(StringResources.GetString(1378963495), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignRight_Top)
            .InsertFont(StringResources.GetString(1378963696), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignRight_Hoch)
            .InsertFont(StringResources.GetString(1378963514), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignLeft_Hoch)
            .RegisterFont(StringResources.GetString(1378963533), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignLeft_Top)

            ' The watermark font is registered only when the watermark will be drawn.
            If demoFlag Then
                .InsertFont(StringResources.GetString(1378964115), StringResources.GetString(1378965796), PdfDocument.ImageFormat.PDF_AlignLeft_Hoch)
            End If
            pixWidth = 0 : pixHeight = 0

            ' forceGray affects only the ECG image. The signature below is always loaded in
            ' grayscale.
            .LoadImage(StringResources.GetString(1378964164), ecgFile, IIf(forceGray = True, PdfDocument.ColorMode.pdfGrayScale, PdfDocument.ColorMode.Rgb), pixWidth, pixHeight)

            ' signatur
            If signFile <> "" Then
                pixWidth = 0 : pixHeight = 0
                .LoadImage(StringResources.GetString(1378963457), signFile, PdfDocument.ColorMode.pdfGrayScale, pixWidth, pixHeight)
            End If
            ' The page is opened after every image is loaded, because items can only be drawn by
            ' keys that already exist.
            .InsertEmptyPage()
            ' With y at 19.4 the image top value is 19.4 - 3 + 0.7 = 17.1, and it is drawn at
            ' 24.0296 by 13.1418.
            .InsertImageItem(StringResources.GetString(1378964164), x, y - 3 + 0.7, 24.0296, 13.1418)
            .InsertTextItem(x, y - 0.1, ECGLabel, StringResources.GetString(1378963696), 16, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            'Institution
            .InsertTextItem(x + 0.2, y - 0.9, Institution, StringResources.GetString(1378963495), 14, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            'Patienten name
            .InsertTextItem(x + 0.2, y - 1.8, patientName, StringResources.GetString(1378963514), 14, PdfDocument.FontStyle.PDF_AlignLeft, 0)

            'Block mit den administrativen Daten
            .InsertTextItem(x + 11, y - 0.8, AdminData, StringResources.GetString(1378963533), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0.5, 0, 4)
            'Block mit klinischen Daten
            .InsertTextItem(x + 19.5, y - 0.1, ClinicData, StringResources.GetString(1378963533), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0.45, 0, 5)

            'Block mit Report Daten
            .InsertTextItem(x + 0.2, y - 16.05, ReportData, StringResources.GetString(1378963533), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0.45, 95, 8)

            ' This is placed at y - 15.35, which is 4.05 with the current origin, just above the
            ' report block.
            .InsertTextItem(x + 0.25, y - 16.3 + 0.95, StringResources.GetString(1378963471), StringResources.GetString(1378966896), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            ' pixWidth and pixHeight hold whatever the last LoadImage call left in them. Without a
            ' signature these are the ECG image values, and the result is then never used because
            ' the insert below is skipped. Example: 378.08 / 37.808 = 10.
            width = pixWidth / 37.808 : height = pixHeight / 37.808
            ' Fits the signature into 5.6 by 2.1: sf is the larger of the two ratios, so the side
            ' that overflows more is fitted. sf never drops below 1, so small images are not
            ' enlarged and the divisions by sf stay defined even when both sizes are 0. Example:
            ' 423 by 159 px give width 11.19 and height 4.21, so sf is 2.003 and the image is drawn
            ' at about 5.6 by 2.1.
            Dim sf As Single = (width / 5.6) : sf = IIf(sf > (height / 2.1), sf, height / 2.1) : sf = IIf(sf >= 1, sf, 1)
            ' tt centres the drawn height inside the 2.1 slot. Example: a 2 by 1 image keeps sf at
            ' 1, so tt = (2.1 - 1) / 2 = 0.55.
            Dim tt As Single = (2.1 - (height / sf)) / 2
            ' The signature key is only loaded when signFile is not empty, so this insert must
            ' keep the same condition as the LoadImage call above. A signFile of Nothing compares
            ' equal to "" in Visual Basic, so it is skipped too.
            If signFile <> "" Then .InsertImageItem(StringResources.GetString(1378963457), x + 18.7, y - 16.4 - tt, width / sf, height / sf)

            'Cardiologist
            .InsertTextItem(x + 11.8 + 5.8, y - 16.1, Cardiologist, StringResources.GetString(1378963533), 10, PdfDocument.FontStyle.PDF_AlignLeft, 0)

            ' In demo mode the large watermark is drawn last, so it lies over every other item on
            ' the page.
            If demoFlag Then
                .SetTextColor(RGB(255, 255, 0))
                .SetLineColor(RGB(246, 154, 154))
                .SetTextOutline(1) : .SetHorizontalScaling(130)
                .InsertTextItem(4, 2, StringResources.GetString(1378963687), StringResources.GetString(1378964115), 200, PdfDocument.FontStyle.PDF_AlignLeft, 30)
                .SetTextColor(0)
            End If

            ' The page is closed before the document, as in the other builders.
            .EndPage()
            .ClosePDF()
        End With

        ' The file is opened only when openApp is True. Shell starts the viewer and returns
        ' without waiting for it.
        If openApp Then Shell(StringResources.GetString(1378964315) & outFile, AppWinStyle.MaximizedFocus)
    End Sub


    ''' <summary>
    ''' Writes a two-page portrait sample to a fixed name in the application directory, then always
    ''' opens it. Page one shows text scaling, rotation, outline and spacing. Page two shows
    ''' rectangles, lines, dashes, circles, arcs, caps and a curve.
    ''' </summary>
    Private Sub CreateDemoPdf()
        Dim o As PdfDocument = New PdfDocument
        ' As in the other builders, a locked instance writes nothing.
        If bGoodFlag = False Then Exit Sub
        ' yPos is a Single shared by both loops below. The output path is the application
        ' directory joined to a resource file name.
        Dim yPos As Single, outFile As String = My.Application.Info.DirectoryPath + StringResources.GetString(1378966857)
        With o
            .SetTitle(StringResources.GetString(1378966873))
            .SetTextColorMode(PdfDocument.OutlineTree.CM_Regular)
            .SetOrientation(PdfDocument.PageSettings.PDF_Portrait)
            .SetMargins(0)
            .SetVisibility(PdfDocument.ObjectTable.PDF_Visible)
            .SetEmbedFonts(False)

            ' No compression setting is made before InitPDF here, unlike the report builders.
            .InitPDF(outFile)
            ' setup font
            .InsertFont(StringResources.GetString(1378966896), StringResources.GetString(1378966909), PdfDocument.ImageFormat.PDF_AlignLeft_Top)
            ' This font key is also the watermark font in the report builders. Here it serves the
            ' scaled and rotated text on page one.
            .InsertFont(StringResources.GetString(1378964115), StringResources.GetString(1378965796), PdfDocument.ImageFormat.PDF_AlignLeft_Hoch)
            .InsertFont(StringResources.GetString(1378964124), StringResources.GetString(1378964137), PdfDocument.ImageFormat.PDF_AlignLeft_Top)
            .RegisterFont(StringResources.GetString(1378964155), StringResources.GetString(1378964137), PdfDocument.ImageFormat.PDF_AlignRight_Top)

            ' Both images come from the application directory under two keys, and page two draws
            ' each of them once.
            .LoadImage(StringResources.GetString(1378964164), My.Application.Info.DirectoryPath + StringResources.GetString(1378964177), PdfDocument.ColorMode.Rgb, -1, -1)
            .LoadImage(StringResources.GetString(1378964201), My.Application.Info.DirectoryPath + StringResources.GetString(1378964210), PdfDocument.ColorMode.Rgb, -1, -1)

            ' The background template is filled before any page exists, between BeginTemplate and
            ' EndTemplate.
            .BeginTemplate(StringResources.GetString(1378963980), PdfDocument.ImageInfo.PDF_Background)
            .SetTextColor(-240)
            .SetHorizontalScaling(120)
            .InsertTextItem(6, 4, StringResources.GetString(1378963992), StringResources.GetString(1378964115), 200, PdfDocument.FontStyle.PDF_AlignLeft, 60)
            ' Text colour back to 0 after the rotated background text.
            .SetTextColor(0)
            .EndTemplate()
            ' Page one begins. Each page writes its number from PageCount, converted to text by
            ' Trim for concatenation.
            .InsertEmptyPage()
            .InsertTextItem(19, 1.5, StringResources.GetString(1378964004) & Trim(.PageCount), StringResources.GetString(1378966896), 12, PdfDocument.FontStyle.PDF_AlignRight, 0)
            ' Both pages use the same bookmark name, and that name is also reused for the closing
            ' template.
            .AddBookmark(StringResources.GetString(1378964016))
            .InsertTextItem(10.5, 27, StringResources.GetString(1378964030), StringResources.GetString(1378966896), 48, PdfDocument.FontStyle.PDF_AlignCenter, 0)
            ' Scaling of 70 applies to the three size-24 items only and is set back to 100 right
            ' after.
            .SetHorizontalScaling(70)
            .InsertTextItem(20, 25, StringResources.GetString(1378964042), StringResources.GetString(1378964115), 24, PdfDocument.FontStyle.PDF_AlignRight, 0)
            .InsertTextItem(1, 25, StringResources.GetString(1378964069), StringResources.GetString(1378964115), 24, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            .InsertTextItem(10.5, 25, StringResources.GetString(1378964094), StringResources.GetString(1378964115), 24, PdfDocument.FontStyle.PDF_AlignCenter, 0)
            .SetHorizontalScaling(100)


            ' yPos takes 0, 20, ... 340, which is 18 steps, because 360 would exceed 359. Red
            ' rises and green falls as yPos grows. Example: at 180, red is 255 * 180 / 359 =
            ' 127.9, which CByte rounds to 128, and green is 127.1, which rounds to 127.
            For yPos = 0 To 359 Step 20
                .SetTextColor(RGB(CByte(255 * yPos / 359), CByte(255 * (359 - yPos) / 359), 128))
                ' yPos is also placed in the text and passed as the last argument, so each of the
                ' 18 items differs only by that value and its colour.
                .InsertTextItem(7, 17, StringResources.GetString(1378964376) & yPos & StringResources.GetString(1378964399), StringResources.GetString(1378964115), 20, PdfDocument.FontStyle.PDF_AlignLeft, yPos)
            Next

            ' Yellow fill, magenta outline and 50 percent scaling are applied for one large
            ' size-200 item and are reset immediately after it.
            .SetTextColor(RGB(255, 255, 0))
            .SetLineColor(RGB(255, 0, 255))
            .SetTextOutline(1)
            .SetHorizontalScaling(50)
            .InsertTextItem(20, 19, StringResources.GetString(1378964407), StringResources.GetString(1378964124), 200, PdfDocument.FontStyle.PDF_AlignRight, 0)

            ' Outline, colours and scaling are reset here. Scaling is then set to 50 and 150 for
            ' the next two items.
            .SetTextOutline(0) : .SetHorizontalScaling(100)
            .SetTextColor(0)
            .SetLineColor(0)
            .SetHorizontalScaling(50)
            .InsertTextItem(20, 10, StringResources.GetString(1378964420), StringResources.GetString(1378964115), 24, PdfDocument.FontStyle.PDF_AlignRight, 0)
            .SetHorizontalScaling(150)
            .InsertTextItem(1, 10, StringResources.GetString(1378964446), StringResources.GetString(1378964155), 24, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            ' Character spacing of 5 affects one item and is set back to 0 before word spacing of
            ' 10 is applied to the last item.
            .SetCharSpacing(5)
            .InsertTextItem(1, 8, StringResources.GetString(1378964473), StringResources.GetString(1378964124), 16, PdfDocument.FontStyle.PDF_AlignLeft, 0)
            .SetCharSpacing(0) : .SetWordSpacing(10) : .InsertTextItem(20, 7, StringResources.GetString(1378964244), StringResources.GetString(1378964124), 16, PdfDocument.FontStyle.PDF_AlignRight, 0)
            .EndPage()
            ' Page two repeats the page-number text and bookmark of page one.
            .InsertEmptyPage()
            .InsertTextItem(19, 1.5, StringResources.GetString(1378964004) & Trim(.PageCount), StringResources.GetString(1378966896), 12, PdfDocument.FontStyle.PDF_AlignRight, 0)
            .AddBookmark(StringResources.GetString(1378964016))
            .InsertTextItem(10.5, 27, StringResources.GetString(1378964278), StringResources.GetString(1378966896), 48, PdfDocument.FontStyle.PDF_AlignCenter, 0)
            ' This rectangle frames most of the page, and the images and shapes below are drawn
            ' inside it.
            .DrawRect(1, 2, 19, 24.5, PdfDocument.ShapeKind.PDF_Draw, 0)
            .InsertImageItem(StringResources.GetString(1378964201), 8, 17, 4, 4)
            .InsertImageItem(StringResources.GetString(1378964164), 14, 24, 3, 3)
            ' The path is drawn with a 0.5 by 0.3 dash. It starts at MoveTo, and the stroke mode
            ' differs between its two LineTo segments.
            .SetDash(0.5, 0.3)
            .MoveTo(9, 2) : .LineTo(9, 10, PdfDocument.ShapeKind.PDF_DrawStroke) : .LineTo(1, 10, PdfDocument.ShapeKind.PDF_Draw)
            ' Dash set back to 0, 0 so the rectangles below are drawn without it.
            .SetDash(0, 0)
            .DrawRect(5, 5, 2.5, 3, PdfDocument.ShapeKind.PDF_Draw, 0.5)
            ' The text colour is set only around the filled rectangle and put back to 0 right
            ' after it.
            .SetTextColor(RGB(123, 45, 56))
            .DrawRect(2, 3, 2.5, 3, PdfDocument.ShapeKind.PDF_Fill, 0.5)
            .SetTextColor(0)
            ' Four overlapping circles of radius 2 are each drawn in their own line colour. The
            ' line colour is set back to 0 for the last circle.
            .SetLineWidth(0.05)
            .SetLineColor(RGB(255, 0, 0)) : .DrawCircle(13, 7, 2, PdfDocument.ShapeKind.PDF_Draw)
            .SetLineColor(RGB(0, 255, 0)) : .DrawCircle(15, 7, 2, PdfDocument.ShapeKind.PDF_Draw)
            .SetLineColor(RGB(0, 0, 255)) : .DrawCircle(15, 5, 2, PdfDocument.ShapeKind.PDF_Draw)
            .SetLineColor(0) : .DrawCircle(13, 5, 2, PdfDocument.ShapeKind.PDF_Draw)

            ' Ten arcs, with yPos from 0 to 90. At 90 the line colour is RGB(165, 90, 165), so every
            ' component stays inside 0 to 255.
            For yPos = 0 To 90 Step 10
                .SetLineColor(RGB(255 - yPos, yPos, 255 - yPos))
                .DrawArc(10, 15, 5, 0, 360, 0.5, False, yPos, 1, PdfDocument.ShapeKind.PDF_Draw)
            Next
            ' The four lines below share width 0.8 but use caps 0, 0, 1 and 2 so their ends can be
            ' compared.
            .SetLineCap(0) : .SetLineWidth(0.8)

            .SetLineColor(RGB(255, 0, 0)) : .MoveTo(4, 20) : .LineTo(4, 25, PdfDocument.ShapeKind.PDF_Draw)
            .SetLineColor(RGB(255, 255, 0)) : .MoveTo(5, 20) : .LineTo(5, 22, PdfDocument.ShapeKind.PDF_Draw)
            .SetLineColor(RGB(0, 255, 255)) : .SetLineCap(1) : .MoveTo(6, 20) : .LineTo(6, 24, PdfDocument.ShapeKind.PDF_Draw)
            .SetLineColor(RGB(130, 127, 80)) : .SetLineCap(2) : .MoveTo(7, 20) : .LineTo(7, 21, PdfDocument.ShapeKind.PDF_Draw)
            ' Line width and cap are set back to 0 here, so the shapes after this do not inherit the
            ' values set above.
            .SetLineColor(0) : .SetLineWidth(0) : .SetLineCap(0) : .SetDash(0.2, 0.2) : .MoveTo(7, 21) : .CurveTo(6, 24, 5, 22, 4, 25, PdfDocument.ShapeKind.PDF_Draw)
            ' The dash is cleared before the final two-segment path, so only the curve above is
            ' dashed.
            .SetDash(0, 0) : .MoveTo(8, 20) : .LineTo(3, 20, PdfDocument.ShapeKind.PDF_DrawStroke) : .LineTo(3, 25.5, PdfDocument.ShapeKind.PDF_Draw)
            .EndPage()
            ' This template is built after both pages and holds a second page-number text that
            ' uses PageCount.
            .BeginTemplate(StringResources.GetString(1378964016), PdfDocument.ImageInfo.PDF_Background)
            .InsertTextItem(20, 1.5, StringResources.GetString(1378964292) & Trim(.PageCount), StringResources.GetString(1378966896), 12, PdfDocument.FontStyle.PDF_AlignRight, 0)
            ' EndTemplate must come before ClosePDF so the template is complete when the file is
            ' written.
            .EndTemplate() : .ClosePDF()
        End With
        ' Unlike the public builders, the demo opens its file unconditionally.
        Shell(StringResources.GetString(1378964315) & outFile, AppWinStyle.MaximizedFocus)
    End Sub


End Class
