<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormJournalSaveScorSchema
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents LabelAddAdmJournalNote As System.Windows.Forms.Label
    Friend WithEvents ButtonAddAdmJournalNote As PrireRel.Controls.Button
    Friend WithEvents ButtonDiscardAdmJournalNote As PrireRel.Controls.Button
    Friend WithEvents Button2 As PrireRel.Controls.Button
    Friend WithEvents Button1 As PrireRel.Controls.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelAddAdmJournalNote = New System.Windows.Forms.Label()
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel()
        Me.ButtonAddAdmJournalNote = New PrireRel.Controls.Button()
        Me.ButtonDiscardAdmJournalNote = New PrireRel.Controls.Button()
        Me.Button2 = New PrireRel.Controls.Button()
        Me.Button1 = New PrireRel.Controls.Button()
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
        Me.LabelAddAdmJournalNote.Size = New System.Drawing.Size(392, 16)
        Me.LabelAddAdmJournalNote.TabIndex = 61
        Me.LabelAddAdmJournalNote.Text = "    GEM SCOR SKEMA"
        Me.LabelAddAdmJournalNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 16)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(392, 16)
        Me.PanelSplitBelowTItle.TabIndex = 62
        '
        'ButtonAddAdmJournalNote
        '
        Me.ButtonAddAdmJournalNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddAdmJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAddAdmJournalNote.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAddAdmJournalNote.Location = New System.Drawing.Point(32, 64)
        Me.ButtonAddAdmJournalNote.Name = "ButtonAddAdmJournalNote"
        Me.ButtonAddAdmJournalNote.Size = New System.Drawing.Size(328, 20)
        Me.ButtonAddAdmJournalNote.TabIndex = 1
        Me.ButtonAddAdmJournalNote.Text = "Gem SCOR uden at opdatere kontinuationen"
        '
        'ButtonDiscardAdmJournalNote
        '
        Me.ButtonDiscardAdmJournalNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDiscardAdmJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDiscardAdmJournalNote.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDiscardAdmJournalNote.Location = New System.Drawing.Point(32, 40)
        Me.ButtonDiscardAdmJournalNote.Name = "ButtonDiscardAdmJournalNote"
        Me.ButtonDiscardAdmJournalNote.Size = New System.Drawing.Size(328, 20)
        Me.ButtonDiscardAdmJournalNote.TabIndex = 0
        Me.ButtonDiscardAdmJournalNote.Text = "Gem SCOR og opdater kontinuationen"
        '
        'Button2
        '
        Me.Button2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(32, 248)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(328, 20)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Gem ikke, vis mig mine ændringer igen"
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(32, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(328, 20)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Gem ikke, og forkast mine ændringer"
        '
        'FormJournalSaveScorSchema
        '
        Me.AcceptButton = Me.ButtonAddAdmJournalNote
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(392, 278)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ButtonAddAdmJournalNote)
        Me.Controls.Add(Me.PanelSplitBelowTItle)
        Me.Controls.Add(Me.LabelAddAdmJournalNote)
        Me.Controls.Add(Me.ButtonDiscardAdmJournalNote)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormJournalSaveScorSchema"
        Me.Text = "SCOR Skema"
        Me.ResumeLayout(False)

    End Sub

End Class
