Public Class FormServiceCentral

    ' Lists what the central service holds for the current key. The central service finds its
    ' own database, so the custom-path setting changes nothing here.
    Public Sub loadServiceCentral(ByVal customPath As Boolean)
        ListCentral.Items.Clear()
        Dim entries() As String = CentralService.LookupCenter(AppGlobals._serviceName, AppGlobals._currentKey)
        If entries IsNot Nothing Then ListCentral.Items.AddRange(entries)
    End Sub
End Class
