Partial Public Class ControlAdminWaitCategoryEdit
    Inherits Admin.UI.EditableDataObjectControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents textBoxMaxEntries As PrireRel.Controls.TextBox
    Friend WithEvents label1 As PrireRel.Controls.Label
    Friend WithEvents comboBoxDepartment As PrireRel.Controls.ComboBox
    Friend WithEvents labelDepartment As PrireRel.Controls.Label
    Friend WithEvents textBoxName As PrireRel.Controls.TextBox
    Friend WithEvents labelCategory As PrireRel.Controls.Label
    Friend WithEvents GuiValidator1 As PrireRel.Controls.GUIValidator

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Me.textBoxMaxEntries = New PrireRel.Controls.TextBox()
        Me.label1 = New PrireRel.Controls.Label()
        Me.comboBoxDepartment = New PrireRel.Controls.ComboBox()
        Me.labelDepartment = New PrireRel.Controls.Label()
        Me.textBoxName = New PrireRel.Controls.TextBox()
        Me.labelCategory = New PrireRel.Controls.Label()
        Me.GuiValidator1 = New PrireRel.Controls.GUIValidator(components)
        Me.SuspendLayout()
        '
        'textBoxMaxEntries
        '
        Me.textBoxMaxEntries.Font = New System.Drawing.Font("Verdana", 8)
        Me.textBoxMaxEntries.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GuiValidator1.SetHandleTextChanged(Me.textBoxMaxEntries, True)
        Me.GuiValidator1.SetIsBlankAllowed(Me.textBoxMaxEntries, False)
        Me.GuiValidator1.SetIsNumber(Me.textBoxMaxEntries, True)
        Me.textBoxMaxEntries.Location = New System.Drawing.Point(100, 62)
        Me.textBoxMaxEntries.MaxLength = 9
        Me.textBoxMaxEntries.Name = "textBoxMaxEntries"
        Me.textBoxMaxEntries.Size = New System.Drawing.Size(72, 20)
        Me.textBoxMaxEntries.TabIndex = 15
        Me.textBoxMaxEntries.Text = "999999999"
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Verdana", 8)
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.label1.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
        Me.label1.Location = New System.Drawing.Point(12, 62)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(80, 16)
        Me.label1.TabIndex = 17
        Me.label1.Text = "Max antal"
        '
        'comboBoxDepartment
        '
        Me.comboBoxDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxDepartment.Font = New System.Drawing.Font("Verdana", 8)
        Me.comboBoxDepartment.Location = New System.Drawing.Point(100, 38)
        Me.comboBoxDepartment.Name = "comboBoxDepartment"
        Me.comboBoxDepartment.Size = New System.Drawing.Size(264, 21)
        Me.comboBoxDepartment.TabIndex = 14
        '
        'labelDepartment
        '
        Me.labelDepartment.BackColor = System.Drawing.Color.Transparent
        Me.labelDepartment.Font = New System.Drawing.Font("Verdana", 8)
        Me.labelDepartment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.labelDepartment.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
        Me.labelDepartment.Location = New System.Drawing.Point(12, 38)
        Me.labelDepartment.Name = "labelDepartment"
        Me.labelDepartment.Size = New System.Drawing.Size(80, 16)
        Me.labelDepartment.TabIndex = 16
        Me.labelDepartment.Text = "Afdeling"
        '
        'textBoxName
        '
        Me.textBoxName.Font = New System.Drawing.Font("Verdana", 8)
        Me.textBoxName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GuiValidator1.SetHandleTextChanged(Me.textBoxName, True)
        Me.GuiValidator1.SetIsBlankAllowed(Me.textBoxName, False)
        Me.textBoxName.Location = New System.Drawing.Point(100, 14)
        Me.textBoxName.MaxLength = 50
        Me.textBoxName.Name = "textBoxName"
        Me.textBoxName.Size = New System.Drawing.Size(264, 20)
        Me.textBoxName.TabIndex = 12
        Me.textBoxName.Text = ""
        '
        'labelCategory
        '
        Me.labelCategory.BackColor = System.Drawing.Color.Transparent
        Me.labelCategory.Font = New System.Drawing.Font("Verdana", 8)
        Me.labelCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.labelCategory.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
        Me.labelCategory.Location = New System.Drawing.Point(12, 14)
        Me.labelCategory.Name = "labelCategory"
        Me.labelCategory.Size = New System.Drawing.Size(80, 16)
        Me.labelCategory.TabIndex = 13
        Me.labelCategory.Text = "Kategori"
        '
        'GuiValidator1
        '
        Me.GuiValidator1.CurrentState = True
        Me.GuiValidator1.SetFocusOnError = False
        '
        'ControlAdminWaitCategoryEdit
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.textBoxMaxEntries)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.comboBoxDepartment)
        Me.Controls.Add(Me.labelDepartment)
        Me.Controls.Add(Me.textBoxName)
        Me.Controls.Add(Me.labelCategory)
        Me.Name = "ControlAdminWaitCategoryEdit"
        Me.Size = New System.Drawing.Size(376, 94)
        Me.ResumeLayout(False)

    End Sub

End Class
