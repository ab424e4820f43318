' FormEmail's numbered language texts. Their table is not in this repository: each number gives
' the token made from it, by the same rule as StringLookup.
Friend Module m_lang
    Friend Function LangText(ByVal n As Integer) As String
        Return StringLookup.LookupString(n)
    End Function
End Module
