<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsOffice
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox11 As PrireRel.Controls.GroupBox
    Friend WithEvents Label14 As PrireRel.Controls.Label
    Friend WithEvents TextBoxMailMergeSeperator As PrireRel.Controls.TextBox
    Friend WithEvents GroupBoxMerge As PrireRel.Controls.GroupBox
    Friend WithEvents TextBoxMergeFileName As PrireRel.Controls.TextBox
    Friend WithEvents GroupBoxCopyMacroTemplate As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBoxMacroGuide As PrireRel.Controls.GroupBox
    Friend WithEvents LabelMacroGuide As PrireRel.Controls.Label
    Friend WithEvents ButtonCopyOfficeTemplateTo As PrireRel.Controls.Button
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents RadioButtonLotusSuite As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonMSOffice As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
	    Me.GroupBox11 = New PrireRel.Controls.GroupBox()
	    Me.Label14 = New PrireRel.Controls.Label()
	    Me.TextBoxMailMergeSeperator = New PrireRel.Controls.TextBox()
	    Me.GroupBoxMerge = New PrireRel.Controls.GroupBox()
	    Me.TextBoxMergeFileName = New PrireRel.Controls.TextBox()
	    Me.GroupBoxCopyMacroTemplate = New PrireRel.Controls.GroupBox()
	    Me.GroupBoxMacroGuide = New PrireRel.Controls.GroupBox()
	    Me.LabelMacroGuide = New PrireRel.Controls.Label()
	    Me.ButtonCopyOfficeTemplateTo = New PrireRel.Controls.Button()
	    Me.GroupBox1 = New PrireRel.Controls.GroupBox()
	    Me.RadioButtonLotusSuite = New System.Windows.Forms.RadioButton()
	    Me.RadioButtonMSOffice = New System.Windows.Forms.RadioButton()
	    Me.GroupBox11.SuspendLayout
	    Me.GroupBoxMerge.SuspendLayout
	    Me.GroupBoxCopyMacroTemplate.SuspendLayout
	    Me.GroupBoxMacroGuide.SuspendLayout
	    Me.GroupBox1.SuspendLayout
	    Me.SuspendLayout
	    '
	    'GroupBox11
	    '
	    Me.GroupBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(253,Byte),Integer))
	    Me.GroupBox11.Controls.Add(Me.Label14)
	    Me.GroupBox11.Controls.Add(Me.TextBoxMailMergeSeperator)
	    Me.GroupBox11.Location = New System.Drawing.Point(0, 260)
	    Me.GroupBox11.Name = "GroupBox11"
	    Me.GroupBox11.Size = New System.Drawing.Size(424, 65)
	    Me.GroupBox11.TabIndex = 11
	    Me.GroupBox11.TabStop = false
	    Me.GroupBox11.Text = "Brevfletnings separator (kun Microsoft Office)"
	    '
	    'Label14
	    '
	    Me.Label14.BackColor = System.Drawing.Color.Transparent
	    Me.Label14.Font = New System.Drawing.Font("Verdana", 8!)
	    Me.Label14.Location = New System.Drawing.Point(8, 32)
	    Me.Label14.Name = "Label14"
	    Me.Label14.Size = New System.Drawing.Size(168, 18)
	    Me.Label14.TabIndex = 0
	    Me.Label14.Text = "Brug følgende felt-seperator:"
	    '
	    'TextBoxMailMergeSeperator
	    '
	    Me.TextBoxMailMergeSeperator.Location = New System.Drawing.Point(182, 28)
	    Me.TextBoxMailMergeSeperator.Name = "TextBoxMailMergeSeperator"
	    Me.TextBoxMailMergeSeperator.Size = New System.Drawing.Size(32, 20)
	    Me.TextBoxMailMergeSeperator.TabIndex = 9
	    Me.TextBoxMailMergeSeperator.Text = "TextBox1"
	    '
	    'GroupBoxMerge
	    '
	    Me.GroupBoxMerge.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(253,Byte),Integer))
	    Me.GroupBoxMerge.Controls.Add(Me.TextBoxMergeFileName)
	    Me.GroupBoxMerge.Location = New System.Drawing.Point(0, 204)
	    Me.GroupBoxMerge.Name = "GroupBoxMerge"
	    Me.GroupBoxMerge.Size = New System.Drawing.Size(424, 76)
	    Me.GroupBoxMerge.TabIndex = 10
	    Me.GroupBoxMerge.TabStop = false
	    Me.GroupBoxMerge.Text = "Brevfletning"
	    Me.GroupBoxMerge.Visible = false
	    '
	    'TextBoxMergeFileName
	    '
	    Me.TextBoxMergeFileName.Location = New System.Drawing.Point(8, 24)
	    Me.TextBoxMergeFileName.Name = "TextBoxMergeFileName"
	    Me.TextBoxMergeFileName.Size = New System.Drawing.Size(312, 20)
	    Me.TextBoxMergeFileName.TabIndex = 0
	    Me.TextBoxMergeFileName.Text = ""
	    '
	    'GroupBoxCopyMacroTemplate
	    '
	    Me.GroupBoxCopyMacroTemplate.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(253,Byte),Integer))
	    Me.GroupBoxCopyMacroTemplate.Controls.Add(Me.GroupBoxMacroGuide)
	    Me.GroupBoxCopyMacroTemplate.Controls.Add(Me.ButtonCopyOfficeTemplateTo)
	    Me.GroupBoxCopyMacroTemplate.Controls.Add(Me.GroupBox1)
	    Me.GroupBoxCopyMacroTemplate.Dock = System.Windows.Forms.DockStyle.Top
	    Me.GroupBoxCopyMacroTemplate.Location = New System.Drawing.Point(0, 0)
	    Me.GroupBoxCopyMacroTemplate.Name = "GroupBoxCopyMacroTemplate"
	    Me.GroupBoxCopyMacroTemplate.Size = New System.Drawing.Size(424, 224)
	    Me.GroupBoxCopyMacroTemplate.TabIndex = 9
	    Me.GroupBoxCopyMacroTemplate.TabStop = false
	    Me.GroupBoxCopyMacroTemplate.Text = "Kopier makro template"
	    '
	    'GroupBoxMacroGuide
	    '
	    Me.GroupBoxMacroGuide.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(253,Byte),Integer))
	    Me.GroupBoxMacroGuide.Controls.Add(Me.LabelMacroGuide)
	    Me.GroupBoxMacroGuide.Location = New System.Drawing.Point(8, 120)
	    Me.GroupBoxMacroGuide.Name = "GroupBoxMacroGuide"
	    Me.GroupBoxMacroGuide.Size = New System.Drawing.Size(392, 65)
	    Me.GroupBoxMacroGuide.TabIndex = 7
	    Me.GroupBoxMacroGuide.TabStop = false
	    Me.GroupBoxMacroGuide.Text = "Vejledning"
	    '
	    'LabelMacroGuide
	    '
	    Me.LabelMacroGuide.BackColor = System.Drawing.Color.Transparent
	    Me.LabelMacroGuide.Font = New System.Drawing.Font("Verdana", 8!)
	    Me.LabelMacroGuide.Location = New System.Drawing.Point(8, 28)
	    Me.LabelMacroGuide.Name = "LabelMacroGuide"
	    Me.LabelMacroGuide.Size = New System.Drawing.Size(384, 18)
	    Me.LabelMacroGuide.TabIndex = 0
	    Me.LabelMacroGuide.Text = "Placeres i '?:\Programmer\Microsoft Office\Office\StartUp' folderen."
	    '
	    'ButtonCopyOfficeTemplateTo
	    '
	    Me.ButtonCopyOfficeTemplateTo.Cursor = System.Windows.Forms.Cursors.Hand
	    Me.ButtonCopyOfficeTemplateTo.DialogResult = System.Windows.Forms.DialogResult.None
	    Me.ButtonCopyOfficeTemplateTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
	    Me.ButtonCopyOfficeTemplateTo.Location = New System.Drawing.Point(264, 83)
	    Me.ButtonCopyOfficeTemplateTo.Name = "ButtonCopyOfficeTemplateTo"
	    Me.ButtonCopyOfficeTemplateTo.Size = New System.Drawing.Size(136, 20)
	    Me.ButtonCopyOfficeTemplateTo.TabIndex = 6
	    Me.ButtonCopyOfficeTemplateTo.Text = "&Kopier til kontorpakke"
	    '
	    'GroupBox1
	    '
	    Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(253,Byte),Integer))
	    Me.GroupBox1.Controls.Add(Me.RadioButtonLotusSuite)
	    Me.GroupBox1.Controls.Add(Me.RadioButtonMSOffice)
	    Me.GroupBox1.Location = New System.Drawing.Point(8, 28)
	    Me.GroupBox1.Name = "GroupBox1"
	    Me.GroupBox1.Size = New System.Drawing.Size(168, 83)
	    Me.GroupBox1.TabIndex = 2
	    Me.GroupBox1.TabStop = false
	    Me.GroupBox1.Text = "Kontorpakke"
	    '
	    'RadioButtonLotusSuite
	    '
	    Me.RadioButtonLotusSuite.Enabled = false
	    Me.RadioButtonLotusSuite.Location = New System.Drawing.Point(8, 46)
	    Me.RadioButtonLotusSuite.Name = "RadioButtonLotusSuite"
	    Me.RadioButtonLotusSuite.Size = New System.Drawing.Size(128, 28)
	    Me.RadioButtonLotusSuite.TabIndex = 3
	    Me.RadioButtonLotusSuite.Text = "Lotus SmartSuite"
	    '
	    'RadioButtonMSOffice
	    '
	    Me.RadioButtonMSOffice.Checked = true
	    Me.RadioButtonMSOffice.Location = New System.Drawing.Point(8, 19)
	    Me.RadioButtonMSOffice.Name = "RadioButtonMSOffice"
	    Me.RadioButtonMSOffice.Size = New System.Drawing.Size(128, 27)
	    Me.RadioButtonMSOffice.TabIndex = 2
	    Me.RadioButtonMSOffice.TabStop = true
	    Me.RadioButtonMSOffice.Text = "Microsoft Office"
	    '
	    'ControlSettingsOffice
	    '
	    Me.BackColor = System.Drawing.Color.White
	    Me.Controls.Add(Me.GroupBox11)
	    Me.Controls.Add(Me.GroupBoxMerge)
	    Me.Controls.Add(Me.GroupBoxCopyMacroTemplate)
	    Me.Name = "ControlSettingsOffice"
	    Me.Size = New System.Drawing.Size(424, 408)
	    Me.GroupBox11.ResumeLayout(false)
	    Me.GroupBoxMerge.ResumeLayout(false)
	    Me.GroupBoxCopyMacroTemplate.ResumeLayout(false)
	    Me.GroupBoxMacroGuide.ResumeLayout(false)
	    Me.GroupBox1.ResumeLayout(false)
	    Me.ResumeLayout(false)

End Sub
End Class
