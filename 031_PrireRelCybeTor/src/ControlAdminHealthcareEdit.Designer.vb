Partial Class ControlAdminHealthcareEdit
    Inherits PrireRel.CybeTor.Admin.UI.EditableDataObjectControl

    'UserControl overrides dispose to clean up the component list.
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCode As PrireRel.Controls.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxGroup As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxName As PrireRel.Controls.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSpecial As PrireRel.Controls.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxCode = New PrireRel.Controls.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxGroup = New PrireRel.Controls.TextBox()
        Me.TextBoxName = New PrireRel.Controls.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxSpecial = New PrireRel.Controls.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Afregningskode"
        '
        'TextBoxCode
        '
        Me.TextBoxCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxCode.Location = New System.Drawing.Point(128, 8)
        Me.TextBoxCode.Name = "TextBoxCode"
        Me.TextBoxCode.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxCode.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Dækningsgruppe"
        '
        'TextBoxGroup
        '
        Me.TextBoxGroup.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxGroup.Location = New System.Drawing.Point(128, 32)
        Me.TextBoxGroup.Name = "TextBoxGroup"
        Me.TextBoxGroup.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxGroup.TabIndex = 3
        '
        'TextBoxName
        '
        Me.TextBoxName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxName.Location = New System.Drawing.Point(8, 96)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(240, 20)
        Me.TextBoxName.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Navn"
        '
        'ComboBoxSpecial
        '
        Me.ComboBoxSpecial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSpecial.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxSpecial.Location = New System.Drawing.Point(128, 56)
        Me.ComboBoxSpecial.Name = "ComboBoxSpecial"
        Me.ComboBoxSpecial.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxSpecial.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 24)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Specialbehandling"
        '
        'ControlAdminHealthcareEdit
        '
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxSpecial)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxGroup)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxCode)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ControlAdminHealthcareEdit"
        Me.Size = New System.Drawing.Size(256, 216)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
