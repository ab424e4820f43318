Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' A sender e-mail account: the name and address mail goes out under (the same names as
''' ContactEntry's), its SMTP server and password, and its user's language and institution label.
''' </summary>
<Serializable()> _
Public NotInheritable Class MailAccount

    Public DefaultEmailAcc As String
    Public DefaultEmailAddress As String
    Public MyPassword As String
    Public SmtpServer As New SmtpSettings
    ' -1 marks the account of the program's own user.
    Public Position As Integer
    Public Language As String
    Public Label As String
    ' Nonzero preselects this sender in FormEmail.
    Public cmbIndex As Integer

    <Serializable()> _
    Public NotInheritable Class SmtpSettings
        Public Host As String
        Public Port As Integer = 25
        Public EnableSsl As Boolean
    End Class

    ''' <summary>
    ''' Reads the list stored like BackupDataStructure's file; Nothing when the file is missing.
    ''' </summary>
    Public Shared Function LoadAccounts(ByVal fileName As String) As List(Of MailAccount)
        Dim errorMessage As String = String.Empty
        Dim content As Byte() = SystemHelpers.ReadFileBytes(fileName, errorMessage)
        If content Is Nothing Then Return Nothing
        Dim formatter As New BinaryFormatter
        formatter.Binder = New SystemHelpers.TypeNameBinder
        Using memStream As New MemoryStream(content)
            Return CType(formatter.Deserialize(memStream), List(Of MailAccount))
        End Using
    End Function

    Public Shared Function SaveAccounts(ByVal fileName As String, ByVal accounts As List(Of MailAccount)) As Boolean
        If SystemHelpers.FileExists(fileName) Then File.Delete(fileName)
        Using memStream As New MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(memStream, accounts)
            Return SystemHelpers.WriteFileBytes(fileName, memStream.ToArray(), String.Empty)
        End Using
    End Function

End Class
