''' <summary>
''' Lays out arrays of Short samples as curves on a SignalDisplay.GraphSheet. PlotGraph checks the
''' two scales, derives the grid unit and amplitude factor, sizes both axes from the first series,
''' resets the sheet and works out a row spacing from the row count of the chosen PlotKind.
''' PlotByKind passes those values to one of four layout routines, each of which places every series
''' at a column x and row y, adds its points and starts a new curve. GetPointCount limits how many
''' samples one column shows, and PlotGraph draws the sheet last.
''' </summary>
Friend Module SeriesPlotter

    '****************************************************************************************************************
    Private Sub PlotTwoColumns(ByVal graph As SignalDisplay.GraphSheet, ByRef signals()() As Short, ByVal names() As String, Optional ByVal gain As Decimal = 1D, Optional ByVal spacing As Decimal = 0D, Optional ByVal timeFactor As Decimal = 1D, Optional ByVal ampFactor As Decimal = 1D)

        ' Splits the series into two columns, and series pt and pt + n/2 share a row: with 12
        ' series, pt 0 and pt 6 both get 6 spacings, while pt 5 and pt 11 get 1. A series that is
        ' Nothing gets no curve.
        Dim pt As Long = 0

        Dim xPos As Integer
        Dim yPos As Decimal = 0D
        Dim unit As Decimal = 0D

        Dim desfase As Decimal = CDec(graph.Xscale_units * 5 * timeFactor)
        ' unit is the top of the grid floored to a whole Y unit, less half the series count in
        ' spacings, so the rows fill downward from the top.
        unit = CDec(graph.Yscale_Max - graph.Yscale_Max Mod graph.Yscale_units - CDbl(spacing * signals.Length / 2))

        For pt = 0 To signals.Length - 1

            If IsNothing(signals(pt)) Then Continue For

            If pt < signals.Length / 2 Then
                xPos = CInt(desfase)
            Else
                ' Example: Xscale_Max 5500 with Xscale_units 2 gives 550 squares of 5 units; half
                ' is 275, plus one is 276, so the second column starts at 276 times desfase.
                xPos = CInt(desfase * (Int(graph.Xscale_Max / graph.Xscale_units / 5 / 2) + 1))
            End If

            If pt < signals.Length / 2 Then
                yPos = CDec(spacing * (signals.Length / 2 - pt))
            Else
                yPos = -spacing * (pt - signals.Length)
            End If
            yPos = yPos - spacing + unit
            ' Moves the row down onto a 5-unit grid line: Yscale_Max 2206 with units of 2 is 1103
            ' units, remainder 3, a shift of 6.
            yPos -= graph.Yscale_units * (Int(graph.Yscale_Max / graph.Yscale_units) Mod 5)


            ' Two columns share the width, so GetPointCount is given 2.
            Dim pointCount As Integer = GetPointCount(signals(pt), 2, gain, timeFactor)
            graph.AddPoints(signals(pt), gain, yPos, xPos, pointCount, timeFactor, ampFactor)
            graph.AddNewCurve()

        Next
        graph.SetCurveNames(names)

    End Sub
    Private Sub PlotTwoColumnsWithRhythm(ByVal graph As SignalDisplay.GraphSheet, ByRef signals()() As Short, ByVal names() As String, Optional ByVal gain As Decimal = 1D, Optional ByVal spacing As Decimal = 0D, Optional ByVal timeFactor As Decimal = 1D, Optional ByVal ampFactor As Decimal = 1D)

        Dim pt As Long = 0

        Dim yPos As Decimal = 0D
        Dim unit As Decimal = 0D
        Dim pointCount As Integer
        Dim xPos As Integer

        Dim desfase As Decimal = CDec(graph.Xscale_units * 5 * timeFactor)
        ' The extra 2 here and in the row factors below cancel, so the columns land where
        ' PlotTwoColumns puts them.
        unit = CDec(graph.Yscale_Max - graph.Yscale_Max Mod graph.Yscale_units - CDbl(spacing * (2 + (signals.Length / 2))))

        For pt = 0 To signals.Length - 1

            If IsNothing(signals(pt)) Then Continue For

            If pt < signals.Length / 2 Then
                xPos = CInt(desfase)
                yPos = CDec(spacing * (2 + signals.Length / 2 - pt))
            Else
                xPos = CInt(desfase * (Int(graph.Xscale_Max / graph.Xscale_units / 5 / 2) + 1))
                yPos = -spacing * (pt - 2 - signals.Length)

            End If

            yPos = yPos - spacing + unit
            yPos -= graph.Yscale_units * (Int(graph.Yscale_Max / graph.Yscale_units) Mod 5)

            pointCount = GetPointCount(signals(pt), 2, gain, timeFactor)
            graph.AddPoints(signals(pt), gain, yPos, xPos, pointCount, timeFactor, ampFactor)
            graph.AddNewCurve()

        Next

        Dim x As Integer
        For x = 0 To 1
            ' The two extra curves sit one and two spacings below the last series the loop
            ' plotted, at the left margin. x * 5 + 1 picks signals(1) and then signals(6), and
            ' each takes its length times timeFactor as point count.
            yPos = yPos - spacing
            graph.AddPoints(signals(x * 5 + 1), gain, yPos, CInt(desfase), CInt(signals(x * 5 + 1).Length * timeFactor), timeFactor, ampFactor)
            graph.AddNewCurve()
        Next

        ' Fourteen names: the first 12 from names, so names needs at least 12 entries, then
        ' names(1) and names(6) again for the extra curves.
        Dim curveNames(13) As String
        Array.Copy(names, curveNames, 12)
        curveNames(12) = names(1)
        curveNames(13) = names(6)

        graph.SetCurveNames(curveNames)

    End Sub
    ''' <summary>
    ''' Places three series per column in four columns. pt 0-2 fix the rows, saved in y, and each
    ''' later group of three reuses them. If W is the number of 5-unit squares across, the later
    ''' columns start at desfase times W/4 floored plus one, W/2 floored, and three quarters of W
    ''' floored minus one; for example, W = 550 gives 138, 275 and 411.
    ''' </summary>
    Private Sub PlotFourColumnsWithRhythm(ByVal graph As SignalDisplay.GraphSheet, ByRef signals()() As Short, ByVal names() As String, Optional ByVal gain As Decimal = 1D, Optional ByVal spacing As Decimal = 0D, Optional ByVal timeFactor As Decimal = 1D, Optional ByVal ampFactor As Decimal = 1D)

        Dim pt As Long = 0

        Dim yPos As Decimal = 0D
        Dim y(3) As Decimal
        Dim unit As Decimal = 0D
        Dim num As Integer
        Dim xPos As Integer
        Dim pointCount As Integer

        Dim desfase As Decimal = CDec(graph.Xscale_units * 5 * timeFactor)
        ' Five spacings are reserved from the top, so row pt of the first column sits at spacing
        ' times (5 - pt) before the shared offsets.
        Const line As Integer = 5
        unit = CDec(graph.Yscale_Max - graph.Yscale_Max Mod graph.Yscale_units - CDbl(spacing * line))


        For pt = 0 To signals.Length - 1

            If IsNothing(signals(pt)) Then Continue For

            If pt < 3 Then
                xPos = CInt(desfase)
                yPos = spacing * (line - pt)
                y(pt) = yPos
            ElseIf pt < 6 Then
                yPos = y(pt - 3)
                xPos = CInt(desfase * (Int(graph.Xscale_Max / graph.Xscale_units / 5 / 4) + 1))
            ElseIf pt < 9 Then
                yPos = y(pt - 6)
                xPos = CInt(desfase * Int((graph.Xscale_Max / graph.Xscale_units / 5 / 2)))
            Else
                yPos = y(pt - 9)
                xPos = CInt(desfase * ((Int((graph.Xscale_Max / graph.Xscale_units / 5 / 1.3333333333333333R)) - 1)))
            End If

            yPos = yPos - spacing + unit
            yPos -= graph.Yscale_units * (Int(graph.Yscale_Max / graph.Yscale_units) Mod 5)

            ' Four columns share the width, so each gets a quarter of the point count.
            pointCount = GetPointCount(signals(pt), 4, gain, timeFactor)
            graph.AddPoints(signals(pt), gain, yPos, xPos, pointCount, timeFactor, ampFactor)
            graph.AddNewCurve()

        Next

        For pt = 0 To 1
            yPos = yPos - spacing

            ' The point count is length times timeFactor, capped at the series length: 5000
            ' samples at timeFactor 2 give 10000, cut to 5000.
            num = CInt(signals(pt * 5 + 1).Length * timeFactor)

            If num > signals(pt * 5 + 1).Length Then num = signals(pt * 5 + 1).Length
            graph.AddPoints(signals(pt * 5 + 1), gain, yPos, CInt(desfase), num, timeFactor, ampFactor)
            graph.AddNewCurve()
        Next

        Dim curveNames(13) As String
        Array.Copy(names, curveNames, 12)
        curveNames(12) = names(1)
        curveNames(13) = names(6)

        graph.SetCurveNames(curveNames)

    End Sub
    ''' <summary>
    ''' Draws every sample of one series, starting one 5-unit square times timeFactor from the left.
    ''' unit is three spacings below the floored top and the row adds one back, which puts the curve
    ''' two spacings down before the 5-unit alignment. A Nothing signal adds no curve.
    ''' </summary>
    Private Sub PlotSingleLead(ByVal graph As SignalDisplay.GraphSheet, ByRef signal() As Short, ByVal name As String, Optional ByVal gain As Decimal = 1D, Optional ByVal spacing As Decimal = 0D, Optional ByVal timeFactor As Decimal = 1D, Optional ByVal ampFactor As Decimal = 1D)

        Dim yPos As Decimal = 0D
        Dim unit As Decimal = 0D

        If IsNothing(signal) Then Exit Sub
        Dim xPos As Integer = CInt(graph.Xscale_units * 5 * timeFactor)
        unit = CDec(graph.Yscale_Max - graph.Yscale_Max Mod graph.Yscale_units - CDbl(3 * spacing))
        yPos = spacing * 2
        yPos = yPos - spacing + unit
        yPos -= graph.Yscale_units * (Int(graph.Yscale_Max / graph.Yscale_units) Mod 5)
        graph.AddPoints(signal, gain, yPos, xPos, signal.Length, timeFactor, ampFactor)
        graph.AddNewCurve()
    End Sub
    '****************************************************************************************************************

    Enum PlotKind As Integer
        ''' <summary>
        ''' intDer draws only signals(0) through PlotSingleLead. intAVR draws two columns, intMV two
        ''' columns plus two extra rows, and intV four columns plus two extra rows.
        ''' </summary>
        intDer = 0
        intAVR = 1
        intMV = 2
        intV = 3
        ' The names the screens call the same layouts by.
        Standard = intDer
        Split = intAVR
        Blank = intMV
        Signals = intV
    End Enum
    ''' <summary>
    ''' When either scale is zero, a message box shows both values and nothing is drawn or cleared.
    ''' pixelScale is passed on as the gain of every layout.
    ''' </summary>
    Public Sub PlotGraph(ByVal graph As SignalDisplay.GraphSheet, ByRef signals()() As Short, ByVal names() As String, ByVal kind As PlotKind, ByVal timeScale As Short, ByVal ampScale As Short, ByVal sampleRate As Short, ByVal showValues As Boolean, Optional ByVal ampFactor As Decimal = 1D, Optional ByVal pixelScale As Decimal = 1D)


        Dim spacing As Integer
        Dim calSec, calAmp As Short
        Dim cant As Integer

        If (timeScale = 0) Or (ampScale = 0) Then
            MsgBox(StringLookup.LookupString(-1790732095) & Str(timeScale) &
            StringLookup.LookupString(-1790732123) & Str(ampScale) &
            StringLookup.LookupString(-1790733909), MsgBoxStyle.Information, StringLookup.LookupString(-1790732146))
            Exit Sub
        End If

        ' Example at pixelScale 1: timeScale 50 and ampScale 20 give calSec 2 and calAmp 2, which
        ' leaves ampFactor unchanged, while ampScale 10 gives calAmp 1 and doubles it.
        calSec = CShort(pixelScale * (timeScale / 25))
        calAmp = CShort(pixelScale * (ampScale / 10))
        ' A scale that rounds to zero (10 mm/s or 5 mm/mV at pixelScale 1) takes the smallest
        ' square, 1 unit, as both are divisors below.
        If calSec = 0 Then calSec = 1
        If calAmp = 0 Then calAmp = 1
        ampFactor = CDec(CDbl(ampFactor) * (calSec / calAmp))
        graph.showBorder = False

        If signals(0) Is Nothing Then
            ' Without a first series the X range falls back to 1800 for intDer and 11000
            ' otherwise. Otherwise it is 1.1 times that series' length, so 5000 samples give 5500,
            ' and a length above 29788 overflows the Short conversion and throws.
            graph.Xscale_Max = CLng(IIf(kind = PlotKind.intDer, 1800, 11000))
        Else
            graph.Xscale_Max = CType(signals(0).Length * 1.1, Short)
        End If

        ' Keeps the sheet's height-to-width ratio, then floors the result to a multiple of calSec:
        ' 5500 on a 1000-wide, 400-high sheet gives 2200.
        graph.Yscale_Max = CLng(graph.Xscale_Max * (graph.Height / graph.Width))
        graph.Yscale_Max = (graph.Yscale_Max - graph.Yscale_Max Mod calSec)
        ' Both axes use calSec as their unit, so a grid square spans the same number of units each
        ' way.
        graph.Xscale_units = calSec
        graph.Yscale_units = calSec
        graph.showBorder = True
        graph.MarginX = 0
        graph.MarginY = 0
        ' The sheet is reset even when signals(0) is Nothing; that case then returns before any
        ' curve is added or DrawGraph is called.
        graph.initializeGraphSheet(AppGlobals.EventHolder.DemoMode())
        graph.clearPointsTable()

        If IsNothing(signals(0)) Then Exit Sub
        Select Case kind
            Case PlotKind.intDer
                ' cant is the number of rows the height is divided into for each kind.
                cant = 12
            Case PlotKind.intAVR
                cant = 7
            Case PlotKind.intMV
                cant = 9
            Case PlotKind.intV
                cant = 6
        End Select

        ' spacing is the height in whole 5-unit squares divided by cant, floored, raised to at
        ' least one square, then turned back into units. Example: Yscale_Max 2200, calSec 2 and
        ' cant 12 give 220 squares, 18 per row, so spacing is 180.
        spacing = CInt(graph.Yscale_Max - graph.Yscale_Max Mod graph.Yscale_units)
        spacing = CInt(spacing / (5 * calSec) - spacing / (5 * calSec) Mod 1)
        spacing = CInt(spacing / cant - spacing / cant Mod 1)
        If spacing = 0 Then spacing = 1
        spacing = spacing * calSec * 5

        ' timeFactor is sampleRate / 200, so a sampleRate of 200 gives 1 and 500 gives 2.5.
        PlotByKind(graph, signals, names, kind, pixelScale, spacing, CDec(sampleRate / 200), ampFactor)

        graph.DrawGraph(SignalDisplay.GraphSheet.PlotType.Curve, _
        Color.Black, showValues, False)

    End Sub
    Private Sub PlotByKind(ByVal graph As SignalDisplay.GraphSheet, ByRef signals()() As Short, ByVal names() As String, ByVal kind As PlotKind, Optional ByVal gain As Decimal = 1D, Optional ByVal spacing As Decimal = 0D, Optional ByVal timeFactor As Decimal = 1D, Optional ByVal ampFactor As Decimal = 1D)

        Select Case kind
            Case PlotKind.intDer
                PlotSingleLead(graph, signals(0), names(0), gain, spacing, timeFactor, ampFactor)
            Case PlotKind.intAVR
                PlotTwoColumns(graph, signals, names, gain, spacing, timeFactor, ampFactor)
            Case PlotKind.intMV
                PlotTwoColumnsWithRhythm(graph, signals, names, gain, spacing, timeFactor, ampFactor)
            Case PlotKind.intV
                PlotFourColumnsWithRhythm(graph, signals, names, gain, spacing, timeFactor, ampFactor)
        End Select

    End Sub
    ''' <summary>
    ''' Takes the larger of AppGlobals._maxBufferSize and the series length, divides it by columns
    ''' and gain, multiplies by timeFactor, and caps it at the length. Example: buffer 5000, 5000
    ''' samples, 2 columns and gain and timeFactor of 1 give 2500; timeFactor 4 would give 10000,
    ''' capped to 5000.
    ''' </summary>
    Private Function GetPointCount(ByVal samples() As Short, ByVal columns As Short, ByVal gain As Decimal, ByVal timeFactor As Decimal) As Integer
        Dim count As Integer = 0
        count = CInt(IIf(AppGlobals._maxBufferSize > samples.Length, AppGlobals._maxBufferSize, samples.Length))
        count = CInt(count * (1 / columns) * timeFactor / gain)
        If count > samples.Length Then count = samples.Length
        GetPointCount = count
    End Function
    '****************************************************************************************************************

End Module
