<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlAdminHealthcare_New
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBox2 As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBox3 As PrireRel.Controls.GroupBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents ListBoxContractDetails As System.Windows.Forms.ListBox
    Friend WithEvents ButtonDeleteContract As PrireRel.Controls.Button
    Friend WithEvents ButtonNewContract As PrireRel.Controls.Button
    Friend WithEvents CListBoxContracts As PrireRel.Controls.CheckedListBox
    Friend WithEvents ControlAdminHealthCareCodes2 As ControlAdminHealthCareCodes
    Friend WithEvents TextBoxPris As PrireRel.Controls.TextBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents Label5 As PrireRel.Controls.Label
    Friend WithEvents DateTimePickerStart As PrireRel.Controls.DateTimePicker
    Friend WithEvents DateTimePickerEnd As PrireRel.Controls.DateTimePicker
    Friend WithEvents ButtonDelete As PrireRel.Controls.Button
    Friend WithEvents ButtonCreate As PrireRel.Controls.Button
    Friend WithEvents ButtonSave As PrireRel.Controls.Button
    Friend WithEvents ListBoxPrices As System.Windows.Forms.ListBox
    Friend WithEvents ButtonContractEdit As PrireRel.Controls.Button
    Friend WithEvents LabelContractName As PrireRel.Controls.Label
    Friend WithEvents Label6 As PrireRel.Controls.Label
    Friend WithEvents LabelExplanation As PrireRel.Controls.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.GroupBox2 = New PrireRel.Controls.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.TextBoxPris = New PrireRel.Controls.TextBox()
        Me.DateTimePickerStart = New PrireRel.Controls.DateTimePicker()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.Label6 = New PrireRel.Controls.Label()
        Me.Label5 = New PrireRel.Controls.Label()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.DateTimePickerEnd = New PrireRel.Controls.DateTimePicker()
        Me.ListBoxPrices = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonSave = New PrireRel.Controls.Button()
        Me.ButtonCreate = New PrireRel.Controls.Button()
        Me.ButtonDelete = New PrireRel.Controls.Button()
        Me.GroupBox3 = New PrireRel.Controls.GroupBox()
        Me.LabelContractName = New PrireRel.Controls.Label()
        Me.ButtonContractEdit = New PrireRel.Controls.Button()
        Me.ListBoxContractDetails = New System.Windows.Forms.ListBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.ButtonDeleteContract = New PrireRel.Controls.Button()
        Me.ButtonNewContract = New PrireRel.Controls.Button()
        Me.CListBoxContracts = New PrireRel.Controls.CheckedListBox()
        Me.LabelExplanation = New PrireRel.Controls.Label()
        Me.ControlAdminHealthCareCodes2 = New PrireRel.CybeTor.ControlAdminHealthCareCodes()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.ControlAdminHealthCareCodes2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 328)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Afregningskoder"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.ListBoxPrices)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 328)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 176)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Priser for "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBoxPris)
        Me.Panel1.Controls.Add(Me.DateTimePickerStart)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.DateTimePickerEnd)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(198, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(398, 107)
        Me.Panel1.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Periode-start"
        '
        'TextBoxPris
        '
        Me.TextBoxPris.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPris.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxPris.Location = New System.Drawing.Point(83, 67)
        Me.TextBoxPris.Name = "TextBoxPris"
        Me.TextBoxPris.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxPris.TabIndex = 6
        '
        'DateTimePickerStart
        '
        Me.DateTimePickerStart.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerStart.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerStart.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerStart.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerStart.Location = New System.Drawing.Point(83, 3)
        Me.DateTimePickerStart.Name = "DateTimePickerStart"
        Me.DateTimePickerStart.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePickerStart.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerStart.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(179, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "kr, excl moms"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label6.Location = New System.Drawing.Point(251, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 54)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Alle prisintervaller skal have unik startdato"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Periode-slut"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Pris"
        '
        'DateTimePickerEnd
        '
        Me.DateTimePickerEnd.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerEnd.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerEnd.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerEnd.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerEnd.Location = New System.Drawing.Point(83, 35)
        Me.DateTimePickerEnd.Name = "DateTimePickerEnd"
        Me.DateTimePickerEnd.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePickerEnd.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerEnd.TabIndex = 4
        '
        'ListBoxPrices
        '
        Me.ListBoxPrices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxPrices.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListBoxPrices.Location = New System.Drawing.Point(4, 19)
        Me.ListBoxPrices.Name = "ListBoxPrices"
        Me.ListBoxPrices.Size = New System.Drawing.Size(194, 106)
        Me.ListBoxPrices.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonSave)
        Me.Panel2.Controls.Add(Me.ButtonCreate)
        Me.Panel2.Controls.Add(Me.ButtonDelete)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(4, 126)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(592, 44)
        Me.Panel2.TabIndex = 13
        '
        'ButtonSave
        '
        Me.ButtonSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.Location = New System.Drawing.Point(282, 12)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(128, 20)
        Me.ButtonSave.TabIndex = 10
        Me.ButtonSave.Text = "&Gem"
        Me.ButtonSave.UseVisualStyleBackColor = False
        '
        'ButtonCreate
        '
        Me.ButtonCreate.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreate.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCreate.Enabled = False
        Me.ButtonCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCreate.Location = New System.Drawing.Point(10, 12)
        Me.ButtonCreate.Name = "ButtonCreate"
        Me.ButtonCreate.Size = New System.Drawing.Size(128, 20)
        Me.ButtonCreate.TabIndex = 8
        Me.ButtonCreate.Text = "&Opret ny"
        Me.ButtonCreate.UseVisualStyleBackColor = False
        '
        'ButtonDelete
        '
        Me.ButtonDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDelete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDelete.Enabled = False
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDelete.Location = New System.Drawing.Point(146, 12)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(128, 20)
        Me.ButtonDelete.TabIndex = 9
        Me.ButtonDelete.Text = "&Slet markeret linie"
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.ListBoxContractDetails)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox3.Location = New System.Drawing.Point(600, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 504)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Behandlingsaftaler"
        '
        'LabelContractName
        '
        Me.LabelContractName.BackColor = System.Drawing.Color.Transparent
        Me.LabelContractName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelContractName.Location = New System.Drawing.Point(5, 171)
        Me.LabelContractName.Name = "LabelContractName"
        Me.LabelContractName.Size = New System.Drawing.Size(128, 16)
        Me.LabelContractName.TabIndex = 5
        Me.LabelContractName.Text = "Fritvalgsordning"
        '
        'ButtonContractEdit
        '
        Me.ButtonContractEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonContractEdit.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonContractEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonContractEdit.Location = New System.Drawing.Point(141, 115)
        Me.ButtonContractEdit.Name = "ButtonContractEdit"
        Me.ButtonContractEdit.Size = New System.Drawing.Size(64, 20)
        Me.ButtonContractEdit.TabIndex = 3
        Me.ButtonContractEdit.Text = "Ret"
        Me.ButtonContractEdit.UseVisualStyleBackColor = False
        '
        'ListBoxContractDetails
        '
        Me.ListBoxContractDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxContractDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxContractDetails.Location = New System.Drawing.Point(4, 209)
        Me.ListBoxContractDetails.Name = "ListBoxContractDetails"
        Me.ListBoxContractDetails.Size = New System.Drawing.Size(208, 288)
        Me.ListBoxContractDetails.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(5, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 48)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Alle afregningskoder i behandlingsaftale "
        '
        'ButtonDeleteContract
        '
        Me.ButtonDeleteContract.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDeleteContract.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDeleteContract.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeleteContract.Location = New System.Drawing.Point(73, 115)
        Me.ButtonDeleteContract.Name = "ButtonDeleteContract"
        Me.ButtonDeleteContract.Size = New System.Drawing.Size(64, 20)
        Me.ButtonDeleteContract.TabIndex = 2
        Me.ButtonDeleteContract.Text = "Slet"
        Me.ButtonDeleteContract.UseVisualStyleBackColor = False
        '
        'ButtonNewContract
        '
        Me.ButtonNewContract.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNewContract.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNewContract.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNewContract.Location = New System.Drawing.Point(5, 115)
        Me.ButtonNewContract.Name = "ButtonNewContract"
        Me.ButtonNewContract.Size = New System.Drawing.Size(64, 20)
        Me.ButtonNewContract.TabIndex = 1
        Me.ButtonNewContract.Text = "Ny"
        Me.ButtonNewContract.UseVisualStyleBackColor = False
        '
        'CListBoxContracts
        '
        Me.CListBoxContracts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CListBoxContracts.Dock = System.Windows.Forms.DockStyle.Top
        Me.CListBoxContracts.Items.AddRange(New Object() {"Ungdomstilbud", "Fritvalgsordning"})
        Me.CListBoxContracts.Location = New System.Drawing.Point(0, 0)
        Me.CListBoxContracts.Name = "CListBoxContracts"
        Me.CListBoxContracts.Size = New System.Drawing.Size(208, 92)
        Me.CListBoxContracts.TabIndex = 0
        '
        'LabelExplanation
        '
        Me.LabelExplanation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelExplanation.BackColor = System.Drawing.Color.Transparent
        Me.LabelExplanation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelExplanation.Location = New System.Drawing.Point(3, 99)
        Me.LabelExplanation.Name = "LabelExplanation"
        Me.LabelExplanation.Size = New System.Drawing.Size(208, 16)
        Me.LabelExplanation.TabIndex = 7
        '
        'ControlAdminHealthCareCodes2
        '
        Me.ControlAdminHealthCareCodes2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ControlAdminHealthCareCodes2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlAdminHealthCareCodes2.Location = New System.Drawing.Point(4, 19)
        Me.ControlAdminHealthCareCodes2.Name = "ControlAdminHealthCareCodes2"
        Me.ControlAdminHealthCareCodes2.Size = New System.Drawing.Size(592, 303)
        Me.ControlAdminHealthCareCodes2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CListBoxContracts)
        Me.Panel3.Controls.Add(Me.LabelContractName)
        Me.Panel3.Controls.Add(Me.LabelExplanation)
        Me.Panel3.Controls.Add(Me.ButtonContractEdit)
        Me.Panel3.Controls.Add(Me.ButtonNewContract)
        Me.Panel3.Controls.Add(Me.ButtonDeleteContract)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(4, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(208, 190)
        Me.Panel3.TabIndex = 8
        '
        'ControlAdminHealthcare_New
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "ControlAdminHealthcare_New"
        Me.Size = New System.Drawing.Size(816, 504)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
