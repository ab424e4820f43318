' Defines the program's main window as a Windows Forms form and also starts the program. Its menu
' items, buttons, labels, list boxes, split containers and timers are all held in WithEvents
' fields, so their events can be wired to handlers through Handles clauses. A few private fields
' keep the viewing state (speed, amplitude factor, scale, current page) and the flags for saving,
' filtering and reopening from the outbox, all with fixed starting values. Shared Main runs the
' message loop on the form's default instance. Dispose releases the component container before the
' base Form cleans up.
Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Starts False, so a new form instance does not begin in the saving state.
    ''' </summary>
    Private _isSaving As Boolean = False
    ''' <summary>
    ''' Holds the container that Dispose releases; it can be Nothing, and Dispose checks for that
    ''' before using it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Short can hold values up to 32767, so the starting value of 200 fits with plenty of room.
    ''' </summary>
    Private _speed As Short = 200
    ''' <summary>
    ''' The D suffix makes 0.5 a Decimal literal, so it is stored exactly with no conversion from
    ''' Double.
    ''' </summary>
    Private _amplitudeFactor As Decimal = 0.5D
    ''' <summary>
    ''' The integer literal 1 widens to Decimal without loss, so the starting scale is exactly 1.
    ''' </summary>
    Private _scale As Decimal = 1
    ''' <summary>
    ''' Starts at 1, so page numbering is one-based when the form opens.
    ''' </summary>
    Private _currentPage As Integer = 1
    ''' <summary>
    ''' Starts False; a freshly opened form is not counted as reopened from the outbox.
    ''' </summary>
    Private _reopenedFromOutbox As Boolean = False
    Private _isFiltering As Boolean = False

    Friend WithEvents MenuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTempDiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTemp400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTemp200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTemp100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTemp50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAmplitudeDiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAmplitude025 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAmplitude05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAmplitude1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents LbAltura As System.Windows.Forms.Label
    Friend WithEvents LbPeso As System.Windows.Forms.Label
    Friend WithEvents LbAge As System.Windows.Forms.Label
    Friend WithEvents LbSex As System.Windows.Forms.Label
    Friend WithEvents LbName As System.Windows.Forms.Label
    Friend WithEvents LbId As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared Private, unlike the surrounding Friend control fields, so code elsewhere in the
    ''' assembly cannot reach this control directly.
    ''' </summary>
    Private WithEvents GraphSheet As SignalDisplay.GraphSheet
    Friend WithEvents ButtonReport As System.Windows.Forms.Button
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonSign As System.Windows.Forms.Button
    Friend WithEvents ButtonTranslate As System.Windows.Forms.Button
    Friend WithEvents MenuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTranslationTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LbDateTime As System.Windows.Forms.Label
    Friend WithEvents LbEcgData As System.Windows.Forms.Label
    Friend WithEvents SaveAsPicture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LbScale As System.Windows.Forms.Label
    Friend WithEvents SaveAsPdf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom120 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom140 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom160 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCustomSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuComboBoxZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MenuEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEmailContacts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonEmail As System.Windows.Forms.Button
    Friend WithEvents MenuSendEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuQuickExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTeleEcg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonCentral As System.Windows.Forms.Button
    Friend WithEvents MenuPontosFiduciais As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuSendAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListOutBox As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabOutboxCount As System.Windows.Forms.Label
    Friend WithEvents MenuSign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTranslate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRitmo66 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportModeMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LbMsg As System.Windows.Forms.Label
    Friend WithEvents TimerListOutBox As System.Windows.Forms.Timer
    Friend WithEvents UpdateConfsSplitter As System.Windows.Forms.Timer
    Friend WithEvents ButtonFilter As System.Windows.Forms.Button
    Friend WithEvents MenuFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterNoise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterNoiseBaselineWander As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterNoiseHighFrequency As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterNoiseBoth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuReportConfigurations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReportPrintInstName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuReportAutoNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUsersAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCentralManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEmailAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonOutbox As System.Windows.Forms.Button
    Friend WithEvents OutboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelReportInbox As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents ButtonSigned As System.Windows.Forms.Button
    Friend WithEvents TextBoxReport As System.Windows.Forms.TextBox
    Friend WithEvents ListInBox As System.Windows.Forms.ListBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents InboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabInboxCount As System.Windows.Forms.Label
    Friend WithEvents LbFrom As System.Windows.Forms.Label
    Friend WithEvents MenuECommerceCredentials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LbCredits As System.Windows.Forms.Label
    Friend WithEvents TimerECom As System.Windows.Forms.Timer
    Friend WithEvents UpdateTimerECom As System.Windows.Forms.Timer
    Friend WithEvents CompactLocalDbToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutValbenexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLanguageEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLanguagePortuguese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLanguageSpanish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerDemo As System.Windows.Forms.Timer
    Friend WithEvents TxtAutoComplete As System.Windows.Forms.TextBox
    Friend WithEvents MenuListReported As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike the other fields, this WithEvents field uses As New. Its instance is created during
    ''' field initialisation, before the constructor body calls InitializeComponent. Any Handles
    ''' clauses on it are attached as soon as it is assigned.
    ''' </summary>
    Friend WithEvents DemoSource As New AppGlobals.EventHolder()

    ''' <summary>
    ''' Does nothing except call InitializeComponent. Field initialisers, including the one that
    ''' creates DemoSource, run first as part of construction.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The single-threaded apartment attribute is needed for Windows Forms features such as the
    ''' clipboard, drag-and-drop and common dialogs like OpenFileDialog and SaveFileDialog. Without
    ''' it, those features can fail at runtime.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' My.Forms.FrmMain creates the default instance on first access, which runs New.
        ' Application.Run then shows that form and blocks until it closes, and the program ends
        ' when Run returns.
        Application.Run(My.Forms.FrmMain)
    End Sub

    ''' <summary>
    ''' When disposing is True, the call came from an explicit Dispose, so owned managed objects are
    ''' released. When it is False, the call came from finalisation, and managed objects must not be
    ''' touched.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Skips the release when no container was ever assigned, so disposing a form without
            ' one does not throw.
            If Not (Me._components Is Nothing) Then
                Me._components.Dispose()
            End If

        End If

        ' Runs whatever the value of disposing, so the base Form always frees its own window
        ' handle and child controls, even when no container was released above.
        MyBase.Dispose(disposing)

    End Sub

End Class
