Imports System.Globalization
Imports System.IO

''' <summary>
''' Keeps the display options (speed, amplitude, scale, page) and the splitter layout of AppGlobals
''' in a file beside the program: Refresh reads it back, the other calls write it.
''' </summary>
Module Refresher

    Private Function GetFileName() As String
        Return Path.Combine(Application.StartupPath, "Display.ini")
    End Function

    Public Function IsInitialized() As Boolean
        Return SystemHelpers.FileExists(GetFileName())
    End Function

    ' On the first start the defaults become the saved values.
    Public Sub Initialize()
        WriteConfig()
    End Sub

    Public Sub Refresh()
        Dim c As CultureInfo = CultureInfo.InvariantCulture
        Dim v As String() = File.ReadAllLines(GetFileName())
        AppGlobals._savedSpeed = Short.Parse(v(0), c)
        AppGlobals._savedAmplitude = Decimal.Parse(v(1), c)
        AppGlobals._savedScale = Decimal.Parse(v(2), c)
        AppGlobals._savedPage = Integer.Parse(v(3), c)
        AppGlobals._mainSplitterDistance = Integer.Parse(v(4), c)
        AppGlobals._eventSplitterDistance = Integer.Parse(v(5), c)
        AppGlobals._communicationSplitterDistance = Integer.Parse(v(6), c)
        AppGlobals._transmitSplitterDistance = Integer.Parse(v(7), c)
    End Sub

    Public Sub RefreshAll()
        WriteConfig()
    End Sub

    Public Sub RefreshOptions()
        WriteConfig()
    End Sub

    Public Sub WriteConfig()
        Dim c As CultureInfo = CultureInfo.InvariantCulture
        File.WriteAllLines(GetFileName(), New String() {AppGlobals._savedSpeed.ToString(c), AppGlobals._savedAmplitude.ToString(c), _
            AppGlobals._savedScale.ToString(c), AppGlobals._savedPage.ToString(c), AppGlobals._mainSplitterDistance.ToString(c), _
            AppGlobals._eventSplitterDistance.ToString(c), AppGlobals._communicationSplitterDistance.ToString(c), AppGlobals._transmitSplitterDistance.ToString(c)})
    End Sub

End Module
