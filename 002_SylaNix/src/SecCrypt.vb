Imports System.IO
Imports System.Security.Cryptography

Namespace SecCrypt

    ''' <summary>
    ''' Password-based AES, for files and for ConfigReader's short texts.
    ''' </summary>
    Public NotInheritable Class FileCrypt

        ' Key and IV both come from the password; an empty salt takes the default one.
        Friend Shared Function CreateCipher(ByVal password As String, ByVal salt As String) As SymmetricAlgorithm
            If salt = String.Empty Then salt = "SecCrypt"
            Dim kdf As New Rfc2898DeriveBytes(password, System.Text.Encoding.UTF8.GetBytes(salt), 1000)
            Dim cipher As SymmetricAlgorithm = Aes.Create()
            cipher.Key = kdf.GetBytes(32)
            cipher.IV = kdf.GetBytes(16)
            Return cipher
        End Function

        ' A wrong password or a file that is not encrypted writes nothing, so the caller keeps the
        ' source; an existing target is replaced only with overwrite.
        Public Shared Function DecryptFile(ByVal source As String, ByVal target As String, ByVal password As String, ByVal overwrite As Boolean, ByVal salt As String) As Boolean
            If File.Exists(target) AndAlso Not overwrite Then Return False
            Try
                Dim data As Byte() = File.ReadAllBytes(source)
                Using t As ICryptoTransform = CreateCipher(password, salt).CreateDecryptor()
                    File.WriteAllBytes(target, t.TransformFinalBlock(data, 0, data.Length))
                End Using
                Return True
            Catch ex As CryptographicException
                Return False
            End Try
        End Function

    End Class

End Namespace
