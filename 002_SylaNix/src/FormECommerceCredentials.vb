''' <summary>
''' Handles the e-commerce login: it takes a user and password, connects a CreditAccount with them,
''' and shows the resulting credit here and on the main form. The typed user, password and cancel
''' flag go into shared fields, so other code can read them after the form closes. A successful
''' connection adds the account to AppGlobals and saves it. The license dialog runs on load when
''' there is no current license, and on confirm when the user differs from the license email.
''' </summary>
Public Class FormECommerceCredentials
    Public Shared User As String = String.Empty
    Public Shared Pass As String = String.Empty
    Public Shared Canceled As Boolean = False

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        User = txtUser.Text
        Pass = txtPasswd.Text
        Canceled = False

        ' True only when a current license exists and its password equals the typed one; it goes
        ' to CreditAccount as the last argument.
        Dim IsNewBox As Boolean = False

        If (AppGlobals.GetCurrentLicense() IsNot Nothing) AndAlso (AppGlobals.GetCurrentLicense().Password = Pass) Then
            IsNewBox = True
        End If


        ' Skipped when there is no current license. Declining the license returns here with the
        ' shared fields already filled and Canceled still False.
        If (AppGlobals.GetCurrentLicense() IsNot Nothing) AndAlso (User <> AppGlobals.GetCurrentLicense().LoginEmail) AndAlso (Not LicenseVerify()) Then Exit Sub

        Dim sb As CreditAccount = New CreditAccount(AppGlobals.GetSettingsFileName(), User, Pass, IsNewBox)

        ' Only a successful connection adds and saves the account; the status label gets sb.Status
        ' in both cases.
        If sb.WebConnect Then
            UpdateCredits(sb.Credits.ToString)
            LBStatus.ForeColor = Color.Green
            AppGlobals.AddBox(sb)
            sb.Save(AppGlobals.GetExportPath())
        Else
            LBStatus.ForeColor = Color.Red
            UpdateCredits("No se pudo obtener el crédito")
        End If

        LBStatus.Text = sb.Status
    End Sub


    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        User = String.Empty
        Pass = String.Empty
        Canceled = True
        Me.Close()
    End Sub

    Private Sub UpdateCredits(ByVal Str As String)
        btCredits.Text = "Crédito disponible: " & Str
        ' Sends the same text to the main form so both credit displays match.
        MyServices.GetMyForms().MainForm.setCredits(Str)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCharge.LinkClicked
        Dim str As String = AppGlobals.GetIndexFileName()
        Dim box As CreditAccount = AppGlobals.GetCurrentLicense()

        ' Credentials are added to the address only for a connected current license; otherwise the
        ' plain index address opens.
        If (box IsNot Nothing) AndAlso (box.WebConnect) Then
            str &= "box=" & box.LoginEmail & "?password=" & box.Password
        End If

        Process.Start(str)
    End Sub


    Private Sub FormECommerceCredentials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim box As CreditAccount = AppGlobals.GetCurrentLicense()

        If box IsNot Nothing Then
            txtUser.Text = box.LoginEmail
            txtPasswd.Text = box.Password

            If box.WebConnect Then
                LBStatus.ForeColor = Color.Green
                UpdateCredits(box.Credits.ToString)
            Else
                LBStatus.ForeColor = Color.Red
                UpdateCredits("No se pudo obtener el crédito")
            End If

            LBStatus.Text = box.Status
        Else
            ' With no current license, the text boxes stay empty and only the license dialog runs.
            LicenseVerify()
        End If
    End Sub

    Private Function LicenseVerify() As Boolean
        MyServices.GetMyForms().License.setLicenseMode()
        MyServices.GetMyForms().License.ShowDialog()
        ' License mode is set only while the modal dialog is open.
        MyServices.GetMyForms().License.unsetLicenseMode()

        ' Only Unchecked counts as refusal; Checked or Indeterminate both pass.
        If MyServices.GetMyForms().License.CheckBoxLicenceTerms.CheckState = Windows.Forms.CheckState.Unchecked Then
            MsgBox("Se debe aceptar la licencia en la solapa Preferencias - Opciones generales", MsgBoxStyle.Information, "Licencia")
            Me.Close()
            Return False
        End If

        Return True
    End Function


    Private Sub txtPasswd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPasswd.KeyDown
        ' Escape puts back the stored license password over any edits; it does nothing when no
        ' license exists.
        If e.KeyCode = Keys.Escape Then
            Dim box As CreditAccount = AppGlobals.GetCurrentLicense()

            If box IsNot Nothing Then
                txtPasswd.Text = box.Password
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim str As String = AppGlobals.GetIndexFileName() & "account/"
        Dim box As CreditAccount = AppGlobals.GetCurrentLicense()

        If (box IsNot Nothing) AndAlso (box.WebConnect) Then
            ' Confirmation is asked only when connected; No clears the address, so nothing opens.
            If MsgBox("¿Está seguro de abrir la web de cuentas?", MsgBoxStyle.YesNo, "Consejo del día") = MsgBoxResult.No Then str = String.Empty
        End If

        If str <> String.Empty Then Process.Start(str)
    End Sub
End Class
