''' <summary>
''' Holds one user's account for serialization: the constructor encodes a picture box's image to
''' bytes and copies the name, password, signature and two role flags. The role queries return those
''' flags, and Equals compares every field that is serialized.
''' </summary>
<Serializable()> _
Public NotInheritable Class UserRecord
    Public ID As Long
    Public Username As String
    Public Passwd As String
    ''' <summary>
    ''' Marked NonSerialized, so a record that comes back from serialization has this as Nothing.
    ''' </summary>
    <NonSerialized()> Public ImageData As Byte()
    Public SignName As String

    Public Administrator As Boolean
    Public Administrative As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' ID is not set here and stays 0.
    ''' </summary>
    Public Sub New(ByVal user As String, ByVal password As String, ByRef pic As System.Windows.Forms.PictureBox, ByVal signature As String, ByVal asAdministrator As Boolean, ByVal asAdministrative As Boolean)
        ' With no image in the picture box, ImageData stays Nothing.
        If pic.Image IsNot Nothing Then
            Dim strm As System.IO.MemoryStream
            strm = New System.IO.MemoryStream()
            ' Saves in the image's own RawFormat, so the bytes keep its original encoding. An image
            ' made in memory has no encoder for its raw format and is saved as PNG.
            pic.Image.Save(strm, If(pic.Image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.MemoryBmp), System.Drawing.Imaging.ImageFormat.Png, pic.Image.RawFormat))
            ImageData = strm.ToArray
            strm.Close()
        End If
        Me.Username = user
        Me.Passwd = password
        Me.SignName = signature
        Me.Administrator = asAdministrator
        Me.Administrative = asAdministrative
    End Sub

    Function IsAdministrator() As Boolean
        Return Administrator
    End Function

    Function IsAdministrative() As Boolean
        Return Administrative
    End Function

    ' Only an administrator edits the account.
    Function CanEditAccount() As Boolean
        Return Administrator
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Requires the exact same type. The class is NotInheritable, so only another UserRecord
        ' can pass.
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        End If

        Dim u As UserRecord = CType(obj, UserRecord)

        ' ImageData is not compared, so records differing only in picture are equal. VB's string
        ' <> treats Nothing and "" as equal.
        If ID <> u.ID OrElse Username <> u.Username OrElse Passwd <> u.Passwd OrElse _
            Administrator <> u.Administrator OrElse Administrative <> u.Administrative OrElse _
            SignName <> u.SignName Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
