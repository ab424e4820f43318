Public Class RcboForm

    ' Queues the ECG files of the chosen folder and opens the first; the main form then walks the
    ' queue through moveProcessedECG, hasNextItem and displayNextItem.
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        lstItems.Items.Clear()
        If IO.Directory.Exists(txtFolder.Text) Then lstItems.Items.AddRange(IO.Directory.GetFiles(txtFolder.Text))
        AppGlobals.BeginStage()
        If hasNextItem() Then displayNextItem()
    End Sub

    Public Function getLocalSiteBox() As String
        Return txtSite.Text
    End Function

    Public Sub moveProcessedECG()
        If lstItems.Items.Count > 0 Then lstItems.Items.RemoveAt(0)
    End Sub

    Public Function hasNextItem() As Boolean
        Return lstItems.Items.Count > 0
    End Function

    Public Sub displayNextItem()
        My.Forms.FrmMain.loadECGFile(CStr(lstItems.Items(0)))
    End Sub
End Class
