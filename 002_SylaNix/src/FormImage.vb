Public Class FormImage

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

    Private Sub FormImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' Hide rather than Close keeps the form undisposed, so Show can reuse it.
        Me.Hide()
    End Sub

    Private Sub FormImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
