Imports AutoUpdate

''' <summary>
''' Passes only if setLabel puts the exact text into LabelProgress; the form is never shown.
''' </summary>
Public Class AutoUpdateTests
    <Fact>
    Public Sub SetLabelShowsItsText()
        Using form As New FormProgress()
            form.setLabel("Downloading 3 of 7")
            Assert.Equal("Downloading 3 of 7", form.LabelProgress.Text)
        End Using
    End Sub
End Class
