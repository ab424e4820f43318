<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RcboForm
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
        Me.SiteLabel = New System.Windows.Forms.Label
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.FolderLabel = New System.Windows.Forms.Label
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.lstItems = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'SiteLabel
        '
        Me.SiteLabel.Location = New System.Drawing.Point(12, 15)
        Me.SiteLabel.Name = "SiteLabel"
        Me.SiteLabel.Size = New System.Drawing.Size(60, 20)
        Me.SiteLabel.TabIndex = 0
        Me.SiteLabel.Text = "Site:"
        '
        'txtSite
        '
        Me.txtSite.Location = New System.Drawing.Point(78, 12)
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(300, 20)
        Me.txtSite.TabIndex = 1
        '
        'FolderLabel
        '
        Me.FolderLabel.Location = New System.Drawing.Point(12, 41)
        Me.FolderLabel.Name = "FolderLabel"
        Me.FolderLabel.Size = New System.Drawing.Size(60, 20)
        Me.FolderLabel.TabIndex = 2
        Me.FolderLabel.Text = "Folder:"
        '
        'txtFolder
        '
        Me.txtFolder.Location = New System.Drawing.Point(78, 38)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.Size = New System.Drawing.Size(220, 20)
        Me.txtFolder.TabIndex = 3
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(304, 36)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(74, 23)
        Me.btnStart.TabIndex = 4
        Me.btnStart.Text = "Start"
        '
        'lstItems
        '
        Me.lstItems.Location = New System.Drawing.Point(12, 68)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.Size = New System.Drawing.Size(366, 160)
        Me.lstItems.TabIndex = 5
        '
        'RcboForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 240)
        Me.Controls.Add(Me.lstItems)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.FolderLabel)
        Me.Controls.Add(Me.txtSite)
        Me.Controls.Add(Me.SiteLabel)
        Me.Name = "RcboForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Remote server"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SiteLabel As System.Windows.Forms.Label
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents lstItems As System.Windows.Forms.ListBox
End Class
