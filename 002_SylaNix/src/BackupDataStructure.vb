Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Holds ECG and report contents, each as an array of text lines keyed by a path, in two separate
''' dictionaries, and persists the whole object to a single file with BinaryFormatter. Load reads
''' the file's bytes through SystemHelpers and deserializes them with a custom binder, while Save
''' serializes to memory and then writes the bytes back through SystemHelpers.
''' </summary>
<Serializable()> _
Public NotInheritable Class BackupDataStructure
    ''' <summary>
    ''' Dictionary.Add throws on a duplicate or Nothing path, so callers use HasEcg or HasReport
    ''' before adding.
    ''' </summary>
    Private ecgList As New Dictionary(Of String, String())
    Private reportsList As New Dictionary(Of String, String())

    Public Sub AddEcg(ByVal path As String, ByVal content As String())
        ecgList.Add(path, content)
    End Sub

    Public Sub AddReport(ByVal path As String, ByVal content As String())
        reportsList.Add(path, content)
    End Sub

    Public Function HasEcg(ByVal path As String) As Boolean
        Return ecgList.ContainsKey(path)
    End Function

    Public Function HasReport(ByVal path As String) As Boolean
        Return reportsList.ContainsKey(path)
    End Function

    Public Function GetEcg(ByVal path As String) As String()
        ' An unknown path yields Nothing instead of raising KeyNotFoundException.
        If (Not HasEcg(path)) Then Return Nothing
        Return ecgList(path)
    End Function

    Public Function GetReport(ByVal path As String) As String()
        If (Not HasReport(path)) Then Return Nothing
        Return reportsList(path)
    End Function

    Public Shared Function Load(ByVal fileName As String) As BackupDataStructure
        Dim result As BackupDataStructure = Nothing

        ' A missing file or a failed read returns Nothing, but deserialization exceptions are not
        ' caught here.
        If SystemHelpers.FileExists(fileName) Then
            Dim errorMessage As String = String.Empty
            Dim tmpContent As Byte() = SystemHelpers.ReadFileBytes(fileName, errorMessage)
            If (Not tmpContent Is Nothing) Then
                Dim memStream As MemoryStream = New MemoryStream(tmpContent)
                memStream.Position = 0
                Dim formatter As BinaryFormatter = New BinaryFormatter
                formatter.Binder = New SystemHelpers.TypeNameBinder
                result = CType(formatter.Deserialize(memStream), BackupDataStructure)
                memStream.Close()
            End If
        End If
        Return result
    End Function

    Public Shared Function Save(ByVal fileName As String, ByVal data As BackupDataStructure) As Boolean
        Dim result As Boolean = False

        Try

            ' Any existing file is deleted before serializing, so an exception after this step
            ' leaves no file at that path.
            If SystemHelpers.FileExists(fileName) Then File.Delete(fileName)
            Dim formatter As BinaryFormatter = New BinaryFormatter
            Dim memStream As MemoryStream = New MemoryStream
            formatter.Serialize(memStream, data)
            ' GetBuffer returns the stream's whole internal buffer, whose length can exceed the
            ' bytes actually written.
            Dim streamedContent As Byte() = memStream.GetBuffer
            memStream.Close()

            If (Not streamedContent Is Nothing) Then
                Dim errorMessage As String = String.Empty
                result = SystemHelpers.WriteFileBytes(fileName, streamedContent, errorMessage)
            End If

        Catch ex As Exception
            ' Any exception is shown in a message box, and Save then returns False.
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.SystemModal, My.Application.Info.AssemblyName)
        End Try

        Return result
    End Function

End Class
