''' <summary>
''' Stand-in for the database key check, whose service is not to be had: every key is refused.
''' </summary>
Public NotInheritable Class KeyChecker

    Public Function Verify(ByRef result As String, ByVal key As String) As Boolean
        result = String.Empty
        Return False
    End Function

End Class
