Public Class FormTable

    Private Sub FormTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TraducaoTableAdapter.Fill(Me.TraducaoDataSet.GetTranslationTable())
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Commits the cell being edited so Update includes it.
        Me.Validate()
        Me.TraducaoBindingSource.EndEdit()
        Me.TraducaoTableAdapter.Update(Me.TraducaoDataSet.GetTranslationTable())
    End Sub

    Public Function findRecord(ByVal oldTerm As String) As String
        ' Reads the database, so unsaved grid edits are not seen.
        Dim A As New Global.TraducaoTableAdapter
        Dim table As TraducaoDataSet.TranslationDataTable = A.GetData
        Try
            For Each row As TraducaoDataSet.TraducaoRow In table
                If Trim(row.OldTerm) = Trim(oldTerm) Then
                    Return row.NewTerm
                End If
            Next
        Catch ex As Data.StrongTypingException
            ' A null column read through the typed row throws, and "***" is returned even if a
            ' later row would match.
            Return "***"
        End Try
        Return ""
    End Function

    Public Function translationRecords() As List(Of String)
        Dim result As New List(Of String)
        Dim A As New Global.TraducaoTableAdapter
        Dim table As TraducaoDataSet.TranslationDataTable = A.GetData
        Try
            ' A null NewTerm stops the list at the rows read before it.
            For Each row As TraducaoDataSet.TraducaoRow In table
                result.Add(row.NewTerm)
            Next
        Catch ex As Data.StrongTypingException
        End Try
        Return result
    End Function
End Class
