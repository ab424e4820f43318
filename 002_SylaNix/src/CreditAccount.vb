Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' The pay-per-use licence: the login on the web credit portal, the registration and its end, the
''' credits left and the reports already paid. Only a paid portal answer saves it to the licence file.
''' </summary>
<Serializable()> _
Public NotInheritable Class CreditAccount

    Public SettingsName As String
    Public LoginEmail As String
    Public Password As String
    Public IsNewBox As Boolean
    ' Filled only from the portal's answer.
    Friend _registered As Boolean
    Friend _validUntil As Date
    Friend _credits As Integer
    Friend _records As New List(Of String)
    Private _status As String = String.Empty

    Public Sub New(ByVal settingsName As String, ByVal user As String, ByVal pass As String, ByVal isNewBox As Boolean)
        Me.SettingsName = settingsName
        Me.LoginEmail = user
        Me.Password = pass
        Me.IsNewBox = isNewBox
    End Sub

    ' No licence file gives Nothing.
    Public Shared Function Load(ByVal fileName As String) As CreditAccount
        Dim errorMessage As String = String.Empty
        Dim content As Byte() = SystemHelpers.ReadFileBytes(fileName, errorMessage)
        If content Is Nothing Then Return Nothing
        Dim formatter As New BinaryFormatter
        formatter.Binder = New SystemHelpers.TypeNameBinder
        Using memStream As New MemoryStream(content)
            Return CType(formatter.Deserialize(memStream), CreditAccount)
        End Using
    End Function

    Public Function Save(ByVal fileName As String) As Boolean
        If SystemHelpers.FileExists(fileName) Then File.Delete(fileName)
        Using memStream As New MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(memStream, Me)
            Return SystemHelpers.WriteFileBytes(fileName, memStream.ToArray(), String.Empty)
        End Using
    End Function

    Public Function IsRegistered() As Boolean
        Return _registered
    End Function

    Public Function IsTrial() As Boolean
        Return Not _registered
    End Function

    ' A registration holds until the day the portal gave.
    Public Function IsValid() As Boolean
        Return _registered AndAlso Date.Today <= _validUntil
    End Function

    Public ReadOnly Property Credits() As Integer
        Get
            Return _credits
        End Get
    End Property

    Public Function GetCredits() As Integer
        Return _credits
    End Function

    Public ReadOnly Property Status() As String
        Get
            Return _status
        End Get
    End Property

    Public Function FindRecord(ByVal recordName As String) As Integer
        Return _records.IndexOf(recordName)
    End Function

    ' A report already paid logs in again; a new one takes one credit through the portal.
    Public Function Login(ByVal recordName As String) As Boolean
        If FindRecord(recordName) <> -1 Then Return True
        If Not WebConnect() OrElse _credits <= 0 Then Return False
        _credits -= 1
        _records.Add(recordName)
        Return True
    End Function

    ' Stand-in for the web credit portal, a billing service not to be had: it answers unpaid,
    ' without any network call, so nothing is registered or credited.
    Public Function WebConnect() As Boolean
        _status = "Unpaid"
        Return False
    End Function

End Class
