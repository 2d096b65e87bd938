Partial Class FormJournalPatientNote
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Friend WithEvents buttonShowPhrases As PrireRel.Controls.Button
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

    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents LabelAddPatientJournalNote As System.Windows.Forms.Label
    Friend WithEvents ButtonAddPatientJournalNote As PrireRel.Controls.Button
    Friend WithEvents ButtonDiscardPatientJournalNote As PrireRel.Controls.Button
    Friend WithEvents TextBoxPatientJournalNote As PrireRel.Controls.TextBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents LabelCount As PrireRel.Controls.Label
    Friend WithEvents LabelSave As PrireRel.Controls.Label
    Friend WithEvents LabelPatientJournalNote As PrireRel.Controls.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelAddPatientJournalNote = New System.Windows.Forms.Label()
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel()
        Me.ButtonAddPatientJournalNote = New PrireRel.Controls.Button()
        Me.ButtonDiscardPatientJournalNote = New PrireRel.Controls.Button()
        Me.TextBoxPatientJournalNote = New PrireRel.Controls.TextBox()
        Me.LabelPatientJournalNote = New PrireRel.Controls.Label()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.LabelCount = New PrireRel.Controls.Label()
        Me.LabelSave = New PrireRel.Controls.Label()
        Me.buttonShowPhrases = New PrireRel.Controls.Button()
        Me.SuspendLayout()
        '
        'LabelAddPatientJournalNote
        '
        Me.LabelAddPatientJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelAddPatientJournalNote.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelAddPatientJournalNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAddPatientJournalNote.ForeColor = System.Drawing.Color.White
        Me.LabelAddPatientJournalNote.Location = New System.Drawing.Point(0, 0)
        Me.LabelAddPatientJournalNote.Name = "LabelAddPatientJournalNote"
        Me.LabelAddPatientJournalNote.Size = New System.Drawing.Size(599, 21)
        Me.LabelAddPatientJournalNote.TabIndex = 61
        Me.LabelAddPatientJournalNote.Text = "    TILFØJ PATIENT JOURNAL-NOTAT"
        Me.LabelAddPatientJournalNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 21)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(599, 20)
        Me.PanelSplitBelowTItle.TabIndex = 62
        '
        'ButtonAddPatientJournalNote
        '
        Me.ButtonAddPatientJournalNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddPatientJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAddPatientJournalNote.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAddPatientJournalNote.Location = New System.Drawing.Point(263, 205)
        Me.ButtonAddPatientJournalNote.Name = "ButtonAddPatientJournalNote"
        Me.ButtonAddPatientJournalNote.Size = New System.Drawing.Size(157, 20)
        Me.ButtonAddPatientJournalNote.TabIndex = 63
        Me.ButtonAddPatientJournalNote.Text = "&Tilføj patient notat"
        Me.ButtonAddPatientJournalNote.UseVisualStyleBackColor = False
        '
        'ButtonDiscardPatientJournalNote
        '
        Me.ButtonDiscardPatientJournalNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDiscardPatientJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDiscardPatientJournalNote.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDiscardPatientJournalNote.Location = New System.Drawing.Point(431, 205)
        Me.ButtonDiscardPatientJournalNote.Name = "ButtonDiscardPatientJournalNote"
        Me.ButtonDiscardPatientJournalNote.Size = New System.Drawing.Size(157, 20)
        Me.ButtonDiscardPatientJournalNote.TabIndex = 63
        Me.ButtonDiscardPatientJournalNote.Text = "&Annuller"
        Me.ButtonDiscardPatientJournalNote.UseVisualStyleBackColor = False
        '
        'TextBoxPatientJournalNote
        '
        Me.TextBoxPatientJournalNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBoxPatientJournalNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPatientJournalNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxPatientJournalNote.Location = New System.Drawing.Point(11, 73)
        Me.TextBoxPatientJournalNote.Multiline = True
        Me.TextBoxPatientJournalNote.Name = "TextBoxPatientJournalNote"
        Me.TextBoxPatientJournalNote.Size = New System.Drawing.Size(577, 123)
        Me.TextBoxPatientJournalNote.TabIndex = 64
        '
        'LabelPatientJournalNote
        '
        Me.LabelPatientJournalNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPatientJournalNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientJournalNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientJournalNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatientJournalNote.Location = New System.Drawing.Point(11, 52)
        Me.LabelPatientJournalNote.Name = "LabelPatientJournalNote"
        Me.LabelPatientJournalNote.Size = New System.Drawing.Size(577, 21)
        Me.LabelPatientJournalNote.TabIndex = 65
        Me.LabelPatientJournalNote.Text = "Patient journal-notat"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(11, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 21)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Antal patienter:"
        '
        'LabelCount
        '
        Me.LabelCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCount.BackColor = System.Drawing.Color.Transparent
        Me.LabelCount.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelCount.Location = New System.Drawing.Point(141, 199)
        Me.LabelCount.Name = "LabelCount"
        Me.LabelCount.Size = New System.Drawing.Size(28, 21)
        Me.LabelCount.TabIndex = 67
        '
        'LabelSave
        '
        Me.LabelSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSave.BackColor = System.Drawing.Color.Transparent
        Me.LabelSave.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelSave.Location = New System.Drawing.Point(11, 220)
        Me.LabelSave.Name = "LabelSave"
        Me.LabelSave.Size = New System.Drawing.Size(272, 21)
        Me.LabelSave.TabIndex = 68
        '
        'buttonShowPhrases
        '
        Me.buttonShowPhrases.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonShowPhrases.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.buttonShowPhrases.DialogResult = System.Windows.Forms.DialogResult.None
        Me.buttonShowPhrases.Location = New System.Drawing.Point(169, 205)
        Me.buttonShowPhrases.Name = "buttonShowPhrases"
        Me.buttonShowPhrases.Size = New System.Drawing.Size(84, 20)
        Me.buttonShowPhrases.TabIndex = 69
        Me.buttonShowPhrases.Text = "&Fraser"
        Me.buttonShowPhrases.UseVisualStyleBackColor = False
        '
        'FormJournalPatientNote
        '
        Me.AcceptButton = Me.ButtonAddPatientJournalNote
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonDiscardPatientJournalNote
        Me.ClientSize = New System.Drawing.Size(599, 243)
        Me.Controls.Add(Me.LabelCount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelPatientJournalNote)
        Me.Controls.Add(Me.TextBoxPatientJournalNote)
        Me.Controls.Add(Me.ButtonAddPatientJournalNote)
        Me.Controls.Add(Me.PanelSplitBelowTItle)
        Me.Controls.Add(Me.LabelAddPatientJournalNote)
        Me.Controls.Add(Me.ButtonDiscardPatientJournalNote)
        Me.Controls.Add(Me.buttonShowPhrases)
        Me.Controls.Add(Me.LabelSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormJournalPatientNote"
        Me.ShowInTaskbar = False
        Me.Text = "Patient Journal Notat"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
