<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormJournalEntryOpen
	Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            RemoveHandler DataProvider.DataOutOfSyncEvent, AddressOf JEM_DataOutOfSyncEvent
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' <summary>
    ' Required designer variable.
    ' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelTop As System.Windows.Forms.Panel
	Friend WithEvents ButtonClose As PrireRel.Controls.Button
	Friend WithEvents GroupBox4 As PrireRel.Controls.GroupBox
	Friend WithEvents GroupBoxInterventions As PrireRel.Controls.GroupBox
	Friend WithEvents TextBoxNotes As System.Windows.Forms.TextBox
	Friend WithEvents GroupBoxNotes As PrireRel.Controls.GroupBox
	Friend WithEvents LabelDiagnoseTitle As PrireRel.Controls.Label
	Friend WithEvents LabelDiagnoseStatusTitle As PrireRel.Controls.Label
	Friend WithEvents PanelBottomButtons As System.Windows.Forms.Panel
	Friend WithEvents PanelLeft As System.Windows.Forms.Panel
	Friend WithEvents GroupBoxParser As PrireRel.Controls.GroupBox
	Friend WithEvents PanelNoteInput As System.Windows.Forms.Panel
	Friend WithEvents LabelAddNote As PrireRel.Controls.Label
	Friend WithEvents TextBoxNoteInput As PrireRel.Controls.TextBox
    Friend WithEvents ButtonParse As PrireRel.Controls.Button
    Friend WithEvents ButtonForceDiagClose As PrireRel.Controls.Button
    Friend WithEvents ButtonCancelDiagnose As PrireRel.Controls.Button
    Friend WithEvents ButtonAppendNote As PrireRel.Controls.Button
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents SplitterTop As System.Windows.Forms.Splitter
	Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents ButtonInvalidateAll As PrireRel.Controls.Button
    Friend WithEvents ButtonShowHistory As PrireRel.Controls.Button
    Friend WithEvents CheckBoxKeepOpen As PrireRel.Controls.CheckBox
    Friend WithEvents ButtonComplete As PrireRel.Controls.Button

    ' <summary>
    ' Required method for Designer support - do not modify
    ' the contents of this method with the code editor.
    ' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TextBoxNotes = New System.Windows.Forms.TextBox
        Me.GroupBoxInterventions = New PrireRel.Controls.GroupBox
        Me.LabelDiagnoseTitle = New PrireRel.Controls.Label
        Me.LabelDiagnoseStatusTitle = New PrireRel.Controls.Label
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.ButtonShowHistory = New PrireRel.Controls.Button
        Me.PanelBottomButtons = New System.Windows.Forms.Panel
        Me.ButtonClose = New PrireRel.Controls.Button
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel
        Me.GroupBoxParser = New PrireRel.Controls.GroupBox
        Me.GroupBoxNotes = New PrireRel.Controls.GroupBox
        Me.PanelNoteInput = New System.Windows.Forms.Panel
        Me.TextBoxNoteInput = New PrireRel.Controls.TextBox
        Me.LabelAddNote = New PrireRel.Controls.Label
        Me.ButtonAppendNote = New PrireRel.Controls.Button
        Me.GroupBox4 = New PrireRel.Controls.GroupBox
        Me.CheckBoxKeepOpen = New PrireRel.Controls.CheckBox
        Me.ButtonComplete = New PrireRel.Controls.Button
        Me.ButtonInvalidateAll = New PrireRel.Controls.Button
        Me.ButtonCancelDiagnose = New PrireRel.Controls.Button
        Me.ButtonForceDiagClose = New PrireRel.Controls.Button
        Me.ButtonParse = New PrireRel.Controls.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitterTop = New System.Windows.Forms.Splitter
        Me.PanelTop.SuspendLayout()
        Me.PanelBottomButtons.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.GroupBoxPanel1.SuspendLayout()
        Me.GroupBoxNotes.SuspendLayout()
        Me.PanelNoteInput.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxNotes
        '
        Me.TextBoxNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TextBoxNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxNotes.Location = New System.Drawing.Point(4, 19)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.ReadOnly = True
        Me.TextBoxNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxNotes.Size = New System.Drawing.Size(702, 135)
        Me.TextBoxNotes.TabIndex = 0
        Me.TextBoxNotes.Text = ""
        '
        'GroupBoxInterventions
        '
        Me.GroupBoxInterventions.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxInterventions.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxInterventions.Location = New System.Drawing.Point(0, 24)
        Me.GroupBoxInterventions.Name = "GroupBoxInterventions"
        Me.GroupBoxInterventions.Size = New System.Drawing.Size(848, 112)
        Me.GroupBoxInterventions.TabIndex = 0
        Me.GroupBoxInterventions.TabStop = False
        Me.GroupBoxInterventions.Text = "Interventioner"
        '
        'LabelDiagnoseTitle
        '
        Me.LabelDiagnoseTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelDiagnoseTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelDiagnoseTitle.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDiagnoseTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelDiagnoseTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelDiagnoseTitle.Name = "LabelDiagnoseTitle"
        Me.LabelDiagnoseTitle.Size = New System.Drawing.Size(424, 24)
        Me.LabelDiagnoseTitle.TabIndex = 24
        Me.LabelDiagnoseTitle.Text = "Caries Enamalum Dentium i 05+ flade 3"
        '
        'LabelDiagnoseStatusTitle
        '
        Me.LabelDiagnoseStatusTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelDiagnoseStatusTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDiagnoseStatusTitle.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDiagnoseStatusTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelDiagnoseStatusTitle.Location = New System.Drawing.Point(424, 0)
        Me.LabelDiagnoseStatusTitle.Name = "LabelDiagnoseStatusTitle"
        Me.LabelDiagnoseStatusTitle.Size = New System.Drawing.Size(424, 24)
        Me.LabelDiagnoseStatusTitle.TabIndex = 25
        Me.LabelDiagnoseStatusTitle.Text = "Startet 27-10-2004 10:16 af Anna"
        Me.LabelDiagnoseStatusTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.LabelDiagnoseStatusTitle)
        Me.PanelTop.Controls.Add(Me.LabelDiagnoseTitle)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(848, 24)
        Me.PanelTop.TabIndex = 26
        '
        'ButtonShowHistory
        '
        Me.ButtonShowHistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonShowHistory.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonShowHistory.Location = New System.Drawing.Point(8, 16)
        Me.ButtonShowHistory.Name = "ButtonShowHistory"
        Me.ButtonShowHistory.Size = New System.Drawing.Size(120, 20)
        Me.ButtonShowHistory.TabIndex = 0
        Me.ButtonShowHistory.Text = "Se &historik"
        '
        'PanelBottomButtons
        '
        Me.PanelBottomButtons.Controls.Add(Me.ButtonClose)
        Me.PanelBottomButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottomButtons.Location = New System.Drawing.Point(0, 437)
        Me.PanelBottomButtons.Name = "PanelBottomButtons"
        Me.PanelBottomButtons.Size = New System.Drawing.Size(848, 32)
        Me.PanelBottomButtons.TabIndex = 27
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Location = New System.Drawing.Point(760, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(80, 20)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "&Luk"
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.GroupBoxPanel1)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(712, 298)
        Me.PanelLeft.TabIndex = 28
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxParser)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxNotes)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(712, 298)
        Me.GroupBoxPanel1.TabIndex = 17
        '
        'GroupBoxParser
        '
        Me.GroupBoxParser.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxParser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxParser.Location = New System.Drawing.Point(1, 180)
        Me.GroupBoxParser.Name = "GroupBoxParser"
        Me.GroupBoxParser.Size = New System.Drawing.Size(710, 118)
        Me.GroupBoxParser.TabIndex = 1
        Me.GroupBoxParser.TabStop = False
        Me.GroupBoxParser.Text = "I&nput"
        '
        'GroupBoxNotes
        '
        Me.GroupBoxNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxNotes.Controls.Add(Me.TextBoxNotes)
        Me.GroupBoxNotes.Controls.Add(Me.PanelNoteInput)
        Me.GroupBoxNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxNotes.Location = New System.Drawing.Point(1, 0)
        Me.GroupBoxNotes.Name = "GroupBoxNotes"
        Me.GroupBoxNotes.Size = New System.Drawing.Size(710, 200)
        Me.GroupBoxNotes.TabIndex = 0
        Me.GroupBoxNotes.TabStop = False
        Me.GroupBoxNotes.Text = "N&oter"
        '
        'PanelNoteInput
        '
        Me.PanelNoteInput.Controls.Add(Me.TextBoxNoteInput)
        Me.PanelNoteInput.Controls.Add(Me.LabelAddNote)
        Me.PanelNoteInput.Controls.Add(Me.ButtonAppendNote)
        Me.PanelNoteInput.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelNoteInput.Location = New System.Drawing.Point(4, 154)
        Me.PanelNoteInput.Name = "PanelNoteInput"
        Me.PanelNoteInput.Size = New System.Drawing.Size(702, 40)
        Me.PanelNoteInput.TabIndex = 6
        '
        'TextBoxNoteInput
        '
        Me.TextBoxNoteInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxNoteInput.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxNoteInput.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxNoteInput.Location = New System.Drawing.Point(80, 8)
        Me.TextBoxNoteInput.Name = "TextBoxNoteInput"
        Me.TextBoxNoteInput.Size = New System.Drawing.Size(536, 20)
        Me.TextBoxNoteInput.TabIndex = 1
        Me.TextBoxNoteInput.Text = ""
        '
        'LabelAddNote
        '
        Me.LabelAddNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelAddNote.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAddNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAddNote.Location = New System.Drawing.Point(8, 11)
        Me.LabelAddNote.Name = "LabelAddNote"
        Me.LabelAddNote.Size = New System.Drawing.Size(72, 16)
        Me.LabelAddNote.TabIndex = 0
        Me.LabelAddNote.Text = "&Tilføj note"
        '
        'ButtonAppendNote
        '
        Me.ButtonAppendNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAppendNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAppendNote.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAppendNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAppendNote.Location = New System.Drawing.Point(630, 8)
        Me.ButtonAppendNote.Name = "ButtonAppendNote"
        Me.ButtonAppendNote.Size = New System.Drawing.Size(64, 20)
        Me.ButtonAppendNote.TabIndex = 2
        Me.ButtonAppendNote.Text = "Ge&m note"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.CheckBoxKeepOpen)
        Me.GroupBox4.Controls.Add(Me.ButtonComplete)
        Me.GroupBox4.Controls.Add(Me.ButtonInvalidateAll)
        Me.GroupBox4.Controls.Add(Me.ButtonCancelDiagnose)
        Me.GroupBox4.Controls.Add(Me.ButtonForceDiagClose)
        Me.GroupBox4.Controls.Add(Me.ButtonParse)
        Me.GroupBox4.Controls.Add(Me.ButtonShowHistory)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox4.Location = New System.Drawing.Point(712, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(136, 298)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'CheckBoxKeepOpen
        '
        Me.CheckBoxKeepOpen.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxKeepOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxKeepOpen.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxKeepOpen.Location = New System.Drawing.Point(8, 240)
        Me.CheckBoxKeepOpen.Name = "CheckBoxKeepOpen"
        Me.CheckBoxKeepOpen.Size = New System.Drawing.Size(136, 24)
        Me.CheckBoxKeepOpen.TabIndex = 5
        Me.CheckBoxKeepOpen.Text = "Hold diagnose åben"
        '
        'ButtonComplete
        '
        Me.ButtonComplete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonComplete.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonComplete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonComplete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonComplete.Location = New System.Drawing.Point(8, 112)
        Me.ButtonComplete.Name = "ButtonComplete"
        Me.ButtonComplete.Size = New System.Drawing.Size(120, 20)
        Me.ButtonComplete.TabIndex = 4
        Me.ButtonComplete.Text = "A&fslut/Gennemført"
        '
        'ButtonInvalidateAll
        '
        Me.ButtonInvalidateAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonInvalidateAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonInvalidateAll.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonInvalidateAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonInvalidateAll.Location = New System.Drawing.Point(8, 40)
        Me.ButtonInvalidateAll.Name = "ButtonInvalidateAll"
        Me.ButtonInvalidateAll.Size = New System.Drawing.Size(120, 20)
        Me.ButtonInvalidateAll.TabIndex = 1
        Me.ButtonInvalidateAll.Text = "Fejlindtastning"
        '
        'ButtonCancelDiagnose
        '
        Me.ButtonCancelDiagnose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancelDiagnose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancelDiagnose.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCancelDiagnose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancelDiagnose.Location = New System.Drawing.Point(8, 64)
        Me.ButtonCancelDiagnose.Name = "ButtonCancelDiagnose"
        Me.ButtonCancelDiagnose.Size = New System.Drawing.Size(120, 20)
        Me.ButtonCancelDiagnose.TabIndex = 2
        Me.ButtonCancelDiagnose.Text = "Af&kræft diagnose"
        '
        'ButtonForceDiagClose
        '
        Me.ButtonForceDiagClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonForceDiagClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonForceDiagClose.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonForceDiagClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonForceDiagClose.Location = New System.Drawing.Point(8, 88)
        Me.ButtonForceDiagClose.Name = "ButtonForceDiagClose"
        Me.ButtonForceDiagClose.Size = New System.Drawing.Size(120, 20)
        Me.ButtonForceDiagClose.TabIndex = 3
        Me.ButtonForceDiagClose.Text = "&Afslut administrativt"
        '
        'ButtonParse
        '
        Me.ButtonParse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonParse.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonParse.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonParse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonParse.Location = New System.Drawing.Point(8, 264)
        Me.ButtonParse.Name = "ButtonParse"
        Me.ButtonParse.Size = New System.Drawing.Size(120, 20)
        Me.ButtonParse.TabIndex = 6
        Me.ButtonParse.Text = "&Gem"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelLeft)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 139)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(848, 298)
        Me.Panel1.TabIndex = 31
        '
        'SplitterTop
        '
        Me.SplitterTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.SplitterTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterTop.Location = New System.Drawing.Point(0, 136)
        Me.SplitterTop.Name = "SplitterTop"
        Me.SplitterTop.Size = New System.Drawing.Size(848, 3)
        Me.SplitterTop.TabIndex = 32
        Me.SplitterTop.TabStop = False
        '
        'FormJournalEntryOpen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(848, 469)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelBottomButtons)
        Me.Controls.Add(Me.SplitterTop)
        Me.Controls.Add(Me.GroupBoxInterventions)
        Me.Controls.Add(Me.PanelTop)
        Me.KeyPreview = True
        Me.Name = "FormJournalEntryOpen"
        Me.Text = "FormJournalTestLayout"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelBottomButtons.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.GroupBoxPanel1.ResumeLayout(False)
        Me.GroupBoxNotes.ResumeLayout(False)
        Me.PanelNoteInput.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
