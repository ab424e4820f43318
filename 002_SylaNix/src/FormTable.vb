''' <summary>
''' Shows a translation table on a bound form, filling it on load and writing edits back through the
''' table adapter when Save is clicked. The two public functions each read their own copy through a
''' new adapter's GetData rather than the form's bound table: one finds a term's replacement, the
''' other lists every replacement.
''' </summary>
Public Class FormTable

    Private Sub FormTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TraducaoTableAdapter.Fill(Me.TraducaoDataSet.GetTranslationTable())
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Validation and EndEdit commit the edit still open in the grid, so that Update also
        ' writes it.
        Me.Validate()
        Me.TraducaoBindingSource.EndEdit()
        Me.TraducaoTableAdapter.Update(Me.TraducaoDataSet.GetTranslationTable())
    End Sub

    Public Function findRecord(ByVal oldTerm As String) As String
        Dim adapter As New Global.TraducaoTableAdapter
        Dim table As TraducaoDataSet.TranslationDataTable = adapter.GetData
        Try
            For Each row As TraducaoDataSet.TraducaoRow In table
                ' Both sides are trimmed, so " cat " matches "cat".
                If Not row.IsOldTermNull() AndAlso Trim(row.OldTerm) = Trim(oldTerm) Then
                    Return row.NewTerm
                End If
            Next
        Catch ex As Data.StrongTypingException
            ' Rows without an OldTerm are passed over; a matching row without a NewTerm throws
            ' through the typed row, and "***" is returned.
            Return "***"
        End Try
        ' An empty string means no row matched.
        Return ""
    End Function

    Public Function translationRecords() As List(Of String)
        Dim result As New List(Of String)
        Dim adapter As New Global.TraducaoTableAdapter
        Dim table As TraducaoDataSet.TranslationDataTable = adapter.GetData
        Try
            ' Rows without a NewTerm are left out.
            For Each row As TraducaoDataSet.TraducaoRow In table
                If Not row.IsNewTermNull() Then result.Add(row.NewTerm)
            Next
        Catch ex As Data.StrongTypingException
        End Try
        Return result
    End Function
End Class
