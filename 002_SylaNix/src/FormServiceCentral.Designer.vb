<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormServiceCentral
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListCentral = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'ListCentral
        '
        Me.ListCentral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListCentral.Location = New System.Drawing.Point(0, 0)
        Me.ListCentral.Name = "ListCentral"
        Me.ListCentral.Size = New System.Drawing.Size(400, 300)
        Me.ListCentral.TabIndex = 0
        '
        'FormServiceCentral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.ListCentral)
        Me.Name = "FormServiceCentral"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service Central"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListCentral As System.Windows.Forms.ListBox
End Class
