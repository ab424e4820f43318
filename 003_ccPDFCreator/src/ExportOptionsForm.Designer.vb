<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ExportOptionsForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents chkASCII85 As System.Windows.Forms.CheckBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents chkGrayscale As System.Windows.Forms.CheckBox
    Friend WithEvents chkZip As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkZip = New System.Windows.Forms.CheckBox
        Me.chkGrayscale = New System.Windows.Forms.CheckBox
        Me.chkASCII85 = New System.Windows.Forms.CheckBox
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.lblEnd = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.SuspendLayout()
        '
        'chkZip
        '
        Me.chkZip.Location = New System.Drawing.Point(16, 16)
        Me.chkZip.Name = "chkZip"
        Me.chkZip.Size = New System.Drawing.Size(200, 20)
        Me.chkZip.TabIndex = 0
        '
        'chkGrayscale
        '
        Me.chkGrayscale.Location = New System.Drawing.Point(16, 40)
        Me.chkGrayscale.Name = "chkGrayscale"
        Me.chkGrayscale.Size = New System.Drawing.Size(200, 20)
        Me.chkGrayscale.TabIndex = 1
        '
        'chkASCII85
        '
        Me.chkASCII85.Location = New System.Drawing.Point(16, 64)
        Me.chkASCII85.Name = "chkASCII85"
        Me.chkASCII85.Size = New System.Drawing.Size(200, 20)
        Me.chkASCII85.TabIndex = 2
        '
        '_Label1_1
        '
        Me._Label1_1.Location = New System.Drawing.Point(16, 92)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.Size = New System.Drawing.Size(200, 16)
        '
        'lblEnd
        '
        Me.lblEnd.Location = New System.Drawing.Point(16, 112)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(200, 16)
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(16, 136)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(96, 24)
        Me.Command1.TabIndex = 3
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(120, 136)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(96, 24)
        Me.Command2.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        '
        'ExportOptionsForm
        '
        Me.ClientSize = New System.Drawing.Size(232, 176)
        Me.Controls.Add(Me.chkZip)
        Me.Controls.Add(Me.chkGrayscale)
        Me.Controls.Add(Me.chkASCII85)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "ExportOptionsForm"
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
