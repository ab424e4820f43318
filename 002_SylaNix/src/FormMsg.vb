' Shows a message in a text box through setMsg, bringing the form to the front and repainting it
' at once; clicking the hide link hides the form and shows a fixed notice on FrmMain's
' default-instance label.
Partial Public Class FormMsg

    Sub New()

        ' Dieser Aufruf ist für den Designer.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub FormMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub setMsg(ByVal msg As String)

        txtBox.Text = msg
        Me.BringToFront()
        Me.Refresh()

    End Sub


    Private Sub LbHide_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LbHide.LinkClicked
        Me.Visible = False
        My.Forms.FrmMain.LbMsg.Text = "The commands will be saved in text file"
        My.Forms.FrmMain.LbMsg.Visible = True
    End Sub
End Class
