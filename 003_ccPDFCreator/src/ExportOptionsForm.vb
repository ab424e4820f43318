Partial Friend NotInheritable Class ExportOptionsForm
    Inherits System.Windows.Forms.Form

End Class
