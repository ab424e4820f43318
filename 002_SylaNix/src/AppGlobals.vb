' Holds the program-wide state in one module: the chosen language and its resource manager, the
' current system, user and license, file and folder paths, saved settings, pending report jobs and
' a three-step stage flag. Field initializers run in declaration order when the module is first
' used, so InitializePlatform runs before the ConfigReader reads below it and before the path
' fields are built. Callers move the stage through BeginStage, CompleteStage and ResetStage. They
' change language through SetLanguage, which reloads resources and then refreshes. ExitApplication
' checks pending jobs and a key before closing the program.
Imports System.IO
Imports System.Text

Module AppGlobals

#Region "Console Start-up"
    Private _currentSystem As MenuItemInfo
    Private _currentUser As MailAccount
    Private _currentLicense As CreditAccount = Nothing
    ' The session log, beside the program.
    Private _currentSession As SessionInfo = New SessionInfo(Path.Combine(System.Windows.Forms.Application.StartupPath, "Session.log"))

    ''' <summary>
    ''' English keeps the LabelResources manager loaded first; only Portuguese and Spanish replace
    ''' it, so another language needs its own Case here.
    ''' </summary>
    Public Sub LoadResources()
        Resources = LabelResources.GetResourceManager()
        Select Case _language
            Case ValbenexLanguage.Portuguese
                Resources = MessageResources.GetResourceManager()

            Case ValbenexLanguage.Spanish
                Resources = SpanishResources.GetResourceManager()
        End Select
    End Sub
    Public Sub SetLanguage(ByVal language As String)
        ' Enum.Parse matches the member name case-sensitively, so "Spanish" selects
        ' SpanishResources, while "spanish" or an unknown name throws ArgumentException before any
        ' resources change.
        _language = System.Enum.Parse(GetType(ValbenexLanguage), language)
        LoadResources()
        ' Resources are reloaded before RefreshAll, so anything the refresh reads from Resources
        ' sees the new language.
        Refresher.RefreshAll()
    End Sub
    Public Function GetVersionText() As String
        Return "prot006K"
    End Function
#End Region

#Region "System Settings & Constants"

    ''' <summary>
    ''' Runs InitializePlatform while the module initializes, on its first use; because it sits
    ''' above the ConfigReader.ReadValue fields, the key parts it sets on ConfigReader are assigned
    ''' before those reads run.
    ''' </summary>
    Private _isActivated As Boolean = InitializePlatform()
    Private _isStarted As Boolean = False

    Public _defaultUser As String = ConfigReader.ReadValue("prot73C", String.Empty)

    Public _companyName As String = ConfigReader.ReadValue("protK1B", String.Empty)
    ''' <summary>
    ''' Must stay above _connectionString, because module fields initialize in declaration order and
    ''' that connection string reads this value.
    ''' </summary>
    Public _productName As String = ConfigReader.ReadValue("protK1B", String.Empty)
    ''' <summary>
    ''' Built once at module start from the startup path and _productName, so later changes to
    ''' _productName do not update it.
    ''' </summary>
    Public _connectionString As String = StringLookup.LookupString(-1790732834) + System.Windows.Forms.Application.StartupPath + StringLookup.LookupString(-1790730604) + _productName

    'Valbenex Language 
    Public Enum ValbenexLanguage
        English
        Portuguese
        Spanish
    End Enum
    Public _language As ValbenexLanguage = ValbenexLanguage.English
    Public Resources As System.Resources.ResourceManager


    Public Function GetTimeoutSeconds() As Integer
        Return _timeoutSeconds
    End Function

    Public Function GetReportPath() As String
        Return System.Windows.Forms.Application.StartupPath + StringLookup.LookupString(-1790731072)
    End Function

    Public _savedSpeed As Short = 200
    Public _savedAmplitude As Decimal = 0.5D
    Public _savedScale As Decimal = 1

    Public _savedPage As Integer = 2
    Public _denoiseModel As Integer = 2
    Public _filterMode As Integer = 0
    Public _isEnabled As Boolean = True
    Public _isLocked As Boolean = False

    Public _mainSplitterDistance As Integer = 0
    Public _eventSplitterDistance As Integer = 0
    Public _communicationSplitterDistance As Integer = 0
    Public _transmitSplitterDistance As Integer = 0
    Public _batchCount As Integer = 0

    Public _currentUserRecord As SylaNix.UserRecord = Nothing
    Public _defaultLabel As String = "c:\ProgramData\Valbenex Console Plus\"
    Public _currentDocument As DocumentInfo = Nothing

    Public _users As List(Of MailAccount) = Nothing
    Public _records As List(Of ContactEntry) = Nothing
    Public _items As List(Of ItemRecord) = Nothing
    ''' <summary>
    ''' Created at start and never replaced here, so ClearPendingJobs and ExitApplication empty the
    ''' same list that HasMatchingRecord scans.
    ''' </summary>
    Public _pendingJobs As New List(Of PendingJob)
    Public _scanState As New ScanState

    Public _currentKey As String

    ''' <summary>
    ''' _stage holds 0 for idle, 1 for busy and 2 for done, and only BeginStage, CompleteStage and
    ''' ResetStage change it.
    ''' </summary>
    Public Function IsStageIdle() As Boolean
        Return AppGlobals._stage = 0
    End Function
    Public Function IsStageBusy() As Boolean
        Return AppGlobals._stage = 1
    End Function
    Public Function IsStageDone() As Boolean
        Return AppGlobals._stage = 2
    End Function
    Public Sub ResetStage()
        AppGlobals._stage = 0
    End Sub

    Public Sub CompleteStage()
        AppGlobals._stage = 2
    End Sub

    Private _pendingValue As String = String.Empty
    Public Function GetPendingValue() As String
        Return AppGlobals._pendingValue
    End Function
    ''' <summary>
    ''' Nothing is ignored, so the pending value, which starts empty, is never Nothing and readers
    ''' need no null check.
    ''' </summary>
    Public Sub SetPendingValue(ByVal value As String)
        If (value Is Nothing) Then
            Return
        End If
        AppGlobals._pendingValue = value
    End Sub

    Public Sub BeginStage()
        AppGlobals._stage = 1
    End Sub

    Private _stage As Integer = 0

    Private _helperName As String = "prot"
    Private _serverName As String = "prot"

    Public Function GetHelperName() As String
        Return AppGlobals._helperName
    End Function
    Public Function GetServerName() As String
        Return AppGlobals._serverName
    End Function

    Public Function GetCurrentSystem() As MenuItemInfo
        Return AppGlobals._currentSystem
    End Function
    ''' <summary>
    ''' Vendor fields follow the first match: a Code containing "precede" in any case wins, then
    ''' "mortara", then a Category containing "instrucciones". For example Code "PrecedeMortara"
    ''' gives MaterialPrecede and Equipamentos. With no match the vendor fields keep their previous
    ''' values, and a Nothing Code, or a Nothing Category when it is reached, throws.
    ''' </summary>
    Public Sub SetCurrentSystem(ByVal info As MenuItemInfo)
        AppGlobals._currentSystem = info
        If (AppGlobals._currentSystem.Code.ToLower().Contains("precede")) Then
            AppGlobals._vendorName = "MaterialPrecede"
            AppGlobals._vendorCode = "Equipamentos"
        Else
            If (AppGlobals._currentSystem.Code.ToLower().Contains("mortara")) Then
                AppGlobals._vendorName = "MaterialMortara"
                AppGlobals._vendorCode = "Equipment"
            Else
                If (AppGlobals._currentSystem.Category.ToLower().Contains("instrucciones")) Then
                    AppGlobals._vendorName = "MaterialMortara"
                    AppGlobals._vendorCode = "Materiales"
                End If
            End If
        End If
    End Sub
    ' The user's own mail account is a system too: its server holds the IMAP store of the user
    ' records, which ImapHelper reads through the current system.
    Public Sub SetCurrentSystem(ByVal account As MailAccount)
        SetCurrentSystem(New MenuItemInfo(account.SmtpServer.Host, account.DefaultEmailAddress, True, String.Empty, account.MyPassword))
    End Sub
    Public Function GetCurrentUser() As MailAccount
        Return AppGlobals._currentUser
    End Function
    Public Sub SetCurrentUser(ByVal user As MailAccount)
        AppGlobals._currentUser = user
    End Sub
    Public Function GetCurrentLicense() As CreditAccount
        Return AppGlobals._currentLicense
    End Function
    ''' <summary>
    ''' Replaces any license stored before, so HasValidLicense then judges only this one.
    ''' </summary>
    Public Sub AddBox(ByVal box As CreditAccount)
        AppGlobals._currentLicense = box
    End Sub
    Public Function HasValidLicense() As Boolean
        ' OrElse keeps IsValid from being called when no license is set.
        If ((AppGlobals._currentLicense Is Nothing) OrElse (Not AppGlobals._currentLicense.IsValid())) Then
            Return False
        End If
        Return True
    End Function
    Public _vendorName As String = "MaterialMortara"
    Public _vendorCode As String = "Materiales"
    Public _serviceName As String = "prot57F"
    Public _usesCustomPath As Boolean = False

    Private _indexFileName As String = "prot740"
    Private _settingsFileName As String = "protBC3"

    Public Function GetPrimaryFileName() As String
        Return AppGlobals._primaryFileName
    End Function
    Public Function GetSecondaryFileName() As String
        Return AppGlobals._secondaryFileName
    End Function
    Public Function GetCurrentSession() As SessionInfo
        Return AppGlobals._currentSession
    End Function

    ''' <summary>
    ''' Clears the document, scan state and key but leaves the pending jobs, which ClearPendingJobs
    ''' empties separately.
    ''' </summary>
    Public Sub ResetSession()
        AppGlobals._currentDocument = Nothing
        AppGlobals._scanState.Reset()
        AppGlobals._currentKey = String.Empty
    End Sub
    Public Sub ClearPendingJobs()
        AppGlobals._pendingJobs.Clear()
    End Sub
    Public Function CreateDefaultUser() As SylaNix.UserRecord
        ' Each call builds a new record with its own PictureBox, using _defaultUser as read from
        ' configuration at start-up.
        Return New SylaNix.UserRecord("prot7A4", AppGlobals._defaultUser, New System.Windows.Forms.PictureBox(), "prot7B0", True, True)
    End Function

    Private _primaryFileName As String = "prot810"
    Public Function HasError() As Boolean
        Return AppGlobals._hasError
    End Function
    Private _secondaryFileName As String = ConfigReader.ReadValue("protBF5", String.Empty)
    ''' <summary>
    ''' Returns False whatever value is stored, so the call can stand as a False result.
    ''' </summary>
    Public Function SetError(ByVal value As Boolean) As Boolean
        AppGlobals._hasError = value
        Return False
    End Function
#Region "Global .exe Files"
    Private _hasError As Boolean = False

#End Region

#Region "Database Environment Variables"
    Public _exitMessage As String = "YOUR_DATABASE_KEY"

    Public _timeoutMs As Long = 200
#End Region

#Region "Temp Enviornment"
    ''' <summary>
    ''' GetTempPath ends with a separator, so this names an Export subfolder of the temp folder,
    ''' itself ending in a backslash.
    ''' </summary>
    Public _tempFolder As String = System.IO.Path.GetTempPath() + "Export\"
    Public _outputPath As String = String.Empty

#End Region

#Region "Retail"
    ''' <summary>
    ''' Trim strips spaces at both ends of the combined path; the trailing backslash stays, so file
    ''' names can be appended directly.
    ''' </summary>
    Public _dataFolder As String = Trim(System.Windows.Forms.Application.StartupPath + "\Retail\")

    Private _configPath As String = System.Windows.Forms.Application.StartupPath + "\DocumentDirectory.ini"
    Private _logPath As String = System.Windows.Forms.Application.StartupPath + "\DocumentDirectory.sdf"
    Private _backupPath As String = System.Windows.Forms.Application.StartupPath + "\PatientImages - Version 2.mdf"
    Private _exportPath As String = System.Windows.Forms.Application.StartupPath + "\PatientImages - Version 2.ldf"

    Public _maxBufferSize As Integer = 10000

#End Region

#End Region

    Public Function GetConfigPath() As String
        Return AppGlobals._configPath
    End Function
    Public Function GetLogPath() As String
        Return AppGlobals._logPath
    End Function
    Public Function GetBackupPath() As String
        Return AppGlobals._backupPath
    End Function
    Public Function GetExportPath() As String
        Return AppGlobals._exportPath
    End Function

    Public Function GetIndexFileName() As String
        Return AppGlobals._indexFileName
    End Function
    Public Function GetSettingsFileName() As String
        Return AppGlobals._settingsFileName
    End Function

    Public _pendingCount As Integer = 0
    Public _skippedCount As Integer = 0
    Private _timeoutSeconds As Integer = 30
    Public _loadFailed As Boolean
    Public _isDemo As Boolean = False

#Region "User Defined Types"
    ''' <summary>
    ''' Linear scan of the pending jobs: a job matches when recordId equals its RecordId or
    ''' AlternateId and its Value equals value converted by CDbl. For example a job with AlternateId
    ''' "B7" and Value 12.5 matches ("B7", "12.5") under a culture that uses a dot. CDbl runs only
    ''' after an id matches, so a non-numeric value throws InvalidCastException only then.
    ''' </summary>
    Public Function HasMatchingRecord(ByVal recordId As String, ByVal value As String) As Boolean
        Dim i As Integer = 0
        Dim len As Integer = AppGlobals._pendingJobs.Count()
        While (i <= (len - 1))
            If (AppGlobals._pendingJobs.Item(i).RecordId = recordId OrElse AppGlobals._pendingJobs.Item(i).AlternateId = recordId) Then
                If (AppGlobals._pendingJobs.Item(i).Value = CDbl(value)) Then
                    Return True
                End If
            End If
            i = (i + 1)
        End While
        Return False
    End Function
    ''' <summary>
    ''' &amp;HC is 12, so with checkLength set, names shorter than 12 characters fail at once.
    ''' Otherwise a name passes if it exists as given or with its last four characters removed, so
    ''' "serial0001.bak" passes when "serial0001" exists. With checkLength False, a name under four
    ''' characters makes Substring throw.
    ''' </summary>
    Public Function IsValidSerial(ByVal fileName As String, ByVal checkLength As Boolean) As Boolean
        If (checkLength And fileName.Length < &HC) Then
            Return False
        End If
        If (SystemHelpers.FileExists(fileName) = True) Then
            Return True
        End If
        If (SystemHelpers.FileExists(fileName.Substring(0, (fileName.Length - 4))) = True) Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region "Valbenex Console File Management"
    ''' <summary>
    ''' Cancel on the prompt leaves the jobs in place and keeps the program open; OK clears them
    ''' before the key check.
    ''' </summary>
    Public Sub ExitApplication()
        If AppGlobals._pendingJobs.Count <> 0 Then
            Dim message As String = "There is a patient report in Memory " + Str(AppGlobals._pendingJobs.Count) + vbCrLf + "save will reset Valbenex memory" + vbCrLf + "do you want to save"
            If (MsgBox(message, MsgBoxStyle.OkCancel Or MsgBoxStyle.SystemModal, "Save") = MsgBoxResult.Cancel) Then
                Return
            End If
            AppGlobals._pendingJobs.Clear()

        End If

        Dim result As String = Nothing
        Dim step1 As KeyChecker
        step1 = New KeyChecker
        ' The program exits only when KeyChecker.Verify accepts _exitMessage; otherwise it shows a
        ' failure box and stays open.
        If (step1.Verify(result, AppGlobals._exitMessage) = True) Then
            System.Windows.Forms.Application.Exit()

        Else
            MsgBox("Create Database: Failed", MsgBoxStyle.Information, StringLookup.LookupString(-1790737549))
        End If

    End Sub

#End Region

#Region "ValbenexPlatform"
    Public Function IsActivated() As Boolean
        Return AppGlobals._isActivated
    End Function

    ''' <summary>
    ''' Passes the pinned ASCII key buffer and its length to the native CallStatus. Any exception
    ''' shows a critical box, sets _loadFailed and returns False, which becomes _isActivated.
    ''' _loadFailed has no initializer, so its later declaration does not reset it.
    ''' </summary>
    Private Function InitializePlatform() As Boolean
        Dim keyBytes As Byte() = System.Text.Encoding.ASCII.GetBytes("YOUR_PLATFORM_LICENSE_KEY")
        Try
            EcgNative.CallStatus(SystemHelpers.GetPinnedAddress(keyBytes), CType(keyBytes.Length, Long))
        Catch ex As Exception
            Dim str As String = "Valbenex Platform not fully intialised . Unauthorised access"
            MsgBox(str, MsgBoxStyle.Critical, StringLookup.LookupString(-1790737651))
            _loadFailed = True
            Return False
        End Try
        ' A 35-byte key is cut into three parts: bytes 0-7 (8) as prefix, 8-23 (16) as body and
        ' 25-34 (10) as suffix, so byte 24 belongs to none. Other lengths leave the ConfigReader
        ' parts unchanged, and the function still returns True.
        If (keyBytes.Length = 35) Then
            Dim str2 As String = System.Text.Encoding.ASCII.GetString(keyBytes)
            ConfigReader.KeyPrefix = str2.Substring(0, 8)
            ConfigReader.KeyBody = str2.Substring(8, 16)
            ConfigReader.KeySuffix = str2.Substring(25, 10)
        End If
        Return True
    End Function
    Public Function GetFullKey() As String
        Dim str As String = String.Empty
        str = ConfigReader.KeyPrefix + ConfigReader.KeyBody + "@ValbenexPlatform" + ConfigReader.KeySuffix
        Return str
    End Function
#End Region

    ''' <summary>
    ''' Demo mode is one flag for the whole program; every holder's Changed fires when it changes.
    ''' </summary>
    Public NotInheritable Class EventHolder
        ''' <summary>
        ''' Shared, so a handler added through any instance lands in the one delegate and stays
        ''' referenced until it is removed.
        ''' </summary>
        Private Shared _handler As System.EventHandler
        Private Shared _demoMode As Boolean = True

        Public Custom Event Changed As System.EventHandler
            AddHandler(ByVal value As System.EventHandler)
                _handler = CType(System.Delegate.Combine(_handler, value), System.EventHandler)
            End AddHandler
            RemoveHandler(ByVal value As System.EventHandler)
                _handler = CType(System.Delegate.Remove(_handler, value), System.EventHandler)
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As System.EventArgs)
                ' The Nothing check lets the event be raised when no handler is attached.
                If _handler IsNot Nothing Then _handler(sender, e)
            End RaiseEvent
        End Event

        Public Shared Function DemoMode() As Boolean
            Return _demoMode
        End Function
        ''' <summary>
        ''' Setting the current value does nothing; a real change calls the handlers once with a
        ''' Nothing sender and empty args.
        ''' </summary>
        Public Shared Sub DemoMode(ByVal value As Boolean)
            If value = _demoMode Then Return
            _demoMode = value
            If _handler IsNot Nothing Then _handler(Nothing, System.EventArgs.Empty)
        End Sub
        Public Shared Function IsDebugMode() As Boolean
            Return System.Diagnostics.Debugger.IsAttached
        End Function
    End Class

End Module
