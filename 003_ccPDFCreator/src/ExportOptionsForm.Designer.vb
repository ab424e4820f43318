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
#End Region
End Class
