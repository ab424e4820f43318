Partial Public Class FormProgress

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Sub setLabel(ByVal txt As String)
        LabelProgress.Text = txt
        ' Repaint now so the new text shows before the message loop runs.
        Refresh()
    End Sub


End Class
