Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' One e-mail contact offered in FormEmail's To and CC lists; the name and address use the same
''' names as MailAccount's.
''' </summary>
<Serializable()> _
Public NotInheritable Class ContactEntry

    Public DefaultEmailAcc As String
    Public DefaultEmailAddress As String
    Public IsDefault As Boolean

    ''' <summary>
    ''' Reads the list stored like BackupDataStructure's file; Nothing when the file is missing.
    ''' </summary>
    Public Shared Function LoadEntries(ByVal fileName As String) As List(Of ContactEntry)
        Dim errorMessage As String = String.Empty
        Dim content As Byte() = SystemHelpers.ReadFileBytes(fileName, errorMessage)
        If content Is Nothing Then Return Nothing
        Dim formatter As New BinaryFormatter
        formatter.Binder = New SystemHelpers.TypeNameBinder
        Using memStream As New MemoryStream(content)
            Return CType(formatter.Deserialize(memStream), List(Of ContactEntry))
        End Using
    End Function

End Class
