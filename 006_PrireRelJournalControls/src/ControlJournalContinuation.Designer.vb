<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlJournalContinuation
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControlKontinuation As PrireRel.Controls.TabControl
    Friend WithEvents TabPageContinuation As System.Windows.Forms.TabPage
    Friend WithEvents TabPageFreeText As System.Windows.Forms.TabPage
    Public WithEvents TextBoxJournalLinesFreeText As PrireRel.Controls.TextBox
    Friend WithEvents GroupBoxContinuation As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBoxInput As PrireRel.Controls.GroupBox
    Friend WithEvents PanelParser As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ButtonStdText As PrireRel.Controls.Button
    Friend WithEvents ButtonTerms As PrireRel.Controls.Button
    Friend WithEvents ButtonCheck As PrireRel.Controls.Button
    Friend WithEvents ButtonOK As PrireRel.Controls.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxContinuation = New PrireRel.Controls.GroupBox()
        Me.TabControlKontinuation = New PrireRel.Controls.TabControl()
        Me.TabPageContinuation = New System.Windows.Forms.TabPage()
        Me.TabPageFreeText = New System.Windows.Forms.TabPage()
        Me.TextBoxJournalLinesFreeText = New PrireRel.Controls.TextBox()
        Me.GroupBoxInput = New PrireRel.Controls.GroupBox()
        Me.PanelParser = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ButtonStdText = New PrireRel.Controls.Button()
        Me.ButtonTerms = New PrireRel.Controls.Button()
        Me.ButtonCheck = New PrireRel.Controls.Button()
        Me.ButtonOK = New PrireRel.Controls.Button()
        Me.GroupBoxContinuation.SuspendLayout()
        Me.TabControlKontinuation.SuspendLayout()
        Me.TabPageFreeText.SuspendLayout()
        Me.GroupBoxInput.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxContinuation
        '
        Me.GroupBoxContinuation.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxContinuation.Controls.Add(Me.TabControlKontinuation)
        Me.GroupBoxContinuation.Controls.Add(Me.GroupBoxInput)
        Me.GroupBoxContinuation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxContinuation.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxContinuation.Name = "GroupBoxContinuation"
        Me.GroupBoxContinuation.Size = New System.Drawing.Size(720, 304)
        Me.GroupBoxContinuation.TabIndex = 0
        Me.GroupBoxContinuation.TabStop = False
        Me.GroupBoxContinuation.Text = "Kon&tinuation"
        '
        'TabControlKontinuation
        '
        Me.TabControlKontinuation.AllowCloseTabs = False
        Me.TabControlKontinuation.AllowTabReordering = False
        Me.TabControlKontinuation.Controls.Add(Me.TabPageContinuation)
        Me.TabControlKontinuation.Controls.Add(Me.TabPageFreeText)
        Me.TabControlKontinuation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlKontinuation.Location = New System.Drawing.Point(4, 19)
        Me.TabControlKontinuation.Name = "TabControlKontinuation"
        Me.TabControlKontinuation.SelectedIndex = 0
        Me.TabControlKontinuation.Size = New System.Drawing.Size(712, 183)
        Me.TabControlKontinuation.TabIndex = 47
        '
        'TabPageContinuation
        '
        Me.TabPageContinuation.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageContinuation.Location = New System.Drawing.Point(4, 25)
        Me.TabPageContinuation.Name = "TabPageContinuation"
        Me.TabPageContinuation.Size = New System.Drawing.Size(704, 154)
        Me.TabPageContinuation.TabIndex = 0
        Me.TabPageContinuation.Text = "Kontinuation"
        '
        'TabPageFreeText
        '
        Me.TabPageFreeText.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageFreeText.Controls.Add(Me.TextBoxJournalLinesFreeText)
        Me.TabPageFreeText.Location = New System.Drawing.Point(4, 25)
        Me.TabPageFreeText.Name = "TabPageFreeText"
        Me.TabPageFreeText.Size = New System.Drawing.Size(704, 154)
        Me.TabPageFreeText.TabIndex = 1
        Me.TabPageFreeText.Text = "Input-log"
        Me.TabPageFreeText.Visible = False
        '
        'TextBoxJournalLinesFreeText
        '
        Me.TextBoxJournalLinesFreeText.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TextBoxJournalLinesFreeText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxJournalLinesFreeText.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxJournalLinesFreeText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxJournalLinesFreeText.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxJournalLinesFreeText.Multiline = True
        Me.TextBoxJournalLinesFreeText.Name = "TextBoxJournalLinesFreeText"
        Me.TextBoxJournalLinesFreeText.ReadOnly = True
        Me.TextBoxJournalLinesFreeText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxJournalLinesFreeText.Size = New System.Drawing.Size(704, 154)
        Me.TextBoxJournalLinesFreeText.TabIndex = 0
        Me.TextBoxJournalLinesFreeText.Text = ""
        '
        'GroupBoxInput
        '
        Me.GroupBoxInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxInput.Controls.Add(Me.PanelParser)
        Me.GroupBoxInput.Controls.Add(Me.Panel3)
        Me.GroupBoxInput.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBoxInput.Location = New System.Drawing.Point(4, 202)
        Me.GroupBoxInput.Name = "GroupBoxInput"
        Me.GroupBoxInput.Size = New System.Drawing.Size(712, 96)
        Me.GroupBoxInput.TabIndex = 48
        Me.GroupBoxInput.TabStop = False
        Me.GroupBoxInput.Text = "I&nput"
        '
        'PanelParser
        '
        Me.PanelParser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelParser.Location = New System.Drawing.Point(4, 19)
        Me.PanelParser.Name = "PanelParser"
        Me.PanelParser.Size = New System.Drawing.Size(624, 71)
        Me.PanelParser.TabIndex = 0
        Me.PanelParser.TabStop = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ButtonStdText)
        Me.Panel3.Controls.Add(Me.ButtonTerms)
        Me.Panel3.Controls.Add(Me.ButtonCheck)
        Me.Panel3.Controls.Add(Me.ButtonOK)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(628, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(80, 71)
        Me.Panel3.TabIndex = 5
        '
        'ButtonStdText
        '
        Me.ButtonStdText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonStdText.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonStdText.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonStdText.Location = New System.Drawing.Point(46, 2)
        Me.ButtonStdText.Name = "ButtonStdText"
        Me.ButtonStdText.Size = New System.Drawing.Size(30, 20)
        Me.ButtonStdText.TabIndex = 5
        Me.ButtonStdText.Text = "St&d"
        '
        'ButtonTerms
        '
        Me.ButtonTerms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTerms.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonTerms.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonTerms.Location = New System.Drawing.Point(5, 50)
        Me.ButtonTerms.Name = "ButtonTerms"
        Me.ButtonTerms.Size = New System.Drawing.Size(72, 20)
        Me.ButtonTerms.TabIndex = 4
        Me.ButtonTerms.Text = "&Begreber"
        '
        'ButtonCheck
        '
        Me.ButtonCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCheck.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCheck.Location = New System.Drawing.Point(5, 26)
        Me.ButtonCheck.Name = "ButtonCheck"
        Me.ButtonCheck.Size = New System.Drawing.Size(72, 20)
        Me.ButtonCheck.TabIndex = 3
        Me.ButtonCheck.Text = "C&heck"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonOK.Location = New System.Drawing.Point(5, 2)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(35, 20)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "&Gem"
        '
        'ControlJournalContinuation
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.GroupBoxContinuation)
        Me.Name = "ControlJournalContinuation"
        Me.Size = New System.Drawing.Size(720, 304)
        Me.GroupBoxContinuation.ResumeLayout(False)
        Me.TabControlKontinuation.ResumeLayout(False)
        Me.TabPageFreeText.ResumeLayout(False)
        Me.GroupBoxInput.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
