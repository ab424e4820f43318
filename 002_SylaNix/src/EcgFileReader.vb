''' <summary>
''' Reads one ECG file with the parser its content asks for. On failure EcgRead returns Nothing and
''' GetErrorText tells why.
''' </summary>
Public NotInheritable Class EcgFileReader

    Private _path As String
    Private _errorText As String = String.Empty

    Public Sub New(ByVal path As String)
        _path = path
    End Sub

    Public Function EcgRead() As DocumentInfo
        Dim document As DocumentInfo = Nothing
        _errorText = String.Empty
        Try
            ' EcgXmlImporter's files carry its "ECGCard" ident; ReportParser checks its own marker
            ' and gives Nothing for any other file.
            If SystemHelpers.ReadTextFile(_path, System.Text.Encoding.Default, _errorText).Contains("ECGCard") Then
                document = EcgXmlImporter.LoadEcg(_path)
            Else
                document = New ReportParser().ParseDocument(_path)
            End If
            If document Is Nothing Then
                If _errorText = String.Empty Then _errorText = StringLookup.LookupString(-1790737743)
            Else
                document.ecgFileName = IO.Path.GetFileNameWithoutExtension(_path)
            End If
        Catch ex As Exception
            _errorText = ex.Message
            document = Nothing
        End Try
        Return document
    End Function

    Public Function GetErrorText() As String
        Return _errorText
    End Function

End Class
