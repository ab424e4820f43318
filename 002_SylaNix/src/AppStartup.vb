Imports System.Threading

Friend Module AppStartup

    ''' <summary>
    ''' Returns True only after a successful login. Activation failure, a canceled form or a fourth
    ''' failed attempt return False, the Boolean default, and only the first two also set
    ''' _loadFailed.
    ''' </summary>
    Public Function StartSession() As Boolean

        Dim thrd As Thread
        Dim tries As Integer

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '   ESTABLECIMIENTO DE LICENCIA
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If Not AppGlobals.IsActivated() Then
            AppGlobals._loadFailed = True
            Exit Function
        End If

        If Not Refresher.IsInitialized() Then
            Refresher.Initialize()
        Else
            Refresher.Refresh()
        End If

        AppGlobals.LoadResources()
        PrepareConfigFiles()

        LoadUsers()
        tries = 0
        Do
            ' With the check tries > 3, four attempts are allowed: the fourth failure leaves tries
            ' at 4 and ends the function.
            tries += 1
            My.Forms.FormLogin.GetUsernameTextBox().Text = GetLastUser()
            My.Forms.FormLogin.Show()

            My.Forms.FormLogin.GetPasswordTextBox().Focus()

            ' Polls every 100 ms until the form is no longer visible, pumping window messages
            ' between polls so it stays responsive.
            Do While My.Forms.FormLogin.Visible()
                SystemHelpers.SleepMilliseconds(100)
                SystemHelpers.ProcessMessages()
            Loop

            If SylaNix.FormLogin.Canceled Then
                AppGlobals._loadFailed = True
                Return False
            Else
                If UserDatabase.TryLogin(SylaNix.FormLogin.User, SylaNix.FormLogin.Pass) Then
                    Exit Do
                Else
                    If tries > 3 Then Exit Function
                End If
            End If
        Loop

        SaveLastUser(SylaNix.FormLogin.User)
        ' EnsureLoggedIn runs on its own thread, so StartSession returns without waiting for it.
        thrd = New Thread(AddressOf EnsureUserLoggedIn)
        thrd.Start()
        Return True

    End Function
    Private Sub EnsureUserLoggedIn()
        If AppGlobals._users IsNot Nothing Then
            UserDatabase.EnsureLoggedIn(True)
        End If
    End Sub
    Private Sub PrepareConfigFiles()
        Dim path As String = Application.StartupPath

        ' Each move happens only when the target is missing and the source exists, so an existing
        ' target is never overwritten.
        If Not SystemHelpers.FileExists(path & StringLookup.LookupString(-1790713714)) AndAlso SystemHelpers.FileExists(path & StringLookup.LookupString(-1790713741)) Then
            SystemHelpers.MoveFile(path & StringLookup.LookupString(-1790713741), path & StringLookup.LookupString(-1790713714))
        End If

        If Not SystemHelpers.FileExists(path & StringLookup.LookupString(-1790713756)) AndAlso SystemHelpers.FileExists(path & StringLookup.LookupString(-1790713782)) Then
            SystemHelpers.MoveFile(path & StringLookup.LookupString(-1790713782), path & StringLookup.LookupString(-1790713756))
        End If
        My.MySettings.Default.Item(StringLookup.LookupString(-1790713799)) = StringLookup.LookupString(-1790713832) & AppGlobals._companyName
        My.MySettings.Default.Item(StringLookup.LookupString(-1790711883)) = StringLookup.LookupString(-1790711914) & AppGlobals._productName

    End Sub
    ''' <summary>
    ''' CheckLicense starts before the accounts load, so the two overlap. The first account with
    ''' Position -1 sets language, user, system and default label, and the search stops there; with
    ''' no such account these stay unset.
    ''' </summary>
    Private Sub LoadUsers()

        Dim kd As Thread
        Dim uni As MailAccount
        kd = New Thread(AddressOf CheckLicense)
        kd.Start()
        AppGlobals._users = MailAccount.LoadAccounts(AppGlobals.GetBackupPath())

        If AppGlobals._users IsNot Nothing AndAlso AppGlobals._users.Count > 0 Then
            For Each uni In AppGlobals._users
                If uni.Position = -1 Then
                    AppGlobals.SetLanguage(uni.Language)
                    AppGlobals.SetCurrentUser(uni)
                    AppGlobals.SetCurrentSystem(uni)
                    AppGlobals._defaultLabel = uni.Label
                    Return
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' With no license, or an unregistered trial one, it offers the registration form; a registered
    ''' license that is not valid offers to exit instead. Each prompt first waits in WaitForLoad and
    ''' is skipped if loading failed.
    ''' </summary>
    Private Sub CheckLicense()

        AppGlobals.AddBox(CreditAccount.Load(AppGlobals.GetExportPath()))

        If AppGlobals.GetCurrentLicense() Is Nothing OrElse (AppGlobals.GetCurrentLicense() IsNot Nothing AndAlso Not AppGlobals.GetCurrentLicense().IsRegistered() AndAlso AppGlobals.GetCurrentLicense().IsTrial()) Then

            WaitForLoad()
            ' Exiting here also skips the demo-mode update below, while the other branch skips
            ' only its prompt.
            If AppGlobals._loadFailed Then Exit Sub

            If MsgBox(StringLookup.LookupString(-1790712020), _
            MsgBoxStyle.SystemModal Or MsgBoxStyle.YesNo, _
            StringLookup.LookupString(-1790712072)) = MsgBoxResult.Yes Then
                Do
                    MyServices.GetMyForms().GetRegistrationForm().Show()
                    SystemHelpers.ProcessMessages()
                Loop While MyServices.GetMyForms().GetRegistrationForm().Visible
            End If

        ElseIf AppGlobals.GetCurrentLicense().IsRegistered() AndAlso Not AppGlobals.GetCurrentLicense().IsValid() Then

            WaitForLoad()

            If Not AppGlobals._loadFailed AndAlso MsgBox(StringLookup.LookupString(-1790712091), _
            MsgBoxStyle.SystemModal Or MsgBoxStyle.YesNo, _
            StringLookup.LookupString(-1790712137)) = MsgBoxResult.Yes Then
                AppGlobals.ExitApplication()
            End If

        End If

        Dim y As Integer
        ' Demo mode is off only for a valid license with credits above zero, where y is 0 and
        ' CBool(0) is False; every other case gives CBool(1), True.
        If AppGlobals.HasValidLicense() AndAlso AppGlobals.GetCurrentLicense().Credits() > 0 Then y = 0 Else y = 1
        AppGlobals.EventHolder.DemoMode(CBool(y))

    End Sub
    ''' <summary>
    ''' Blocks the calling thread, checking every 500 ms, until _isDemo becomes True.
    ''' </summary>
    Private Sub WaitForLoad()
        Do While Not AppGlobals._isDemo
            SystemHelpers.SleepMilliseconds(500)
            SystemHelpers.ProcessMessages()
        Loop
    End Sub

    Private Sub SaveLastUser(ByVal userName As String)

        Dim key As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key, creating it on a machine that has none yet.
        key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(StringLookup.LookupString(-1790712153))
        key.SetValue(StringLookup.LookupString(-1790712179), userName)
        key.Close()

    End Sub
    Private Function GetLastUser() As String

        Dim key As Microsoft.Win32.RegistryKey
        Dim userName As String = String.Empty
        key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(StringLookup.LookupString(-1790712153))
        ' On a first run the value is absent, so GetValue returns Nothing and CStr keeps it as
        ' Nothing, replacing the String.Empty start value.
        userName = CStr(key.GetValue(StringLookup.LookupString(-1790712179)))
        key.Close()
        GetLastUser = userName

    End Function

End Module
