''' <summary>
''' Works on the shared AppGlobals._currentDocument, so OK changes the open record in place for
''' every other reader of it.
''' </summary>
Public Class FormEditRecord

    ' Shows the current document's patient data for editing; OK writes it back.
    Public Sub doLoad()
        If AppGlobals._currentDocument Is Nothing Then Exit Sub
        txtName.Text = AppGlobals._currentDocument.patientName
        txtId.Text = AppGlobals._currentDocument.PatientId
        txtSex.Text = AppGlobals._currentDocument.patientSex
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' When no document is current, the edits are dropped and the form still closes.
        If AppGlobals._currentDocument IsNot Nothing Then
            AppGlobals._currentDocument.patientName = txtName.Text
            AppGlobals._currentDocument.PatientId = txtId.Text
            AppGlobals._currentDocument.patientSex = txtSex.Text
        End If
        Me.Close()
    End Sub
End Class
