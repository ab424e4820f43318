' Stand-in for LumiSoft.Net's Mime class (LumiSoft.Net is not served by any registry): the members
' SylaNix calls, handing on to MimeKit.
Namespace Global.LumiSoft.Net.Mime

    Public Class Mime
        Private ReadOnly _message As MimeKit.MimeMessage

        Public Sub New(ByVal message As MimeKit.MimeMessage)
            _message = message
        End Sub

        ' The text/plain body, Nothing when the message has none.
        Public ReadOnly Property BodyText() As String
            Get
                Return _message.TextBody
            End Get
        End Property
    End Class

End Namespace
