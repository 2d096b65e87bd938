<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientRecordPersonalInfo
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.GroupBoxPatientSecondaryAddress = New PrireRel.Controls.GroupBox()
        Me.TextPatientAltAddress = New PrireRel.Controls.TextBox()
        Me.TextPatientAltZip_City = New PrireRel.Controls.TextBox()
        Me.TextPatientAltAddressOther = New PrireRel.Controls.TextBox()
        Me.LabelPatientAltZip = New System.Windows.Forms.Label()
        Me.LabelPatientAltAddressOther = New System.Windows.Forms.Label()
        Me.LabelPatientAltAddress = New System.Windows.Forms.Label()
        Me.LabelPatientAltCity = New System.Windows.Forms.Label()
        Me.TextPatientAltCity = New PrireRel.Controls.TextBox()
        Me.GroupBoxPatientPrimaryAddress = New PrireRel.Controls.GroupBox()
        Me.TextPatientCity = New PrireRel.Controls.TextBox()
        Me.LabelPatientCity = New System.Windows.Forms.Label()
        Me.TextPatientAddressOther = New PrireRel.Controls.TextBox()
        Me.TextPatientZip = New PrireRel.Controls.TextBox()
        Me.TextPatientAddress = New PrireRel.Controls.TextBox()
        Me.LabelPatientAddressOther = New System.Windows.Forms.Label()
        Me.LabelPatientZip = New System.Windows.Forms.Label()
        Me.LabelPatientAddress = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelTitleLeft = New System.Windows.Forms.Label()
        Me.TextPatientAddressProtection = New PrireRel.Controls.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxPatientNationality = New PrireRel.Controls.GroupBox()
        Me.TextCitizenship = New PrireRel.Controls.TextBox()
        Me.TextNativeLanguage = New PrireRel.Controls.TextBox()
        Me.LabelPatientCitizenship = New System.Windows.Forms.Label()
        Me.LabelPatientLanguage = New System.Windows.Forms.Label()
        Me.LabelPatientDaycarePhone = New System.Windows.Forms.Label()
        Me.TextDayInstitutionPhoneNumber = New PrireRel.Controls.TextBox()
        Me.TextDayInstitutionName = New PrireRel.Controls.TextBox()
        Me.LabelPatientDaycare = New System.Windows.Forms.Label()
        Me.GroupBoxPatientDayInstitution = New PrireRel.Controls.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxPatientMobilePhone = New PrireRel.Controls.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxPatientNormalPhone = New PrireRel.Controls.TextBox()
        Me.GroupBox2 = New PrireRel.Controls.GroupBox()
        Me.LabelPatientAddressProtection = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabelTitleRight = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PanelLeft.SuspendLayout()
        Me.GroupBoxPatientSecondaryAddress.SuspendLayout()
        Me.GroupBoxPatientPrimaryAddress.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxPatientNationality.SuspendLayout()
        Me.GroupBoxPatientDayInstitution.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.GroupBoxPatientSecondaryAddress)
        Me.PanelLeft.Controls.Add(Me.GroupBoxPatientPrimaryAddress)
        Me.PanelLeft.Controls.Add(Me.Panel2)
        Me.PanelLeft.Controls.Add(Me.LabelTitleLeft)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(424, 280)
        Me.PanelLeft.TabIndex = 54
        '
        'GroupBoxPatientSecondaryAddress
        '
        Me.GroupBoxPatientSecondaryAddress.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.TextPatientAltAddress)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.TextPatientAltZip_City)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.TextPatientAltAddressOther)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.LabelPatientAltZip)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.LabelPatientAltAddressOther)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.LabelPatientAltAddress)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.LabelPatientAltCity)
        Me.GroupBoxPatientSecondaryAddress.Controls.Add(Me.TextPatientAltCity)
        Me.GroupBoxPatientSecondaryAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPatientSecondaryAddress.Location = New System.Drawing.Point(0, 144)
        Me.GroupBoxPatientSecondaryAddress.Name = "GroupBoxPatientSecondaryAddress"
        Me.GroupBoxPatientSecondaryAddress.Size = New System.Drawing.Size(424, 136)
        Me.GroupBoxPatientSecondaryAddress.TabIndex = 38
        Me.GroupBoxPatientSecondaryAddress.TabStop = False
        Me.GroupBoxPatientSecondaryAddress.Text = "Sekundær adresse"
        '
        'TextPatientAltAddress
        '
        Me.TextPatientAltAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientAltAddress.BackColor = System.Drawing.Color.White
        Me.TextPatientAltAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientAltAddress.ForeColor = System.Drawing.Color.Black
        Me.TextPatientAltAddress.Location = New System.Drawing.Point(93, 56)
        Me.TextPatientAltAddress.MaxLength = 50
        Me.TextPatientAltAddress.Name = "TextPatientAltAddress"
        Me.TextPatientAltAddress.Size = New System.Drawing.Size(324, 20)
        Me.TextPatientAltAddress.TabIndex = 8
        '
        'TextPatientAltZip_City
        '
        Me.TextPatientAltZip_City.BackColor = System.Drawing.Color.White
        Me.TextPatientAltZip_City.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientAltZip_City.ForeColor = System.Drawing.Color.Black
        Me.TextPatientAltZip_City.Location = New System.Drawing.Point(93, 82)
        Me.TextPatientAltZip_City.MaxLength = 4
        Me.TextPatientAltZip_City.Name = "TextPatientAltZip_City"
        Me.TextPatientAltZip_City.Size = New System.Drawing.Size(49, 20)
        Me.TextPatientAltZip_City.TabIndex = 9
        '
        'TextPatientAltAddressOther
        '
        Me.TextPatientAltAddressOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientAltAddressOther.BackColor = System.Drawing.Color.White
        Me.TextPatientAltAddressOther.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientAltAddressOther.ForeColor = System.Drawing.Color.Black
        Me.TextPatientAltAddressOther.Location = New System.Drawing.Point(93, 30)
        Me.TextPatientAltAddressOther.MaxLength = 50
        Me.TextPatientAltAddressOther.Name = "TextPatientAltAddressOther"
        Me.TextPatientAltAddressOther.Size = New System.Drawing.Size(324, 20)
        Me.TextPatientAltAddressOther.TabIndex = 7
        '
        'LabelPatientAltZip
        '
        Me.LabelPatientAltZip.AutoSize = True
        Me.LabelPatientAltZip.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAltZip.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAltZip.Location = New System.Drawing.Point(14, 84)
        Me.LabelPatientAltZip.Name = "LabelPatientAltZip"
        Me.LabelPatientAltZip.Size = New System.Drawing.Size(51, 13)
        Me.LabelPatientAltZip.TabIndex = 39
        Me.LabelPatientAltZip.Text = "Post nr."
        '
        'LabelPatientAltAddressOther
        '
        Me.LabelPatientAltAddressOther.AutoSize = True
        Me.LabelPatientAltAddressOther.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAltAddressOther.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAltAddressOther.Location = New System.Drawing.Point(14, 32)
        Me.LabelPatientAltAddressOther.Name = "LabelPatientAltAddressOther"
        Me.LabelPatientAltAddressOther.Size = New System.Drawing.Size(55, 13)
        Me.LabelPatientAltAddressOther.TabIndex = 38
        Me.LabelPatientAltAddressOther.Text = "Co navn"
        '
        'LabelPatientAltAddress
        '
        Me.LabelPatientAltAddress.AutoSize = True
        Me.LabelPatientAltAddress.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAltAddress.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAltAddress.Location = New System.Drawing.Point(14, 58)
        Me.LabelPatientAltAddress.Name = "LabelPatientAltAddress"
        Me.LabelPatientAltAddress.Size = New System.Drawing.Size(77, 13)
        Me.LabelPatientAltAddress.TabIndex = 37
        Me.LabelPatientAltAddress.Text = "Gade husnr."
        '
        'LabelPatientAltCity
        '
        Me.LabelPatientAltCity.AutoSize = True
        Me.LabelPatientAltCity.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAltCity.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAltCity.Location = New System.Drawing.Point(167, 84)
        Me.LabelPatientAltCity.Name = "LabelPatientAltCity"
        Me.LabelPatientAltCity.Size = New System.Drawing.Size(22, 13)
        Me.LabelPatientAltCity.TabIndex = 40
        Me.LabelPatientAltCity.Text = "By"
        '
        'TextPatientAltCity
        '
        Me.TextPatientAltCity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientAltCity.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientAltCity.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.TextPatientAltCity.Location = New System.Drawing.Point(195, 81)
        Me.TextPatientAltCity.MaxLength = 15
        Me.TextPatientAltCity.Name = "TextPatientAltCity"
        Me.TextPatientAltCity.Size = New System.Drawing.Size(222, 20)
        Me.TextPatientAltCity.TabIndex = 10
        '
        'GroupBoxPatientPrimaryAddress
        '
        Me.GroupBoxPatientPrimaryAddress.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.TextPatientCity)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.LabelPatientCity)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.TextPatientAddressOther)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.TextPatientZip)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.TextPatientAddress)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.LabelPatientAddressOther)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.LabelPatientZip)
        Me.GroupBoxPatientPrimaryAddress.Controls.Add(Me.LabelPatientAddress)
        Me.GroupBoxPatientPrimaryAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPatientPrimaryAddress.Location = New System.Drawing.Point(0, 30)
        Me.GroupBoxPatientPrimaryAddress.Name = "GroupBoxPatientPrimaryAddress"
        Me.GroupBoxPatientPrimaryAddress.Size = New System.Drawing.Size(424, 114)
        Me.GroupBoxPatientPrimaryAddress.TabIndex = 37
        Me.GroupBoxPatientPrimaryAddress.TabStop = False
        Me.GroupBoxPatientPrimaryAddress.Text = "Primær adresse"
        '
        'TextPatientCity
        '
        Me.TextPatientCity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientCity.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientCity.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.TextPatientCity.Location = New System.Drawing.Point(195, 81)
        Me.TextPatientCity.MaxLength = 15
        Me.TextPatientCity.Name = "TextPatientCity"
        Me.TextPatientCity.Size = New System.Drawing.Size(222, 20)
        Me.TextPatientCity.TabIndex = 5
        '
        'LabelPatientCity
        '
        Me.LabelPatientCity.AutoSize = True
        Me.LabelPatientCity.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientCity.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientCity.Location = New System.Drawing.Point(167, 80)
        Me.LabelPatientCity.Name = "LabelPatientCity"
        Me.LabelPatientCity.Size = New System.Drawing.Size(22, 13)
        Me.LabelPatientCity.TabIndex = 40
        Me.LabelPatientCity.Text = "By"
        '
        'TextPatientAddressOther
        '
        Me.TextPatientAddressOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientAddressOther.BackColor = System.Drawing.Color.White
        Me.TextPatientAddressOther.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientAddressOther.ForeColor = System.Drawing.Color.Black
        Me.TextPatientAddressOther.Location = New System.Drawing.Point(93, 30)
        Me.TextPatientAddressOther.MaxLength = 50
        Me.TextPatientAddressOther.Name = "TextPatientAddressOther"
        Me.TextPatientAddressOther.Size = New System.Drawing.Size(324, 20)
        Me.TextPatientAddressOther.TabIndex = 2
        '
        'TextPatientZip
        '
        Me.TextPatientZip.BackColor = System.Drawing.Color.White
        Me.TextPatientZip.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientZip.ForeColor = System.Drawing.Color.Black
        Me.TextPatientZip.Location = New System.Drawing.Point(93, 81)
        Me.TextPatientZip.MaxLength = 4
        Me.TextPatientZip.Name = "TextPatientZip"
        Me.TextPatientZip.Size = New System.Drawing.Size(49, 20)
        Me.TextPatientZip.TabIndex = 4
        '
        'TextPatientAddress
        '
        Me.TextPatientAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientAddress.BackColor = System.Drawing.Color.White
        Me.TextPatientAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientAddress.ForeColor = System.Drawing.Color.Black
        Me.TextPatientAddress.Location = New System.Drawing.Point(93, 55)
        Me.TextPatientAddress.MaxLength = 50
        Me.TextPatientAddress.Name = "TextPatientAddress"
        Me.TextPatientAddress.Size = New System.Drawing.Size(324, 20)
        Me.TextPatientAddress.TabIndex = 3
        '
        'LabelPatientAddressOther
        '
        Me.LabelPatientAddressOther.AutoSize = True
        Me.LabelPatientAddressOther.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAddressOther.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAddressOther.Location = New System.Drawing.Point(14, 30)
        Me.LabelPatientAddressOther.Name = "LabelPatientAddressOther"
        Me.LabelPatientAddressOther.Size = New System.Drawing.Size(55, 13)
        Me.LabelPatientAddressOther.TabIndex = 36
        Me.LabelPatientAddressOther.Text = "Co navn"
        '
        'LabelPatientZip
        '
        Me.LabelPatientZip.AutoSize = True
        Me.LabelPatientZip.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientZip.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientZip.Location = New System.Drawing.Point(14, 80)
        Me.LabelPatientZip.Name = "LabelPatientZip"
        Me.LabelPatientZip.Size = New System.Drawing.Size(51, 13)
        Me.LabelPatientZip.TabIndex = 35
        Me.LabelPatientZip.Text = "Post nr."
        '
        'LabelPatientAddress
        '
        Me.LabelPatientAddress.AutoSize = True
        Me.LabelPatientAddress.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAddress.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAddress.Location = New System.Drawing.Point(14, 55)
        Me.LabelPatientAddress.Name = "LabelPatientAddress"
        Me.LabelPatientAddress.Size = New System.Drawing.Size(77, 13)
        Me.LabelPatientAddress.TabIndex = 33
        Me.LabelPatientAddress.Text = "Gade husnr."
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 14)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 16)
        Me.Panel2.TabIndex = 53
        '
        'LabelTitleLeft
        '
        Me.LabelTitleLeft.BackColor = System.Drawing.Color.FromArgb(55, 188, 254)
        Me.LabelTitleLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitleLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelTitleLeft.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTitleLeft.ForeColor = System.Drawing.Color.White
        Me.LabelTitleLeft.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitleLeft.Name = "LabelTitleLeft"
        Me.LabelTitleLeft.Size = New System.Drawing.Size(424, 14)
        Me.LabelTitleLeft.TabIndex = 43
        Me.LabelTitleLeft.Text = "PERSONLIGE OPLYSNINGER"
        Me.LabelTitleLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextPatientAddressProtection
        '
        Me.TextPatientAddressProtection.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.TextPatientAddressProtection.Location = New System.Drawing.Point(472, 48)
        Me.TextPatientAddressProtection.Name = "TextPatientAddressProtection"
        Me.TextPatientAddressProtection.Size = New System.Drawing.Size(16, 20)
        Me.TextPatientAddressProtection.TabIndex = 35
        Me.TextPatientAddressProtection.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBoxPatientNationality)
        Me.Panel1.Controls.Add(Me.GroupBoxPatientDayInstitution)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.LabelTitleRight)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(424, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(472, 280)
        Me.Panel1.TabIndex = 55
        '
        'GroupBoxPatientNationality
        '
        Me.GroupBoxPatientNationality.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBoxPatientNationality.Controls.Add(Me.TextCitizenship)
        Me.GroupBoxPatientNationality.Controls.Add(Me.TextNativeLanguage)
        Me.GroupBoxPatientNationality.Controls.Add(Me.LabelPatientCitizenship)
        Me.GroupBoxPatientNationality.Controls.Add(Me.LabelPatientLanguage)
        Me.GroupBoxPatientNationality.Controls.Add(Me.LabelPatientDaycarePhone)
        Me.GroupBoxPatientNationality.Controls.Add(Me.TextDayInstitutionPhoneNumber)
        Me.GroupBoxPatientNationality.Controls.Add(Me.TextDayInstitutionName)
        Me.GroupBoxPatientNationality.Controls.Add(Me.LabelPatientDaycare)
        Me.GroupBoxPatientNationality.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPatientNationality.Location = New System.Drawing.Point(0, 152)
        Me.GroupBoxPatientNationality.Name = "GroupBoxPatientNationality"
        Me.GroupBoxPatientNationality.Size = New System.Drawing.Size(472, 128)
        Me.GroupBoxPatientNationality.TabIndex = 41
        Me.GroupBoxPatientNationality.TabStop = False
        Me.GroupBoxPatientNationality.Text = "Andre oplysninger"
        '
        'TextCitizenship
        '
        Me.TextCitizenship.BackColor = System.Drawing.Color.White
        Me.TextCitizenship.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextCitizenship.ForeColor = System.Drawing.Color.Black
        Me.TextCitizenship.Location = New System.Drawing.Point(128, 32)
        Me.TextCitizenship.MaxLength = 20
        Me.TextCitizenship.Name = "TextCitizenship"
        Me.TextCitizenship.Size = New System.Drawing.Size(192, 20)
        Me.TextCitizenship.TabIndex = 1
        '
        'TextNativeLanguage
        '
        Me.TextNativeLanguage.BackColor = System.Drawing.Color.White
        Me.TextNativeLanguage.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextNativeLanguage.ForeColor = System.Drawing.Color.Black
        Me.TextNativeLanguage.Location = New System.Drawing.Point(128, 56)
        Me.TextNativeLanguage.MaxLength = 3
        Me.TextNativeLanguage.Name = "TextNativeLanguage"
        Me.TextNativeLanguage.Size = New System.Drawing.Size(192, 20)
        Me.TextNativeLanguage.TabIndex = 2
        '
        'LabelPatientCitizenship
        '
        Me.LabelPatientCitizenship.AutoSize = True
        Me.LabelPatientCitizenship.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientCitizenship.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientCitizenship.Location = New System.Drawing.Point(16, 32)
        Me.LabelPatientCitizenship.Name = "LabelPatientCitizenship"
        Me.LabelPatientCitizenship.Size = New System.Drawing.Size(101, 13)
        Me.LabelPatientCitizenship.TabIndex = 26
        Me.LabelPatientCitizenship.Text = "Statsborgerskab"
        '
        'LabelPatientLanguage
        '
        Me.LabelPatientLanguage.AutoSize = True
        Me.LabelPatientLanguage.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientLanguage.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientLanguage.Location = New System.Drawing.Point(40, 56)
        Me.LabelPatientLanguage.Name = "LabelPatientLanguage"
        Me.LabelPatientLanguage.Size = New System.Drawing.Size(69, 13)
        Me.LabelPatientLanguage.TabIndex = 25
        Me.LabelPatientLanguage.Text = "Modersmål"
        '
        'LabelPatientDaycarePhone
        '
        Me.LabelPatientDaycarePhone.AutoSize = True
        Me.LabelPatientDaycarePhone.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientDaycarePhone.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientDaycarePhone.Location = New System.Drawing.Point(336, 85)
        Me.LabelPatientDaycarePhone.Name = "LabelPatientDaycarePhone"
        Me.LabelPatientDaycarePhone.Size = New System.Drawing.Size(49, 13)
        Me.LabelPatientDaycarePhone.TabIndex = 24
        Me.LabelPatientDaycarePhone.Text = "Telefon"
        '
        'TextDayInstitutionPhoneNumber
        '
        Me.TextDayInstitutionPhoneNumber.BackColor = System.Drawing.Color.White
        Me.TextDayInstitutionPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextDayInstitutionPhoneNumber.ForeColor = System.Drawing.Color.Black
        Me.TextDayInstitutionPhoneNumber.Location = New System.Drawing.Point(392, 85)
        Me.TextDayInstitutionPhoneNumber.MaxLength = 25
        Me.TextDayInstitutionPhoneNumber.Name = "TextDayInstitutionPhoneNumber"
        Me.TextDayInstitutionPhoneNumber.Size = New System.Drawing.Size(72, 20)
        Me.TextDayInstitutionPhoneNumber.TabIndex = 4
        '
        'TextDayInstitutionName
        '
        Me.TextDayInstitutionName.BackColor = System.Drawing.Color.White
        Me.TextDayInstitutionName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextDayInstitutionName.ForeColor = System.Drawing.Color.Black
        Me.TextDayInstitutionName.Location = New System.Drawing.Point(128, 85)
        Me.TextDayInstitutionName.MaxLength = 30
        Me.TextDayInstitutionName.Name = "TextDayInstitutionName"
        Me.TextDayInstitutionName.Size = New System.Drawing.Size(192, 20)
        Me.TextDayInstitutionName.TabIndex = 3
        '
        'LabelPatientDaycare
        '
        Me.LabelPatientDaycare.AutoSize = True
        Me.LabelPatientDaycare.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientDaycare.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientDaycare.Location = New System.Drawing.Point(8, 85)
        Me.LabelPatientDaycare.Name = "LabelPatientDaycare"
        Me.LabelPatientDaycare.Size = New System.Drawing.Size(117, 13)
        Me.LabelPatientDaycare.TabIndex = 25
        Me.LabelPatientDaycare.Text = "Daginstitution navn"
        '
        'GroupBoxPatientDayInstitution
        '
        Me.GroupBoxPatientDayInstitution.BackColor = System.Drawing.Color.White
        Me.GroupBoxPatientDayInstitution.Controls.Add(Me.Label3)
        Me.GroupBoxPatientDayInstitution.Controls.Add(Me.TextBoxPatientMobilePhone)
        Me.GroupBoxPatientDayInstitution.Controls.Add(Me.Label2)
        Me.GroupBoxPatientDayInstitution.Controls.Add(Me.TextBoxPatientNormalPhone)
        Me.GroupBoxPatientDayInstitution.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPatientDayInstitution.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxPatientDayInstitution.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxPatientDayInstitution.Location = New System.Drawing.Point(0, 88)
        Me.GroupBoxPatientDayInstitution.Name = "GroupBoxPatientDayInstitution"
        Me.GroupBoxPatientDayInstitution.Size = New System.Drawing.Size(472, 64)
        Me.GroupBoxPatientDayInstitution.TabIndex = 40
        Me.GroupBoxPatientDayInstitution.TabStop = False
        Me.GroupBoxPatientDayInstitution.Text = "Andre telefonnumre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(232, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Mobil telefon"
        '
        'TextBoxPatientMobilePhone
        '
        Me.TextBoxPatientMobilePhone.BackColor = System.Drawing.Color.White
        Me.TextBoxPatientMobilePhone.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPatientMobilePhone.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPatientMobilePhone.Location = New System.Drawing.Point(320, 32)
        Me.TextBoxPatientMobilePhone.MaxLength = 25
        Me.TextBoxPatientMobilePhone.Name = "TextBoxPatientMobilePhone"
        Me.TextBoxPatientMobilePhone.Size = New System.Drawing.Size(72, 20)
        Me.TextBoxPatientMobilePhone.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 17)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Almindelig  telefon"
        '
        'TextBoxPatientNormalPhone
        '
        Me.TextBoxPatientNormalPhone.BackColor = System.Drawing.Color.White
        Me.TextBoxPatientNormalPhone.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPatientNormalPhone.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPatientNormalPhone.Location = New System.Drawing.Point(144, 32)
        Me.TextBoxPatientNormalPhone.MaxLength = 25
        Me.TextBoxPatientNormalPhone.Name = "TextBoxPatientNormalPhone"
        Me.TextBoxPatientNormalPhone.Size = New System.Drawing.Size(72, 20)
        Me.TextBoxPatientNormalPhone.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBox2.Controls.Add(Me.LabelPatientAddressProtection)
        Me.GroupBox2.Controls.Add(Me.TextPatientAddressProtection)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 58)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Adressebeskyttelse"
        '
        'LabelPatientAddressProtection
        '
        Me.LabelPatientAddressProtection.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAddressProtection.Location = New System.Drawing.Point(16, 32)
        Me.LabelPatientAddressProtection.Name = "LabelPatientAddressProtection"
        Me.LabelPatientAddressProtection.Size = New System.Drawing.Size(352, 15)
        Me.LabelPatientAddressProtection.TabIndex = 36
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 14)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(472, 16)
        Me.Panel3.TabIndex = 53
        '
        'LabelTitleRight
        '
        Me.LabelTitleRight.BackColor = System.Drawing.Color.FromArgb(55, 188, 254)
        Me.LabelTitleRight.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitleRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelTitleRight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTitleRight.ForeColor = System.Drawing.Color.White
        Me.LabelTitleRight.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitleRight.Name = "LabelTitleRight"
        Me.LabelTitleRight.Size = New System.Drawing.Size(472, 14)
        Me.LabelTitleRight.TabIndex = 44
        Me.LabelTitleRight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ControlPatientRecordPersonalInfo
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelLeft)
        Me.Name = "ControlPatientRecordPersonalInfo"
        Me.Size = New System.Drawing.Size(896, 280)
        Me.PanelLeft.ResumeLayout(False)
        Me.GroupBoxPatientSecondaryAddress.ResumeLayout(False)
        Me.GroupBoxPatientSecondaryAddress.PerformLayout()
        Me.GroupBoxPatientPrimaryAddress.ResumeLayout(False)
        Me.GroupBoxPatientPrimaryAddress.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBoxPatientNationality.ResumeLayout(False)
        Me.GroupBoxPatientNationality.PerformLayout()
        Me.GroupBoxPatientDayInstitution.ResumeLayout(False)
        Me.GroupBoxPatientDayInstitution.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxPatientNationality As PrireRel.Controls.GroupBox
    Friend WithEvents LabelPatientCitizenship As System.Windows.Forms.Label
    Friend WithEvents LabelPatientLanguage As System.Windows.Forms.Label
    Friend WithEvents LabelPatientDaycarePhone As System.Windows.Forms.Label
    Friend WithEvents LabelPatientDaycare As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPatientDayInstitution As PrireRel.Controls.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPatientMobilePhone As PrireRel.Controls.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPatientNormalPhone As PrireRel.Controls.TextBox
    Friend WithEvents LabelTitleLeft As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As PrireRel.Controls.GroupBox
    Friend WithEvents LabelPatientAddressProtection As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPatientSecondaryAddress As PrireRel.Controls.GroupBox
    Friend WithEvents TextPatientAltAddress As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientAltZip_City As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientAltAddressOther As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientAltZip As System.Windows.Forms.Label
    Friend WithEvents LabelPatientAltAddressOther As System.Windows.Forms.Label
    Friend WithEvents LabelPatientAltAddress As System.Windows.Forms.Label
    Friend WithEvents LabelPatientAltCity As System.Windows.Forms.Label
    Friend WithEvents TextPatientAltCity As PrireRel.Controls.TextBox
    Friend WithEvents GroupBoxPatientPrimaryAddress As PrireRel.Controls.GroupBox
    Friend WithEvents TextPatientCity As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientCity As System.Windows.Forms.Label
    Friend WithEvents TextPatientAddressOther As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientZip As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientAddress As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientAddressOther As System.Windows.Forms.Label
    Friend WithEvents LabelPatientZip As System.Windows.Forms.Label
    Friend WithEvents LabelPatientAddress As System.Windows.Forms.Label
    Friend WithEvents LabelTitleRight As System.Windows.Forms.Label
    Friend WithEvents TextNativeLanguage As PrireRel.Controls.TextBox
    Friend WithEvents TextDayInstitutionName As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientAddressProtection As PrireRel.Controls.TextBox
    Friend WithEvents TextCitizenship As PrireRel.Controls.TextBox
    Friend WithEvents TextDayInstitutionPhoneNumber As PrireRel.Controls.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
