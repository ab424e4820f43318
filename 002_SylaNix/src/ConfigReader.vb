Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Reads the program's settings (appSettings of its .config file) and text files, and encrypts the
''' passwords of the user table. ReadValue must not touch AppGlobals: its field initialisers call it.
''' </summary>
Module ConfigReader

    ' Parts of the platform key, set by AppGlobals.InitializePlatform once the platform accepts it.
    Public KeyPrefix As String = String.Empty
    Public KeyBody As String = String.Empty
    Public KeySuffix As String = String.Empty

    Public Function ReadValue(ByVal key As String, ByVal defaultValue As String) As String
        Dim value As String = System.Configuration.ConfigurationManager.AppSettings(key)
        If value Is Nothing Then Return defaultValue
        Return value
    End Function

    Public Function ReadText(ByVal fileName As String, ByVal defaultValue As String) As String
        If Not SystemHelpers.FileExists(fileName) Then Return defaultValue
        Return File.ReadAllText(fileName)
    End Function

    ' An empty key means the platform key. No IV is stored, so a password of up to 31 bytes gives
    ' 44 characters and fits the 50-character column.
    Public Function Encrypt(ByVal text As String, ByVal key As String) As String
        Dim data As Byte() = Encoding.UTF8.GetBytes(text)
        Using t As ICryptoTransform = SecCrypt.FileCrypt.CreateCipher(GetKey(key), String.Empty).CreateEncryptor()
            Return Convert.ToBase64String(t.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Public Function Decrypt(ByVal text As String, ByVal key As String) As String
        Dim data As Byte() = Convert.FromBase64String(text)
        Using t As ICryptoTransform = SecCrypt.FileCrypt.CreateCipher(GetKey(key), String.Empty).CreateDecryptor()
            Return Encoding.UTF8.GetString(t.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Private Function GetKey(ByVal key As String) As String
        If key = String.Empty Then Return AppGlobals.GetFullKey()
        Return key
    End Function

End Module
