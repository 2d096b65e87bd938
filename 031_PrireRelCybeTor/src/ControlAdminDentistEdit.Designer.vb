Partial Class ControlAdminDentistEdit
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

    Friend WithEvents TextBoxJobTitle As PrireRel.Controls.TextBox
    Friend WithEvents LabelJobTitle As PrireRel.Controls.Label
    Friend WithEvents LabelEdiPassword As PrireRel.Controls.Label
    Friend WithEvents TextBoxEdiPassword As PrireRel.Controls.TextBox
    Friend WithEvents LabelEdiLogin As PrireRel.Controls.Label
    Friend WithEvents TextBoxEdiLogin As PrireRel.Controls.TextBox
    Friend WithEvents LabelCpr As PrireRel.Controls.Label
    Friend WithEvents TextBoxCpr As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxName As PrireRel.Controls.TextBox
    Friend WithEvents LabelName As PrireRel.Controls.Label
    Friend WithEvents LabelId As PrireRel.Controls.Label
    Friend WithEvents TextBoxId As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxInitials As PrireRel.Controls.TextBox
    Friend WithEvents LabelInitials As PrireRel.Controls.Label
    Friend WithEvents CheckedListBoxClinics As System.Windows.Forms.CheckedListBox
    Friend WithEvents LabelClinics As PrireRel.Controls.Label
    Friend WithEvents TextBoxLoginId As PrireRel.Controls.TextBox
    Friend WithEvents LabelLoginId As PrireRel.Controls.Label
    Friend WithEvents LabelType As PrireRel.Controls.Label
    Friend WithEvents CheckBoxIsActive As PrireRel.Controls.CheckBox
    Friend WithEvents LabelCurrentClinics As PrireRel.Controls.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ComboBoxType As PrireRel.Controls.ComboBox
    Friend WithEvents TextBoxAuthorizationId As PrireRel.Controls.TextBox
    Friend WithEvents ButtonCreateAutID As PrireRel.Controls.Button
    Friend WithEvents CheckBoxAB As PrireRel.Controls.CheckBox
    Friend WithEvents LabelAuthorizationId As PrireRel.Controls.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LabelName = New PrireRel.Controls.Label
        Me.TextBoxName = New PrireRel.Controls.TextBox
        Me.LabelId = New PrireRel.Controls.Label
        Me.TextBoxId = New PrireRel.Controls.TextBox
        Me.TextBoxInitials = New PrireRel.Controls.TextBox
        Me.LabelInitials = New PrireRel.Controls.Label
        Me.CheckedListBoxClinics = New System.Windows.Forms.CheckedListBox
        Me.LabelClinics = New PrireRel.Controls.Label
        Me.TextBoxLoginId = New PrireRel.Controls.TextBox
        Me.LabelLoginId = New PrireRel.Controls.Label
        Me.LabelType = New PrireRel.Controls.Label
        Me.CheckBoxIsActive = New PrireRel.Controls.CheckBox
        Me.LabelCurrentClinics = New PrireRel.Controls.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ComboBoxType = New PrireRel.Controls.ComboBox
        Me.TextBoxAuthorizationId = New PrireRel.Controls.TextBox
        Me.LabelAuthorizationId = New PrireRel.Controls.Label
        Me.ButtonCreateAutID = New PrireRel.Controls.Button
        Me.CheckBoxAB = New PrireRel.Controls.CheckBox
        Me.LabelJobTitle = New PrireRel.Controls.Label
        Me.TextBoxJobTitle = New PrireRel.Controls.TextBox
        Me.LabelEdiLogin = New PrireRel.Controls.Label
        Me.TextBoxEdiLogin = New PrireRel.Controls.TextBox
        Me.LabelEdiPassword = New PrireRel.Controls.Label
        Me.TextBoxEdiPassword = New PrireRel.Controls.TextBox
        Me.LabelCpr = New PrireRel.Controls.Label
        Me.TextBoxCpr = New PrireRel.Controls.TextBox
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.BackColor = System.Drawing.Color.Transparent
        Me.LabelName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelName.Location = New System.Drawing.Point(10, 40)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(104, 24)
        Me.LabelName.TabIndex = 2
        Me.LabelName.Text = "Navn"
        '
        'TextBoxName
        '
        Me.TextBoxName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxName.Location = New System.Drawing.Point(135, 40)
        Me.TextBoxName.MaxLength = 50
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxName.TabIndex = 3
        '
        'LabelId
        '
        Me.LabelId.BackColor = System.Drawing.Color.Transparent
        Me.LabelId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelId.Location = New System.Drawing.Point(10, 16)
        Me.LabelId.Name = "LabelId"
        Me.LabelId.Size = New System.Drawing.Size(104, 24)
        Me.LabelId.TabIndex = 0
        Me.LabelId.Text = "ID"
        '
        'TextBoxId
        '
        Me.TextBoxId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxId.Location = New System.Drawing.Point(135, 14)
        Me.TextBoxId.Name = "TextBoxId"
        Me.TextBoxId.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxId.TabIndex = 1
        '
        'TextBoxInitials
        '
        Me.TextBoxInitials.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxInitials.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxInitials.Location = New System.Drawing.Point(135, 66)
        Me.TextBoxInitials.MaxLength = 10
        Me.TextBoxInitials.Name = "TextBoxInitials"
        Me.TextBoxInitials.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxInitials.TabIndex = 5
        '
        'LabelInitials
        '
        Me.LabelInitials.BackColor = System.Drawing.Color.Transparent
        Me.LabelInitials.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelInitials.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelInitials.Location = New System.Drawing.Point(10, 68)
        Me.LabelInitials.Name = "LabelInitials"
        Me.LabelInitials.Size = New System.Drawing.Size(104, 24)
        Me.LabelInitials.TabIndex = 4
        Me.LabelInitials.Text = "Initialer"
        '
        'CheckedListBoxClinics
        '
        Me.CheckedListBoxClinics.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBoxClinics.Location = New System.Drawing.Point(9, 384)
        Me.CheckedListBoxClinics.Name = "CheckedListBoxClinics"
        Me.CheckedListBoxClinics.Size = New System.Drawing.Size(280, 184)
        Me.CheckedListBoxClinics.TabIndex = 15
        '
        'LabelClinics
        '
        Me.LabelClinics.BackColor = System.Drawing.Color.Transparent
        Me.LabelClinics.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelClinics.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelClinics.Location = New System.Drawing.Point(10, 341)
        Me.LabelClinics.Name = "LabelClinics"
        Me.LabelClinics.Size = New System.Drawing.Size(128, 16)
        Me.LabelClinics.TabIndex = 13
        Me.LabelClinics.Text = "Tilknyttede klinikker :"
        '
        'TextBoxLoginId
        '
        Me.TextBoxLoginId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxLoginId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxLoginId.Location = New System.Drawing.Point(135, 119)
        Me.TextBoxLoginId.MaxLength = 50
        Me.TextBoxLoginId.Name = "TextBoxLoginId"
        Me.TextBoxLoginId.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxLoginId.TabIndex = 7
        '
        'LabelLoginId
        '
        Me.LabelLoginId.BackColor = System.Drawing.Color.Transparent
        Me.LabelLoginId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelLoginId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelLoginId.Location = New System.Drawing.Point(10, 121)
        Me.LabelLoginId.Name = "LabelLoginId"
        Me.LabelLoginId.Size = New System.Drawing.Size(104, 20)
        Me.LabelLoginId.TabIndex = 6
        Me.LabelLoginId.Text = "Login ID"
        '
        'LabelType
        '
        Me.LabelType.BackColor = System.Drawing.Color.Transparent
        Me.LabelType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelType.Location = New System.Drawing.Point(10, 147)
        Me.LabelType.Name = "LabelType"
        Me.LabelType.Size = New System.Drawing.Size(104, 24)
        Me.LabelType.TabIndex = 8
        Me.LabelType.Text = "Type"
        '
        'CheckBoxIsActive
        '
        Me.CheckBoxIsActive.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIsActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxIsActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIsActive.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIsActive.Location = New System.Drawing.Point(8, 244)
        Me.CheckBoxIsActive.Name = "CheckBoxIsActive"
        Me.CheckBoxIsActive.Size = New System.Drawing.Size(138, 24)
        Me.CheckBoxIsActive.TabIndex = 10
        Me.CheckBoxIsActive.Text = "Aktiv"
        Me.CheckBoxIsActive.UseVisualStyleBackColor = False
        '
        'LabelCurrentClinics
        '
        Me.LabelCurrentClinics.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCurrentClinics.BackColor = System.Drawing.Color.Transparent
        Me.LabelCurrentClinics.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelCurrentClinics.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelCurrentClinics.Location = New System.Drawing.Point(138, 341)
        Me.LabelCurrentClinics.Name = "LabelCurrentClinics"
        Me.LabelCurrentClinics.Size = New System.Drawing.Size(314, 37)
        Me.LabelCurrentClinics.TabIndex = 14
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ComboBoxType
        '
        Me.ComboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxType.Location = New System.Drawing.Point(135, 145)
        Me.ComboBoxType.MaxDropDownItems = 25
        Me.ComboBoxType.Name = "ComboBoxType"
        Me.ComboBoxType.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxType.TabIndex = 9
        '
        'TextBoxAuthorizationId
        '
        Me.TextBoxAuthorizationId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAuthorizationId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxAuthorizationId.Location = New System.Drawing.Point(135, 268)
        Me.TextBoxAuthorizationId.MaxLength = 5
        Me.TextBoxAuthorizationId.Name = "TextBoxAuthorizationId"
        Me.TextBoxAuthorizationId.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxAuthorizationId.TabIndex = 12
        '
        'LabelAuthorizationId
        '
        Me.LabelAuthorizationId.BackColor = System.Drawing.Color.Transparent
        Me.LabelAuthorizationId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAuthorizationId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAuthorizationId.Location = New System.Drawing.Point(10, 271)
        Me.LabelAuthorizationId.Name = "LabelAuthorizationId"
        Me.LabelAuthorizationId.Size = New System.Drawing.Size(104, 24)
        Me.LabelAuthorizationId.TabIndex = 11
        Me.LabelAuthorizationId.Text = "Autorisations ID"
        '
        'ButtonCreateAutID
        '
        Me.ButtonCreateAutID.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateAutID.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCreateAutID.Location = New System.Drawing.Point(309, 268)
        Me.ButtonCreateAutID.Name = "ButtonCreateAutID"
        Me.ButtonCreateAutID.Size = New System.Drawing.Size(135, 20)
        Me.ButtonCreateAutID.TabIndex = 16
        Me.ButtonCreateAutID.Text = "Opret erstatnings ID"
        Me.ButtonCreateAutID.UseVisualStyleBackColor = True
        '
        'CheckBoxAB
        '
        Me.CheckBoxAB.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAB.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAB.Location = New System.Drawing.Point(8, 298)
        Me.CheckBoxAB.Name = "CheckBoxAB"
        Me.CheckBoxAB.Size = New System.Drawing.Size(277, 40)
        Me.CheckBoxAB.TabIndex = 17
        Me.CheckBoxAB.Text = "Autorisations-ID er manuelt indtastet (udfyldes automatisk)"
        Me.CheckBoxAB.UseVisualStyleBackColor = False
        '
        'LabelJobTitle
        '
        Me.LabelJobTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelJobTitle.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelJobTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelJobTitle.Location = New System.Drawing.Point(10, 96)
        Me.LabelJobTitle.Name = "LabelJobTitle"
        Me.LabelJobTitle.Size = New System.Drawing.Size(119, 22)
        Me.LabelJobTitle.TabIndex = 18
        Me.LabelJobTitle.Text = "Stillingsbetegnelse"
        '
        'TextBoxJobTitle
        '
        Me.TextBoxJobTitle.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxJobTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxJobTitle.Location = New System.Drawing.Point(135, 94)
        Me.TextBoxJobTitle.MaxLength = 10
        Me.TextBoxJobTitle.Name = "TextBoxJobTitle"
        Me.TextBoxJobTitle.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxJobTitle.TabIndex = 6
        '
        'LabelEdiLogin
        '
        Me.LabelEdiLogin.BackColor = System.Drawing.Color.Transparent
        Me.LabelEdiLogin.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelEdiLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelEdiLogin.Location = New System.Drawing.Point(10, 198)
        Me.LabelEdiLogin.Name = "LabelEdiLogin"
        Me.LabelEdiLogin.Size = New System.Drawing.Size(104, 20)
        Me.LabelEdiLogin.TabIndex = 19
        Me.LabelEdiLogin.Text = "EDI Login"
        '
        'TextBoxEdiLogin
        '
        Me.TextBoxEdiLogin.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxEdiLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxEdiLogin.Location = New System.Drawing.Point(135, 196)
        Me.TextBoxEdiLogin.MaxLength = 50
        Me.TextBoxEdiLogin.Name = "TextBoxEdiLogin"
        Me.TextBoxEdiLogin.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxEdiLogin.TabIndex = 20
        '
        'LabelEdiPassword
        '
        Me.LabelEdiPassword.BackColor = System.Drawing.Color.Transparent
        Me.LabelEdiPassword.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelEdiPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelEdiPassword.Location = New System.Drawing.Point(10, 224)
        Me.LabelEdiPassword.Name = "LabelEdiPassword"
        Me.LabelEdiPassword.Size = New System.Drawing.Size(104, 20)
        Me.LabelEdiPassword.TabIndex = 21
        Me.LabelEdiPassword.Text = "EDI Password"
        '
        'TextBoxEdiPassword
        '
        Me.TextBoxEdiPassword.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxEdiPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxEdiPassword.Location = New System.Drawing.Point(135, 222)
        Me.TextBoxEdiPassword.MaxLength = 50
        Me.TextBoxEdiPassword.Name = "TextBoxEdiPassword"
        Me.TextBoxEdiPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxEdiPassword.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxEdiPassword.TabIndex = 22
        '
        'LabelCpr
        '
        Me.LabelCpr.BackColor = System.Drawing.Color.Transparent
        Me.LabelCpr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelCpr.Location = New System.Drawing.Point(10, 172)
        Me.LabelCpr.Name = "LabelCpr"
        Me.LabelCpr.Size = New System.Drawing.Size(104, 20)
        Me.LabelCpr.TabIndex = 23
        Me.LabelCpr.Text = "CPR"
        '
        'TextBoxCpr
        '
        Me.TextBoxCpr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxCpr.Location = New System.Drawing.Point(135, 170)
        Me.TextBoxCpr.MaxLength = 13
        Me.TextBoxCpr.Name = "TextBoxCpr"
        Me.TextBoxCpr.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxCpr.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxCpr.TabIndex = 24
        '
        'ControlAdminDentistEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.LabelCpr)
        Me.Controls.Add(Me.TextBoxCpr)
        Me.Controls.Add(Me.LabelEdiPassword)
        Me.Controls.Add(Me.TextBoxEdiPassword)
        Me.Controls.Add(Me.LabelEdiLogin)
        Me.Controls.Add(Me.TextBoxEdiLogin)
        Me.Controls.Add(Me.TextBoxJobTitle)
        Me.Controls.Add(Me.LabelJobTitle)
        Me.Controls.Add(Me.CheckBoxAB)
        Me.Controls.Add(Me.ButtonCreateAutID)
        Me.Controls.Add(Me.ComboBoxType)
        Me.Controls.Add(Me.LabelCurrentClinics)
        Me.Controls.Add(Me.CheckBoxIsActive)
        Me.Controls.Add(Me.LabelType)
        Me.Controls.Add(Me.LabelLoginId)
        Me.Controls.Add(Me.TextBoxLoginId)
        Me.Controls.Add(Me.LabelClinics)
        Me.Controls.Add(Me.LabelInitials)
        Me.Controls.Add(Me.TextBoxInitials)
        Me.Controls.Add(Me.TextBoxId)
        Me.Controls.Add(Me.LabelId)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.CheckedListBoxClinics)
        Me.Controls.Add(Me.TextBoxAuthorizationId)
        Me.Controls.Add(Me.LabelAuthorizationId)
        Me.Name = "ControlAdminDentistEdit"
        Me.Size = New System.Drawing.Size(458, 579)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
