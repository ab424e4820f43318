' A renamed My: GetAa is My.Computer, GetU is My.Application and GetMyForms the forms, each
' handed out once as My.Forms does (a closed form is made anew on the next call).
Friend Module MyServices

    Private ReadOnly _forms As New MyForms()

    Friend Function GetAa() As My.MyComputer
        Return My.Computer
    End Function

    Friend Function GetU() As My.MyApplication
        Return My.Application
    End Function

    Friend Function GetMyForms() As MyForms
        Return _forms
    End Function

    Friend NotInheritable Class MyForms

        Public Function GetLoginForm() As FormLogin
            Return My.Forms.FormLogin
        End Function

        Public Function GetPrintForm() As FormPrint
            Return My.Forms.FormPrint
        End Function

        ' FormTable holds the syntax (translation) table.
        Public Function GetSyntaxForm() As FormTable
            Return My.Forms.FormTable
        End Function

        Public Function GetRcboForm() As RcboForm
            Return My.Forms.RcboForm
        End Function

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

        Public ReadOnly Property WaitForm() As WaitForm
            Get
                Return My.Forms.WaitForm
            End Get
        End Property

        Public ReadOnly Property MainForm() As FrmMain
            Get
                Return My.Forms.FrmMain
            End Get
        End Property

        ' The "Visibility" cover shown while a form is captured off screen.
        Public ReadOnly Property vf() As FormImage
            Get
                Return My.Forms.FormImage
            End Get
        End Property

    End Class

End Module
