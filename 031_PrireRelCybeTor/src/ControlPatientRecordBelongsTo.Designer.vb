<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientRecordBelongsTo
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelLeft = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBoxPatientPrivateDentist = New PrireRel.Controls.GroupBox()
        Me.ControlClinicSelectorPatientPrivateDentist = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.LabelDisplayPrivateClinicPhone = New System.Windows.Forms.Label()
        Me.LabelDisplayPrivateClinicZipCity = New System.Windows.Forms.Label()
        Me.LabelDisplayPrivateClinicAddress = New System.Windows.Forms.Label()
        Me.LabelPrivateClinicPhone = New System.Windows.Forms.Label()
        Me.LabelPatientPrivateClinic = New System.Windows.Forms.Label()
        Me.LabelPrivateClinicAddress = New System.Windows.Forms.Label()
        Me.GroupBoxPatientThisCounty = New PrireRel.Controls.GroupBox()
        Me.ComboBoxHomeCountyCode = New PrireRel.Controls.ComboBox()
        Me.ComboBoxResponsibleCountyCode = New PrireRel.Controls.ComboBox()
        Me.LabelResponsibleCountyCode = New System.Windows.Forms.Label()
        Me.TextPatientSchoolCode = New PrireRel.Controls.TextBox()
        Me.TextPatientRegionSchool = New PrireRel.Controls.TextBox()
        Me.LabelTilhorSkoleKode = New System.Windows.Forms.Label()
        Me.LabelHomeCountyCode = New System.Windows.Forms.Label()
        Me.LabelPatientRegionSchool = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelTitleLeft = New System.Windows.Forms.Label()
        Me.PanelRight = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBoxPatientTreatment = New PrireRel.Controls.GroupBox()
        Me.CheckBoxAgreementDate = New PrireRel.Controls.CheckBox()
        Me.CheckBoxAgreementEndDate = New PrireRel.Controls.CheckBox()
        Me.LabelPatientAgreementEndDate = New System.Windows.Forms.Label()
        Me.CheckBoxShowJournalSent = New PrireRel.Controls.CheckBox()
        Me.LabelJournalSentDate = New System.Windows.Forms.Label()
        Me.DateTimePickerJournalSentDate = New PrireRel.Controls.DateTimePicker()
        Me.DatePickerPatientAgreementDate = New PrireRel.Controls.DateTimePicker()
        Me.TextPatientCause = New PrireRel.Controls.TextBox()
        Me.LabelPatientCounterPayment = New System.Windows.Forms.Label()
        Me.LabelPatientCause = New System.Windows.Forms.Label()
        Me.LabelPatientAgreementDate = New System.Windows.Forms.Label()
        Me.LabelTreatmentContract = New System.Windows.Forms.Label()
        Me.CheckPatientCounterPaymentYes = New PrireRel.Controls.CheckBox()
        Me.DatePickerAgreementEnd = New PrireRel.Controls.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelTitleRight = New System.Windows.Forms.Label()
        Me.GuiWatcher1 = New PrireRel.Controls.GUIWatcher(Me.components)
        Me.PanelLeft.SuspendLayout()
        Me.GroupBoxPatientPrivateDentist.SuspendLayout()
        Me.GroupBoxPatientThisCounty.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.GroupBoxPatientTreatment.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.Color.White
        Me.PanelLeft.Controls.Add(Me.GroupBoxPatientPrivateDentist)
        Me.PanelLeft.Controls.Add(Me.GroupBoxPatientThisCounty)
        Me.PanelLeft.Controls.Add(Me.Panel2)
        Me.PanelLeft.Controls.Add(Me.LabelTitleLeft)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(448, 280)
        Me.PanelLeft.TabIndex = 54
        '
        'GroupBoxPatientPrivateDentist
        '
        Me.GroupBoxPatientPrivateDentist.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientPrivateDentist.Controls.Add(Me.ControlClinicSelectorPatientPrivateDentist)
        Me.GroupBoxPatientPrivateDentist.Controls.Add(Me.LabelDisplayPrivateClinicPhone)
        Me.GroupBoxPatientPrivateDentist.Controls.Add(Me.LabelDisplayPrivateClinicZipCity)
        Me.GroupBoxPatientPrivateDentist.Controls.Add(Me.LabelDisplayPrivateClinicAddress)
        Me.GroupBoxPatientPrivateDentist.Controls.Add(Me.LabelPrivateClinicPhone)
        Me.GroupBoxPatientPrivateDentist.Controls.Add(Me.LabelPatientPrivateClinic)
        Me.GroupBoxPatientPrivateDentist.Controls.Add(Me.LabelPrivateClinicAddress)
        Me.GroupBoxPatientPrivateDentist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPatientPrivateDentist.Location = New System.Drawing.Point(0, 136)
        Me.GroupBoxPatientPrivateDentist.Name = "GroupBoxPatientPrivateDentist"
        Me.GroupBoxPatientPrivateDentist.Size = New System.Drawing.Size(448, 144)
        Me.GroupBoxPatientPrivateDentist.TabIndex = 4
        Me.GroupBoxPatientPrivateDentist.TabStop = False
        Me.GroupBoxPatientPrivateDentist.Text = "Ekstern tandpleje"
        '
        'ControlClinicSelectorPatientPrivateDentist
        '
        Me.ControlClinicSelectorPatientPrivateDentist.Clinic = Nothing
        Me.ControlClinicSelectorPatientPrivateDentist.ClinicId = Nothing
        Me.ControlClinicSelectorPatientPrivateDentist.Location = New System.Drawing.Point(88, 29)
        Me.ControlClinicSelectorPatientPrivateDentist.Name = "ControlClinicSelectorPatientPrivateDentist"
        Me.ControlClinicSelectorPatientPrivateDentist.Size = New System.Drawing.Size(304, 24)
        Me.ControlClinicSelectorPatientPrivateDentist.TabIndex = 46
        '
        'LabelDisplayPrivateClinicPhone
        '
        Me.LabelDisplayPrivateClinicPhone.BackColor = System.Drawing.Color.Transparent
        Me.LabelDisplayPrivateClinicPhone.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelDisplayPrivateClinicPhone.Location = New System.Drawing.Point(96, 104)
        Me.LabelDisplayPrivateClinicPhone.Name = "LabelDisplayPrivateClinicPhone"
        Me.LabelDisplayPrivateClinicPhone.Size = New System.Drawing.Size(264, 16)
        Me.LabelDisplayPrivateClinicPhone.TabIndex = 45
        '
        'LabelDisplayPrivateClinicZipCity
        '
        Me.LabelDisplayPrivateClinicZipCity.BackColor = System.Drawing.Color.Transparent
        Me.LabelDisplayPrivateClinicZipCity.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelDisplayPrivateClinicZipCity.Location = New System.Drawing.Point(96, 80)
        Me.LabelDisplayPrivateClinicZipCity.Name = "LabelDisplayPrivateClinicZipCity"
        Me.LabelDisplayPrivateClinicZipCity.Size = New System.Drawing.Size(264, 16)
        Me.LabelDisplayPrivateClinicZipCity.TabIndex = 44
        '
        'LabelDisplayPrivateClinicAddress
        '
        Me.LabelDisplayPrivateClinicAddress.BackColor = System.Drawing.Color.Transparent
        Me.LabelDisplayPrivateClinicAddress.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelDisplayPrivateClinicAddress.Location = New System.Drawing.Point(96, 56)
        Me.LabelDisplayPrivateClinicAddress.Name = "LabelDisplayPrivateClinicAddress"
        Me.LabelDisplayPrivateClinicAddress.Size = New System.Drawing.Size(264, 16)
        Me.LabelDisplayPrivateClinicAddress.TabIndex = 43
        '
        'LabelPrivateClinicPhone
        '
        Me.LabelPrivateClinicPhone.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrivateClinicPhone.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPrivateClinicPhone.Location = New System.Drawing.Point(16, 104)
        Me.LabelPrivateClinicPhone.Name = "LabelPrivateClinicPhone"
        Me.LabelPrivateClinicPhone.Size = New System.Drawing.Size(72, 16)
        Me.LabelPrivateClinicPhone.TabIndex = 40
        Me.LabelPrivateClinicPhone.Text = "Telefon"
        '
        'LabelPatientPrivateClinic
        '
        Me.LabelPatientPrivateClinic.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientPrivateClinic.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientPrivateClinic.Location = New System.Drawing.Point(16, 32)
        Me.LabelPatientPrivateClinic.Name = "LabelPatientPrivateClinic"
        Me.LabelPatientPrivateClinic.Size = New System.Drawing.Size(40, 18)
        Me.LabelPatientPrivateClinic.TabIndex = 36
        Me.LabelPatientPrivateClinic.Text = "Klinik"
        '
        'LabelPrivateClinicAddress
        '
        Me.LabelPrivateClinicAddress.AutoSize = True
        Me.LabelPrivateClinicAddress.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrivateClinicAddress.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPrivateClinicAddress.Location = New System.Drawing.Point(16, 56)
        Me.LabelPrivateClinicAddress.Name = "LabelPrivateClinicAddress"
        Me.LabelPrivateClinicAddress.Size = New System.Drawing.Size(65, 17)
        Me.LabelPrivateClinicAddress.TabIndex = 35
        Me.LabelPrivateClinicAddress.Text = "Adresse"
        '
        'GroupBoxPatientThisCounty
        '
        Me.GroupBoxPatientThisCounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.ComboBoxHomeCountyCode)
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.ComboBoxResponsibleCountyCode)
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.LabelResponsibleCountyCode)
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.TextPatientSchoolCode)
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.TextPatientRegionSchool)
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.LabelTilhorSkoleKode)
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.LabelHomeCountyCode)
        Me.GroupBoxPatientThisCounty.Controls.Add(Me.LabelPatientRegionSchool)
        Me.GroupBoxPatientThisCounty.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPatientThisCounty.Location = New System.Drawing.Point(0, 32)
        Me.GroupBoxPatientThisCounty.Name = "GroupBoxPatientThisCounty"
        Me.GroupBoxPatientThisCounty.Size = New System.Drawing.Size(448, 104)
        Me.GroupBoxPatientThisCounty.TabIndex = 3
        Me.GroupBoxPatientThisCounty.TabStop = False
        Me.GroupBoxPatientThisCounty.Text = "Kommune og skole"
        '
        'ComboBoxHomeCountyCode
        '
        Me.ComboBoxHomeCountyCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHomeCountyCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxHomeCountyCode.Location = New System.Drawing.Point(224, 48)
        Me.ComboBoxHomeCountyCode.MaxDropDownItems = 25
        Me.ComboBoxHomeCountyCode.Name = "ComboBoxHomeCountyCode"
        Me.GuiWatcher1.SetNotifyOnChange(Me.ComboBoxHomeCountyCode, True)
        Me.ComboBoxHomeCountyCode.Size = New System.Drawing.Size(208, 24)
        Me.ComboBoxHomeCountyCode.TabIndex = 4
        '
        'ComboBoxResponsibleCountyCode
        '
        Me.ComboBoxResponsibleCountyCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxResponsibleCountyCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxResponsibleCountyCode.Location = New System.Drawing.Point(224, 72)
        Me.ComboBoxResponsibleCountyCode.MaxDropDownItems = 25
        Me.ComboBoxResponsibleCountyCode.Name = "ComboBoxResponsibleCountyCode"
        Me.GuiWatcher1.SetNotifyOnChange(Me.ComboBoxResponsibleCountyCode, True)
        Me.ComboBoxResponsibleCountyCode.Size = New System.Drawing.Size(208, 24)
        Me.ComboBoxResponsibleCountyCode.TabIndex = 5
        '
        'LabelResponsibleCountyCode
        '
        Me.LabelResponsibleCountyCode.AutoSize = True
        Me.LabelResponsibleCountyCode.BackColor = System.Drawing.Color.Transparent
        Me.LabelResponsibleCountyCode.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelResponsibleCountyCode.Location = New System.Drawing.Point(176, 72)
        Me.LabelResponsibleCountyCode.Name = "LabelResponsibleCountyCode"
        Me.LabelResponsibleCountyCode.Size = New System.Drawing.Size(44, 17)
        Me.LabelResponsibleCountyCode.TabIndex = 10
        Me.LabelResponsibleCountyCode.Text = "Klinik"
        '
        'TextPatientSchoolCode
        '
        Me.TextPatientSchoolCode.BackColor = System.Drawing.Color.White
        Me.TextPatientSchoolCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientSchoolCode.ForeColor = System.Drawing.Color.Black
        Me.TextPatientSchoolCode.Location = New System.Drawing.Point(96, 72)
        Me.TextPatientSchoolCode.MaxLength = 6
        Me.TextPatientSchoolCode.Name = "TextPatientSchoolCode"
        Me.GuiWatcher1.SetNotifyOnChange(Me.TextPatientSchoolCode, True)
        Me.TextPatientSchoolCode.Size = New System.Drawing.Size(72, 24)
        Me.TextPatientSchoolCode.TabIndex = 3
        '
        'TextPatientRegionSchool
        '
        Me.TextPatientRegionSchool.BackColor = System.Drawing.Color.White
        Me.TextPatientRegionSchool.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientRegionSchool.ForeColor = System.Drawing.Color.Black
        Me.TextPatientRegionSchool.Location = New System.Drawing.Point(96, 48)
        Me.TextPatientRegionSchool.MaxLength = 6
        Me.TextPatientRegionSchool.Name = "TextPatientRegionSchool"
        Me.GuiWatcher1.SetNotifyOnChange(Me.TextPatientRegionSchool, True)
        Me.TextPatientRegionSchool.Size = New System.Drawing.Size(72, 24)
        Me.TextPatientRegionSchool.TabIndex = 2
        '
        'LabelTilhorSkoleKode
        '
        Me.LabelTilhorSkoleKode.AutoSize = True
        Me.LabelTilhorSkoleKode.BackColor = System.Drawing.Color.Transparent
        Me.LabelTilhorSkoleKode.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelTilhorSkoleKode.Location = New System.Drawing.Point(16, 72)
        Me.LabelTilhorSkoleKode.Name = "LabelTilhorSkoleKode"
        Me.LabelTilhorSkoleKode.Size = New System.Drawing.Size(80, 17)
        Me.LabelTilhorSkoleKode.TabIndex = 9
        Me.LabelTilhorSkoleKode.Text = "Skolekode"
        '
        'LabelHomeCountyCode
        '
        Me.LabelHomeCountyCode.AutoSize = True
        Me.LabelHomeCountyCode.BackColor = System.Drawing.Color.Transparent
        Me.LabelHomeCountyCode.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelHomeCountyCode.Location = New System.Drawing.Point(176, 48)
        Me.LabelHomeCountyCode.Name = "LabelHomeCountyCode"
        Me.LabelHomeCountyCode.Size = New System.Drawing.Size(52, 17)
        Me.LabelHomeCountyCode.TabIndex = 6
        Me.LabelHomeCountyCode.Text = "Bopæl"
        '
        'LabelPatientRegionSchool
        '
        Me.LabelPatientRegionSchool.AutoSize = True
        Me.LabelPatientRegionSchool.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientRegionSchool.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientRegionSchool.Location = New System.Drawing.Point(16, 48)
        Me.LabelPatientRegionSchool.Name = "LabelPatientRegionSchool"
        Me.LabelPatientRegionSchool.Size = New System.Drawing.Size(95, 17)
        Me.LabelPatientRegionSchool.TabIndex = 5
        Me.LabelPatientRegionSchool.Text = "Skoledistrikt"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(448, 16)
        Me.Panel2.TabIndex = 55
        '
        'LabelTitleLeft
        '
        Me.LabelTitleLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelTitleLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitleLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelTitleLeft.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTitleLeft.ForeColor = System.Drawing.Color.White
        Me.LabelTitleLeft.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitleLeft.Name = "LabelTitleLeft"
        Me.LabelTitleLeft.Size = New System.Drawing.Size(448, 16)
        Me.LabelTitleLeft.TabIndex = 54
        Me.LabelTitleLeft.Text = "TILHØR"
        Me.LabelTitleLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelRight
        '
        Me.PanelRight.BackColor = System.Drawing.Color.White
        Me.PanelRight.Controls.Add(Me.GroupBoxPatientTreatment)
        Me.PanelRight.Controls.Add(Me.Panel1)
        Me.PanelRight.Controls.Add(Me.LabelTitleRight)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.PanelRight.Location = New System.Drawing.Point(448, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(480, 280)
        Me.PanelRight.TabIndex = 55
        '
        'GroupBoxPatientTreatment
        '
        Me.GroupBoxPatientTreatment.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientTreatment.Controls.Add(Me.CheckBoxAgreementDate)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.CheckBoxAgreementEndDate)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.LabelPatientAgreementEndDate)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.CheckBoxShowJournalSent)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.LabelJournalSentDate)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.DateTimePickerJournalSentDate)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.DatePickerPatientAgreementDate)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.TextPatientCause)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.LabelPatientCounterPayment)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.LabelPatientCause)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.LabelPatientAgreementDate)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.LabelTreatmentContract)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.CheckPatientCounterPaymentYes)
        Me.GroupBoxPatientTreatment.Controls.Add(Me.DatePickerAgreementEnd)
        Me.GroupBoxPatientTreatment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPatientTreatment.Location = New System.Drawing.Point(0, 32)
        Me.GroupBoxPatientTreatment.Name = "GroupBoxPatientTreatment"
        Me.GroupBoxPatientTreatment.Size = New System.Drawing.Size(480, 248)
        Me.GroupBoxPatientTreatment.TabIndex = 55
        Me.GroupBoxPatientTreatment.TabStop = False
        Me.GroupBoxPatientTreatment.Text = "Behandlingsaftaler"
        '
        'CheckBoxAgreementDate
        '
        Me.CheckBoxAgreementDate.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAgreementDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAgreementDate.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAgreementDate.Location = New System.Drawing.Point(111, 93)
        Me.CheckBoxAgreementDate.Name = "CheckBoxAgreementDate"
        Me.GuiWatcher1.SetNotifyOnChange(Me.CheckBoxAgreementDate, True)
        Me.CheckBoxAgreementDate.Size = New System.Drawing.Size(88, 34)
        Me.CheckBoxAgreementDate.TabIndex = 30
        Me.CheckBoxAgreementDate.Text = "Angiv dato"
        Me.CheckBoxAgreementDate.UseVisualStyleBackColor = False
        '
        'CheckBoxAgreementEndDate
        '
        Me.CheckBoxAgreementEndDate.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAgreementEndDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAgreementEndDate.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAgreementEndDate.Location = New System.Drawing.Point(111, 127)
        Me.CheckBoxAgreementEndDate.Name = "CheckBoxAgreementEndDate"
        Me.CheckBoxAgreementEndDate.Size = New System.Drawing.Size(89, 24)
        Me.CheckBoxAgreementEndDate.TabIndex = 32
        Me.CheckBoxAgreementEndDate.Text = "Angiv dato"
        Me.CheckBoxAgreementEndDate.UseVisualStyleBackColor = False
        '
        'LabelPatientAgreementEndDate
        '
        Me.LabelPatientAgreementEndDate.AutoSize = True
        Me.LabelPatientAgreementEndDate.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAgreementEndDate.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAgreementEndDate.Location = New System.Drawing.Point(16, 133)
        Me.LabelPatientAgreementEndDate.Name = "LabelPatientAgreementEndDate"
        Me.LabelPatientAgreementEndDate.Size = New System.Drawing.Size(79, 17)
        Me.LabelPatientAgreementEndDate.TabIndex = 31
        Me.LabelPatientAgreementEndDate.Text = "Aftale slut"
        '
        'CheckBoxShowJournalSent
        '
        Me.CheckBoxShowJournalSent.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowJournalSent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowJournalSent.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowJournalSent.Location = New System.Drawing.Point(111, 175)
        Me.CheckBoxShowJournalSent.Name = "CheckBoxShowJournalSent"
        Me.CheckBoxShowJournalSent.Size = New System.Drawing.Size(88, 40)
        Me.CheckBoxShowJournalSent.TabIndex = 29
        Me.CheckBoxShowJournalSent.Text = "Angiv dato"
        Me.CheckBoxShowJournalSent.UseVisualStyleBackColor = False
        '
        'LabelJournalSentDate
        '
        Me.LabelJournalSentDate.AutoSize = True
        Me.LabelJournalSentDate.BackColor = System.Drawing.Color.Transparent
        Me.LabelJournalSentDate.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelJournalSentDate.Location = New System.Drawing.Point(16, 189)
        Me.LabelJournalSentDate.Name = "LabelJournalSentDate"
        Me.LabelJournalSentDate.Size = New System.Drawing.Size(103, 17)
        Me.LabelJournalSentDate.TabIndex = 28
        Me.LabelJournalSentDate.Text = "Journal sendt"
        '
        'DateTimePickerJournalSentDate
        '
        Me.DateTimePickerJournalSentDate.CalendarFont = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerJournalSentDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerJournalSentDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerJournalSentDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerJournalSentDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerJournalSentDate.Checked = False
        Me.DateTimePickerJournalSentDate.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.DateTimePickerJournalSentDate.Location = New System.Drawing.Point(112, 183)
        Me.DateTimePickerJournalSentDate.Name = "DateTimePickerJournalSentDate"
        Me.GuiWatcher1.SetNotifyOnChange(Me.DateTimePickerJournalSentDate, True)
        Me.DateTimePickerJournalSentDate.ShowCheckBox = True
        Me.DateTimePickerJournalSentDate.Size = New System.Drawing.Size(152, 24)
        Me.DateTimePickerJournalSentDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerJournalSentDate.TabIndex = 10
        Me.DateTimePickerJournalSentDate.Value = New Date(1970, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerJournalSentDate.Visible = False
        '
        'DatePickerPatientAgreementDate
        '
        Me.DatePickerPatientAgreementDate.CalendarFont = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatePickerPatientAgreementDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DatePickerPatientAgreementDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DatePickerPatientAgreementDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DatePickerPatientAgreementDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DatePickerPatientAgreementDate.Checked = False
        Me.DatePickerPatientAgreementDate.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.DatePickerPatientAgreementDate.Location = New System.Drawing.Point(113, 98)
        Me.DatePickerPatientAgreementDate.Name = "DatePickerPatientAgreementDate"
        Me.GuiWatcher1.SetNotifyOnChange(Me.DatePickerPatientAgreementDate, True)
        Me.DatePickerPatientAgreementDate.ShowCheckBox = True
        Me.DatePickerPatientAgreementDate.Size = New System.Drawing.Size(152, 24)
        Me.DatePickerPatientAgreementDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DatePickerPatientAgreementDate.TabIndex = 4
        '
        'TextPatientCause
        '
        Me.TextPatientCause.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientCause.BackColor = System.Drawing.Color.White
        Me.TextPatientCause.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientCause.ForeColor = System.Drawing.Color.Black
        Me.TextPatientCause.Location = New System.Drawing.Point(112, 68)
        Me.TextPatientCause.MaxLength = 50
        Me.TextPatientCause.Name = "TextPatientCause"
        Me.GuiWatcher1.SetNotifyOnChange(Me.TextPatientCause, True)
        Me.TextPatientCause.Size = New System.Drawing.Size(361, 24)
        Me.TextPatientCause.TabIndex = 2
        '
        'LabelPatientCounterPayment
        '
        Me.LabelPatientCounterPayment.AutoSize = True
        Me.LabelPatientCounterPayment.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientCounterPayment.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientCounterPayment.Location = New System.Drawing.Point(16, 160)
        Me.LabelPatientCounterPayment.Name = "LabelPatientCounterPayment"
        Me.LabelPatientCounterPayment.Size = New System.Drawing.Size(72, 17)
        Me.LabelPatientCounterPayment.TabIndex = 25
        Me.LabelPatientCounterPayment.Text = "Udligning"
        '
        'LabelPatientCause
        '
        Me.LabelPatientCause.AutoSize = True
        Me.LabelPatientCause.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientCause.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientCause.Location = New System.Drawing.Point(16, 72)
        Me.LabelPatientCause.Name = "LabelPatientCause"
        Me.LabelPatientCause.Size = New System.Drawing.Size(49, 17)
        Me.LabelPatientCause.TabIndex = 23
        Me.LabelPatientCause.Text = "Årsag"
        '
        'LabelPatientAgreementDate
        '
        Me.LabelPatientAgreementDate.AutoSize = True
        Me.LabelPatientAgreementDate.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAgreementDate.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAgreementDate.Location = New System.Drawing.Point(16, 104)
        Me.LabelPatientAgreementDate.Name = "LabelPatientAgreementDate"
        Me.LabelPatientAgreementDate.Size = New System.Drawing.Size(87, 17)
        Me.LabelPatientAgreementDate.TabIndex = 20
        Me.LabelPatientAgreementDate.Text = "Aftale start"
        '
        'LabelTreatmentContract
        '
        Me.LabelTreatmentContract.AutoSize = True
        Me.LabelTreatmentContract.BackColor = System.Drawing.Color.Transparent
        Me.LabelTreatmentContract.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelTreatmentContract.Location = New System.Drawing.Point(16, 48)
        Me.LabelTreatmentContract.Name = "LabelTreatmentContract"
        Me.LabelTreatmentContract.Size = New System.Drawing.Size(131, 17)
        Me.LabelTreatmentContract.TabIndex = 19
        Me.LabelTreatmentContract.Text = "Behandlingsaftale"
        '
        'CheckPatientCounterPaymentYes
        '
        Me.CheckPatientCounterPaymentYes.BackColor = System.Drawing.Color.Transparent
        Me.CheckPatientCounterPaymentYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckPatientCounterPaymentYes.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckPatientCounterPaymentYes.Location = New System.Drawing.Point(111, 153)
        Me.CheckPatientCounterPaymentYes.Name = "CheckPatientCounterPaymentYes"
        Me.GuiWatcher1.SetNotifyOnChange(Me.CheckPatientCounterPaymentYes, True)
        Me.CheckPatientCounterPaymentYes.Size = New System.Drawing.Size(40, 26)
        Me.CheckPatientCounterPaymentYes.TabIndex = 6
        Me.CheckPatientCounterPaymentYes.Text = "Ja"
        Me.CheckPatientCounterPaymentYes.UseVisualStyleBackColor = False
        '
        'DatePickerAgreementEnd
        '
        Me.DatePickerAgreementEnd.CalendarFont = New System.Drawing.Font("Tahoma", 6.75!)
        Me.DatePickerAgreementEnd.CalendarForeColor = System.Drawing.Color.Black
        Me.DatePickerAgreementEnd.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DatePickerAgreementEnd.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DatePickerAgreementEnd.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DatePickerAgreementEnd.Checked = False
        Me.DatePickerAgreementEnd.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.DatePickerAgreementEnd.Location = New System.Drawing.Point(112, 127)
        Me.DatePickerAgreementEnd.Name = "DatePickerAgreementEnd"
        Me.GuiWatcher1.SetNotifyOnChange(Me.DatePickerAgreementEnd, True)
        Me.DatePickerAgreementEnd.ShowCheckBox = True
        Me.DatePickerAgreementEnd.Size = New System.Drawing.Size(153, 24)
        Me.DatePickerAgreementEnd.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DatePickerAgreementEnd.TabIndex = 33
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 16)
        Me.Panel1.TabIndex = 56
        '
        'LabelTitleRight
        '
        Me.LabelTitleRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelTitleRight.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitleRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelTitleRight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTitleRight.ForeColor = System.Drawing.Color.White
        Me.LabelTitleRight.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitleRight.Name = "LabelTitleRight"
        Me.LabelTitleRight.Size = New System.Drawing.Size(480, 16)
        Me.LabelTitleRight.TabIndex = 54
        Me.LabelTitleRight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ControlPatientRecordBelongsTo
        '
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PanelLeft)
        Me.Name = "ControlPatientRecordBelongsTo"
        Me.Size = New System.Drawing.Size(928, 280)
        Me.PanelLeft.ResumeLayout(False)
        Me.GroupBoxPatientPrivateDentist.ResumeLayout(False)
        Me.GroupBoxPatientPrivateDentist.PerformLayout()
        Me.GroupBoxPatientThisCounty.ResumeLayout(False)
        Me.GroupBoxPatientThisCounty.PerformLayout()
        Me.PanelRight.ResumeLayout(False)
        Me.GroupBoxPatientTreatment.ResumeLayout(False)
        Me.GroupBoxPatientTreatment.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelLeft As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBoxPatientPrivateDentist As PrireRel.Controls.GroupBox
    Friend WithEvents LabelDisplayPrivateClinicPhone As System.Windows.Forms.Label
    Friend WithEvents LabelDisplayPrivateClinicZipCity As System.Windows.Forms.Label
    Friend WithEvents LabelDisplayPrivateClinicAddress As System.Windows.Forms.Label
    Friend WithEvents LabelPrivateClinicPhone As System.Windows.Forms.Label
    Friend WithEvents LabelPatientPrivateClinic As System.Windows.Forms.Label
    Friend WithEvents LabelPrivateClinicAddress As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPatientThisCounty As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxHomeCountyCode As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxResponsibleCountyCode As PrireRel.Controls.ComboBox
    Friend WithEvents LabelResponsibleCountyCode As System.Windows.Forms.Label
    Friend WithEvents TextPatientSchoolCode As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientRegionSchool As PrireRel.Controls.TextBox
    Friend WithEvents LabelTilhorSkoleKode As System.Windows.Forms.Label
    Friend WithEvents LabelHomeCountyCode As System.Windows.Forms.Label
    Friend WithEvents LabelPatientRegionSchool As System.Windows.Forms.Label
    Friend WithEvents LabelTitleLeft As System.Windows.Forms.Label
    Friend WithEvents LabelTitleRight As System.Windows.Forms.Label
    Friend WithEvents PanelRight As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBoxPatientTreatment As PrireRel.Controls.GroupBox
    Friend WithEvents CheckBoxShowJournalSent As PrireRel.Controls.CheckBox
    Friend WithEvents LabelJournalSentDate As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerJournalSentDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents DatePickerPatientAgreementDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents CheckPatientCounterPaymentYes As PrireRel.Controls.CheckBox
    Friend WithEvents TextPatientCause As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientCounterPayment As System.Windows.Forms.Label
    Friend WithEvents LabelPatientCause As System.Windows.Forms.Label
    Friend WithEvents LabelPatientAgreementDate As System.Windows.Forms.Label
    Friend WithEvents LabelTreatmentContract As System.Windows.Forms.Label
    Friend WithEvents ControlClinicSelectorPatientPrivateDentist As PrireRel.CybeTor.Controls.ClinicSelector
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxAgreementDate As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxAgreementEndDate As PrireRel.Controls.CheckBox
    Friend WithEvents LabelPatientAgreementEndDate As System.Windows.Forms.Label
    Friend WithEvents DatePickerAgreementEnd As PrireRel.Controls.DateTimePicker
    Friend WithEvents GuiWatcher1 As PrireRel.Controls.GUIWatcher
End Class
