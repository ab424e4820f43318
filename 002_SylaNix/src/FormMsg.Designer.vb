<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMsg
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtBox = New System.Windows.Forms.RichTextBox
        Me.LbHide = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'txtBox
        '
        Me.txtBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBox.Location = New System.Drawing.Point(12, 12)
        Me.txtBox.Name = "txtBox"
        Me.txtBox.Size = New System.Drawing.Size(410, 121)
        Me.txtBox.TabIndex = 2
        Me.txtBox.Text = String.Empty
        '
        'LbHide
        '
        Me.LbHide.AutoSize = True
        Me.LbHide.Location = New System.Drawing.Point(410, -1)
        Me.LbHide.Name = "LbHide"
        Me.LbHide.Size = New System.Drawing.Size(27, 13)
        Me.LbHide.TabIndex = 3
        Me.LbHide.TabStop = True
        Me.LbHide.Text = "hide"
        '
        'FormMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(435, 145)
        Me.Controls.Add(Me.LbHide)
        Me.Controls.Add(Me.txtBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormMsg"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtBox As System.Windows.Forms.RichTextBox
    Friend WithEvents LbHide As System.Windows.Forms.LinkLabel
End Class
