<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEmail
    Inherits System.Windows.Forms.Form

    'Do protejaţi împotriva renunţării, invoca forma de formă Dispose.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Necesare pentru Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTĂ: Procedura pentru atribuire poate fi modificată utilizând Windows Form Designer.  
    'Nu o modificaţi utilizând editorul de cod.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEmail))
        Me.SendButton = New System.Windows.Forms.Button
        Me.FormatCheckBox = New System.Windows.Forms.CheckBox
        Me.MessageTextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.SubjectTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.RemoveButton = New System.Windows.Forms.Button
        Me.AddButton = New System.Windows.Forms.Button
        Me.lstAttachment = New System.Windows.Forms.ListBox
        Me.CcTextBox = New System.Windows.Forms.TextBox
        Me.FromTextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToTextBox = New System.Windows.Forms.TextBox
        Me.AttachmentDialog = New System.Windows.Forms.OpenFileDialog
        Me.Label3 = New System.Windows.Forms.Label
        Me.CB_From = New System.Windows.Forms.ComboBox
        Me.ToComboBox = New System.Windows.Forms.ComboBox
        Me.CcComboBox = New System.Windows.Forms.ComboBox
        Me.ToNameTextBox = New System.Windows.Forms.TextBox
        Me.ExitButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'SendButton
        '
        Me.SendButton.FlatAppearance.BorderSize = 0
        Me.SendButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SendButton.Image = ImageResources.recordbut
        Me.SendButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SendButton.Location = New System.Drawing.Point(419, 419)
        Me.SendButton.Name = "btnSend"
        Me.SendButton.Size = New System.Drawing.Size(81, 32)
        Me.SendButton.TabIndex = 39
        Me.SendButton.Text = "Trimite"
        '
        'FormatCheckBox
        '
        Me.FormatCheckBox.Location = New System.Drawing.Point(91, 424)
        Me.FormatCheckBox.Name = "chkFormat"
        Me.FormatCheckBox.Size = New System.Drawing.Size(98, 24)
        Me.FormatCheckBox.TabIndex = 38
        Me.FormatCheckBox.Text = "Formateaza"
        Me.FormatCheckBox.Visible = False
        '
        'MessageTextBox
        '
        Me.MessageTextBox.Location = New System.Drawing.Point(91, 197)
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "txtMessage"
        Me.MessageTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.MessageTextBox.Size = New System.Drawing.Size(509, 216)
        Me.MessageTextBox.TabIndex = 37
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 197)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Mesaj"
        '
        'SubjectTextBox
        '
        Me.SubjectTextBox.Location = New System.Drawing.Point(91, 91)
        Me.SubjectTextBox.Name = "txtSubject"
        Me.SubjectTextBox.Size = New System.Drawing.Size(509, 20)
        Me.SubjectTextBox.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(13, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Subiect"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(13, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 32)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Ataşează"
        '
        'RemoveButton
        '
        Me.RemoveButton.FlatAppearance.BorderSize = 0
        Me.RemoveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveButton.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.RemoveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RemoveButton.Location = New System.Drawing.Point(489, 155)
        Me.RemoveButton.Name = "btnRemove"
        Me.RemoveButton.Size = New System.Drawing.Size(111, 32)
        Me.RemoveButton.TabIndex = 32
        Me.RemoveButton.Text = "Sterge"
        '
        'AddButton
        '
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.AddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddButton.Location = New System.Drawing.Point(489, 118)
        Me.AddButton.Name = "btnAdd"
        Me.AddButton.Size = New System.Drawing.Size(111, 32)
        Me.AddButton.TabIndex = 31
        Me.AddButton.Text = "Adauga"
        '
        'lstAttachment
        '
        Me.lstAttachment.HorizontalScrollbar = True
        Me.lstAttachment.Location = New System.Drawing.Point(91, 118)
        Me.lstAttachment.Name = "lstAttachment"
        Me.lstAttachment.Size = New System.Drawing.Size(383, 69)
        Me.lstAttachment.TabIndex = 30
        '
        'CcTextBox
        '
        Me.CcTextBox.Enabled = False
        Me.CcTextBox.Location = New System.Drawing.Point(368, 64)
        Me.CcTextBox.Name = "txtCC"
        Me.CcTextBox.Size = New System.Drawing.Size(232, 20)
        Me.CcTextBox.TabIndex = 27
        '
        'FromTextBox
        '
        Me.FromTextBox.Enabled = False
        Me.FromTextBox.Location = New System.Drawing.Point(368, 12)
        Me.FromTextBox.Name = "txtFrom"
        Me.FromTextBox.Size = New System.Drawing.Size(232, 20)
        Me.FromTextBox.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Adresa"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(13, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Catre"
        '
        'ToTextBox
        '
        Me.ToTextBox.Enabled = False
        Me.ToTextBox.Location = New System.Drawing.Point(368, 37)
        Me.ToTextBox.Name = "txtTo"
        Me.ToTextBox.Size = New System.Drawing.Size(232, 20)
        Me.ToTextBox.TabIndex = 29
        '
        'AttachmentDialog
        '
        Me.AttachmentDialog.DefaultExt = "*.txt"
        Me.AttachmentDialog.InitialDirectory = "c:\"
        Me.AttachmentDialog.Multiselect = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 32)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Copie Carbon"
        '
        'CB_From
        '
        Me.CB_From.FormattingEnabled = True
        Me.CB_From.Location = New System.Drawing.Point(91, 11)
        Me.CB_From.Name = "CB_From"
        Me.CB_From.Size = New System.Drawing.Size(271, 21)
        Me.CB_From.TabIndex = 40
        '
        'ToComboBox
        '
        Me.ToComboBox.FormattingEnabled = True
        Me.ToComboBox.Location = New System.Drawing.Point(91, 37)
        Me.ToComboBox.Name = "CB_To"
        Me.ToComboBox.Size = New System.Drawing.Size(271, 21)
        Me.ToComboBox.TabIndex = 41
        '
        'CcComboBox
        '
        Me.CcComboBox.FormattingEnabled = True
        Me.CcComboBox.Location = New System.Drawing.Point(91, 64)
        Me.CcComboBox.Name = "CB_CC"
        Me.CcComboBox.Size = New System.Drawing.Size(271, 21)
        Me.CcComboBox.TabIndex = 42
        '
        'ToNameTextBox
        '
        Me.ToNameTextBox.Enabled = False
        Me.ToNameTextBox.Location = New System.Drawing.Point(91, 393)
        Me.ToNameTextBox.Name = "txtToName"
        Me.ToNameTextBox.Size = New System.Drawing.Size(232, 20)
        Me.ToNameTextBox.TabIndex = 43
        Me.ToNameTextBox.Visible = False
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ExitButton.FlatAppearance.BorderSize = 0
        Me.ExitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExitButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Image = ImageResources.playbut
        Me.ExitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExitButton.Location = New System.Drawing.Point(519, 418)
        Me.ExitButton.Name = "ButtonExit"
        Me.ExitButton.Size = New System.Drawing.Size(81, 32)
        Me.ExitButton.TabIndex = 88
        Me.ExitButton.Text = "Anulează"
        Me.ExitButton.UseVisualStyleBackColor = False
        '
        'FormEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(615, 456)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.ToNameTextBox)
        Me.Controls.Add(Me.CcComboBox)
        Me.Controls.Add(Me.ToComboBox)
        Me.Controls.Add(Me.CB_From)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.FormatCheckBox)
        Me.Controls.Add(Me.MessageTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.SubjectTextBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.RemoveButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.lstAttachment)
        Me.Controls.Add(Me.CcTextBox)
        Me.Controls.Add(Me.FromTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToTextBox)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormEmail"
        Me.Text = "Valbenex - Scrie email"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents FormatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MessageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SubjectTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents lstAttachment As System.Windows.Forms.ListBox
    Friend WithEvents CcTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AttachmentDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CB_From As System.Windows.Forms.ComboBox
    Friend WithEvents ToComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CcComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ToNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
End Class
