Public Class WaitForm

    Public Sub setMessage(ByVal msg As String)
        LbMessage.Text = msg
        ' Repaint at once: the caller keeps the UI thread busy while the form shows.
        Me.Refresh()
    End Sub
End Class
