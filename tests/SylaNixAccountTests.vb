' Configuration, licence and accounts of 002 (SylaNix), tried behind the platform gate.
Public Class SylaNixAccountTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so the gate is passed again before
    ''' every test here.
    ''' </summary>
    Public Sub New()
        RefusalBox.PassGate()
    End Sub

    <Fact>
    Public Sub PasswordEncryptionRoundTripsAndFitsTheColumn()
        ' A 30-character password must encrypt to text that differs from it and is at most 50
        ' characters long. Decrypting it with the same second argument must give the password back
        ' unchanged.
        Dim enc As String = SylaNix.ConfigReader.Encrypt("pass-word-of-30-characters-xyz", String.Empty)
        Assert.NotEqual("pass-word-of-30-characters-xyz", enc)
        Assert.True(enc.Length <= 50)
        Assert.Equal("pass-word-of-30-characters-xyz", SylaNix.ConfigReader.Decrypt(enc, String.Empty))
    End Sub

    ' Runs AppStartup.CheckLicense as the login thread does, with the licence file in place, once
    ' the main form has loaded; returns the demo mode it leaves. The licence file is a temporary one.
    Private Shared Function CheckLicense(ByVal licence As SylaNix.CreditAccount) As Boolean
        ' The licence is looked for at this temporary path because the private shared field
        ' _exportPath of AppGlobals is overwritten through reflection.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "SylaNixAccountTests.ldf")
        GetType(SylaNix.AppGlobals).GetField("_exportPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, file)
        ' When no licence is given, no file is written, which is the no-licence case.
        If licence IsNot Nothing Then licence.Save(file)
        Try
            ' The flags are reset before each run: demo on, load not failed, and EventHolder's
            ' demo mode off. A True result read afterwards therefore comes from CheckLicense
            ' itself.
            SylaNix.AppGlobals._isDemo = True
            SylaNix.AppGlobals._loadFailed = False
            SylaNix.AppGlobals.EventHolder.DemoMode(False)
            ' CheckLicense is private and shared, so it is found with the NonPublic and Static
            ' flags and invoked with no instance and no arguments.
            Dim m As Reflection.MethodInfo = GetType(SylaNix.AppStartup).GetMethod("CheckLicense", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
            RefusalBox.Dismiss(Sub() m.Invoke(Nothing, Nothing))
        Finally
            ' The Finally block removes the licence file even if the invocation throws.
            ' File.Delete raises no error when the file is absent, as in the Nothing case.
            IO.File.Delete(file)
        End Try
        Return SylaNix.AppGlobals.EventHolder.DemoMode()
    End Function

    ''' <summary>
    ''' Builds a registered account with the given expiry and credit count by writing its fields
    ''' directly. For example, Licence(Today + 30, 3) is valid for a month and holds 3 credits.
    ''' </summary>
    Private Shared Function Licence(ByVal validUntil As Date, ByVal credits As Integer) As SylaNix.CreditAccount
        Dim box As New SylaNix.CreditAccount("protBC3", "user@example.org", "pw", False)
        box._registered = True
        box._validUntil = validUntil
        box._credits = credits
        Return box
    End Function

    <Fact>
    Public Sub NoLicenceIsTrialInDemoMode()
        Assert.True(CheckLicense(Nothing))
        Assert.Null(SylaNix.AppGlobals.GetCurrentLicense())
        Assert.False(SylaNix.Licensing.IsLicensed())
    End Sub

    <Fact>
    Public Sub ExpiredLicenceKeepsDemoModeWhateverItsCredits()
        ' The licence expired yesterday, so demo mode stays on even with 10 credits.
        Assert.True(CheckLicense(Licence(Date.Today.AddDays(-1), 10)))
    End Sub

    <Fact>
    Public Sub ValidLicenceLeavesDemoModeOnlyWithCredits()
        ' With the same 30-day validity, 0 credits keep demo mode (True) and 3 credits end it
        ' (False). The licence loaded in the second run then reports those 3 credits.
        Assert.True(CheckLicense(Licence(Date.Today.AddDays(30), 0)))
        Assert.False(CheckLicense(Licence(Date.Today.AddDays(30), 3)))
        Assert.Equal(3, SylaNix.AppGlobals.GetCurrentLicense().Credits)
    End Sub

    <Fact>
    Public Sub CreditAccountSavesAndLoadsBack()
        ' GetTempFileName creates the file, so it is deleted at once and only its name is used for
        ' Save.
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.Delete(file)
        Dim box As SylaNix.CreditAccount = Licence(Date.Today.AddDays(30), 4)
        ' The record added here must survive the save and load: Login("report01.pdf") on the
        ' reloaded account returns True.
        box._records.Add("report01.pdf")
        Assert.True(box.Save(file))
        Dim back As SylaNix.CreditAccount = SylaNix.CreditAccount.Load(file)
        IO.File.Delete(file)
        Assert.Equal("user@example.org", back.LoginEmail)
        Assert.Equal("pw", back.Password)
        Assert.True(back.IsValid())
        Assert.Equal(4, back.Credits)
        Assert.True(back.Login("report01.pdf"))
    End Sub

    <Fact>
    Public Sub MailAccountsSaveAndLoadBack()
        Dim file As String = IO.Path.GetTempFileName()
        ' Position is -1 and is checked to come back as -1, so negative positions are kept through
        ' the save.
        Dim acc As New SylaNix.MailAccount With {.DefaultEmailAcc = "Clinic", .DefaultEmailAddress = "clinic@example.org", .MyPassword = "pw", .Position = -1, .Language = "Spanish", .Label = "Clinic A"}
        acc.SmtpServer.Host = "localhost"
        acc.SmtpServer.Port = 2525
        Assert.True(SylaNix.MailAccount.SaveAccounts(file, New List(Of SylaNix.MailAccount) From {acc}))
        ' A file that can't be written is reported as not saved.
        Assert.False(SylaNix.MailAccount.SaveAccounts(IO.Path.Combine(file & ".missing", "accounts"), New List(Of SylaNix.MailAccount) From {acc}))
        ' LoadAccounts returns a list, and its first entry is the one account saved above.
        Dim back As SylaNix.MailAccount = SylaNix.MailAccount.LoadAccounts(file)(0)
        IO.File.Delete(file)
        Assert.Equal("clinic@example.org", back.DefaultEmailAddress)
        Assert.Equal("Spanish", back.Language)
        Assert.Equal(-1, back.Position)
        Assert.Equal("localhost", back.SmtpServer.Host)
        Assert.Equal(2525, back.SmtpServer.Port)
    End Sub

    <Fact>
    Public Sub RefresherKeepsOptionsAcrossRestart()
        ' The refresher stores these values, they are overwritten, and Refresh must restore them.
        ' For example, the speed goes 400, then 200, then back to 400.
        SylaNix.AppGlobals._savedSpeed = 400
        SylaNix.AppGlobals._savedAmplitude = 0.25D
        SylaNix.AppGlobals._eventSplitterDistance = 321
        SylaNix.Refresher.RefreshOptions()
        SylaNix.AppGlobals._savedSpeed = 200
        SylaNix.AppGlobals._savedAmplitude = 0.5D
        SylaNix.AppGlobals._eventSplitterDistance = 0
        Assert.True(SylaNix.Refresher.IsInitialized())
        SylaNix.Refresher.Refresh()
        ' The S suffix makes the expected value a Short.
        Assert.Equal(400S, SylaNix.AppGlobals._savedSpeed)
        Assert.Equal(0.25D, SylaNix.AppGlobals._savedAmplitude)
        Assert.Equal(321, SylaNix.AppGlobals._eventSplitterDistance)
        ' Removes the Display.ini that the refresher leaves in the startup folder.
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Display.ini"))
    End Sub

    <Fact>
    Public Sub LogInOffersTheLastUserAndCreatesItsKeyOnANewMachine()
        ' Deleting the registry key first gives the log-in code a clean start. The False argument
        ' makes a missing key no error.
        Dim key As String = SylaNix.StringLookup.LookupString(-1790712153)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(key, False)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        Dim lastUser As Reflection.MethodInfo = GetType(SylaNix.AppStartup).GetMethod("GetLastUser", flags)
        ' As the log-in loop fills the form: nothing offered yet, and no error.
        Assert.True(String.IsNullOrEmpty(CStr(lastUser.Invoke(Nothing, Nothing))))
        ' SaveLastUser takes the name as its only argument; the key it writes is what GetLastUser
        ' reads back.
        GetType(SylaNix.AppStartup).GetMethod("SaveLastUser", flags).Invoke(Nothing, {"bob"})
        Assert.Equal("bob", lastUser.Invoke(Nothing, Nothing))
        ' The key is removed again so later runs also start without it.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(key, False)
    End Sub

End Class
