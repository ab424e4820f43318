<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditRecord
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
        Me.NameLabel = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.IdLabel = New System.Windows.Forms.Label
        Me.txtId = New System.Windows.Forms.TextBox
        Me.SexLabel = New System.Windows.Forms.Label
        Me.txtSex = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(12, 15)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(60, 20)
        Me.NameLabel.TabIndex = 0
        Me.NameLabel.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(78, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(220, 20)
        Me.txtName.TabIndex = 1
        '
        'IdLabel
        '
        Me.IdLabel.Location = New System.Drawing.Point(12, 41)
        Me.IdLabel.Name = "IdLabel"
        Me.IdLabel.Size = New System.Drawing.Size(60, 20)
        Me.IdLabel.TabIndex = 2
        Me.IdLabel.Text = "ID:"
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(78, 38)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(220, 20)
        Me.txtId.TabIndex = 3
        '
        'SexLabel
        '
        Me.SexLabel.Location = New System.Drawing.Point(12, 67)
        Me.SexLabel.Name = "SexLabel"
        Me.SexLabel.Size = New System.Drawing.Size(60, 20)
        Me.SexLabel.TabIndex = 4
        Me.SexLabel.Text = "Sex:"
        '
        'txtSex
        '
        Me.txtSex.Location = New System.Drawing.Point(78, 64)
        Me.txtSex.Name = "txtSex"
        Me.txtSex.Size = New System.Drawing.Size(220, 20)
        Me.txtSex.TabIndex = 5
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(204, 96)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(94, 23)
        Me.OK.TabIndex = 6
        Me.OK.Text = "OK"
        '
        'FormEditRecord
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 131)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.txtSex)
        Me.Controls.Add(Me.SexLabel)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.IdLabel)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.NameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormEditRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Record"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents IdLabel As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents SexLabel As System.Windows.Forms.Label
    Friend WithEvents txtSex As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
End Class
