Partial Class GraphSheet
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents pictureMain As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.pictureMain = New System.Windows.Forms.PictureBox()
        CType(Me.pictureMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDesc
        '
        Me.lblDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDesc.Location = New System.Drawing.Point(8, 161)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(167, 23)
        Me.lblDesc.TabIndex = 1
        Me.lblDesc.Visible = False
        '
        'pictureMain
        '
        Me.pictureMain.BackColor = System.Drawing.Color.White
        Me.pictureMain.Location = New System.Drawing.Point(8, 8)
        Me.pictureMain.Name = "pictureMain"
        Me.pictureMain.Size = New System.Drawing.Size(167, 120)
        Me.pictureMain.TabIndex = 2
        Me.pictureMain.TabStop = False
        Me.pictureMain.Visible = False
        '
        'GraphSheet
        '
        Me.Controls.Add(Me.pictureMain)
        Me.Controls.Add(Me.lblDesc)
        Me.Name = "GraphSheet"
        Me.Size = New System.Drawing.Size(189, 204)
        CType(Me.pictureMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
