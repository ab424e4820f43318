<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormProgress

    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents LabelProgress As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerWaiting As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LabelProgress = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.TimerWaiting = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelProgress
        '
        Me.LabelProgress.AutoSize = True
        Me.LabelProgress.Font = New System.Drawing.Font(StringTable.w(80679632), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProgress.Location = New System.Drawing.Point(9, 7)
        Me.LabelProgress.Name = StringTable.w(80679471)
        Me.LabelProgress.Size = New System.Drawing.Size(182, 15)
        Me.LabelProgress.TabIndex = 3
        Me.LabelProgress.Text = StringTable.w(80679427)
        '
        'ProgressBar
        '
        Me.ProgressBar.ForeColor = System.Drawing.Color.Chartreuse
        Me.ProgressBar.Location = New System.Drawing.Point(12, 27)
        Me.ProgressBar.Name = StringTable.w(80679520)
        Me.ProgressBar.Size = New System.Drawing.Size(395, 36)
        Me.ProgressBar.TabIndex = 2
        '
        'TimerWaiting
        '
        Me.TimerWaiting.Interval = 40
        '
        'FormProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(419, 75)
        Me.Controls.Add(Me.LabelProgress)
        Me.Controls.Add(Me.ProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = StringTable.w(80679542)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.w(80679493)
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
