''' <summary>
''' The running session's log: each call adds one line to its file.
''' </summary>
Public NotInheritable Class SessionInfo

    Private _logFile As String

    Public Sub New(ByVal logFile As String)
        _logFile = logFile
    End Sub

    Public Sub writeToLog(ByVal text As String)
        SystemHelpers.WriteTextFile(text & vbCrLf, _logFile, True)
    End Sub

End Class
