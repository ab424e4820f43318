' Plots signal curves on a grid by drawing into an off-screen bitmap, which the control's Paint
' handler hands to pictureMain; until that bitmap exists, a placeholder label is shown instead.
' initializeGraphSheet builds the bitmap, works out how many pixels one scale unit spans and draws
' the grid. AddPoint and AddPoints turn data values into pixel points for the curve slot at index
' totalNumberOfCurves, AddNewCurve closes that slot by opening the next, and DrawGraph strokes
' every closed slot onto the bitmap. Scale fields must be set before initializeGraphSheet, since
' the point conversions read the Xaxis_scale and Yaxis_scale it stores, and curves must be
' allocated, as clearPointsTable does, before points are added.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class GraphSheet
    Inherits System.Windows.Forms.UserControl

    Public Enum PlotType
        LineGraph
        Curve
        DrawBeziers
    End Enum
    ''' <summary>
    ''' Holds one curve's points, already converted to pixel coordinates on the bitmap.
    ''' </summary>
    Private Structure CurveSeries
        Dim Points() As PointF
    End Structure
    ''' <summary>
    ''' Slot totalNumberOfCurves receives new points; the slots below it are the finished curves
    ''' that DrawGraph draws.
    ''' </summary>
    Dim curves() As CurveSeries
    ''' <summary>
    ''' Labels are matched to curves by index; a Nothing entry means that curve gets no label.
    ''' </summary>
    Dim PointsName(13) As String
    Dim totalNumberOfCurves As Int16     ' the largest integer value is 32767 (15 bit + a sign bit)
    ''' <summary>
    ''' Set only at the end of a successful initializeGraphSheet, so each drawing method builds the
    ''' sheet on first use or after a failed build.
    ''' </summary>
    Private isInitialized As Boolean = False
    Public showGridLines As Boolean = True
    Public showBorder As Boolean = True
    Dim gr As Graphics
    Dim backImage As Bitmap
    Dim myPen As Pen
    Dim myFont As Font
    Dim myBrush As SolidBrush
    Public fontSize As Single = 8.0F
    Public MarginX As Integer = 0
    Public MarginY As Integer = 0
    ''' <summary>
    ''' Number of grid steps across and down: the scale range divided by the unit, rounded into a
    ''' Short.
    ''' </summary>
    Dim iX As Short
    Dim iY As Short
    Public Yscale_units As Double = 1
    Public Xscale_units As Double = 1
    Public Xscale_Max As Int64 = 3
    Public Yscale_Max As Int64 = 3
    Public Xscale_Min As Int64 = 0
    Public Yscale_Min As Int64 = 0
    Public displayXUnits, displayYUnits As Boolean
    ''' <summary>
    ''' Pixels per scale unit, stored by initializeGraphSheet; every point conversion multiplies by
    ''' these.
    ''' </summary>
    Public Xaxis_scale As Decimal
    Public Yaxis_scale As Decimal

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Appends one point to the open curve, growing its array by one per call with ReDim Preserve.
    ''' With a 400x300 sheet, no margins, scales 0 to 3 and unit 1, Xaxis_scale is 400/3 and
    ''' Yaxis_scale is 100, so (1.5, 0) lands at pixel (200, 300); Y is flipped so Yscale_Max is the
    ''' top edge.
    ''' </summary>
    Public Sub AddPoint(ByVal x As Decimal, ByVal y As Decimal)
        If isInitialized = False Then ' check that theserie has been generated...
            initializeGraphSheet()
        End If
        If IsNothing(curves(totalNumberOfCurves).Points) = True Then
            ReDim curves(totalNumberOfCurves).Points(0)
        Else
            ReDim Preserve curves(totalNumberOfCurves).Points(UBound(curves(totalNumberOfCurves).Points) + 1)
        End If
        curves(totalNumberOfCurves).Points(UBound(curves(totalNumberOfCurves).Points)).X = x / Xscale_units * Xaxis_scale + MarginX
        curves(totalNumberOfCurves).Points(UBound(curves(totalNumberOfCurves).Points)).Y = (Yscale_Max - y) / Yscale_units * Yaxis_scale
    End Sub
    ''' <summary>
    ''' Replaces the open curve's points with one point per sample. It takes the first MaxPoints
    ''' samples when MaxPoints is between 1 and the array length, and all samples otherwise.
    ''' </summary>
    Public Sub AddPoints(ByVal array() As Short,
    Optional ByVal zoom As Decimal = 1,
    Optional ByVal level As Decimal = 0,
    Optional ByVal shiftX As Integer = 0,
    Optional ByVal MaxPoints As Integer = 0,
    Optional ByVal timeScaleFactor As Decimal = 1,
 Optional ByVal amplitudeFactor As Decimal = 1)

        Dim y As Decimal = 0
        Dim i As Integer = 0
        Dim k As Integer
        If MaxPoints = 0 Or MaxPoints > array.Length Then
            i = array.Length
        Else
            i = MaxPoints
        End If
        If isInitialized = False Then ' check that serie has been generated...
            initializeGraphSheet()
        End If
        ' An existing array of another length is made anew, so no earlier point is left over.
        If IsNothing(curves(totalNumberOfCurves).Points) = True OrElse curves(totalNumberOfCurves).Points.Length <> i Then
            ReDim curves(totalNumberOfCurves).Points(i - 1)
        End If
        ' adjust each point on the Cartesian graph
        For k = 0 To i - 1
            ' Mod binds tighter than subtraction, so only the remainder of Yscale_Max over the
            ' unit is subtracted: with Yscale_Max 3 and unit 2 that remainder is 1, so sample 10
            ' at zoom 1 and level 0 becomes y = 9.
            y = CDec(array(k)) * zoom * amplitudeFactor + level - Yscale_Max Mod Yscale_units
            ' Sample k sits at k*zoom plus one plus shiftX scale units, divided by
            ' timeScaleFactor. With zoom 1, no shift, unit 1, factor 1 and Xaxis_scale 10, sample
            ' 4 lands at x = 50 plus MarginX, so zoom stretches both axes.
            curves(totalNumberOfCurves).Points(k).X = CSng((k * zoom + 1 + shiftX) / Xscale_units / (timeScaleFactor) * Xaxis_scale + MarginX)
            curves(totalNumberOfCurves).Points(k).Y = CSng(((Yscale_Max - y) / Yscale_units) * Yaxis_scale)
        Next
    End Sub
    ''' <summary>
    ''' ReDim without Preserve drops all earlier names and leaves one extra empty slot past the
    ''' input; Nothing entries in the input stay Nothing, so those curves are drawn without a label.
    ''' </summary>
    Public Sub SetCurveNames(inCurveNames() As String)
        Dim I As Int16
        ReDim PointsName(inCurveNames.Length)
        For I = 0 To inCurveNames.Length - 1
            If Not IsNothing(inCurveNames(I)) Then
                PointsName(I) = inCurveNames(I)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Leaves one empty slot, index 0, open for points, which is the state AddPoint and AddPoints
    ''' index into.
    ''' </summary>
    Public Sub clearPointsTable()
        ReDim curves(0)
        totalNumberOfCurves = 0
    End Sub

    ''' <summary>
    ''' Paints a filled dot straight onto the bitmap without storing it in any curve, so the next
    ''' initializeGraphSheet, which replaces the bitmap, erases it.
    ''' </summary>
    Public Function DrawPoint(ByVal x As Decimal, ByVal y As Decimal, ByVal color As Color, Optional ByVal pointSize As Single = 6) As Boolean
        Dim ptX As Single
        Dim ptY As Single
        Try
            If isInitialized = False Then
                initializeGraphSheet()
            End If
            ptX = CSng(x / Xscale_units * Xaxis_scale + MarginX)
            ptY = CSng(((Yscale_Max - y) / Yscale_units) * Yaxis_scale)
            ' Shifts the box by half its size so the dot is centred: with the default size 6, the
            ' box starts 3 pixels left of and above the point.
            ptX = ptX - (pointSize / 2)
            ptY = ptY - (pointSize / 2)
            gr.FillEllipse(New SolidBrush(color), ptX, ptY, pointSize, pointSize)
            Me.Invalidate()
        Catch ex As Exception
            Return False
        End Try
        DrawPoint = True
    End Function

    ''' <summary>
    ''' Strokes each finished curve, indexes 0 to totalNumberOfCurves minus 1, so the open slot is
    ''' not drawn until AddNewCurve closes it. Any exception stops the loop and returns False,
    ''' leaving the curves already drawn on the bitmap; GDI+ throws when a curve has too few points,
    ''' and DrawBeziers needs three points per segment plus one.
    ''' </summary>
    Public Function DrawGraph(ByVal PlotType As PlotType, ByVal color As Color, Optional ByVal Smoothing As Boolean = False, Optional ByVal bMarkPoints As Boolean = True) As Boolean
        Dim i As Integer

        Try
            If isInitialized = False Then
                initializeGraphSheet()
            End If

            If Smoothing Then
                ' Once set, antialiasing stays on this Graphics for later calls until
                ' initializeGraphSheet creates a new one.
                gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            End If
            For i = 0 To totalNumberOfCurves - 1
                If PlotType = PlotType.Curve Then
                    gr.DrawCurve(New Pen(color), curves(i).Points)
                ElseIf PlotType = PlotType.LineGraph Then
                    gr.DrawLines(New Pen(color), curves(i).Points)
                Else
                    gr.DrawBeziers(New Pen(color), curves(i).Points)
                End If

                ' PointsName needs an entry for each drawn curve index, since a missing index
                ' throws and ends the method with False; the label sits 30 pixels above the
                ' curve's first point.
                If Not IsNothing(PointsName(i)) Then
                    gr.DrawString(PointsName(i), New Font("Verdana", 8, FontStyle.Bold),
                    New SolidBrush(Color.DarkBlue),
                    curves(i).Points(0).X + 1,
                    curves(i).Points(0).Y - 30,
                    New StringFormat)
                End If

                If bMarkPoints Then
                    Dim point As PointF
                    Using markBrush As New SolidBrush(color)
                        For Each point In curves(i).Points
                            gr.FillEllipse(markBrush, point.X - 2, point.Y - 2, 4, 4)
                        Next
                    End Using
                End If
            Next
            Me.Invalidate()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Both saves write to fileName in turn, with the bitmap-format save last; exceptions are not
    ''' caught here, so a failed save reaches the caller instead of returning False.
    ''' </summary>
    Public Function SaveCurve(ByVal fileName As String) As Boolean
        backImage.Save(fileName, ImageFormat.Emf)
        SaveBitmap(fileName, ImageFormat.Bmp)
        Return True
    End Function

    Public Sub SaveBitmap(ByVal fileName As String, ByVal format As ImageFormat)
        backImage.Save(fileName, format)
    End Sub

    ''' <summary>
    ''' Closes the open curve by moving the index on and growing curves with Preserve, so earlier
    ''' curves keep their points and the new slot starts empty.
    ''' </summary>
    Public Function AddNewCurve() As Boolean
        totalNumberOfCurves = totalNumberOfCurves + 1
        ReDim Preserve curves(totalNumberOfCurves)
    End Function

    ''' <summary>
    ''' Resets the curve count to 0 without clearing curves, so later points reuse the old slots.
    ''' </summary>
    Public Function initializeGraphSheet(Optional ByVal demo As Boolean = False) As Boolean

        Dim ptX, ptY As Single
        Dim q, z As Integer
        Try

            totalNumberOfCurves = 0
            ' A zero width or height makes the Bitmap constructor throw, so the method returns
            ' False and isInitialized stays False.
            backImage = New Bitmap(Me.Width, Me.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            gr = Graphics.FromImage(backImage)
            myPen = New Pen(Color.Black)
            myFont = New Font("Arial", 7, FontStyle.Regular)
            myBrush = New SolidBrush(Color.Black)
            With pictureMain
                .Left = 0
                .Top = 0
                .Width = Me.Width
                .Height = Me.Height
            End With
            ' Get the total number of grid and lines (horizontal and vertical)
            iX = (Xscale_Max - Xscale_Min) / Xscale_units
            iY = (Yscale_Max - Yscale_Min) / Yscale_units
            ' The margins are taken off the span, so the last vertical line falls on the right
            ' edge and Yscale_Min maps to MarginY pixels above the bottom.
            Xaxis_scale = (pictureMain.Width - MarginX) / iX
            Yaxis_scale = (pictureMain.Height - MarginY) / iY

            If showBorder Then
                pictureMain.BorderStyle = BorderStyle.FixedSingle
            End If

            If demo Then
                gr.DrawString("CURVE",
                New Font("Times New Roman", 180, FontStyle.Regular),
                New SolidBrush(Color.Orange),
                pictureMain.Width / 2 - 410,
                pictureMain.Height / 2 - 140)
            End If
            If showGridLines Then
                ' Vertical lines
                Dim counter As Single = 1
                For q = 1 To iX
                    If counter = 5.0 Then
                        z = 192
                        counter = 1.0
                    Else
                        z = 223
                        counter += 1
                    End If
                    gr.DrawLine(New Pen(Color.FromArgb(255, 255, z, z), 1.0F),
                    CSng(q * Xaxis_scale + MarginX), pictureMain.Height - MarginY, CSng(q * Xaxis_scale + MarginX), 0)
                    ' X labels read q times the unit counted from zero, matching AddPoint, which
                    ' also ignores Xscale_Min.
                    ptX = CSng(q * Xaxis_scale + MarginX)
                    ptY = pictureMain.Height - MarginY - 20
                    If displayXUnits Then
                        gr.DrawString(CStr(q * Xscale_units),
                            New Font("Arial", fontSize, FontStyle.Regular),
                            New SolidBrush(Color.Black),
                            ptX,
                            ptY)
                    End If
                Next

                ' Horizontal lines run from just above the Yscale_Min line up to the top edge at q
                ' = 0, so the line at q = iY is not drawn; labels read Yscale_Max minus q units,
                ' so the top edge shows Yscale_Max.
                counter = 1.0
                ' Horizontal lines
                For q = iY - 1 To 0 Step -1
                    If counter = 5.0 Then
                        z = 192
                        counter = 1.0
                    Else
                        z = 223
                        counter = counter + 1.0
                    End If
                    gr.DrawLine(New Pen(Color.FromArgb(255, 255, z, z), 1.0F),
                    CSng(0 + MarginX), CSng(q * Yaxis_scale), pictureMain.Width, CSng(q * Yaxis_scale))
                    ptX = 0 + MarginX + 2
                    ptY = CSng(q * Yaxis_scale)
                    If displayYUnits Then
                        gr.DrawString(CStr(Yscale_Max - ((q * Yscale_units))),
                            New Font("Arial", fontSize, FontStyle.Bold),
                            New SolidBrush(Color.Black),
                            ptX,
                            ptY)
                    End If
                Next

                ' Every fifth vertical line drawn again to mark it
                counter = 1.0
                ' The darker lines are painted after all the lighter ones, so lighter lines
                ' crossing them no longer cover the crossing pixels.
                For q = 1 To iX
                    If counter = 5.0 Then
                        z = 192
                        counter = 1.0
                        gr.DrawLine(New Pen(Color.FromArgb(255, 255, z, z), 1.0F),
                        CSng(q * Xaxis_scale + MarginX), pictureMain.Height - MarginY, CSng(q * Xaxis_scale + MarginX), 0)
                        ptX = CSng(q * Xaxis_scale + MarginX)
                        ptY = pictureMain.Height - MarginY - 20
                        If displayXUnits Then
                            gr.DrawString(CStr(q * Xscale_units),
                                New Font("Arial", fontSize, FontStyle.Regular),
                                New SolidBrush(Color.Black),
                                ptX,
                                ptY)
                        End If
                    Else
                        counter = counter + 1.0
                    End If
                Next
                ' Every fifth horizontal line drawn again to mark it
                counter = 1.0
                For q = iY - 1 To 0 Step -1
                    If counter = 5.0 Then
                        z = 192
                        counter = 1.0
                        gr.DrawLine(New Pen(Color.FromArgb(255, 255, z, z), 1.0F),
                        CSng(0 + MarginX),
                        CSng(q * Yaxis_scale),
                        pictureMain.Width,
                        CSng(q * Yaxis_scale))
                        ptX = 0 + MarginX + 2
                        ptY = CSng(q * Yaxis_scale)
                        If displayYUnits Then
                            gr.DrawString(CStr(Yscale_Max - ((q * Yscale_units))),
                                New Font("Arial", fontSize, FontStyle.Bold),
                                New SolidBrush(Color.Black),
                                ptX,
                                ptY)
                        End If
                    Else
                        counter = counter + 1.0
                    End If

                Next
            End If

            ' Flush pushes pending GDI+ work onto the bitmap before the repaint that shows it.
            gr.Flush()
            Me.Invalidate()

        Catch ex As Exception
            Return False
        End Try
        isInitialized = True
        Return True
    End Function
    ''' <summary>
    ''' Only refits pictureMain to the control; the bitmap and the pixel scales keep their old size
    ''' until initializeGraphSheet runs again.
    ''' </summary>
    Public Sub setLayoutRefresh()
        With pictureMain
            .Left = 0
            .Top = 0
            .Width = Me.Width
            .Height = Me.Height
        End With
        pictureMain.Refresh()
    End Sub
    ''' <summary>
    ''' Until a bitmap exists, as when the first build failed on a zero size, a centred label stands
    ''' in for the graph.
    ''' </summary>
    Private Sub GraphSheet_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        If Not IsNothing(backImage) Then
            lblDesc.Visible = False
            pictureMain.Image = backImage
            pictureMain.Visible = True
        Else
            With lblDesc
                .Left = 0
                .Top = 0
                .Width = Me.Width
                .Height = Me.Height
                .Text = "No signal to display"
                .TextAlign = ContentAlignment.MiddleCenter
                .Visible = True
            End With
        End If
    End Sub
End Class
