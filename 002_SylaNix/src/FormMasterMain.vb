Public Class FormMasterMain

    ' The logged-in user, under whom the central's records are kept.
    Public ReadOnly Property UserName() As String
        Get
            Return AppGlobals._currentUserRecord.Username
        End Get
    End Property

    ' The central's list is shown by FormServiceCentral.
    Public Sub loadServiceCentral(ByVal customPath As Boolean)
        My.Forms.FormServiceCentral.loadServiceCentral(customPath)
    End Sub
End Class
