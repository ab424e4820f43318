''' <summary>
''' Walks the ECG files waiting in the data folder, one at a time. ActiveIndex is -1 when no file
''' is in hand.
''' </summary>
Public NotInheritable Class ScanState

    Public ActiveIndex As Integer = -1
    Private _fileName As String = String.Empty
    Private _userName As String = String.Empty

    Private Function ListFiles() As String()
        If Not IO.Directory.Exists(AppGlobals._dataFolder) Then Return New String() {}
        Dim files() As String = IO.Directory.GetFiles(AppGlobals._dataFolder)
        Array.Sort(files)
        Return files
    End Function

    ''' <summary>
    ''' Moves to the next file and returns its index, or resets and returns -1 past the last one.
    ''' </summary>
    Public Function GetNextIndex() As Integer
        Dim files() As String = ListFiles()
        If ActiveIndex + 1 >= files.Length Then
            Reset()
        Else
            ActiveIndex += 1
            _fileName = IO.Path.GetFileName(files(ActiveIndex))
        End If
        Return ActiveIndex
    End Function

    ' The file name in hand, without the folder.
    Public Function GetFileName() As String
        Return _fileName
    End Function

    Public Function getUserName() As String
        Return _userName
    End Function

    Public Sub Reset()
        ActiveIndex = -1
        _fileName = String.Empty
        _userName = String.Empty
    End Sub

    ''' <summary>
    ''' Takes up an outbox job's file again; False when it is no longer in the data folder.
    ''' </summary>
    Public Function dataRecordFetch(ByVal fileName As String, ByVal userName As String) As Boolean
        ActiveIndex = Array.FindIndex(ListFiles(), Function(f) IO.Path.GetFileName(f) = fileName)
        If ActiveIndex = -1 Then Return False
        _fileName = fileName
        _userName = userName
        Return True
    End Function

    ''' <summary>
    ''' The file has been sent: it is no longer the one in hand.
    ''' </summary>
    Public Sub dataRecordOutbox(ByVal fileName As String, ByVal userName As String)
        If fileName = _fileName Then Reset()
    End Sub

End Class
