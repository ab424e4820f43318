<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.InstitutionLabel = New System.Windows.Forms.Label()
        Me.ClinicIntervalLabel = New System.Windows.Forms.Label()
        Me.ClinicValueLabel = New System.Windows.Forms.Label()
        Me.ClinicHmLabel = New System.Windows.Forms.Label()
        Me.ClinicMultiValueLabel = New System.Windows.Forms.Label()
        Me.ClinicHeLabel = New System.Windows.Forms.Label()
        Me.ClinicFieldLabel5 = New System.Windows.Forms.Label()
        Me.ClinicFieldLabel4 = New System.Windows.Forms.Label()
        Me.ClinicFieldLabel3 = New System.Windows.Forms.Label()
        Me.ClinicFieldLabel2 = New System.Windows.Forms.Label()
        Me.ClinicFieldLabel1 = New System.Windows.Forms.Label()
        Me.DateTimeLabel = New System.Windows.Forms.Label()
        Me.AgeLabel = New System.Windows.Forms.Label()
        Me.SexLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.IdLabel = New System.Windows.Forms.Label()
        Me.GraphSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.BottomScaleLabel = New System.Windows.Forms.Label()
        Me.SignalGraph = New SignalDisplay.GraphSheet()
        Me.ReportSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.ReportTextBox = New System.Windows.Forms.TextBox()
        Me.SignaturePicture = New System.Windows.Forms.PictureBox()
        Me.DoctorLabel = New System.Windows.Forms.Label()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.GraphSplitContainer.Panel1.SuspendLayout()
        Me.GraphSplitContainer.Panel2.SuspendLayout()
        Me.GraphSplitContainer.SuspendLayout()
        Me.ReportSplitContainer.Panel1.SuspendLayout()
        Me.ReportSplitContainer.Panel2.SuspendLayout()
        Me.ReportSplitContainer.SuspendLayout()
        CType(Me.SignaturePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "SplitContainer1"
        Me.MainSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.InfoPanel)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.GraphSplitContainer)
        Me.MainSplitContainer.Size = New System.Drawing.Size(927, 704)
        Me.MainSplitContainer.SplitterDistance = 97
        Me.MainSplitContainer.SplitterWidth = 1
        Me.MainSplitContainer.TabIndex = 9
        '
        'InfoPanel
        '
        Me.InfoPanel.BackColor = System.Drawing.Color.White
        Me.InfoPanel.Controls.Add(Me.TitleLabel)
        Me.InfoPanel.Controls.Add(Me.InstitutionLabel)
        Me.InfoPanel.Controls.Add(Me.ClinicIntervalLabel)
        Me.InfoPanel.Controls.Add(Me.ClinicValueLabel)
        Me.InfoPanel.Controls.Add(Me.ClinicHmLabel)
        Me.InfoPanel.Controls.Add(Me.ClinicMultiValueLabel)
        Me.InfoPanel.Controls.Add(Me.ClinicHeLabel)
        Me.InfoPanel.Controls.Add(Me.ClinicFieldLabel5)
        Me.InfoPanel.Controls.Add(Me.ClinicFieldLabel4)
        Me.InfoPanel.Controls.Add(Me.ClinicFieldLabel3)
        Me.InfoPanel.Controls.Add(Me.ClinicFieldLabel2)
        Me.InfoPanel.Controls.Add(Me.ClinicFieldLabel1)
        Me.InfoPanel.Controls.Add(Me.DateTimeLabel)
        Me.InfoPanel.Controls.Add(Me.AgeLabel)
        Me.InfoPanel.Controls.Add(Me.SexLabel)
        Me.InfoPanel.Controls.Add(Me.NameLabel)
        Me.InfoPanel.Controls.Add(Me.IdLabel)
        Me.InfoPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoPanel.Location = New System.Drawing.Point(0, 0)
        Me.InfoPanel.Name = "PanelInfo"
        Me.InfoPanel.Size = New System.Drawing.Size(927, 97)
        Me.InfoPanel.TabIndex = 9
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.White
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(2, 5)
        Me.TitleLabel.Name = "Label6"
        Me.TitleLabel.Size = New System.Drawing.Size(261, 23)
        Me.TitleLabel.TabIndex = 20
        Me.TitleLabel.Text = "Instituição Quarolin Ltda."
        '
        'InstitutionLabel
        '
        Me.InstitutionLabel.AutoSize = True
        Me.InstitutionLabel.BackColor = System.Drawing.Color.White
        Me.InstitutionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstitutionLabel.ForeColor = System.Drawing.Color.Black
        Me.InstitutionLabel.Location = New System.Drawing.Point(14, 37)
        Me.InstitutionLabel.Name = "Lb_Instituicao"
        Me.InstitutionLabel.Size = New System.Drawing.Size(20, 22)
        Me.InstitutionLabel.TabIndex = 19
        Me.InstitutionLabel.Text = "x"
        '
        'ClinicIntervalLabel
        '
        Me.ClinicIntervalLabel.AutoSize = True
        Me.ClinicIntervalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicIntervalLabel.Location = New System.Drawing.Point(758, 72)
        Me.ClinicIntervalLabel.Name = "Lb_QT_QTC"
        Me.ClinicIntervalLabel.Size = New System.Drawing.Size(32, 15)
        Me.ClinicIntervalLabel.TabIndex = 17
        Me.ClinicIntervalLabel.Text = "lbl_f"
        '
        'ClinicValueLabel
        '
        Me.ClinicValueLabel.AutoSize = True
        Me.ClinicValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicValueLabel.Location = New System.Drawing.Point(785, 56)
        Me.ClinicValueLabel.Name = "Lb_Dur_QRS"
        Me.ClinicValueLabel.Size = New System.Drawing.Size(32, 15)
        Me.ClinicValueLabel.TabIndex = 16
        Me.ClinicValueLabel.Text = "lbl_f"
        '
        'ClinicHmLabel
        '
        Me.ClinicHmLabel.AutoSize = True
        Me.ClinicHmLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicHmLabel.Location = New System.Drawing.Point(730, 40)
        Me.ClinicHmLabel.Name = "Lb_PQ"
        Me.ClinicHmLabel.Size = New System.Drawing.Size(32, 15)
        Me.ClinicHmLabel.TabIndex = 15
        Me.ClinicHmLabel.Text = "lbl_f"
        '
        'ClinicMultiValueLabel
        '
        Me.ClinicMultiValueLabel.AutoSize = True
        Me.ClinicMultiValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicMultiValueLabel.Location = New System.Drawing.Point(792, 24)
        Me.ClinicMultiValueLabel.Name = "Lb_Eixos"
        Me.ClinicMultiValueLabel.Size = New System.Drawing.Size(32, 15)
        Me.ClinicMultiValueLabel.TabIndex = 14
        Me.ClinicMultiValueLabel.Text = "lbl_f"
        '
        'ClinicHeLabel
        '
        Me.ClinicHeLabel.AutoSize = True
        Me.ClinicHeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicHeLabel.Location = New System.Drawing.Point(768, 8)
        Me.ClinicHeLabel.Name = "Lb_Freq_Vent"
        Me.ClinicHeLabel.Size = New System.Drawing.Size(32, 15)
        Me.ClinicHeLabel.TabIndex = 13
        Me.ClinicHeLabel.Text = "lbl_f"
        '
        'ClinicFieldLabel5
        '
        Me.ClinicFieldLabel5.AutoSize = True
        Me.ClinicFieldLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicFieldLabel5.Location = New System.Drawing.Point(703, 72)
        Me.ClinicFieldLabel5.Name = "Label5"
        Me.ClinicFieldLabel5.Size = New System.Drawing.Size(59, 15)
        Me.ClinicFieldLabel5.TabIndex = 12
        Me.ClinicFieldLabel5.Text = "Médico:"
        '
        'ClinicFieldLabel4
        '
        Me.ClinicFieldLabel4.AutoSize = True
        Me.ClinicFieldLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicFieldLabel4.Location = New System.Drawing.Point(703, 56)
        Me.ClinicFieldLabel4.Name = "Label4"
        Me.ClinicFieldLabel4.Size = New System.Drawing.Size(85, 15)
        Me.ClinicFieldLabel4.TabIndex = 11
        Me.ClinicFieldLabel4.Text = "Classificador:"
        '
        'ClinicFieldLabel3
        '
        Me.ClinicFieldLabel3.AutoSize = True
        Me.ClinicFieldLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicFieldLabel3.Location = New System.Drawing.Point(702, 40)
        Me.ClinicFieldLabel3.Name = "Label3"
        Me.ClinicFieldLabel3.Size = New System.Drawing.Size(29, 15)
        Me.ClinicFieldLabel3.TabIndex = 10
        Me.ClinicFieldLabel3.Text = "Sexo:"
        '
        'ClinicFieldLabel2
        '
        Me.ClinicFieldLabel2.AutoSize = True
        Me.ClinicFieldLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicFieldLabel2.Location = New System.Drawing.Point(703, 24)
        Me.ClinicFieldLabel2.Name = "Label2"
        Me.ClinicFieldLabel2.Size = New System.Drawing.Size(91, 15)
        Me.ClinicFieldLabel2.TabIndex = 9
        Me.ClinicFieldLabel2.Text = "Identificação:"
        '
        'ClinicFieldLabel1
        '
        Me.ClinicFieldLabel1.AutoSize = True
        Me.ClinicFieldLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClinicFieldLabel1.Location = New System.Drawing.Point(703, 8)
        Me.ClinicFieldLabel1.Name = "Label1"
        Me.ClinicFieldLabel1.Size = New System.Drawing.Size(68, 15)
        Me.ClinicFieldLabel1.TabIndex = 8
        Me.ClinicFieldLabel1.Text = "Paciente:"
        '
        'DateTimeLabel
        '
        Me.DateTimeLabel.AutoSize = True
        Me.DateTimeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimeLabel.Location = New System.Drawing.Point(387, 72)
        Me.DateTimeLabel.Name = "Lb_DateTime"
        Me.DateTimeLabel.Size = New System.Drawing.Size(68, 15)
        Me.DateTimeLabel.TabIndex = 7
        Me.DateTimeLabel.Text = "QT/QTC:"
        '
        'AgeLabel
        '
        Me.AgeLabel.AutoSize = True
        Me.AgeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AgeLabel.Location = New System.Drawing.Point(487, 52)
        Me.AgeLabel.Name = "Lb_Age"
        Me.AgeLabel.Size = New System.Drawing.Size(43, 15)
        Me.AgeLabel.TabIndex = 3
        Me.AgeLabel.Text = "QRS:"
        '
        'SexLabel
        '
        Me.SexLabel.AutoSize = True
        Me.SexLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SexLabel.Location = New System.Drawing.Point(387, 52)
        Me.SexLabel.Name = "Lb_Sex"
        Me.SexLabel.Size = New System.Drawing.Size(38, 15)
        Me.SexLabel.TabIndex = 2
        Me.SexLabel.Text = "PR/PQ"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.Location = New System.Drawing.Point(14, 68)
        Me.NameLabel.Name = "Lb_Name"
        Me.NameLabel.Size = New System.Drawing.Size(54, 21)
        Me.NameLabel.TabIndex = 1
        Me.NameLabel.Text = "Eixos"
        '
        'IdLabel
        '
        Me.IdLabel.AutoSize = True
        Me.IdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdLabel.Location = New System.Drawing.Point(387, 32)
        Me.IdLabel.Name = "Lb_ID"
        Me.IdLabel.Size = New System.Drawing.Size(23, 15)
        Me.IdLabel.TabIndex = 0
        Me.IdLabel.Text = "Fc:"
        '
        'GraphSplitContainer
        '
        Me.GraphSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.GraphSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.GraphSplitContainer.Name = "SplitContainer2"
        Me.GraphSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'GraphSplitContainer.Panel1
        '
        Me.GraphSplitContainer.Panel1.Controls.Add(Me.BottomScaleLabel)
        Me.GraphSplitContainer.Panel1.Controls.Add(Me.SignalGraph)
        '
        'GraphSplitContainer.Panel2
        '
        Me.GraphSplitContainer.Panel2.Controls.Add(Me.ReportSplitContainer)
        Me.GraphSplitContainer.Size = New System.Drawing.Size(927, 606)
        Me.GraphSplitContainer.SplitterDistance = 507
        Me.GraphSplitContainer.TabIndex = 0
        Me.GraphSplitContainer.TabStop = False
        '
        'BottomScaleLabel
        '
        Me.BottomScaleLabel.AutoSize = True
        Me.BottomScaleLabel.BackColor = System.Drawing.Color.OldLace
        Me.BottomScaleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomScaleLabel.ForeColor = System.Drawing.Color.Black
        Me.BottomScaleLabel.Location = New System.Drawing.Point(3, 489)
        Me.BottomScaleLabel.Name = "Lb_Scale"
        Me.BottomScaleLabel.Size = New System.Drawing.Size(13, 13)
        Me.BottomScaleLabel.TabIndex = 10
        Me.BottomScaleLabel.Text = "x"
        '
        'SignalGraph
        '
        Me.SignalGraph.Location = New System.Drawing.Point(3, 3)
        Me.SignalGraph.Name = "gs"
        Me.SignalGraph.Size = New System.Drawing.Size(526, 262)
        Me.SignalGraph.TabIndex = 7
        '
        'ReportSplitContainer
        '
        Me.ReportSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.ReportSplitContainer.Name = "SplitContainer3"
        '
        'ReportSplitContainer.Panel1
        '
        Me.ReportSplitContainer.Panel1.Controls.Add(Me.ReportTextBox)
        '
        'ReportSplitContainer.Panel2
        '
        Me.ReportSplitContainer.Panel2.Controls.Add(Me.SignaturePicture)
        Me.ReportSplitContainer.Panel2.Controls.Add(Me.DoctorLabel)
        Me.ReportSplitContainer.Size = New System.Drawing.Size(927, 95)
        Me.ReportSplitContainer.SplitterDistance = 601
        Me.ReportSplitContainer.TabIndex = 0
        Me.ReportSplitContainer.TabStop = False
        '
        'ReportTextBox
        '
        Me.ReportTextBox.BackColor = System.Drawing.Color.White
        Me.ReportTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ReportTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportTextBox.Location = New System.Drawing.Point(7, 0)
        Me.ReportTextBox.Multiline = True
        Me.ReportTextBox.Name = "TextBox_Report"
        Me.ReportTextBox.Size = New System.Drawing.Size(577, 100)
        Me.ReportTextBox.TabIndex = 19
        Me.ReportTextBox.TabStop = False
        '
        'SignaturePicture
        '
        Me.SignaturePicture.Image = ImageResources.sign_3
        Me.SignaturePicture.Location = New System.Drawing.Point(96, 14)
        Me.SignaturePicture.Name = "PictSign"
        Me.SignaturePicture.Size = New System.Drawing.Size(161, 74)
        Me.SignaturePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SignaturePicture.TabIndex = 13
        Me.SignaturePicture.TabStop = False
        '
        'DoctorLabel
        '
        Me.DoctorLabel.AutoSize = True
        Me.DoctorLabel.BackColor = System.Drawing.Color.White
        Me.DoctorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoctorLabel.ForeColor = System.Drawing.Color.Black
        Me.DoctorLabel.Location = New System.Drawing.Point(48, -1)
        Me.DoctorLabel.Name = "Lb_Medico"
        Me.DoctorLabel.Size = New System.Drawing.Size(93, 15)
        Me.DoctorLabel.TabIndex = 11
        Me.DoctorLabel.Text = "Médico: ################"
        '
        'FormPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(927, 704)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatório de Exame"
        Me.TopMost = True
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        Me.MainSplitContainer.ResumeLayout(False)
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        Me.GraphSplitContainer.Panel1.ResumeLayout(False)
        Me.GraphSplitContainer.Panel1.PerformLayout()
        Me.GraphSplitContainer.Panel2.ResumeLayout(False)
        Me.GraphSplitContainer.ResumeLayout(False)
        Me.ReportSplitContainer.Panel1.ResumeLayout(False)
        Me.ReportSplitContainer.Panel1.PerformLayout()
        Me.ReportSplitContainer.Panel2.ResumeLayout(False)
        Me.ReportSplitContainer.Panel2.PerformLayout()
        Me.ReportSplitContainer.ResumeLayout(False)
        CType(Me.SignaturePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainSplitContainer As SplitContainer
    Friend WithEvents InfoPanel As Panel
    Friend WithEvents DateTimeLabel As Label
    Friend WithEvents AgeLabel As Label
    Friend WithEvents SexLabel As Label
    Friend WithEvents NameLabel As Label
    Friend WithEvents IdLabel As Label
    Friend WithEvents GraphSplitContainer As SplitContainer
    Friend WithEvents ReportSplitContainer As SplitContainer
    Friend WithEvents ClinicFieldLabel1 As Label
    Friend WithEvents ClinicFieldLabel2 As Label
    Friend WithEvents ClinicFieldLabel3 As Label
    Friend WithEvents ClinicFieldLabel4 As Label
    Friend WithEvents ClinicFieldLabel5 As Label
    Friend WithEvents ClinicIntervalLabel As Label
    Friend WithEvents ClinicValueLabel As Label
    Friend WithEvents ClinicHmLabel As Label
    Friend WithEvents ClinicMultiValueLabel As Label
    Friend WithEvents ClinicHeLabel As Label
    Friend WithEvents SignalGraph As SignalDisplay.GraphSheet
    Friend WithEvents BottomScaleLabel As Label
    Friend WithEvents DoctorLabel As Label
    Friend WithEvents SignaturePicture As PictureBox
    Friend WithEvents InstitutionLabel As Label
    Friend WithEvents ReportTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As Label
End Class
