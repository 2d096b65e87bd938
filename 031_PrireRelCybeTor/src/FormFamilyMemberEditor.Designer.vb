Imports PrireRel.Controls
Partial Class FormFamilyMemberEditor
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFamilyMemberEditor))
		Me.GroupBox1 = New PrireRel.Controls.GroupBox
		Me.ComboBoxCustody = New PrireRel.Controls.ComboBox
		Me.ComboBoxStatus = New PrireRel.Controls.ComboBox
		Me.Label3 = New PrireRel.Controls.Label
		Me.Label4 = New PrireRel.Controls.Label
		Me.TextBoxNote = New PrireRel.Controls.TextBox
		Me.Label2 = New PrireRel.Controls.Label
		Me.ComboBoxType = New PrireRel.Controls.ComboBox
		Me.LabelType = New PrireRel.Controls.Label
		Me.LabelLastName = New PrireRel.Controls.Label
		Me.TextBoxLastName = New PrireRel.Controls.TextBox
		Me.LabelFirstName = New PrireRel.Controls.Label
		Me.TextBoxFirstName = New PrireRel.Controls.TextBox
		Me.LabelRelationId = New PrireRel.Controls.Label
		Me.TextBoxRelationId = New PrireRel.Controls.TextBox
		Me.TextBoxCity = New PrireRel.Controls.TextBox
		Me.LabelCity = New PrireRel.Controls.Label
		Me.TextBoxZip = New PrireRel.Controls.TextBox
		Me.LabelZip = New PrireRel.Controls.Label
		Me.TextBoxStreetAddress = New PrireRel.Controls.TextBox
		Me.LabelAddress = New PrireRel.Controls.Label
		Me.LabelWorkPhoneNumber = New PrireRel.Controls.Label
		Me.TextBoxWorkPhoneNumber = New PrireRel.Controls.TextBox
		Me.LabelPhoneNumber = New PrireRel.Controls.Label
		Me.TextBoxPhoneNumber = New PrireRel.Controls.TextBox
		Me.TextBoxCpr = New PrireRel.Controls.TextBox
		Me.LabelPatientId = New PrireRel.Controls.Label
		Me.ButtonOk = New PrireRel.Controls.Button
		Me.ButtonCancel = New PrireRel.Controls.Button
		Me.GroupBox2 = New PrireRel.Controls.GroupBox
		Me.TextBoxAltAddressOther = New PrireRel.Controls.TextBox
		Me.Label5 = New PrireRel.Controls.Label
		Me.ButtonNemSMSSettings = New PrireRel.Controls.Button
		Me.Label1 = New PrireRel.Controls.Label
		Me.TextBoxMobilePhone = New PrireRel.Controls.TextBox
		Me.CheckBoxAddressProtection = New PrireRel.Controls.CheckBox
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.GroupBox1.Controls.Add(Me.ComboBoxCustody)
		Me.GroupBox1.Controls.Add(Me.ComboBoxStatus)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.TextBoxNote)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.ComboBoxType)
		Me.GroupBox1.Controls.Add(Me.LabelType)
		Me.GroupBox1.Controls.Add(Me.LabelLastName)
		Me.GroupBox1.Controls.Add(Me.TextBoxLastName)
		Me.GroupBox1.Controls.Add(Me.LabelFirstName)
		Me.GroupBox1.Controls.Add(Me.TextBoxFirstName)
		Me.GroupBox1.Controls.Add(Me.LabelRelationId)
		Me.GroupBox1.Controls.Add(Me.TextBoxRelationId)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(344, 319)
		Me.GroupBox1.TabIndex = 2
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Familierelation"
		'
		'ComboBoxCustody
		'
		Me.ComboBoxCustody.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxCustody.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.ComboBoxCustody.Items.AddRange(New Object() {"", "Ja", "Nej"})
		Me.ComboBoxCustody.Location = New System.Drawing.Point(176, 88)
		Me.ComboBoxCustody.MaxDropDownItems = 25
		Me.ComboBoxCustody.Name = "ComboBoxCustody"
		Me.ComboBoxCustody.Size = New System.Drawing.Size(160, 21)
		Me.ComboBoxCustody.TabIndex = 7
		'
		'ComboBoxStatus
		'
		Me.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.ComboBoxStatus.Items.AddRange(New Object() {"", "MORS"})
		Me.ComboBoxStatus.Location = New System.Drawing.Point(176, 127)
		Me.ComboBoxStatus.MaxDropDownItems = 25
		Me.ComboBoxStatus.Name = "ComboBoxStatus"
		Me.ComboBoxStatus.Size = New System.Drawing.Size(160, 21)
		Me.ComboBoxStatus.TabIndex = 11
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.Label3.Location = New System.Drawing.Point(176, 72)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(121, 16)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Forældremyndighed"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(176, 111)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(121, 16)
		Me.Label4.TabIndex = 10
		Me.Label4.Text = "Status"
		'
		'TextBoxNote
		'
		Me.TextBoxNote.AcceptsReturn = True
		Me.TextBoxNote.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxNote.Location = New System.Drawing.Point(8, 176)
		Me.TextBoxNote.MaxLength = 200
		Me.TextBoxNote.Multiline = True
		Me.TextBoxNote.Name = "TextBoxNote"
		Me.TextBoxNote.Size = New System.Drawing.Size(328, 127)
		Me.TextBoxNote.TabIndex = 13
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(8, 155)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(96, 16)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Kommentar"
		'
		'ComboBoxType
		'
		Me.ComboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxType.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.ComboBoxType.Location = New System.Drawing.Point(176, 48)
		Me.ComboBoxType.MaxDropDownItems = 25
		Me.ComboBoxType.Name = "ComboBoxType"
		Me.ComboBoxType.Size = New System.Drawing.Size(160, 21)
		Me.ComboBoxType.TabIndex = 3
		'
		'LabelType
		'
		Me.LabelType.BackColor = System.Drawing.Color.Transparent
		Me.LabelType.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelType.Location = New System.Drawing.Point(176, 32)
		Me.LabelType.Name = "LabelType"
		Me.LabelType.Size = New System.Drawing.Size(96, 16)
		Me.LabelType.TabIndex = 2
		Me.LabelType.Text = "Type"
		'
		'LabelLastName
		'
		Me.LabelLastName.BackColor = System.Drawing.Color.Transparent
		Me.LabelLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelLastName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelLastName.Location = New System.Drawing.Point(8, 111)
		Me.LabelLastName.Name = "LabelLastName"
		Me.LabelLastName.Size = New System.Drawing.Size(96, 16)
		Me.LabelLastName.TabIndex = 8
		Me.LabelLastName.Text = "Efternavn"
		'
		'TextBoxLastName
		'
		Me.TextBoxLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxLastName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxLastName.Location = New System.Drawing.Point(8, 127)
		Me.TextBoxLastName.MaxLength = 30
		Me.TextBoxLastName.Name = "TextBoxLastName"
		Me.TextBoxLastName.Size = New System.Drawing.Size(160, 20)
		Me.TextBoxLastName.TabIndex = 9
		'
		'LabelFirstName
		'
		Me.LabelFirstName.BackColor = System.Drawing.Color.Transparent
		Me.LabelFirstName.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelFirstName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelFirstName.Location = New System.Drawing.Point(8, 72)
		Me.LabelFirstName.Name = "LabelFirstName"
		Me.LabelFirstName.Size = New System.Drawing.Size(96, 16)
		Me.LabelFirstName.TabIndex = 4
		Me.LabelFirstName.Text = "Fornavn"
		'
		'TextBoxFirstName
		'
		Me.TextBoxFirstName.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxFirstName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxFirstName.Location = New System.Drawing.Point(8, 88)
		Me.TextBoxFirstName.MaxLength = 30
		Me.TextBoxFirstName.Name = "TextBoxFirstName"
		Me.TextBoxFirstName.Size = New System.Drawing.Size(160, 20)
		Me.TextBoxFirstName.TabIndex = 5
		'
		'LabelRelationId
		'
		Me.LabelRelationId.BackColor = System.Drawing.Color.Transparent
		Me.LabelRelationId.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelRelationId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelRelationId.Location = New System.Drawing.Point(8, 32)
		Me.LabelRelationId.Name = "LabelRelationId"
		Me.LabelRelationId.Size = New System.Drawing.Size(144, 16)
		Me.LabelRelationId.TabIndex = 0
		Me.LabelRelationId.Text = "CPR nummer / ID"
		'
		'TextBoxRelationId
		'
		Me.TextBoxRelationId.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxRelationId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxRelationId.Location = New System.Drawing.Point(8, 48)
		Me.TextBoxRelationId.MaxLength = 10
		Me.TextBoxRelationId.Name = "TextBoxRelationId"
		Me.TextBoxRelationId.Size = New System.Drawing.Size(120, 20)
		Me.TextBoxRelationId.TabIndex = 1
		'
		'TextBoxCity
		'
		Me.TextBoxCity.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxCity.Location = New System.Drawing.Point(72, 283)
		Me.TextBoxCity.MaxLength = 15
		Me.TextBoxCity.Name = "TextBoxCity"
		Me.TextBoxCity.Size = New System.Drawing.Size(183, 20)
		Me.TextBoxCity.TabIndex = 15
		'
		'LabelCity
		'
		Me.LabelCity.BackColor = System.Drawing.Color.Transparent
		Me.LabelCity.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelCity.Location = New System.Drawing.Point(72, 267)
		Me.LabelCity.Name = "LabelCity"
		Me.LabelCity.Size = New System.Drawing.Size(56, 16)
		Me.LabelCity.TabIndex = 13
		Me.LabelCity.Text = "By"
		'
		'TextBoxZip
		'
		Me.TextBoxZip.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxZip.Location = New System.Drawing.Point(16, 283)
		Me.TextBoxZip.MaxLength = 4
		Me.TextBoxZip.Name = "TextBoxZip"
		Me.TextBoxZip.Size = New System.Drawing.Size(48, 20)
		Me.TextBoxZip.TabIndex = 14
		'
		'LabelZip
		'
		Me.LabelZip.BackColor = System.Drawing.Color.Transparent
		Me.LabelZip.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelZip.Location = New System.Drawing.Point(16, 267)
		Me.LabelZip.Name = "LabelZip"
		Me.LabelZip.Size = New System.Drawing.Size(80, 16)
		Me.LabelZip.TabIndex = 12
		Me.LabelZip.Text = "Postnr."
		'
		'TextBoxStreetAddress
		'
		Me.TextBoxStreetAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxStreetAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxStreetAddress.Location = New System.Drawing.Point(16, 227)
		Me.TextBoxStreetAddress.MaxLength = 50
		Me.TextBoxStreetAddress.Multiline = True
		Me.TextBoxStreetAddress.Name = "TextBoxStreetAddress"
		Me.TextBoxStreetAddress.Size = New System.Drawing.Size(239, 32)
		Me.TextBoxStreetAddress.TabIndex = 11
		'
		'LabelAddress
		'
		Me.LabelAddress.BackColor = System.Drawing.Color.Transparent
		Me.LabelAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelAddress.Location = New System.Drawing.Point(16, 211)
		Me.LabelAddress.Name = "LabelAddress"
		Me.LabelAddress.Size = New System.Drawing.Size(96, 16)
		Me.LabelAddress.TabIndex = 9
		Me.LabelAddress.Text = "Adresse"
		'
		'LabelWorkPhoneNumber
		'
		Me.LabelWorkPhoneNumber.BackColor = System.Drawing.Color.Transparent
		Me.LabelWorkPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelWorkPhoneNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelWorkPhoneNumber.Location = New System.Drawing.Point(16, 72)
		Me.LabelWorkPhoneNumber.Name = "LabelWorkPhoneNumber"
		Me.LabelWorkPhoneNumber.Size = New System.Drawing.Size(96, 16)
		Me.LabelWorkPhoneNumber.TabIndex = 2
		Me.LabelWorkPhoneNumber.Text = "Arbejds telefon"
		'
		'TextBoxWorkPhoneNumber
		'
		Me.TextBoxWorkPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxWorkPhoneNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxWorkPhoneNumber.Location = New System.Drawing.Point(16, 88)
		Me.TextBoxWorkPhoneNumber.MaxLength = 25
		Me.TextBoxWorkPhoneNumber.Name = "TextBoxWorkPhoneNumber"
		Me.TextBoxWorkPhoneNumber.Size = New System.Drawing.Size(136, 20)
		Me.TextBoxWorkPhoneNumber.TabIndex = 3
		'
		'LabelPhoneNumber
		'
		Me.LabelPhoneNumber.BackColor = System.Drawing.Color.Transparent
		Me.LabelPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelPhoneNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelPhoneNumber.Location = New System.Drawing.Point(16, 32)
		Me.LabelPhoneNumber.Name = "LabelPhoneNumber"
		Me.LabelPhoneNumber.Size = New System.Drawing.Size(96, 16)
		Me.LabelPhoneNumber.TabIndex = 0
		Me.LabelPhoneNumber.Text = "Telefon"
		'
		'TextBoxPhoneNumber
		'
		Me.TextBoxPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxPhoneNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxPhoneNumber.Location = New System.Drawing.Point(16, 48)
		Me.TextBoxPhoneNumber.MaxLength = 25
		Me.TextBoxPhoneNumber.Name = "TextBoxPhoneNumber"
		Me.TextBoxPhoneNumber.Size = New System.Drawing.Size(136, 20)
		Me.TextBoxPhoneNumber.TabIndex = 1
		'
		'TextBoxCpr
		'
		Me.TextBoxCpr.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxCpr.Location = New System.Drawing.Point(8, 24)
		Me.TextBoxCpr.MaxLength = 11
		Me.TextBoxCpr.Name = "TextBoxCpr"
		Me.TextBoxCpr.Size = New System.Drawing.Size(128, 20)
		Me.TextBoxCpr.TabIndex = 1
		Me.TextBoxCpr.TabStop = False
		'
		'LabelPatientId
		'
		Me.LabelPatientId.BackColor = System.Drawing.Color.Transparent
		Me.LabelPatientId.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelPatientId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.LabelPatientId.Location = New System.Drawing.Point(8, 8)
		Me.LabelPatientId.Name = "LabelPatientId"
		Me.LabelPatientId.Size = New System.Drawing.Size(152, 16)
		Me.LabelPatientId.TabIndex = 0
		Me.LabelPatientId.Text = "Patient CPR nummer"
		'
		'ButtonOk
		'
		Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonOk.Location = New System.Drawing.Point(480, 381)
		Me.ButtonOk.Name = "ButtonOk"
		Me.ButtonOk.Size = New System.Drawing.Size(80, 20)
		Me.ButtonOk.TabIndex = 4
		Me.ButtonOk.Text = "&Ok"
		Me.ButtonOk.UseVisualStyleBackColor = False
		'
		'ButtonCancel
		'
		Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonCancel.Location = New System.Drawing.Point(568, 381)
		Me.ButtonCancel.Name = "ButtonCancel"
		Me.ButtonCancel.Size = New System.Drawing.Size(80, 20)
		Me.ButtonCancel.TabIndex = 5
		Me.ButtonCancel.Text = "&Annuller"
		Me.ButtonCancel.UseVisualStyleBackColor = False
		'
		'GroupBox2
		'
		Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.GroupBox2.Controls.Add(Me.CheckBoxAddressProtection)
		Me.GroupBox2.Controls.Add(Me.TextBoxAltAddressOther)
		Me.GroupBox2.Controls.Add(Me.Label5)
		Me.GroupBox2.Controls.Add(Me.ButtonNemSMSSettings)
		Me.GroupBox2.Controls.Add(Me.Label1)
		Me.GroupBox2.Controls.Add(Me.TextBoxMobilePhone)
		Me.GroupBox2.Controls.Add(Me.LabelWorkPhoneNumber)
		Me.GroupBox2.Controls.Add(Me.TextBoxWorkPhoneNumber)
		Me.GroupBox2.Controls.Add(Me.LabelPhoneNumber)
		Me.GroupBox2.Controls.Add(Me.TextBoxPhoneNumber)
		Me.GroupBox2.Controls.Add(Me.TextBoxStreetAddress)
		Me.GroupBox2.Controls.Add(Me.LabelAddress)
		Me.GroupBox2.Controls.Add(Me.TextBoxCity)
		Me.GroupBox2.Controls.Add(Me.LabelCity)
		Me.GroupBox2.Controls.Add(Me.TextBoxZip)
		Me.GroupBox2.Controls.Add(Me.LabelZip)
		Me.GroupBox2.Location = New System.Drawing.Point(376, 56)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(272, 319)
		Me.GroupBox2.TabIndex = 3
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Kontaktinformation"
		'
		'TextBoxAltAddressOther
		'
		Me.TextBoxAltAddressOther.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxAltAddressOther.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxAltAddressOther.Location = New System.Drawing.Point(16, 174)
		Me.TextBoxAltAddressOther.MaxLength = 50
		Me.TextBoxAltAddressOther.Multiline = True
		Me.TextBoxAltAddressOther.Name = "TextBoxAltAddressOther"
		Me.TextBoxAltAddressOther.Size = New System.Drawing.Size(239, 32)
		Me.TextBoxAltAddressOther.TabIndex = 8
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.Label5.Location = New System.Drawing.Point(16, 157)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(96, 16)
		Me.Label5.TabIndex = 7
		Me.Label5.Text = "Co navn"
		'
		'ButtonNemSMSSettings
		'
		Me.ButtonNemSMSSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonNemSMSSettings.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ButtonNemSMSSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonNemSMSSettings.Location = New System.Drawing.Point(160, 131)
		Me.ButtonNemSMSSettings.Name = "ButtonNemSMSSettings"
		Me.ButtonNemSMSSettings.Size = New System.Drawing.Size(95, 20)
		Me.ButtonNemSMSSettings.TabIndex = 6
		Me.ButtonNemSMSSettings.Text = "NemSMS &indst."
		Me.ButtonNemSMSSettings.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(16, 116)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(96, 16)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Mobil telefon"
		'
		'TextBoxMobilePhone
		'
		Me.TextBoxMobilePhone.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.TextBoxMobilePhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TextBoxMobilePhone.Location = New System.Drawing.Point(16, 132)
		Me.TextBoxMobilePhone.MaxLength = 25
		Me.TextBoxMobilePhone.Name = "TextBoxMobilePhone"
		Me.TextBoxMobilePhone.Size = New System.Drawing.Size(136, 20)
		Me.TextBoxMobilePhone.TabIndex = 5
		'
		'CheckBoxAddressProtection
		'
		Me.CheckBoxAddressProtection.BackColor = System.Drawing.Color.Transparent
		Me.CheckBoxAddressProtection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CheckBoxAddressProtection.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.CheckBoxAddressProtection.Location = New System.Drawing.Point(126, 209)
		Me.CheckBoxAddressProtection.Name = "CheckBoxAddressProtection"
		Me.CheckBoxAddressProtection.Size = New System.Drawing.Size(129, 18)
		Me.CheckBoxAddressProtection.TabIndex = 10
		Me.CheckBoxAddressProtection.Text = "Hemmelig adresse"
		Me.CheckBoxAddressProtection.UseVisualStyleBackColor = False
		'
		'FormFamilyMemberEditor
		'
		Me.AcceptButton = Me.ButtonOk
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.White
		Me.CancelButton = Me.ButtonCancel
		Me.ClientSize = New System.Drawing.Size(658, 413)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.ButtonCancel)
		Me.Controls.Add(Me.ButtonOk)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.LabelPatientId)
		Me.Controls.Add(Me.TextBoxCpr)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormFamilyMemberEditor"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Informationer om familierelation"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
	Friend WithEvents TextBoxCpr As PrireRel.Controls.TextBox
	Friend WithEvents LabelPatientId As PrireRel.Controls.Label
	Friend WithEvents LabelRelationId As PrireRel.Controls.Label
	Friend WithEvents TextBoxRelationId As PrireRel.Controls.TextBox
	Friend WithEvents LabelFirstName As PrireRel.Controls.Label
	Friend WithEvents TextBoxFirstName As PrireRel.Controls.TextBox
	Friend WithEvents LabelLastName As PrireRel.Controls.Label
	Friend WithEvents TextBoxLastName As PrireRel.Controls.TextBox
	Friend WithEvents LabelPhoneNumber As PrireRel.Controls.Label
	Friend WithEvents TextBoxPhoneNumber As PrireRel.Controls.TextBox
	Friend WithEvents LabelWorkPhoneNumber As PrireRel.Controls.Label
	Friend WithEvents TextBoxWorkPhoneNumber As PrireRel.Controls.TextBox
	Friend WithEvents ButtonOk As PrireRel.Controls.Button
	Friend WithEvents ButtonCancel As PrireRel.Controls.Button
	Friend WithEvents LabelType As PrireRel.Controls.Label
	Friend WithEvents ComboBoxType As PrireRel.Controls.ComboBox
	Friend WithEvents LabelAddress As PrireRel.Controls.Label
	Friend WithEvents LabelZip As PrireRel.Controls.Label
	Friend WithEvents TextBoxZip As PrireRel.Controls.TextBox
	Friend WithEvents LabelCity As PrireRel.Controls.Label
	Friend WithEvents TextBoxCity As PrireRel.Controls.TextBox
	Friend WithEvents TextBoxStreetAddress As PrireRel.Controls.TextBox
	Friend WithEvents GroupBox2 As PrireRel.Controls.GroupBox
	Friend WithEvents Label1 As PrireRel.Controls.Label
	Friend WithEvents TextBoxMobilePhone As PrireRel.Controls.TextBox
	Friend WithEvents Label2 As PrireRel.Controls.Label
	Friend WithEvents ButtonNemSMSSettings As PrireRel.Controls.Button
    Friend WithEvents ComboBoxCustody As PrireRel.Controls.ComboBox
	Friend WithEvents ComboBoxStatus As PrireRel.Controls.ComboBox
	Friend WithEvents Label3 As PrireRel.Controls.Label
	Friend WithEvents Label4 As PrireRel.Controls.Label
	Friend WithEvents TextBoxAltAddressOther As PrireRel.Controls.TextBox
	Friend WithEvents Label5 As PrireRel.Controls.Label
	Friend WithEvents CheckBoxAddressProtection As PrireRel.Controls.CheckBox
	Friend WithEvents TextBoxNote As PrireRel.Controls.TextBox
End Class
