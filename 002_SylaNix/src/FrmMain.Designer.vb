Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MenuMain = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOpenFile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveAsPicture = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsPdf = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar2Item1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar2Item2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTempDiv = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTemp400 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTemp200 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTemp100 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTemp50 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAmplitudeDiv = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAmplitude025 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAmplitude05 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAmplitude1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom40 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom60 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom80 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom100 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom120 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom140 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZoom160 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuCustomSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuComboBoxZoom = New System.Windows.Forms.ToolStripComboBox
        Me.MenuFilter = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterDisplay = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterReport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuFilterNoise = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterNoiseBaselineWander = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterNoiseHighFrequency = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterNoiseBoth = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar8 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar8Item1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar8Item2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuTranslationTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuBar8Item4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuBar8Item5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuReportPrintInstName = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar8Item5Sub2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLanguage = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLanguageEnglish = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLanguagePortuguese = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLanguageSpanish = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar9 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar9Item1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuBar9Item2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuBar10 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar10Item1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar10Item2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar10Item3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar10Item4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuBar10Item5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar10Item6 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBar10Item7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuQuickExit = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutValbenexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelInfo = New System.Windows.Forms.Panel
        Me.chRecording = New System.Windows.Forms.Label
        Me.btnNextRecording = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.ButtonReport = New System.Windows.Forms.Button
        Me.LbAltura = New System.Windows.Forms.Label
        Me.LbPeso = New System.Windows.Forms.Label
        Me.LbAge = New System.Windows.Forms.Label
        Me.LbSex = New System.Windows.Forms.Label
        Me.LbName = New System.Windows.Forms.Label
        Me.LbId = New System.Windows.Forms.Label
        Me.LbMsg = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.pb_zoer = New System.Windows.Forms.PictureBox
        Me.GraphSheet = New SignalDisplay.GraphSheet
        Me.splitEventPanel = New System.Windows.Forms.SplitContainer
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnRest = New System.Windows.Forms.Button
        Me.btnWalk = New System.Windows.Forms.Button
        Me.btnRun = New System.Windows.Forms.Button
        Me.btnSittedUp = New System.Windows.Forms.Button
        Me.btnLaying = New System.Windows.Forms.Button
        Me.btnStomacPain = New System.Windows.Forms.Button
        Me.splitCommunicationArea = New System.Windows.Forms.SplitContainer
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.splitTransmitArea = New System.Windows.Forms.SplitContainer
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.btnMail = New System.Windows.Forms.Button
        Me.txtContent = New System.Windows.Forms.TextBox
        Me.lblTransmitTitle = New System.Windows.Forms.Label
        Me.lbAttachments = New System.Windows.Forms.ListBox
        Me.msTransmit = New System.Windows.Forms.MenuStrip
        Me.AttachmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblDestinations = New System.Windows.Forms.Label
        Me.lblHistory = New System.Windows.Forms.Label
        Me.lbDestinations = New System.Windows.Forms.ListBox
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.FilesToSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecondToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.SaveOpenFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ChronoTimer = New System.Windows.Forms.Timer(Me._components)
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me._components)
        Me.BtnSave = New System.Windows.Forms.Button
        Me.lblClock = New System.Windows.Forms.Label
        Me.FilterTimer = New System.Windows.Forms.Timer(Me._components)
        Me.SendTimer = New System.Windows.Forms.Timer(Me._components)
        Me.SignalTimer = New System.Windows.Forms.Timer(Me._components)
        Me.MenuMain.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        CType(Me.pb_zoer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitEventPanel.Panel1.SuspendLayout()
        Me.splitEventPanel.Panel2.SuspendLayout()
        Me.splitEventPanel.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.splitCommunicationArea.Panel1.SuspendLayout()
        Me.splitCommunicationArea.Panel2.SuspendLayout()
        Me.splitCommunicationArea.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.splitTransmitArea.Panel1.SuspendLayout()
        Me.splitTransmitArea.Panel2.SuspendLayout()
        Me.splitTransmitArea.SuspendLayout()
        Me.msTransmit.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuMain
        '
        Me.MenuMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.MenuBar2, Me.MenuTempDiv, Me.MenuAmplitudeDiv, Me.MenuBar5, Me.MenuZoom, Me.MenuFilter, Me.MenuBar8, Me.MenuBar9, Me.MenuBar10, Me.AboutValbenexToolStripMenuItem})
        Me.MenuMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuMain.Name = StringLookup.LookupString(-1790727633)
        Me.MenuMain.Size = New System.Drawing.Size(1012, 24)
        Me.MenuMain.TabIndex = 3
        Me.MenuMain.Text = StringLookup.LookupString(-1790727633)
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpenFile, Me.ToolStripSeparator2, Me.OpenMenu, Me.PrintPreview, Me.ToolStripSeparator3, Me.SaveAsPicture, Me.SaveAsPdf, Me.ToolStripSeparator1, Me.MenuExit})
        Me.FileMenu.Name = StringLookup.LookupString(-1790721922)
        Me.FileMenu.Size = New System.Drawing.Size(35, 20)
        Me.FileMenu.Text = StringLookup.LookupString(-1790721943)
        '
        'MenuOpenFile
        '
        Me.MenuOpenFile.Name = StringLookup.LookupString(-1790721948)
        Me.MenuOpenFile.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuOpenFile.Size = New System.Drawing.Size(190, 22)
        Me.MenuOpenFile.Text = StringLookup.LookupString(-1790721981)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = StringLookup.LookupString(-1790722005)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'OpenMenu
        '
        Me.OpenMenu.Name = StringLookup.LookupString(-1790722031)
        Me.OpenMenu.ShortcutKeyDisplayString = StringLookup.LookupString(-1790722048)
        Me.OpenMenu.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.OpenMenu.Size = New System.Drawing.Size(190, 22)
        Me.OpenMenu.Text = StringLookup.LookupString(-1790720007)
        '
        'PrintPreview
        '
        Me.PrintPreview.Name = StringLookup.LookupString(-1790720031)
        Me.PrintPreview.Size = New System.Drawing.Size(190, 22)
        Me.PrintPreview.Text = StringLookup.LookupString(-1790720044)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = StringLookup.LookupString(-1790720072)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(187, 6)
        '
        'SaveAsPicture
        '
        Me.SaveAsPicture.Name = StringLookup.LookupString(-1790720089)
        Me.SaveAsPicture.Size = New System.Drawing.Size(190, 22)
        Me.SaveAsPicture.Text = StringLookup.LookupString(-1790720117)
        '
        'SaveAsPdf
        '
        Me.SaveAsPdf.Name = StringLookup.LookupString(-1790720131)
        Me.SaveAsPdf.Size = New System.Drawing.Size(190, 22)
        Me.SaveAsPdf.Text = StringLookup.LookupString(-1790720174)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = StringLookup.LookupString(-1790725110)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'MenuExit
        '
        Me.MenuExit.Name = StringLookup.LookupString(-1790728761)
        Me.MenuExit.Size = New System.Drawing.Size(190, 22)
        Me.MenuExit.Text = StringLookup.LookupString(-1790726073)
        '
        'MenuBar2
        '
        Me.MenuBar2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBar2Item1, Me.MenuBar2Item2})
        Me.MenuBar2.Image = ImageResources.menu_bar2
        Me.MenuBar2.Name = StringLookup.LookupString(-1790720192)
        Me.MenuBar2.Size = New System.Drawing.Size(57, 20)
        Me.MenuBar2.Text = StringLookup.LookupString(-1790728478)
        '
        'MenuBar2Item1
        '
        Me.MenuBar2Item1.Checked = True
        Me.MenuBar2Item1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuBar2Item1.Name = StringLookup.LookupString(-1790720205)
        Me.MenuBar2Item1.Size = New System.Drawing.Size(147, 22)
        Me.MenuBar2Item1.Text = StringLookup.LookupString(-1790720223)
        '
        'MenuBar2Item2
        '
        Me.MenuBar2Item2.Name = StringLookup.LookupString(-1790720233)
        Me.MenuBar2Item2.Size = New System.Drawing.Size(147, 22)
        Me.MenuBar2Item2.Text = StringLookup.LookupString(-1790720264)
        '
        'MenuTempDiv
        '
        Me.MenuTempDiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTemp400, Me.MenuTemp200, Me.MenuTemp100, Me.MenuTemp50})
        Me.MenuTempDiv.Image = ImageResources.menu_time
        Me.MenuTempDiv.Name = StringLookup.LookupString(-1790720274)
        Me.MenuTempDiv.Size = New System.Drawing.Size(75, 20)
        Me.MenuTempDiv.Text = StringLookup.LookupString(-1790720292)
        '
        'MenuTemp400
        '
        Me.MenuTemp400.Name = StringLookup.LookupString(-1790720305)
        Me.MenuTemp400.Size = New System.Drawing.Size(137, 22)
        Me.MenuTemp400.Text = StringLookup.LookupString(-1790720323)
        '
        'MenuTemp200
        '
        Me.MenuTemp200.Checked = True
        Me.MenuTemp200.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuTemp200.Name = StringLookup.LookupString(-1790720350)
        Me.MenuTemp200.Size = New System.Drawing.Size(137, 22)
        Me.MenuTemp200.Text = StringLookup.LookupString(-1790720368)
        '
        'MenuTemp100
        '
        Me.MenuTemp100.Name = StringLookup.LookupString(-1790720383)
        Me.MenuTemp100.Size = New System.Drawing.Size(137, 22)
        Me.MenuTemp100.Text = StringLookup.LookupString(-1790720393)
        '
        'MenuTemp50
        '
        Me.MenuTemp50.Name = StringLookup.LookupString(-1790720412)
        Me.MenuTemp50.Size = New System.Drawing.Size(137, 22)
        Me.MenuTemp50.Text = StringLookup.LookupString(-1790720427)
        '
        'MenuAmplitudeDiv
        '
        Me.MenuAmplitudeDiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAmplitude025, Me.MenuAmplitude05, Me.MenuAmplitude1})
        Me.MenuAmplitudeDiv.Image = ImageResources.menu_amplitude
        Me.MenuAmplitudeDiv.Name = StringLookup.LookupString(-1790720443)
        Me.MenuAmplitudeDiv.Size = New System.Drawing.Size(100, 20)
        Me.MenuAmplitudeDiv.Text = StringLookup.LookupString(-1790720468)
        '
        'MenuAmplitude025
        '
        Me.MenuAmplitude025.Name = StringLookup.LookupString(-1790720496)
        Me.MenuAmplitude025.Size = New System.Drawing.Size(142, 22)
        Me.MenuAmplitude025.Text = StringLookup.LookupString(-1790720517)
        '
        'MenuAmplitude05
        '
        Me.MenuAmplitude05.Checked = True
        Me.MenuAmplitude05.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuAmplitude05.Name = StringLookup.LookupString(-1790720535)
        Me.MenuAmplitude05.Size = New System.Drawing.Size(142, 22)
        Me.MenuAmplitude05.Text = StringLookup.LookupString(-1790720557)
        '
        'MenuAmplitude1
        '
        Me.MenuAmplitude1.Name = StringLookup.LookupString(-1790720576)
        Me.MenuAmplitude1.Size = New System.Drawing.Size(142, 22)
        Me.MenuAmplitude1.Text = StringLookup.LookupString(-1790720587)
        '
        'MenuBar5
        '
        Me.MenuBar5.Image = ImageResources.menu_bar5
        Me.MenuBar5.Name = StringLookup.LookupString(-1790720604)
        Me.MenuBar5.Size = New System.Drawing.Size(102, 20)
        Me.MenuBar5.Text = StringLookup.LookupString(-1790720638)
        '
        'MenuZoom
        '
        Me.MenuZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuZoom40, Me.MenuZoom60, Me.MenuZoom80, Me.MenuZoom100, Me.MenuZoom120, Me.MenuZoom140, Me.MenuZoom160, Me.MenuCustomSelect})
        Me.MenuZoom.Image = ImageResources.menu_zoom
        Me.MenuZoom.Name = StringLookup.LookupString(-1790720652)
        Me.MenuZoom.Size = New System.Drawing.Size(93, 20)
        Me.MenuZoom.Text = StringLookup.LookupString(-1790720665)
        '
        'MenuZoom40
        '
        Me.MenuZoom40.Name = StringLookup.LookupString(-1790720681)
        Me.MenuZoom40.Size = New System.Drawing.Size(121, 22)
        Me.MenuZoom40.Text = StringLookup.LookupString(-1790720700)
        '
        'MenuZoom60
        '
        Me.MenuZoom60.Name = StringLookup.LookupString(-1790720718)
        Me.MenuZoom60.Size = New System.Drawing.Size(121, 22)
        Me.MenuZoom60.Text = StringLookup.LookupString(-1790720733)
        '
        'MenuZoom80
        '
        Me.MenuZoom80.Name = StringLookup.LookupString(-1790720743)
        Me.MenuZoom80.Size = New System.Drawing.Size(121, 22)
        Me.MenuZoom80.Text = StringLookup.LookupString(-1790720754)
        '
        'MenuZoom100
        '
        Me.MenuZoom100.Checked = True
        Me.MenuZoom100.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuZoom100.Name = StringLookup.LookupString(-1790720764)
        Me.MenuZoom100.Size = New System.Drawing.Size(121, 22)
        Me.MenuZoom100.Text = StringLookup.LookupString(-1790720790)
        '
        'MenuZoom120
        '
        Me.MenuZoom120.Name = StringLookup.LookupString(-1790720799)
        Me.MenuZoom120.Size = New System.Drawing.Size(121, 22)
        Me.MenuZoom120.Text = StringLookup.LookupString(-1790720809)
        '
        'MenuZoom140
        '
        Me.MenuZoom140.Name = StringLookup.LookupString(-1790720830)
        Me.MenuZoom140.Size = New System.Drawing.Size(121, 22)
        Me.MenuZoom140.Text = StringLookup.LookupString(-1790720848)
        '
        'MenuZoom160
        '
        Me.MenuZoom160.Name = StringLookup.LookupString(-1790720849)
        Me.MenuZoom160.Size = New System.Drawing.Size(121, 22)
        Me.MenuZoom160.Text = StringLookup.LookupString(-1790720867)
        '
        'MenuCustomSelect
        '
        Me.MenuCustomSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuComboBoxZoom})
        Me.MenuCustomSelect.Name = StringLookup.LookupString(-1790720888)
        Me.MenuCustomSelect.Size = New System.Drawing.Size(121, 22)
        Me.MenuCustomSelect.Text = StringLookup.LookupString(-1790720909)
        '
        'MenuComboBoxZoom
        '
        Me.MenuComboBoxZoom.Items.AddRange(New Object() {StringLookup.LookupString(-1790720916), StringLookup.LookupString(-1790720923), StringLookup.LookupString(-1790720942), StringLookup.LookupString(-1790720949), StringLookup.LookupString(-1790720960), StringLookup.LookupString(-1790720967), StringLookup.LookupString(-1790720970), StringLookup.LookupString(-1790720977), StringLookup.LookupString(-1790720988), StringLookup.LookupString(-1790720995), StringLookup.LookupString(-1790721014), StringLookup.LookupString(-1790721021), StringLookup.LookupString(-1790718984), StringLookup.LookupString(-1790718991), StringLookup.LookupString(-1790718994), StringLookup.LookupString(-1790719001), StringLookup.LookupString(-1790719012), StringLookup.LookupString(-1790719019), StringLookup.LookupString(-1790719038), StringLookup.LookupString(-1790719045), StringLookup.LookupString(-1790719056), StringLookup.LookupString(-1790719063), StringLookup.LookupString(-1790719066), StringLookup.LookupString(-1790719073), StringLookup.LookupString(-1790719084), StringLookup.LookupString(-1790719091), StringLookup.LookupString(-1790719110), StringLookup.LookupString(-1790719117), StringLookup.LookupString(-1790719128), StringLookup.LookupString(-1790719135), StringLookup.LookupString(-1790719138), StringLookup.LookupString(-1790719148), StringLookup.LookupString(-1790719166), StringLookup.LookupString(-1790719176), StringLookup.LookupString(-1790719178), StringLookup.LookupString(-1790719188), StringLookup.LookupString(-1790719206), StringLookup.LookupString(-1790719216), StringLookup.LookupString(-1790719218), StringLookup.LookupString(-1790719228), StringLookup.LookupString(-1790719246), StringLookup.LookupString(-1790719256), StringLookup.LookupString(-1790719258), StringLookup.LookupString(-1790719268), StringLookup.LookupString(-1790719286), StringLookup.LookupString(-1790719296), StringLookup.LookupString(-1790719298), StringLookup.LookupString(-1790719308), StringLookup.LookupString(-1790719326), StringLookup.LookupString(-1790719336), StringLookup.LookupString(-1790719338), StringLookup.LookupString(-1790719348), StringLookup.LookupString(-1790719366), StringLookup.LookupString(-1790719376), StringLookup.LookupString(-1790719378), StringLookup.LookupString(-1790719388), StringLookup.LookupString(-1790719406), StringLookup.LookupString(-1790719416), StringLookup.LookupString(-1790719418), StringLookup.LookupString(-1790719428), StringLookup.LookupString(-1790719446)})
        Me.MenuComboBoxZoom.Name = StringLookup.LookupString(-1790719456)
        Me.MenuComboBoxZoom.Size = New System.Drawing.Size(121, 21)
        '
        'MenuFilter
        '
        Me.MenuFilter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFilterDisplay, Me.MenuFilterReport, Me.ToolStripSeparator4, Me.MenuFilterNoise})
        Me.MenuFilter.Image = ImageResources.menu_bar7
        Me.MenuFilter.Name = StringLookup.LookupString(-1790719467)
        Me.MenuFilter.Size = New System.Drawing.Size(59, 20)
        Me.MenuFilter.Text = StringLookup.LookupString(-1790725095)
        '
        'MenuFilterDisplay
        '
        Me.MenuFilterDisplay.Name = StringLookup.LookupString(-1790719494)
        Me.MenuFilterDisplay.Size = New System.Drawing.Size(153, 22)
        Me.MenuFilterDisplay.Text = StringLookup.LookupString(-1790719518)
        '
        'MenuFilterReport
        '
        Me.MenuFilterReport.Name = StringLookup.LookupString(-1790719521)
        Me.MenuFilterReport.Size = New System.Drawing.Size(153, 22)
        Me.MenuFilterReport.Text = StringLookup.LookupString(-1790731033)
        Me.MenuFilterReport.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = StringLookup.LookupString(-1790719546)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(150, 6)
        '
        'MenuFilterNoise
        '
        Me.MenuFilterNoise.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFilterNoiseBaselineWander, Me.MenuFilterNoiseHighFrequency, Me.MenuFilterNoiseBoth})
        Me.MenuFilterNoise.Name = StringLookup.LookupString(-1790719572)
        Me.MenuFilterNoise.Size = New System.Drawing.Size(153, 22)
        Me.MenuFilterNoise.Text = StringLookup.LookupString(-1790719594)
        '
        'MenuFilterNoiseBaselineWander
        '
        Me.MenuFilterNoiseBaselineWander.Name = StringLookup.LookupString(-1790719611)
        Me.MenuFilterNoiseBaselineWander.Size = New System.Drawing.Size(165, 22)
        Me.MenuFilterNoiseBaselineWander.Text = StringLookup.LookupString(-1790719655)
        '
        'MenuFilterNoiseHighFrequency
        '
        Me.MenuFilterNoiseHighFrequency.Name = StringLookup.LookupString(-1790719677)
        Me.MenuFilterNoiseHighFrequency.Size = New System.Drawing.Size(165, 22)
        Me.MenuFilterNoiseHighFrequency.Text = StringLookup.LookupString(-1790719706)
        '
        'MenuFilterNoiseBoth
        '
        Me.MenuFilterNoiseBoth.Name = StringLookup.LookupString(-1790719733)
        Me.MenuFilterNoiseBoth.Size = New System.Drawing.Size(165, 22)
        Me.MenuFilterNoiseBoth.Text = StringLookup.LookupString(-1790719759)
        '
        'MenuBar8
        '
        Me.MenuBar8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBar8Item1, Me.MenuBar8Item2, Me.ToolStripSeparator5, Me.MenuTranslationTable, Me.ToolStripSeparator6, Me.MenuBar8Item4, Me.ToolStripSeparator7, Me.MenuBar8Item5, Me.MenuLanguage})
        Me.MenuBar8.Image = ImageResources.menu_bar8
        Me.MenuBar8.Name = StringLookup.LookupString(-1790719764)
        Me.MenuBar8.Size = New System.Drawing.Size(68, 20)
        Me.MenuBar8.Text = StringLookup.LookupString(-1790731033)
        '
        'MenuBar8Item1
        '
        Me.MenuBar8Item1.Enabled = False
        Me.MenuBar8Item1.Name = StringLookup.LookupString(-1790719779)
        Me.MenuBar8Item1.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuBar8Item1.Size = New System.Drawing.Size(167, 22)
        Me.MenuBar8Item1.Text = StringLookup.LookupString(-1790719796)
        '
        'MenuBar8Item2
        '
        Me.MenuBar8Item2.Enabled = False
        Me.MenuBar8Item2.Name = StringLookup.LookupString(-1790719813)
        Me.MenuBar8Item2.Size = New System.Drawing.Size(167, 22)
        Me.MenuBar8Item2.Text = StringLookup.LookupString(-1790719825)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = StringLookup.LookupString(-1790719841)
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(164, 6)
        '
        'MenuTranslationTable
        '
        Me.MenuTranslationTable.Name = StringLookup.LookupString(-1790719867)
        Me.MenuTranslationTable.Size = New System.Drawing.Size(167, 22)
        Me.MenuTranslationTable.Text = StringLookup.LookupString(-1790715478)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = StringLookup.LookupString(-1790724906)
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(164, 6)
        '
        'MenuBar8Item4
        '
        Me.MenuBar8Item4.Name = StringLookup.LookupString(-1790719896)
        Me.MenuBar8Item4.Size = New System.Drawing.Size(167, 22)
        Me.MenuBar8Item4.Text = StringLookup.LookupString(-1790714229)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = StringLookup.LookupString(-1790719913)
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(164, 6)
        '
        'MenuBar8Item5
        '
        Me.MenuBar8Item5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuReportPrintInstName, Me.MenuBar8Item5Sub2})
        Me.MenuBar8Item5.Name = StringLookup.LookupString(-1790719939)
        Me.MenuBar8Item5.Size = New System.Drawing.Size(167, 22)
        Me.MenuBar8Item5.Text = StringLookup.LookupString(-1790719972)
        '
        'MenuReportPrintInstName
        '
        Me.MenuReportPrintInstName.Name = StringLookup.LookupString(-1790719999)
        Me.MenuReportPrintInstName.Size = New System.Drawing.Size(189, 22)
        Me.MenuReportPrintInstName.Text = StringLookup.LookupString(-1790717981)
        '
        'MenuBar8Item5Sub2
        '
        Me.MenuBar8Item5Sub2.Name = StringLookup.LookupString(-1790718004)
        Me.MenuBar8Item5Sub2.Size = New System.Drawing.Size(189, 22)
        Me.MenuBar8Item5Sub2.Text = StringLookup.LookupString(-1790718027)
        '
        'MenuLanguage
        '
        Me.MenuLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuLanguageEnglish, Me.MenuLanguagePortuguese, Me.MenuLanguageSpanish})
        Me.MenuLanguage.Name = StringLookup.LookupString(-1790718061)
        Me.MenuLanguage.Size = New System.Drawing.Size(167, 22)
        Me.MenuLanguage.Text = StringLookup.LookupString(-1790718074)
        '
        'MenuLanguageEnglish
        '
        Me.MenuLanguageEnglish.Name = StringLookup.LookupString(-1790718095)
        Me.MenuLanguageEnglish.Size = New System.Drawing.Size(140, 22)
        Me.MenuLanguageEnglish.Text = StringLookup.LookupString(-1790718113)
        '
        'MenuLanguagePortuguese
        '
        Me.MenuLanguagePortuguese.Name = StringLookup.LookupString(-1790718135)
        Me.MenuLanguagePortuguese.Size = New System.Drawing.Size(140, 22)
        Me.MenuLanguagePortuguese.Text = StringLookup.LookupString(-1790718166)
        '
        'MenuLanguageSpanish
        '
        Me.MenuLanguageSpanish.Name = StringLookup.LookupString(-1790718181)
        Me.MenuLanguageSpanish.Size = New System.Drawing.Size(140, 22)
        Me.MenuLanguageSpanish.Text = StringLookup.LookupString(-1790718207)
        '
        'MenuBar9
        '
        Me.MenuBar9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBar9Item1, Me.ToolStripSeparator8, Me.MenuBar9Item2, Me.ToolStripSeparator9})
        Me.MenuBar9.Image = ImageResources.menu_bar9
        Me.MenuBar9.Name = StringLookup.LookupString(-1790718221)
        Me.MenuBar9.Size = New System.Drawing.Size(59, 20)
        Me.MenuBar9.Text = StringLookup.LookupString(-1790730508)
        Me.MenuBar9.Visible = False
        '
        'MenuBar9Item1
        '
        Me.MenuBar9Item1.Name = StringLookup.LookupString(-1790718237)
        Me.MenuBar9Item1.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.MenuBar9Item1.Size = New System.Drawing.Size(185, 22)
        Me.MenuBar9Item1.Text = StringLookup.LookupString(-1790718249)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = StringLookup.LookupString(-1790723088)
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(182, 6)
        '
        'MenuBar9Item2
        '
        Me.MenuBar9Item2.Name = StringLookup.LookupString(-1790718280)
        Me.MenuBar9Item2.Size = New System.Drawing.Size(185, 22)
        Me.MenuBar9Item2.Text = StringLookup.LookupString(-1790718304)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = StringLookup.LookupString(-1790718315)
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(182, 6)
        '
        'MenuBar10
        '
        Me.MenuBar10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBar10Item1, Me.MenuBar10Item2, Me.MenuBar10Item3, Me.MenuBar10Item4, Me.ToolStripSeparator10, Me.MenuBar10Item5, Me.MenuBar10Item6, Me.MenuBar10Item7, Me.ToolStripSeparator11, Me.MenuQuickExit})
        Me.MenuBar10.Image = CType(resources.GetObject(StringLookup.LookupString(-1790718349)), System.Drawing.Image)
        Me.MenuBar10.Name = StringLookup.LookupString(-1790718363)
        Me.MenuBar10.Size = New System.Drawing.Size(64, 20)
        Me.MenuBar10.Text = StringLookup.LookupString(-1790718379)
        '
        'MenuBar10Item1
        '
        Me.MenuBar10Item1.Name = StringLookup.LookupString(-1790718399)
        Me.MenuBar10Item1.Size = New System.Drawing.Size(211, 22)
        Me.MenuBar10Item1.Text = StringLookup.LookupString(-1790718422)
        '
        'MenuBar10Item2
        '
        Me.MenuBar10Item2.Name = StringLookup.LookupString(-1790718447)
        Me.MenuBar10Item2.Size = New System.Drawing.Size(211, 22)
        Me.MenuBar10Item2.Text = StringLookup.LookupString(-1790718472)
        '
        'MenuBar10Item3
        '
        Me.MenuBar10Item3.Name = StringLookup.LookupString(-1790718491)
        Me.MenuBar10Item3.Size = New System.Drawing.Size(211, 22)
        Me.MenuBar10Item3.Text = StringLookup.LookupString(-1790718527)
        '
        'MenuBar10Item4
        '
        Me.MenuBar10Item4.Name = StringLookup.LookupString(-1790718557)
        Me.MenuBar10Item4.Size = New System.Drawing.Size(211, 22)
        Me.MenuBar10Item4.Text = StringLookup.LookupString(-1790718581)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = StringLookup.LookupString(-1790718614)
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(208, 6)
        '
        'MenuBar10Item5
        '
        Me.MenuBar10Item5.Name = StringLookup.LookupString(-1790718640)
        Me.MenuBar10Item5.Size = New System.Drawing.Size(211, 22)
        Me.MenuBar10Item5.Text = StringLookup.LookupString(-1790718678)
        '
        'MenuBar10Item6
        '
        Me.MenuBar10Item6.Name = StringLookup.LookupString(-1790718697)
        Me.MenuBar10Item6.Size = New System.Drawing.Size(211, 22)
        Me.MenuBar10Item6.Text = StringLookup.LookupString(-1790718735)
        '
        'MenuBar10Item7
        '
        Me.MenuBar10Item7.Name = StringLookup.LookupString(-1790718757)
        Me.MenuBar10Item7.Size = New System.Drawing.Size(211, 22)
        Me.MenuBar10Item7.Text = StringLookup.LookupString(-1790735536)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = StringLookup.LookupString(-1790718787)
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(208, 6)
        '
        'MenuQuickExit
        '
        Me.MenuQuickExit.Name = StringLookup.LookupString(-1790718824)
        Me.MenuQuickExit.Size = New System.Drawing.Size(211, 22)
        Me.MenuQuickExit.Text = StringLookup.LookupString(-1790718853)
        '
        'AboutValbenexToolStripMenuItem
        '
        Me.AboutValbenexToolStripMenuItem.Image = ImageResources.menu_bar11
        Me.AboutValbenexToolStripMenuItem.Name = StringLookup.LookupString(-1790718873)
        Me.AboutValbenexToolStripMenuItem.Size = New System.Drawing.Size(28, 20)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = StringLookup.LookupString(-1790714676)
        Me.OpenFileDialog1.Filter = StringLookup.LookupString(-1790718901)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = StringLookup.LookupString(-1790735390)
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelInfo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GraphSheet)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.splitEventPanel)
        Me.SplitContainer1.Panel2MinSize = 42
        Me.SplitContainer1.Size = New System.Drawing.Size(1012, 569)
        Me.SplitContainer1.SplitterDistance = 477
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font(StringLookup.LookupString(-1790735303), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(673, 337)
        Me.Label1.Name = StringLookup.LookupString(-1790716522)
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = StringLookup.LookupString(-1790715078)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font(StringLookup.LookupString(-1790735303), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(728, 337)
        Me.Label2.Name = StringLookup.LookupString(-1790718947)
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = StringLookup.LookupString(-1790715078)
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelInfo.Controls.Add(Me.chRecording)
        Me.PanelInfo.Controls.Add(Me.btnNextRecording)
        Me.PanelInfo.Controls.Add(Me.Label7)
        Me.PanelInfo.Controls.Add(Me.ButtonReport)
        Me.PanelInfo.Controls.Add(Me.LbAltura)
        Me.PanelInfo.Controls.Add(Me.LbPeso)
        Me.PanelInfo.Controls.Add(Me.LbAge)
        Me.PanelInfo.Controls.Add(Me.LbSex)
        Me.PanelInfo.Controls.Add(Me.LbName)
        Me.PanelInfo.Controls.Add(Me.LbId)
        Me.PanelInfo.Controls.Add(Me.LbMsg)
        Me.PanelInfo.Controls.Add(Me.Button1)
        Me.PanelInfo.Controls.Add(Me.pb_zoer)
        Me.PanelInfo.Location = New System.Drawing.Point(0, 0)
        Me.PanelInfo.Name = StringLookup.LookupString(-1790714986)
        Me.PanelInfo.Size = New System.Drawing.Size(775, 40)
        Me.PanelInfo.TabIndex = 7
        '
        'chRecording
        '
        Me.chRecording.AutoSize = True
        Me.chRecording.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chRecording.Location = New System.Drawing.Point(622, 14)
        Me.chRecording.Name = StringLookup.LookupString(-1790718973)
        Me.chRecording.Size = New System.Drawing.Size(11, 13)
        Me.chRecording.TabIndex = 9
        Me.chRecording.Text = StringLookup.LookupString(-1790722624)
        '
        'btnNextRecording
        '
        Me.btnNextRecording.FlatAppearance.BorderSize = 0
        Me.btnNextRecording.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNextRecording.Image = CType(resources.GetObject(StringLookup.LookupString(-1790708740)), System.Drawing.Image)
        Me.btnNextRecording.Location = New System.Drawing.Point(649, 4)
        Me.btnNextRecording.Name = StringLookup.LookupString(-1790708774)
        Me.btnNextRecording.Size = New System.Drawing.Size(37, 33)
        Me.btnNextRecording.TabIndex = 8
        Me.btnNextRecording.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(394, 21)
        Me.Label7.Name = StringLookup.LookupString(-1790715241)
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = StringLookup.LookupString(-1790715259)
        '
        'ButtonReport
        '
        Me.ButtonReport.FlatAppearance.BorderSize = 0
        Me.ButtonReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonReport.Image = CType(resources.GetObject(StringLookup.LookupString(-1790708786)), System.Drawing.Image)
        Me.ButtonReport.Location = New System.Drawing.Point(692, 4)
        Me.ButtonReport.Name = StringLookup.LookupString(-1790708812)
        Me.ButtonReport.Size = New System.Drawing.Size(37, 33)
        Me.ButtonReport.TabIndex = 6
        Me.ButtonReport.UseVisualStyleBackColor = True
        '
        'LbAltura
        '
        Me.LbAltura.AutoSize = True
        Me.LbAltura.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAltura.Location = New System.Drawing.Point(214, 21)
        Me.LbAltura.Name = StringLookup.LookupString(-1790708840)
        Me.LbAltura.Size = New System.Drawing.Size(43, 13)
        Me.LbAltura.TabIndex = 5
        Me.LbAltura.Text = StringLookup.LookupString(-1790708856)
        '
        'LbPeso
        '
        Me.LbPeso.AutoSize = True
        Me.LbPeso.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPeso.Location = New System.Drawing.Point(311, 21)
        Me.LbPeso.Name = StringLookup.LookupString(-1790708869)
        Me.LbPeso.Size = New System.Drawing.Size(37, 13)
        Me.LbPeso.TabIndex = 4
        Me.LbPeso.Text = StringLookup.LookupString(-1790708875)
        '
        'LbAge
        '
        Me.LbAge.AutoSize = True
        Me.LbAge.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAge.Location = New System.Drawing.Point(129, 21)
        Me.LbAge.Name = StringLookup.LookupString(-1790715285)
        Me.LbAge.Size = New System.Drawing.Size(42, 13)
        Me.LbAge.TabIndex = 3
        Me.LbAge.Text = StringLookup.LookupString(-1790715292)
        '
        'LbSex
        '
        Me.LbSex.AutoSize = True
        Me.LbSex.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSex.Location = New System.Drawing.Point(214, 4)
        Me.LbSex.Name = StringLookup.LookupString(-1790715306)
        Me.LbSex.Size = New System.Drawing.Size(38, 13)
        Me.LbSex.TabIndex = 2
        Me.LbSex.Text = StringLookup.LookupString(-1790715325)
        '
        'LbName
        '
        Me.LbName.AutoSize = True
        Me.LbName.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbName.Location = New System.Drawing.Point(12, 4)
        Me.LbName.Name = StringLookup.LookupString(-1790715332)
        Me.LbName.Size = New System.Drawing.Size(39, 13)
        Me.LbName.TabIndex = 1
        Me.LbName.Text = StringLookup.LookupString(-1790715346)
        '
        'LbId
        '
        Me.LbId.AutoSize = True
        Me.LbId.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbId.Location = New System.Drawing.Point(12, 21)
        Me.LbId.Name = StringLookup.LookupString(-1790715355)
        Me.LbId.Size = New System.Drawing.Size(22, 13)
        Me.LbId.TabIndex = 0
        Me.LbId.Text = StringLookup.LookupString(-1790715375)
        '
        'LbMsg
        '
        Me.LbMsg.AutoSize = True
        Me.LbMsg.Location = New System.Drawing.Point(480, 4)
        Me.LbMsg.Name = "LbMsg"
        Me.LbMsg.Size = New System.Drawing.Size(0, 13)
        Me.LbMsg.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(590, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 33)
        Me.Button1.TabIndex = 11
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pb_zoer
        '
        Me.pb_zoer.Location = New System.Drawing.Point(735, 4)
        Me.pb_zoer.Name = "pb_zoer"
        Me.pb_zoer.Size = New System.Drawing.Size(33, 33)
        Me.pb_zoer.TabIndex = 12
        Me.pb_zoer.TabStop = False
        '
        'GraphSheet
        '
        Me.GraphSheet.Location = New System.Drawing.Point(0, 46)
        Me.GraphSheet.Name = StringLookup.LookupString(-1790716568)
        Me.GraphSheet.Size = New System.Drawing.Size(526, 262)
        Me.GraphSheet.TabIndex = 6
        '
        'splitEventPanel
        '
        Me.splitEventPanel.BackColor = System.Drawing.Color.White
        Me.splitEventPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitEventPanel.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitEventPanel.Location = New System.Drawing.Point(0, 0)
        Me.splitEventPanel.Name = StringLookup.LookupString(-1790734862)
        '
        'splitEventPanel.Panel1
        '
        Me.splitEventPanel.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.splitEventPanel.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        '
        'splitEventPanel.Panel2
        '
        Me.splitEventPanel.Panel2.Controls.Add(Me.splitCommunicationArea)
        Me.splitEventPanel.Panel2.Controls.Add(Me.Splitter1)
        Me.splitEventPanel.Size = New System.Drawing.Size(1010, 87)
        Me.splitEventPanel.SplitterDistance = 233
        Me.splitEventPanel.SplitterWidth = 3
        Me.splitEventPanel.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnRest)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnWalk)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnRun)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSittedUp)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnLaying)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnStomacPain)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = StringLookup.LookupString(-1790735274)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(233, 87)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'btnRest
        '
        Me.btnRest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRest.FlatAppearance.BorderSize = 0
        Me.btnRest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRest.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRest.Image = ImageResources.rest
        Me.btnRest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRest.Location = New System.Drawing.Point(3, 3)
        Me.btnRest.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.btnRest.Name = StringLookup.LookupString(-1790708890)
        Me.btnRest.Size = New System.Drawing.Size(69, 36)
        Me.btnRest.TabIndex = 5
        Me.btnRest.Text = StringLookup.LookupString(-1790708917)
        Me.btnRest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRest.UseVisualStyleBackColor = False
        '
        'btnWalk
        '
        Me.btnWalk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWalk.Enabled = False
        Me.btnWalk.FlatAppearance.BorderSize = 0
        Me.btnWalk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWalk.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWalk.Image = ImageResources.walking
        Me.btnWalk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWalk.Location = New System.Drawing.Point(75, 3)
        Me.btnWalk.Name = StringLookup.LookupString(-1790708927)
        Me.btnWalk.Size = New System.Drawing.Size(77, 36)
        Me.btnWalk.TabIndex = 2
        Me.btnWalk.Text = StringLookup.LookupString(-1790719825)
        Me.btnWalk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnWalk.UseVisualStyleBackColor = False
        '
        'btnRun
        '
        Me.btnRun.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRun.Enabled = False
        Me.btnRun.FlatAppearance.BorderSize = 0
        Me.btnRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRun.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Image = CType(resources.GetObject(StringLookup.LookupString(-1790708952)), System.Drawing.Image)
        Me.btnRun.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRun.Location = New System.Drawing.Point(158, 3)
        Me.btnRun.Name = StringLookup.LookupString(-1790708976)
        Me.btnRun.Size = New System.Drawing.Size(69, 36)
        Me.btnRun.TabIndex = 1
        Me.btnRun.Text = StringLookup.LookupString(-1790708986)
        Me.btnRun.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'btnSittedUp
        '
        Me.btnSittedUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSittedUp.FlatAppearance.BorderSize = 0
        Me.btnSittedUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSittedUp.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSittedUp.Image = ImageResources.stood_up
        Me.btnSittedUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSittedUp.Location = New System.Drawing.Point(3, 45)
        Me.btnSittedUp.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.btnSittedUp.Name = StringLookup.LookupString(-1790709003)
        Me.btnSittedUp.Size = New System.Drawing.Size(79, 36)
        Me.btnSittedUp.TabIndex = 4
        Me.btnSittedUp.Text = StringLookup.LookupString(-1790709032)
        Me.btnSittedUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSittedUp.UseVisualStyleBackColor = False
        '
        'btnLaying
        '
        Me.btnLaying.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnLaying.FlatAppearance.BorderSize = 0
        Me.btnLaying.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLaying.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLaying.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLaying.Image = ImageResources.laying
        Me.btnLaying.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLaying.Location = New System.Drawing.Point(85, 45)
        Me.btnLaying.Name = StringLookup.LookupString(-1790709044)
        Me.btnLaying.Size = New System.Drawing.Size(69, 36)
        Me.btnLaying.TabIndex = 6
        Me.btnLaying.Text = StringLookup.LookupString(-1790709069)
        Me.btnLaying.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLaying.UseVisualStyleBackColor = False
        '
        'btnStomacPain
        '
        Me.btnStomacPain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStomacPain.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStomacPain.FlatAppearance.BorderSize = 0
        Me.btnStomacPain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStomacPain.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStomacPain.Image = ImageResources.stomach_pain
        Me.btnStomacPain.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStomacPain.Location = New System.Drawing.Point(160, 45)
        Me.btnStomacPain.Name = StringLookup.LookupString(-1790709075)
        Me.btnStomacPain.Size = New System.Drawing.Size(69, 36)
        Me.btnStomacPain.TabIndex = 9
        Me.btnStomacPain.Text = StringLookup.LookupString(-1790709102)
        Me.btnStomacPain.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStomacPain.UseVisualStyleBackColor = False
        '
        'splitCommunicationArea
        '
        Me.splitCommunicationArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitCommunicationArea.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splitCommunicationArea.Location = New System.Drawing.Point(3, 0)
        Me.splitCommunicationArea.Name = StringLookup.LookupString(-1790730188)
        '
        'splitCommunicationArea.Panel1
        '
        Me.splitCommunicationArea.Panel1.Controls.Add(Me.Panel4)
        '
        'splitCommunicationArea.Panel2
        '
        Me.splitCommunicationArea.Panel2.Controls.Add(Me.lblDestinations)
        Me.splitCommunicationArea.Panel2.Controls.Add(Me.lblHistory)
        Me.splitCommunicationArea.Panel2.Controls.Add(Me.lbDestinations)
        Me.splitCommunicationArea.Panel2.Controls.Add(Me.msMain)
        Me.splitCommunicationArea.Panel2MinSize = 130
        Me.splitCommunicationArea.Size = New System.Drawing.Size(771, 87)
        Me.splitCommunicationArea.SplitterDistance = 569
        Me.splitCommunicationArea.SplitterWidth = 3
        Me.splitCommunicationArea.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.splitTransmitArea)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = StringLookup.LookupString(-1790709119)
        Me.Panel4.Size = New System.Drawing.Size(569, 87)
        Me.Panel4.TabIndex = 11
        '
        'splitTransmitArea
        '
        Me.splitTransmitArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitTransmitArea.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splitTransmitArea.Location = New System.Drawing.Point(0, 0)
        Me.splitTransmitArea.Name = StringLookup.LookupString(-1790709144)
        '
        'splitTransmitArea.Panel1
        '
        Me.splitTransmitArea.Panel1.Controls.Add(Me.txtSubject)
        Me.splitTransmitArea.Panel1.Controls.Add(Me.btnMail)
        Me.splitTransmitArea.Panel1.Controls.Add(Me.txtContent)
        '
        'splitTransmitArea.Panel2
        '
        Me.splitTransmitArea.Panel2.Controls.Add(Me.lblTransmitTitle)
        Me.splitTransmitArea.Panel2.Controls.Add(Me.lbAttachments)
        Me.splitTransmitArea.Panel2.Controls.Add(Me.msTransmit)
        Me.splitTransmitArea.Panel2MinSize = 130
        Me.splitTransmitArea.Size = New System.Drawing.Size(569, 87)
        Me.splitTransmitArea.SplitterDistance = 375
        Me.splitTransmitArea.TabIndex = 0
        '
        'txtSubject
        '
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSubject.Location = New System.Drawing.Point(2, 52)
        Me.txtSubject.Name = StringLookup.LookupString(-1790709166)
        Me.txtSubject.Size = New System.Drawing.Size(348, 13)
        Me.txtSubject.TabIndex = 6
        Me.txtSubject.Visible = False
        '
        'btnMail
        '
        Me.btnMail.BackColor = System.Drawing.Color.White
        Me.btnMail.Enabled = False
        Me.btnMail.FlatAppearance.BorderSize = 0
        Me.btnMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMail.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMail.Image = ImageResources.send
        Me.btnMail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMail.Location = New System.Drawing.Point(209, 2)
        Me.btnMail.Name = StringLookup.LookupString(-1790709180)
        Me.btnMail.Size = New System.Drawing.Size(69, 36)
        Me.btnMail.TabIndex = 6
        Me.btnMail.Text = StringLookup.LookupString(-1790709205)
        Me.btnMail.UseVisualStyleBackColor = False
        Me.btnMail.Visible = False
        '
        'txtContent
        '
        Me.txtContent.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtContent.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContent.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContent.Location = New System.Drawing.Point(0, 0)
        Me.txtContent.Multiline = True
        Me.txtContent.Name = StringLookup.LookupString(-1790715377)
        Me.txtContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContent.Size = New System.Drawing.Size(375, 87)
        Me.txtContent.TabIndex = 5
        '
        'lblTransmitTitle
        '
        Me.lblTransmitTitle.AutoSize = True
        Me.lblTransmitTitle.BackColor = System.Drawing.Color.PowderBlue
        Me.lblTransmitTitle.Font = New System.Drawing.Font(StringLookup.LookupString(-1790735303), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransmitTitle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblTransmitTitle.Location = New System.Drawing.Point(163, 3)
        Me.lblTransmitTitle.Name = StringLookup.LookupString(-1790709222)
        Me.lblTransmitTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTransmitTitle.Size = New System.Drawing.Size(15, 15)
        Me.lblTransmitTitle.TabIndex = 4
        Me.lblTransmitTitle.Text = StringLookup.LookupString(-1790724542)
        Me.lblTransmitTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbAttachments
        '
        Me.lbAttachments.BackColor = System.Drawing.SystemColors.Window
        Me.lbAttachments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbAttachments.FormattingEnabled = True
        Me.lbAttachments.Location = New System.Drawing.Point(0, 24)
        Me.lbAttachments.Name = StringLookup.LookupString(-1790709234)
        Me.lbAttachments.Size = New System.Drawing.Size(190, 56)
        Me.lbAttachments.TabIndex = 2
        '
        'msTransmit
        '
        Me.msTransmit.BackColor = System.Drawing.Color.PowderBlue
        Me.msTransmit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttachmentToolStripMenuItem})
        Me.msTransmit.Location = New System.Drawing.Point(0, 0)
        Me.msTransmit.Name = StringLookup.LookupString(-1790716897)
        Me.msTransmit.Size = New System.Drawing.Size(190, 24)
        Me.msTransmit.TabIndex = 1
        Me.msTransmit.Text = StringLookup.LookupString(-1790716897)
        '
        'AttachmentToolStripMenuItem
        '
        Me.AttachmentToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AttachmentToolStripMenuItem.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AttachmentToolStripMenuItem.ForeColor = System.Drawing.Color.RoyalBlue
        Me.AttachmentToolStripMenuItem.Name = StringLookup.LookupString(-1790709250)
        Me.AttachmentToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AttachmentToolStripMenuItem.Text = StringLookup.LookupString(-1790728371)
        Me.AttachmentToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDestinations
        '
        Me.lblDestinations.AutoSize = True
        Me.lblDestinations.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDestinations.Location = New System.Drawing.Point(72, 52)
        Me.lblDestinations.Name = StringLookup.LookupString(-1790730143)
        Me.lblDestinations.Size = New System.Drawing.Size(55, 13)
        Me.lblDestinations.TabIndex = 4
        Me.lblDestinations.Text = StringLookup.LookupString(-1790716220)
        Me.lblDestinations.Visible = False
        '
        'lblHistory
        '
        Me.lblHistory.AutoSize = True
        Me.lblHistory.BackColor = System.Drawing.Color.PowderBlue
        Me.lblHistory.Font = New System.Drawing.Font(StringLookup.LookupString(-1790735303), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistory.ForeColor = System.Drawing.Color.Blue
        Me.lblHistory.Location = New System.Drawing.Point(195, 3)
        Me.lblHistory.Name = StringLookup.LookupString(-1790709285)
        Me.lblHistory.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHistory.Size = New System.Drawing.Size(15, 15)
        Me.lblHistory.TabIndex = 3
        Me.lblHistory.Text = StringLookup.LookupString(-1790724542)
        Me.lblHistory.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDestinations
        '
        Me.lbDestinations.BackColor = System.Drawing.SystemColors.Window
        Me.lbDestinations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbDestinations.FormattingEnabled = True
        Me.lbDestinations.Location = New System.Drawing.Point(0, 24)
        Me.lbDestinations.Name = StringLookup.LookupString(-1790709300)
        Me.lbDestinations.Size = New System.Drawing.Size(199, 56)
        Me.lbDestinations.TabIndex = 1
        '
        'msMain
        '
        Me.msMain.BackColor = System.Drawing.Color.PowderBlue
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToSaveToolStripMenuItem, Me.SecondToolStripMenuItem})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = StringLookup.LookupString(-1790728307)
        Me.msMain.Size = New System.Drawing.Size(199, 24)
        Me.msMain.TabIndex = 0
        Me.msMain.Text = StringLookup.LookupString(-1790728307)
        '
        'FilesToSaveToolStripMenuItem
        '
        Me.FilesToSaveToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FilesToSaveToolStripMenuItem.Font = New System.Drawing.Font(StringLookup.LookupString(-1790732009), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilesToSaveToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.FilesToSaveToolStripMenuItem.Name = StringLookup.LookupString(-1790709315)
        Me.FilesToSaveToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.FilesToSaveToolStripMenuItem.Text = StringLookup.LookupString(-1790728402)
        Me.FilesToSaveToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SecondToolStripMenuItem
        '
        Me.SecondToolStripMenuItem.Image = ImageResources.history_extra
        Me.SecondToolStripMenuItem.Name = StringLookup.LookupString(-1790709345)
        Me.SecondToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.SecondToolStripMenuItem.Text = StringLookup.LookupString(-1790709363)
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = StringLookup.LookupString(-1790709392)
        Me.Splitter1.Size = New System.Drawing.Size(3, 87)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'SaveOpenFileDialog
        '
        Me.SaveOpenFileDialog.Filter = StringLookup.LookupString(-1790709408)
        '
        'ChronoTimer
        '
        Me.ChronoTimer.Interval = 3000
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Interval = 500
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(803, 4)
        Me.BtnSave.Name = StringLookup.LookupString(-1790735438)
        Me.BtnSave.Size = New System.Drawing.Size(49, 20)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.Text = StringLookup.LookupString(-1790709438)
        Me.BtnSave.UseVisualStyleBackColor = True
        Me.BtnSave.Visible = False
        '
        'lblClock
        '
        Me.lblClock.AutoSize = True
        Me.lblClock.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblClock.Location = New System.Drawing.Point(987, 5)
        Me.lblClock.Name = StringLookup.LookupString(-1790709447)
        Me.lblClock.Size = New System.Drawing.Size(10, 13)
        Me.lblClock.TabIndex = 8
        Me.lblClock.Text = StringLookup.LookupString(-1790722624)
        Me.lblClock.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FilterTimer
        '
        Me.FilterTimer.Interval = 500
        '
        'SendTimer
        '
        Me.SendTimer.Enabled = True
        Me.SendTimer.Interval = 800
        '
        'SignalTimer
        '
        Me.SignalTimer.Enabled = True
        Me.SignalTimer.Interval = 1000
        '
        'FrmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1012, 593)
        Me.Controls.Add(Me.lblClock)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuMain)
        Me.Icon = CType(resources.GetObject(StringLookup.LookupString(-1790725233)), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMain
        Me.MinimumSize = New System.Drawing.Size(890, 625)
        Me.Name = StringLookup.LookupString(-1790709463)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringLookup.LookupString(-1790709477)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.PanelInfo.ResumeLayout(False)
        CType(Me.pb_zoer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInfo.PerformLayout()
        Me.splitEventPanel.Panel1.ResumeLayout(False)
        Me.splitEventPanel.Panel2.ResumeLayout(False)
        Me.splitEventPanel.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.splitCommunicationArea.Panel1.ResumeLayout(False)
        Me.splitCommunicationArea.Panel2.ResumeLayout(False)
        Me.splitCommunicationArea.Panel2.PerformLayout()
        Me.splitCommunicationArea.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.splitTransmitArea.Panel1.ResumeLayout(False)
        Me.splitTransmitArea.Panel1.PerformLayout()
        Me.splitTransmitArea.Panel2.ResumeLayout(False)
        Me.splitTransmitArea.Panel2.PerformLayout()
        Me.splitTransmitArea.ResumeLayout(False)
        Me.msTransmit.ResumeLayout(False)
        Me.msTransmit.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuBar2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar2Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar2Item2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This combo box is the only child of MenuCustomSelect, and its item list is filled entirely from
    ''' lookup strings.
    ''' </summary>
    Friend WithEvents MenuBar8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar8Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar8Item2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar8Item4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar8Item5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar8Item5Sub2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar9Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar9Item2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10Item2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10Item3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10Item4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10Item5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10Item6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBar10Item7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chRecording As System.Windows.Forms.Label
    Friend WithEvents btnNextRecording As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panel1 is fixed, so the 233-wide activity button area keeps its width when the window is
    ''' resized. SplitContainer1 keeps at least 42 pixels for this whole area.
    ''' </summary>
    Friend WithEvents splitEventPanel As System.Windows.Forms.SplitContainer
    Friend WithEvents btnRest As System.Windows.Forms.Button
    ''' <summary>
    ''' btnWalk and btnRun start disabled, while the other activity buttons start enabled.
    ''' </summary>
    Friend WithEvents btnWalk As System.Windows.Forms.Button
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents btnSittedUp As System.Windows.Forms.Button
    Friend WithEvents btnLaying As System.Windows.Forms.Button
    Friend WithEvents btnStomacPain As System.Windows.Forms.Button
    ''' <summary>
    ''' Panel2, the history area, is fixed with a minimum of 130. Extra width goes to the message
    ''' panel.
    ''' </summary>
    Friend WithEvents splitCommunicationArea As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents splitTransmitArea As System.Windows.Forms.SplitContainer
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    ''' <summary>
    ''' btnMail, txtSubject and BtnSave start both hidden and, for btnMail, disabled. MenuBar9 and
    ''' MenuFilterReport start hidden, and MenuBar8Item1 and MenuBar8Item2 start disabled.
    ''' </summary>
    Friend WithEvents btnMail As System.Windows.Forms.Button
    Friend WithEvents txtContent As System.Windows.Forms.TextBox
    Friend WithEvents lblTransmitTitle As System.Windows.Forms.Label
    Friend WithEvents lbAttachments As System.Windows.Forms.ListBox
    Friend WithEvents msTransmit As System.Windows.Forms.MenuStrip
    Friend WithEvents AttachmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDestinations As System.Windows.Forms.Label
    Friend WithEvents lblHistory As System.Windows.Forms.Label
    Friend WithEvents lbDestinations As System.Windows.Forms.ListBox
    Friend WithEvents pb_zoer As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The form's MainMenuStrip is this small history strip, not MenuMain. Keyboard menu activation
    ''' and menu merging therefore go to this strip.
    ''' </summary>
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FilesToSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveOpenFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChronoTimer As System.Windows.Forms.Timer
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents lblClock As System.Windows.Forms.Label
    Friend WithEvents FilterTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' SendTimer and SignalTimer are enabled in the designer, so they tick every 800 ms and 1000 ms
    ''' from form creation. ChronoTimer (3000 ms), UpdateTimer and FilterTimer (500 ms each) start
    ''' stopped and only tick once enabled. All five raise Tick on the UI thread.
    ''' </summary>
    Friend WithEvents SendTimer As System.Windows.Forms.Timer
    Friend WithEvents SignalTimer As System.Windows.Forms.Timer

#End Region

End Class
