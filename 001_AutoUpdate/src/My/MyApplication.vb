Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The framework calls this at startup, making the default FormProgress instance the
        ''' application's main form.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AutoUpdate.FormProgress
        End Sub
    End Class
End Namespace
