Partial Class FormJournalAdmNote
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents LabelAddAdmJournalNote As System.Windows.Forms.Label
    Private WithEvents ButtonAddAdmJournalNote As PrireRel.Controls.Button
    Private WithEvents ButtonDiscardAdmJournalNote As PrireRel.Controls.Button
    Friend WithEvents TextBoxAdmJournalNote As PrireRel.Controls.TextBox
    Friend WithEvents LabelAdmJournalNote As PrireRel.Controls.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelAddAdmJournalNote = New System.Windows.Forms.Label
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel
        Me.ButtonAddAdmJournalNote = New PrireRel.Controls.Button
        Me.ButtonDiscardAdmJournalNote = New PrireRel.Controls.Button
        Me.TextBoxAdmJournalNote = New PrireRel.Controls.TextBox
        Me.LabelAdmJournalNote = New PrireRel.Controls.Label
        Me.SuspendLayout()
        '
        'LabelAddAdmJournalNote
        '
        Me.LabelAddAdmJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelAddAdmJournalNote.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelAddAdmJournalNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAddAdmJournalNote.ForeColor = System.Drawing.Color.White
        Me.LabelAddAdmJournalNote.Location = New System.Drawing.Point(0, 0)
        Me.LabelAddAdmJournalNote.Name = "LabelAddAdmJournalNote"
        Me.LabelAddAdmJournalNote.Size = New System.Drawing.Size(592, 16)
        Me.LabelAddAdmJournalNote.TabIndex = 61
        Me.LabelAddAdmJournalNote.Text = "    TILFØJ ADMINISTRATIONS JOURNAL-NOTAT"
        Me.LabelAddAdmJournalNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 16)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(592, 16)
        Me.PanelSplitBelowTItle.TabIndex = 62
        '
        'ButtonAddAdmJournalNote
        '
        Me.ButtonAddAdmJournalNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddAdmJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAddAdmJournalNote.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonAddAdmJournalNote.Location = New System.Drawing.Point(320, 244)
        Me.ButtonAddAdmJournalNote.Name = "ButtonAddAdmJournalNote"
        Me.ButtonAddAdmJournalNote.Size = New System.Drawing.Size(128, 20)
        Me.ButtonAddAdmJournalNote.TabIndex = 63
        Me.ButtonAddAdmJournalNote.Text = "&Tilføj adm. notat(er)"
        Me.ButtonAddAdmJournalNote.UseVisualStyleBackColor = False
        '
        'ButtonDiscardAdmJournalNote
        '
        Me.ButtonDiscardAdmJournalNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDiscardAdmJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDiscardAdmJournalNote.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDiscardAdmJournalNote.Location = New System.Drawing.Point(456, 244)
        Me.ButtonDiscardAdmJournalNote.Name = "ButtonDiscardAdmJournalNote"
        Me.ButtonDiscardAdmJournalNote.Size = New System.Drawing.Size(128, 20)
        Me.ButtonDiscardAdmJournalNote.TabIndex = 63
        Me.ButtonDiscardAdmJournalNote.Text = "Tilføj &ikke adm. notat"
        Me.ButtonDiscardAdmJournalNote.UseVisualStyleBackColor = False
        '
        'TextBoxAdmJournalNote
        '
        Me.TextBoxAdmJournalNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAdmJournalNote.Enabled = False
        Me.TextBoxAdmJournalNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAdmJournalNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxAdmJournalNote.Location = New System.Drawing.Point(8, 56)
        Me.TextBoxAdmJournalNote.Multiline = True
        Me.TextBoxAdmJournalNote.Name = "TextBoxAdmJournalNote"
        Me.TextBoxAdmJournalNote.Size = New System.Drawing.Size(576, 180)
        Me.TextBoxAdmJournalNote.TabIndex = 64
        '
        'LabelAdmJournalNote
        '
        Me.LabelAdmJournalNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAdmJournalNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelAdmJournalNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAdmJournalNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAdmJournalNote.Location = New System.Drawing.Point(8, 40)
        Me.LabelAdmJournalNote.Name = "LabelAdmJournalNote"
        Me.LabelAdmJournalNote.Size = New System.Drawing.Size(576, 16)
        Me.LabelAdmJournalNote.TabIndex = 65
        Me.LabelAdmJournalNote.Text = "Følgende note(r) vil blive tilføjet journalen:"
        '
        'FormJournalAdmNote
        '
        Me.AcceptButton = Me.ButtonAddAdmJournalNote
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonDiscardAdmJournalNote
        Me.ClientSize = New System.Drawing.Size(592, 273)
        Me.Controls.Add(Me.LabelAdmJournalNote)
        Me.Controls.Add(Me.TextBoxAdmJournalNote)
        Me.Controls.Add(Me.ButtonAddAdmJournalNote)
        Me.Controls.Add(Me.PanelSplitBelowTItle)
        Me.Controls.Add(Me.LabelAddAdmJournalNote)
        Me.Controls.Add(Me.ButtonDiscardAdmJournalNote)
        Me.Name = "FormJournalAdmNote"
        Me.Text = "Administrations Journal Notat"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
