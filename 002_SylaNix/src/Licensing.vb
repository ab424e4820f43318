''' <summary>
''' The pay-per-use rule: only a valid licence with credits left leaves demo mode (CheckLicense),
''' and each archived report takes its credit.
''' </summary>
Module Licensing

    Public Function IsLicensed() As Boolean
        Return Not AppGlobals.EventHolder.DemoMode()
    End Function

    Public Sub CountUsage(ByVal fileName As String)
        If AppGlobals.HasValidLicense() Then AppGlobals.GetCurrentLicense().Login(fileName)
    End Sub

End Module
