<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormContractInoviceNote
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents RichTextBoxDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelDescription As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonSave As PrireRel.Controls.Button
    Friend WithEvents LabelCharacterCount As System.Windows.Forms.Label
    Friend WithEvents ButtonPhrases As PrireRel.Controls.Button
    Friend WithEvents LabelTitleLeft As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RichTextBoxDescription = New System.Windows.Forms.RichTextBox
        Me.LabelDescription = New System.Windows.Forms.Label
        Me.ButtonCancel = New PrireRel.Controls.Button
        Me.ButtonSave = New PrireRel.Controls.Button
        Me.LabelTitleLeft = New System.Windows.Forms.Label
        Me.LabelCharacterCount = New System.Windows.Forms.Label
        Me.ButtonPhrases = New PrireRel.Controls.Button
        Me.SuspendLayout()
        '
        'RichTextBoxDescription
        '
        Me.RichTextBoxDescription.Location = New System.Drawing.Point(104, 28)
        Me.RichTextBoxDescription.MaxLength = 255
        Me.RichTextBoxDescription.Name = "RichTextBoxDescription"
        Me.RichTextBoxDescription.Size = New System.Drawing.Size(328, 112)
        Me.RichTextBoxDescription.TabIndex = 2
        Me.RichTextBoxDescription.Text = ""
        '
        'LabelDescription
        '
        Me.LabelDescription.AutoSize = True
        Me.LabelDescription.BackColor = System.Drawing.Color.Transparent
        Me.LabelDescription.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelDescription.Location = New System.Drawing.Point(8, 28)
        Me.LabelDescription.Name = "LabelDescription"
        Me.LabelDescription.Size = New System.Drawing.Size(73, 13)
        Me.LabelDescription.TabIndex = 1
        Me.LabelDescription.Text = "Beskrivelse"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(248, 146)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 20)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "&Annuller"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonSave
        '
        Me.ButtonSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.Location = New System.Drawing.Point(344, 146)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(88, 20)
        Me.ButtonSave.TabIndex = 6
        Me.ButtonSave.Text = "&Ok"
        Me.ButtonSave.UseVisualStyleBackColor = False
        '
        'LabelTitleLeft
        '
        Me.LabelTitleLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelTitleLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitleLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelTitleLeft.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTitleLeft.ForeColor = System.Drawing.Color.White
        Me.LabelTitleLeft.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitleLeft.Name = "LabelTitleLeft"
        Me.LabelTitleLeft.Size = New System.Drawing.Size(446, 17)
        Me.LabelTitleLeft.TabIndex = 0
        Me.LabelTitleLeft.Text = "    OVERORDNET FAKTURA TEKST"
        Me.LabelTitleLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCharacterCount
        '
        Me.LabelCharacterCount.AutoSize = True
        Me.LabelCharacterCount.BackColor = System.Drawing.Color.Transparent
        Me.LabelCharacterCount.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelCharacterCount.Location = New System.Drawing.Point(105, 147)
        Me.LabelCharacterCount.Name = "LabelCharacterCount"
        Me.LabelCharacterCount.Size = New System.Drawing.Size(107, 13)
        Me.LabelCharacterCount.TabIndex = 4
        Me.LabelCharacterCount.Text = "Antal tegn: 0/255"
        '
        'ButtonPhrases
        '
        Me.ButtonPhrases.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonPhrases.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonPhrases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPhrases.Location = New System.Drawing.Point(6, 146)
        Me.ButtonPhrases.Name = "ButtonPhrases"
        Me.ButtonPhrases.Size = New System.Drawing.Size(88, 20)
        Me.ButtonPhrases.TabIndex = 3
        Me.ButtonPhrases.Text = "&Fraser..."
        Me.ButtonPhrases.UseVisualStyleBackColor = False
        '
        'FormContractInoviceNote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(446, 171)
        Me.Controls.Add(Me.ButtonPhrases)
        Me.Controls.Add(Me.LabelCharacterCount)
        Me.Controls.Add(Me.LabelTitleLeft)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.LabelDescription)
        Me.Controls.Add(Me.RichTextBoxDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormContractInoviceNote"
        Me.Text = "Beskrivelse tilknyttet faktura"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
