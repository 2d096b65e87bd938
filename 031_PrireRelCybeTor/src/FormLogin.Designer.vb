Partial Class FormLogin
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Overrides dispose so it can clean up the component list.
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

        MyBase.Dispose((disposing))
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents Button2 As PrireRel.Controls.Button
    Friend WithEvents TextBoxToken As PrireRel.Controls.TextBox
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonLogin As PrireRel.Controls.Button
    Friend WithEvents CheckBoxSetUserAsApprover As PrireRel.Controls.CheckBox
    Friend WithEvents LablePwd As System.Windows.Forms.Label
    Friend WithEvents LabelLogin As System.Windows.Forms.Label
    Friend WithEvents TextPwd As PrireRel.Controls.TextBox
    Friend WithEvents ttLogin As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Button1 As PrireRel.Controls.Button
    Friend WithEvents ComboBoxLogin As System.Windows.Forms.ComboBox
    Friend WithEvents TextLogin As PrireRel.Controls.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextPwd = New PrireRel.Controls.TextBox()
        Me.LabelLogin = New System.Windows.Forms.Label()
        Me.LablePwd = New System.Windows.Forms.Label()
        Me.ButtonLogin = New PrireRel.Controls.Button()
        Me.CheckBoxSetUserAsApprover = New PrireRel.Controls.CheckBox()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.ttLogin = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComboBoxLogin = New System.Windows.Forms.ComboBox()
        Me.Button1 = New PrireRel.Controls.Button()
        Me.TextLogin = New PrireRel.Controls.TextBox()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Button2 = New PrireRel.Controls.Button()
        Me.TextBoxToken = New PrireRel.Controls.TextBox()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextPwd
        '
        Me.TextPwd.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPwd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPwd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextPwd.Location = New System.Drawing.Point(80, 37)
        Me.TextPwd.Name = "TextPwd"
        Me.TextPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextPwd.Size = New System.Drawing.Size(202, 20)
        Me.TextPwd.TabIndex = 1
        Me.ttLogin.SetToolTip(Me.TextPwd, "Angiv kodeord.")
        '
        'LabelLogin
        '
        Me.LabelLogin.AutoSize = True
        Me.LabelLogin.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelLogin.Location = New System.Drawing.Point(12, 11)
        Me.LabelLogin.Name = "LabelLogin"
        Me.LabelLogin.Size = New System.Drawing.Size(41, 13)
        Me.LabelLogin.TabIndex = 3
        Me.LabelLogin.Text = "Log ind"
        '
        'LablePwd
        '
        Me.LablePwd.AutoSize = True
        Me.LablePwd.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LablePwd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LablePwd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LablePwd.Location = New System.Drawing.Point(12, 37)
        Me.LablePwd.Name = "LablePwd"
        Me.LablePwd.Size = New System.Drawing.Size(47, 13)
        Me.LablePwd.TabIndex = 4
        Me.LablePwd.Text = "Kodeord"
        '
        'ButtonLogin
        '
        Me.ButtonLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonLogin.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLogin.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonLogin.Location = New System.Drawing.Point(126, 95)
        Me.ButtonLogin.Name = "ButtonLogin"
        Me.ButtonLogin.Size = New System.Drawing.Size(75, 20)
        Me.ButtonLogin.TabIndex = 3
        Me.ButtonLogin.Text = "&Log ind"
        Me.ttLogin.SetToolTip(Me.ButtonLogin, "Klik for at logge ind.")
        Me.ButtonLogin.UseVisualStyleBackColor = False
        '
        'CheckBoxSetUserAsApprover
        '
        Me.CheckBoxSetUserAsApprover.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSetUserAsApprover.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxSetUserAsApprover.Checked = True
        Me.CheckBoxSetUserAsApprover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSetUserAsApprover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSetUserAsApprover.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSetUserAsApprover.Location = New System.Drawing.Point(9, 53)
        Me.CheckBoxSetUserAsApprover.Name = "CheckBoxSetUserAsApprover"
        Me.CheckBoxSetUserAsApprover.Size = New System.Drawing.Size(82, 42)
        Me.CheckBoxSetUserAsApprover.TabIndex = 2
        Me.CheckBoxSetUserAsApprover.Text = "&Sæt som behandler"
        Me.ttLogin.SetToolTip(Me.CheckBoxSetUserAsApprover, "Aktiveres, såfremt man ønsker at brugeren også bliver sat som behandler. I modsat" &
        " fald bibeholdes den hidtidige behandler-indstilling.")
        Me.CheckBoxSetUserAsApprover.UseVisualStyleBackColor = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonCancel.Location = New System.Drawing.Point(207, 95)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 20)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Annuller"
        Me.ttLogin.SetToolTip(Me.ButtonCancel, "Klik for at afslutte programmet.")
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ComboBoxLogin
        '
        Me.ComboBoxLogin.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ComboBoxLogin.ItemHeight = 13
        Me.ComboBoxLogin.Location = New System.Drawing.Point(104, 8)
        Me.ComboBoxLogin.Name = "ComboBoxLogin"
        Me.ComboBoxLogin.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxLogin.TabIndex = 0
        Me.ttLogin.SetToolTip(Me.ComboBoxLogin, "Angiv bruger id.")
        Me.ComboBoxLogin.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(12, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 20)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "&Indstillinger"
        Me.ttLogin.SetToolTip(Me.Button1, "Klik for konfigurere applikationen.")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextLogin
        '
        Me.TextLogin.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextLogin.Location = New System.Drawing.Point(80, 8)
        Me.TextLogin.Name = "TextLogin"
        Me.TextLogin.Size = New System.Drawing.Size(202, 20)
        Me.TextLogin.TabIndex = 0
        Me.ttLogin.SetToolTip(Me.TextLogin, "Angiv brugernavn.")
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button2.Location = New System.Drawing.Point(207, 63)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 20)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "ButtonIdentityServerLogin"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'TextBoxToken
        '
        Me.TextBoxToken.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxToken.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxToken.Location = New System.Drawing.Point(152, 64)
        Me.TextBoxToken.Name = "TextBoxToken"
        Me.TextBoxToken.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxToken.TabIndex = 7
        Me.TextBoxToken.Visible = False
        '
        'FormLogin
        '
        Me.AcceptButton = Me.ButtonLogin
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(284, 121)
        Me.Controls.Add(Me.TextBoxToken)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextLogin)
        Me.Controls.Add(Me.LablePwd)
        Me.Controls.Add(Me.LabelLogin)
        Me.Controls.Add(Me.TextPwd)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboBoxLogin)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonLogin)
        Me.Controls.Add(Me.CheckBoxSetUserAsApprover)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(300, 160)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(264, 160)
        Me.Name = "FormLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log ind"
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
