' A renamed My.Forms, kept for the licence and credit code that reaches its forms through it. Each
' form is handed out once as My.Forms does (a closed form is made anew on the next call).
Friend Module MyServices

    Private ReadOnly _forms As New MyForms()

    Friend Function GetMyForms() As MyForms
        Return _forms
    End Function

    Friend NotInheritable Class MyForms

        ' Registering the licence is done with the credit portal's credentials.
        Public Function GetRegistrationForm() As FormECommerceCredentials
            Return My.Forms.FormECommerceCredentials
        End Function

        ' FormAbout holds the licence-terms view.
        Public ReadOnly Property License() As FormAbout
            Get
                Return My.Forms.FormAbout
            End Get
        End Property

        Public ReadOnly Property MainForm() As FrmMain
            Get
                Return My.Forms.FrmMain
            End Get
        End Property

    End Class

End Module
