' The hidden-string lookup. Its text is not in this repository: each call returns a token made
' from the id alone, "s<id>|s<id>".
Friend Module StringResources
    Friend Function GetString(ByVal id As Integer) As String
        Dim t As String = "s" & Math.Abs(id)
        Return t & "|" & t
    End Function
End Module
