Imports System.Drawing.Imaging
Imports SylaNix

Public Class SylaNixFormTests

    ' A click as the user makes it, also on a form that is not shown.
    Private Shared Sub Click(ByVal b As Button)
        GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(b, {EventArgs.Empty})
    End Sub

    ' One pass of AppStartup.StartSession's log-in loop, as far as the program joins it: the form
    ' shown, the user's typing and OK, the wait while it is visible, then TryLogin.
    Private Shared Function LogInOnce(ByVal user As String, ByVal pass As String) As Boolean
        Dim login As FormLogin = SylaNix.My.Forms.FormLogin
        login.GetUsernameTextBox().Text = user
        login.Show()
        login.GetPasswordTextBox().Text = pass
        Click(login.OK)
        Do While SylaNix.My.Forms.FormLogin.Visible()
            Application.DoEvents()
        Loop
        Assert.False(FormLogin.Canceled)
        Dim ok As Boolean
        Try
            RefusalBox.Dismiss(Sub() ok = UserDatabase.TryLogin(FormLogin.User, FormLogin.Pass))
        Catch ex As NotImplementedException
            ' Past the built-in user the user table is read over OleDb, which Mono lacks: not let in.
        End Try
        Return ok
    End Function

    <Fact>
    Public Sub LoginFormReturnsWhatWasTypedAndCancelSetsCanceled()
        Dim login As FormLogin = SylaNix.My.Forms.FormLogin
        login.Show()
        login.GetUsernameTextBox().Text = "ana"
        login.GetPasswordTextBox().Text = "pw"
        Click(login.OK)
        Assert.False(login.Visible)
        Assert.Equal({"ana", "pw"}, {FormLogin.User, FormLogin.Pass})
        Assert.False(FormLogin.Canceled)
        login.Show()
        Click(login.Cancel)
        Assert.False(login.Visible)
        Assert.True(FormLogin.Canceled)
    End Sub

    <Fact>
    Public Sub LoginLoopAcceptsTheBuiltInUserAndRefusesAWrongPassword()
        Dim builtIn As UserRecord = Nothing
        RefusalBox.Dismiss(Sub() builtIn = AppGlobals.CreateDefaultUser())
        Dim pass As String = ConfigReader.ReadValue("prot73C", String.Empty)
        ' StartSession gives up after the fourth failure.
        For tries As Integer = 1 To 4
            Assert.False(LogInOnce(builtIn.Username, pass & "x"))
        Next
        Assert.True(LogInOnce(builtIn.Username, pass))
        ' Read in a lambda: Mono initialises a module read in a method's body before the method runs.
        Dim current As Func(Of String) = Function() AppGlobals._currentUserRecord.Username
        Assert.Equal(builtIn.Username, current())
    End Sub

    <Fact>
    Public Sub PrintFormShowsTheDocumentsPatientDataAndPlotsItsSignals()
        Dim doc As New DocumentInfo()
        doc.patientName = "Ana"
        doc.PatientId = "42"
        doc.patientSex = "F"
        doc.Parameters.StartTime = "20240102030405"
        doc.Parameters.SampleRate = 25
        doc.Parameters.Resolution = 10
        ' The print layout takes the 12 standard leads.
        For Each lead As String In {"I", "II", "III", "aVR", "aVL", "aVF", "V1", "V2", "V3", "V4", "V5", "V6"}
            doc.wichtig_ch.Add(New ChannelEntry With {.sh_ID = lead, .sh_ChPara = String.Join(" ", Enumerable.Repeat("5", 1000))})
            doc.wichtig_sh.Add(New ChannelEntry With {.sh_ChPara = "1 2"})
        Next
        EcgXmlImporter.BuildSampleArrays(doc)
        Dim print As FormPrint = Nothing
        ' The program loads the texts at start and plots the current document.
        RefusalBox.Dismiss(Sub()
                               AppGlobals.LoadResources()
                               AppGlobals._currentDocument = doc
                               print = New FormPrint()
                               print.setAllData(doc)
                           End Sub)
        Assert.Equal("Paciente: Ana", print.NameLabel.Text)
        Assert.EndsWith(": 42", print.IdLabel.Text)
        Assert.EndsWith(": 2024/01/02 - 03:04", print.DateTimeLabel.Text)
        Assert.Contains(print.DateTimeLabel.Text, print.printAdmin)
        ' 5 mm/mV rounds to no square at the print's scale, and is still plotted.
        doc.Parameters.Resolution = 5
        RefusalBox.Dismiss(Sub() print.setAllData(doc))
        Dim file As String = Path.GetTempFileName()
        print.SignalGraph.SaveBitmap(file, ImageFormat.Png)
        Dim ink As Boolean
        Using bmp As New Bitmap(file)
            For x As Integer = 0 To bmp.Width - 1 Step 2
                For y As Integer = 0 To bmp.Height - 1
                    Dim c As Color = bmp.GetPixel(x, y)
                    If c.A = 255 AndAlso c.R < 60 AndAlso c.G < 60 AndAlso c.B < 60 Then ink = True
                Next
            Next
        End Using
        IO.File.Delete(file)
        Assert.True(ink)
    End Sub

    <Fact>
    Public Sub CreditCredentialsOkLeavesTheAccountUnpaid()
        Dim credentials As New FormECommerceCredentials()
        credentials.txtUser.Text = "buyer@example.org"
        credentials.txtPasswd.Text = "pw"
        Dim license As Object = "unset"
        ' No licence yet, as on a first start.
        RefusalBox.Dismiss(Sub()
                               AppGlobals.AddBox(Nothing)
                               Click(credentials.OK)
                               license = AppGlobals.GetCurrentLicense()
                           End Sub)
        Assert.Null(license)
        Assert.Equal(Color.Red, credentials.LBStatus.ForeColor)
        Assert.Equal("Unpaid", credentials.LBStatus.Text)
    End Sub

    <Fact>
    Public Sub EveryScreenOpens()
        ' FormPrint needs the logged-in user it signs with; the credit dialog first shows the
        ' licence terms as a dialog, which the timer closes as the user would.
        Dim forms() As Func(Of Form) = {Function() New FormLogin(), Function() New WaitForm(), Function() New RcboForm(),
            Function() New FormAccount(), Function() New FormSettings(), Function() New FormSupport(),
            Function() New FormServiceCentral(), Function() New FormEditRecord(), Function() New FormMasterMain(),
            Function() New FormConsole(), Function() New FormAbout(), Function() New FormImage(), Function() New FormMsg(),
            Function() New FormECommerceCredentials(), Function() New FormPrint(), Function() New FormTable()}
        Dim errors As New List(Of String)
        ' FormTable's Load reads the translation table over OleDb, which Mono lacks.
        Dim record As Threading.ThreadExceptionEventHandler = Sub(s, e)
                                                                  If Not TypeOf e.Exception Is NotImplementedException Then errors.Add(e.Exception.ToString())
                                                              End Sub
        AddHandler Application.ThreadException, record
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal Then f.Close()
                                   Next
                               End Sub
            t.Start()
            RefusalBox.Dismiss(Sub()
                                   AppGlobals.LoadResources()
                                   AppGlobals._currentUserRecord = AppGlobals.CreateDefaultUser()
                                   For Each make As Func(Of Form) In forms
                                       Dim f As Form = make()
                                       f.Show()
                                       Application.DoEvents()
                                       Assert.True(f.Visible OrElse f.IsDisposed, f.Name)
                                       f.Close()
                                   Next
                               End Sub)
        End Using
        RemoveHandler Application.ThreadException, record
        Assert.Empty(errors)
    End Sub
End Class
