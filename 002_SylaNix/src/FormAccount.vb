Public Class FormAccount

End Class
