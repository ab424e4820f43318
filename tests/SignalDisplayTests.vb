Imports System.Drawing.Imaging
Imports SignalDisplay

Public Class SignalDisplayTests

    ''' <summary>
    ''' The copy is made so that the Bitmap loaded from the file, which keeps that file locked, is
    ''' disposed before the Delete.
    ''' </summary>
    Private Shared Function Snapshot(ByVal sheet As GraphSheet) As Bitmap
        Dim file As String = Path.GetTempFileName()
        sheet.SaveBitmap(file, ImageFormat.Png)
        Using loaded As New Bitmap(file)
            Snapshot = New Bitmap(loaded)
        End Using
        IO.File.Delete(file)
    End Function

    <Fact>
    Public Sub DrawGraphPlotsTheCurveWithItsName()
        Dim sheet As New GraphSheet With {.Size = New Size(300, 200)}
        sheet.clearPointsTable()
        ' Defaults: x 0..3 and y 0..3 in units of 1, so 100 px a unit across and 66.67 down.
        sheet.AddPoints(New Short() {0, 1, 2})
        sheet.AddNewCurve()
        sheet.SetCurveNames(New String() {"II"})
        ' DrawGraph is expected to report success with True.
        Assert.True(sheet.DrawGraph(GraphSheet.PlotType.LineGraph, Color.Red))
        Dim bmp As Bitmap = Snapshot(sheet)
        ' Sample 1 (value 1) sits at x = 2 * 100, y = (3 - 1) * 66.67.
        Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(200, 133).ToArgb())
        ' Any bluish pixel in the band below the axis counts as ink of the curve name "II".
        Dim labelInk As Boolean = False
        For x As Integer = 100 To 140
            For y As Integer = 170 To 190
                Dim c As Color = bmp.GetPixel(x, y)
                If c.B > 100 AndAlso c.R < 100 AndAlso c.G < 100 Then labelInk = True
            Next
        Next
        Assert.True(labelInk)
        ' Cleared and filled again, a curve first given fewer points than later takes the new ones.
        sheet.clearPointsTable()
        sheet.AddPoints(New Short() {2, 2})
        ' This second call gives the curve more points than its first call did.
        sheet.AddPoints(New Short() {0, 1, 2})
        sheet.AddNewCurve()
        Assert.True(sheet.DrawGraph(GraphSheet.PlotType.LineGraph, Color.Red))
    End Sub

    <Fact>
    Public Sub SaveCurveWritesABitmapOfTheSheetSize()
        Dim sheet As New GraphSheet With {.Size = New Size(240, 160)}
        Assert.True(sheet.initializeGraphSheet())
        Dim file As String = Path.GetTempFileName()
        ' SaveCurve writes BMP data even though the temp file's extension is .tmp.
        Assert.True(sheet.SaveCurve(file))
        Using bmp As New Bitmap(file)
            Assert.Equal(ImageFormat.Bmp.Guid, bmp.RawFormat.Guid)
            Assert.Equal(New Size(240, 160), bmp.Size)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub FailedInitializationIsRetriedByTheNextDrawing()
        Dim sheet As New GraphSheet With {.Size = New Size(0, 0)}
        ' With a zero size, initialization reports failure.
        Assert.False(sheet.initializeGraphSheet())
        sheet.Size = New Size(120, 90)
        ' Drawing after the resize must initialize the sheet again, at the new 120 by 90 size.
        Assert.True(sheet.DrawPoint(1, 1, Color.Blue))
        Assert.Equal(New Size(120, 90), Snapshot(sheet).Size)
    End Sub
End Class
