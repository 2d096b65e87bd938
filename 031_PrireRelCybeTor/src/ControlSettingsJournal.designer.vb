<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsJournal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBoxServerSettings As PrireRel.Controls.GroupBox
    Friend WithEvents CheckBoxShowOnlyDiagnoseWithStatusStartet As PrireRel.Controls.CheckBox
    Friend WithEvents PanelPIStd As System.Windows.Forms.Panel
    Friend WithEvents PIStd As PrireRel.Journal.Controls.ParserInput
    Friend WithEvents PanelPIStdButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonTerms As PrireRel.Controls.Button
    Friend WithEvents ButtonCheck As PrireRel.Controls.Button
    Friend WithEvents LabelPIStd As PrireRel.Controls.Label
    Friend WithEvents ComboBoxDefaultActionOnAddAdmJournalNote As PrireRel.Controls.ComboBox
    Friend WithEvents LabelDefaultActionOnAddAdmJournalNote As PrireRel.Controls.Label
    Friend WithEvents GroupBoxJournalUserSettings As PrireRel.Controls.GroupBox
    Friend WithEvents CheckBoxCollateScorRegistrations As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxOrtoOverview As PrireRel.Controls.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxServerSettings = New PrireRel.Controls.GroupBox()
        Me.GroupBoxJournalUserSettings = New PrireRel.Controls.GroupBox()
        Me.CheckBoxCollateScorRegistrations = New PrireRel.Controls.CheckBox()
        Me.CheckBoxOrtoOverview = New PrireRel.Controls.CheckBox()
        Me.LabelDefaultActionOnAddAdmJournalNote = New PrireRel.Controls.Label()
        Me.ComboBoxDefaultActionOnAddAdmJournalNote = New PrireRel.Controls.ComboBox()
        Me.LabelPIStd = New PrireRel.Controls.Label()
        Me.PanelPIStd = New System.Windows.Forms.Panel()
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet = New PrireRel.Controls.CheckBox()
        Me.PanelPIStdButtons = New System.Windows.Forms.Panel()
        Me.ButtonTerms = New PrireRel.Controls.Button()
        Me.ButtonCheck = New PrireRel.Controls.Button()
        Me.GroupBoxServerSettings.SuspendLayout()
        Me.GroupBoxJournalUserSettings.SuspendLayout()
        Me.PanelPIStdButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxServerSettings
        '
        Me.GroupBoxServerSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxServerSettings.Controls.Add(Me.GroupBoxJournalUserSettings)
        Me.GroupBoxServerSettings.Controls.Add(Me.CheckBoxOrtoOverview)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelDefaultActionOnAddAdmJournalNote)
        Me.GroupBoxServerSettings.Controls.Add(Me.ComboBoxDefaultActionOnAddAdmJournalNote)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelPIStd)
        Me.GroupBoxServerSettings.Controls.Add(Me.PanelPIStd)
        Me.GroupBoxServerSettings.Controls.Add(Me.CheckBoxShowOnlyDiagnoseWithStatusStartet)
        Me.GroupBoxServerSettings.Controls.Add(Me.PanelPIStdButtons)
        Me.GroupBoxServerSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxServerSettings.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxServerSettings.Name = "GroupBoxServerSettings"
        Me.GroupBoxServerSettings.Size = New System.Drawing.Size(424, 403)
        Me.GroupBoxServerSettings.TabIndex = 4
        Me.GroupBoxServerSettings.TabStop = False
        Me.GroupBoxServerSettings.Text = "Journal"
        '
        'GroupBoxJournalUserSettings
        '
        Me.GroupBoxJournalUserSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxJournalUserSettings.Controls.Add(Me.CheckBoxCollateScorRegistrations)
        Me.GroupBoxJournalUserSettings.Location = New System.Drawing.Point(8, 318)
        Me.GroupBoxJournalUserSettings.Name = "GroupBoxJournalUserSettings"
        Me.GroupBoxJournalUserSettings.Size = New System.Drawing.Size(409, 55)
        Me.GroupBoxJournalUserSettings.TabIndex = 15
        Me.GroupBoxJournalUserSettings.TabStop = False
        Me.GroupBoxJournalUserSettings.Text = "Brugerindstillinger"
        '
        'CheckBoxCollateScorRegistrations
        '
        Me.CheckBoxCollateScorRegistrations.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCollateScorRegistrations.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxCollateScorRegistrations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCollateScorRegistrations.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxCollateScorRegistrations.Location = New System.Drawing.Point(7, 22)
        Me.CheckBoxCollateScorRegistrations.Name = "CheckBoxCollateScorRegistrations"
        Me.CheckBoxCollateScorRegistrations.Size = New System.Drawing.Size(373, 24)
        Me.CheckBoxCollateScorRegistrations.TabIndex = 14
        Me.CheckBoxCollateScorRegistrations.Text = "Overfør SCOR-kode 0 værdier til én enkelt kontinuationslinie"
        Me.CheckBoxCollateScorRegistrations.UseVisualStyleBackColor = False
        '
        'CheckBoxOrtoOverview
        '
        Me.CheckBoxOrtoOverview.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxOrtoOverview.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxOrtoOverview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxOrtoOverview.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxOrtoOverview.Location = New System.Drawing.Point(8, 64)
        Me.CheckBoxOrtoOverview.Name = "CheckBoxOrtoOverview"
        Me.CheckBoxOrtoOverview.Size = New System.Drawing.Size(256, 24)
        Me.CheckBoxOrtoOverview.TabIndex = 14
        Me.CheckBoxOrtoOverview.Text = "Vis orto oversigten når journalen åbnes:"
        Me.CheckBoxOrtoOverview.UseVisualStyleBackColor = False
        '
        'LabelDefaultActionOnAddAdmJournalNote
        '
        Me.LabelDefaultActionOnAddAdmJournalNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelDefaultActionOnAddAdmJournalNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDefaultActionOnAddAdmJournalNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelDefaultActionOnAddAdmJournalNote.Location = New System.Drawing.Point(9, 96)
        Me.LabelDefaultActionOnAddAdmJournalNote.Name = "LabelDefaultActionOnAddAdmJournalNote"
        Me.LabelDefaultActionOnAddAdmJournalNote.Size = New System.Drawing.Size(262, 16)
        Me.LabelDefaultActionOnAddAdmJournalNote.TabIndex = 13
        Me.LabelDefaultActionOnAddAdmJournalNote.Text = "Standard-håndtering af adm. note tilføjelser"
        '
        'ComboBoxDefaultActionOnAddAdmJournalNote
        '
        Me.ComboBoxDefaultActionOnAddAdmJournalNote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultActionOnAddAdmJournalNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDefaultActionOnAddAdmJournalNote.Location = New System.Drawing.Point(272, 96)
        Me.ComboBoxDefaultActionOnAddAdmJournalNote.Name = "ComboBoxDefaultActionOnAddAdmJournalNote"
        Me.ComboBoxDefaultActionOnAddAdmJournalNote.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxDefaultActionOnAddAdmJournalNote.TabIndex = 2
        '
        'LabelPIStd
        '
        Me.LabelPIStd.BackColor = System.Drawing.Color.Transparent
        Me.LabelPIStd.Enabled = False
        Me.LabelPIStd.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPIStd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPIStd.Location = New System.Drawing.Point(9, 128)
        Me.LabelPIStd.Name = "LabelPIStd"
        Me.LabelPIStd.Size = New System.Drawing.Size(176, 16)
        Me.LabelPIStd.TabIndex = 11
        Me.LabelPIStd.Text = "Standard journal-tekst"
        Me.LabelPIStd.Visible = False
        '
        'PanelPIStd
        '
        Me.PanelPIStd.Enabled = False
        Me.PanelPIStd.Location = New System.Drawing.Point(8, 144)
        Me.PanelPIStd.Name = "PanelPIStd"
        Me.PanelPIStd.Size = New System.Drawing.Size(408, 144)
        Me.PanelPIStd.TabIndex = 3
        Me.PanelPIStd.TabStop = True
        Me.PanelPIStd.Visible = False
        '
        'CheckBoxShowOnlyDiagnoseWithStatusStartet
        '
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.Location = New System.Drawing.Point(8, 32)
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.Name = "CheckBoxShowOnlyDiagnoseWithStatusStartet"
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.Size = New System.Drawing.Size(168, 24)
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.TabIndex = 1
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.Text = "Vis kun åbne diagnoser:"
        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.UseVisualStyleBackColor = False
        '
        'PanelPIStdButtons
        '
        Me.PanelPIStdButtons.Controls.Add(Me.ButtonTerms)
        Me.PanelPIStdButtons.Controls.Add(Me.ButtonCheck)
        Me.PanelPIStdButtons.Location = New System.Drawing.Point(8, 288)
        Me.PanelPIStdButtons.Name = "PanelPIStdButtons"
        Me.PanelPIStdButtons.Size = New System.Drawing.Size(408, 24)
        Me.PanelPIStdButtons.TabIndex = 6
        '
        'ButtonTerms
        '
        Me.ButtonTerms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTerms.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonTerms.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonTerms.Enabled = False
        Me.ButtonTerms.Location = New System.Drawing.Point(333, 2)
        Me.ButtonTerms.Name = "ButtonTerms"
        Me.ButtonTerms.Size = New System.Drawing.Size(72, 20)
        Me.ButtonTerms.TabIndex = 5
        Me.ButtonTerms.Text = "&Begreber"
        Me.ButtonTerms.UseVisualStyleBackColor = False
        Me.ButtonTerms.Visible = False
        '
        'ButtonCheck
        '
        Me.ButtonCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCheck.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCheck.Enabled = False
        Me.ButtonCheck.Location = New System.Drawing.Point(256, 2)
        Me.ButtonCheck.Name = "ButtonCheck"
        Me.ButtonCheck.Size = New System.Drawing.Size(72, 20)
        Me.ButtonCheck.TabIndex = 4
        Me.ButtonCheck.Text = "C&heck"
        Me.ButtonCheck.UseVisualStyleBackColor = False
        Me.ButtonCheck.Visible = False
        '
        'ControlSettingsJournal
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBoxServerSettings)
        Me.Name = "ControlSettingsJournal"
        Me.Size = New System.Drawing.Size(424, 376)
        Me.GroupBoxServerSettings.ResumeLayout(False)
        Me.GroupBoxJournalUserSettings.ResumeLayout(False)
        Me.PanelPIStdButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
