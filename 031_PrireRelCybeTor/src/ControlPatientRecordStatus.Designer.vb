<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientRecordStatus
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxRecordType = New PrireRel.Controls.GroupBox()
        Me.ComboBoxWeekMask = New PrireRel.Controls.ComboBox()
        Me.CheckBoxSunday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxSaturday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxFriday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxThursday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxWednesday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxTuesday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxMonday = New PrireRel.Controls.CheckBox()
        Me.Label23 = New PrireRel.Controls.Label()
        Me.ComboBoxHourMask = New PrireRel.Controls.ComboBox()
        Me.Label22 = New PrireRel.Controls.Label()
        Me.GroupBoxPatientArchiving = New PrireRel.Controls.GroupBox()
        Me.ButtonSetPatientArchiveStatus = New PrireRel.Controls.Button()
        Me.LabelDisplayPatientArchiveStatus = New System.Windows.Forms.Label()
        Me.LabelPatientArchiveStatus = New System.Windows.Forms.Label()
        Me.CheckBoxRecordType = New PrireRel.Controls.CheckBox()
        Me.LabelRecordType = New System.Windows.Forms.Label()
        Me.GroupBoxPatientStatusOther = New PrireRel.Controls.GroupBox()
        Me.CheckBoxAllowPatientBookingEmergency = New PrireRel.Controls.CheckBox()
        Me.CheckBoxAllowPatientBookingRegular = New PrireRel.Controls.CheckBox()
        Me.LabelCheckBoxAllowPatientBooking = New System.Windows.Forms.Label()
        Me.ComboBoxRiskProfile = New PrireRel.Controls.ComboBox()
        Me.LabelRiskProfile = New PrireRel.Controls.Label()
        Me.TextPatientJournal = New PrireRel.Controls.TextBox()
        Me.CheckBoxAppointmentByLetter = New PrireRel.Controls.CheckBox()
        Me.CheckBoxAppointmentBySMS = New PrireRel.Controls.CheckBox()
        Me.CheckBoxAppointmentByEmail = New PrireRel.Controls.CheckBox()
        Me.TextPatientMeansOfTravel = New PrireRel.Controls.TextBox()
        Me.LabelPatientAppointmentBy = New System.Windows.Forms.Label()
        Me.LabelPatientMeansOfTravel = New System.Windows.Forms.Label()
        Me.LabelPatientJournal = New System.Windows.Forms.Label()
        Me.GroupBoxPatientStatus = New PrireRel.Controls.GroupBox()
        Me.LabelPatientStatusComment = New System.Windows.Forms.Label()
        Me.TextPatientStatusComment = New PrireRel.Controls.TextBox()
        Me.LabelPatientLastEditedDate = New System.Windows.Forms.Label()
        Me.LabelPatientLastEdited = New System.Windows.Forms.Label()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelLeft = New System.Windows.Forms.Label()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabelRight = New System.Windows.Forms.Label()
        Me.checkBoxPreventHealthSchemaRequest = New PrireRel.Controls.CheckBox()
        Me.GroupBoxHealthSchema = New PrireRel.Controls.GroupBox()
        Me.GroupBoxRecordType.SuspendLayout()
        Me.GroupBoxPatientArchiving.SuspendLayout()
        Me.GroupBoxPatientStatusOther.SuspendLayout()
        Me.GroupBoxPatientStatus.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.GroupBoxHealthSchema.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxRecordType
        '
        Me.GroupBoxRecordType.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxRecordType.Controls.Add(Me.ComboBoxWeekMask)
        Me.GroupBoxRecordType.Controls.Add(Me.CheckBoxSunday)
        Me.GroupBoxRecordType.Controls.Add(Me.CheckBoxSaturday)
        Me.GroupBoxRecordType.Controls.Add(Me.CheckBoxFriday)
        Me.GroupBoxRecordType.Controls.Add(Me.CheckBoxThursday)
        Me.GroupBoxRecordType.Controls.Add(Me.CheckBoxWednesday)
        Me.GroupBoxRecordType.Controls.Add(Me.CheckBoxTuesday)
        Me.GroupBoxRecordType.Controls.Add(Me.CheckBoxMonday)
        Me.GroupBoxRecordType.Controls.Add(Me.Label23)
        Me.GroupBoxRecordType.Controls.Add(Me.ComboBoxHourMask)
        Me.GroupBoxRecordType.Controls.Add(Me.Label22)
        Me.GroupBoxRecordType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxRecordType.Location = New System.Drawing.Point(0, 180)
        Me.GroupBoxRecordType.Name = "GroupBoxRecordType"
        Me.GroupBoxRecordType.Size = New System.Drawing.Size(464, 100)
        Me.GroupBoxRecordType.TabIndex = 50
        Me.GroupBoxRecordType.TabStop = False
        Me.GroupBoxRecordType.Text = "Foretrukne aftaletider"
        '
        'ComboBoxWeekMask
        '
        Me.ComboBoxWeekMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWeekMask.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxWeekMask.Location = New System.Drawing.Point(40, 23)
        Me.ComboBoxWeekMask.MaxDropDownItems = 25
        Me.ComboBoxWeekMask.Name = "ComboBoxWeekMask"
        Me.ComboBoxWeekMask.Size = New System.Drawing.Size(88, 21)
        Me.ComboBoxWeekMask.TabIndex = 1
        '
        'CheckBoxSunday
        '
        Me.CheckBoxSunday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSunday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSunday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSunday.Location = New System.Drawing.Point(418, 28)
        Me.CheckBoxSunday.Name = "CheckBoxSunday"
        Me.CheckBoxSunday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxSunday.TabIndex = 10
        Me.CheckBoxSunday.Text = "Sø"
        Me.CheckBoxSunday.UseVisualStyleBackColor = False
        '
        'CheckBoxSaturday
        '
        Me.CheckBoxSaturday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSaturday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSaturday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSaturday.Location = New System.Drawing.Point(373, 28)
        Me.CheckBoxSaturday.Name = "CheckBoxSaturday"
        Me.CheckBoxSaturday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxSaturday.TabIndex = 9
        Me.CheckBoxSaturday.Text = "Lø"
        Me.CheckBoxSaturday.UseVisualStyleBackColor = False
        '
        'CheckBoxFriday
        '
        Me.CheckBoxFriday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxFriday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxFriday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxFriday.Location = New System.Drawing.Point(328, 28)
        Me.CheckBoxFriday.Name = "CheckBoxFriday"
        Me.CheckBoxFriday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxFriday.TabIndex = 8
        Me.CheckBoxFriday.Text = "Fre"
        Me.CheckBoxFriday.UseVisualStyleBackColor = False
        '
        'CheckBoxThursday
        '
        Me.CheckBoxThursday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxThursday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxThursday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxThursday.Location = New System.Drawing.Point(283, 28)
        Me.CheckBoxThursday.Name = "CheckBoxThursday"
        Me.CheckBoxThursday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxThursday.TabIndex = 7
        Me.CheckBoxThursday.Text = "To"
        Me.CheckBoxThursday.UseVisualStyleBackColor = False
        '
        'CheckBoxWednesday
        '
        Me.CheckBoxWednesday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWednesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxWednesday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxWednesday.Location = New System.Drawing.Point(238, 28)
        Me.CheckBoxWednesday.Name = "CheckBoxWednesday"
        Me.CheckBoxWednesday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxWednesday.TabIndex = 6
        Me.CheckBoxWednesday.Text = "On"
        Me.CheckBoxWednesday.UseVisualStyleBackColor = False
        '
        'CheckBoxTuesday
        '
        Me.CheckBoxTuesday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxTuesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxTuesday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxTuesday.Location = New System.Drawing.Point(193, 28)
        Me.CheckBoxTuesday.Name = "CheckBoxTuesday"
        Me.CheckBoxTuesday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxTuesday.TabIndex = 5
        Me.CheckBoxTuesday.Text = "Ti"
        Me.CheckBoxTuesday.UseVisualStyleBackColor = False
        '
        'CheckBoxMonday
        '
        Me.CheckBoxMonday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxMonday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxMonday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxMonday.Location = New System.Drawing.Point(148, 28)
        Me.CheckBoxMonday.Name = "CheckBoxMonday"
        Me.CheckBoxMonday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxMonday.TabIndex = 4
        Me.CheckBoxMonday.Text = "Ma"
        Me.CheckBoxMonday.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(8, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 16)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Tid"
        '
        'ComboBoxHourMask
        '
        Me.ComboBoxHourMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHourMask.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxHourMask.Location = New System.Drawing.Point(40, 50)
        Me.ComboBoxHourMask.MaxDropDownItems = 25
        Me.ComboBoxHourMask.Name = "ComboBoxHourMask"
        Me.ComboBoxHourMask.Size = New System.Drawing.Size(88, 21)
        Me.ComboBoxHourMask.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(8, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Uge"
        '
        'GroupBoxPatientArchiving
        '
        Me.GroupBoxPatientArchiving.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientArchiving.Controls.Add(Me.ButtonSetPatientArchiveStatus)
        Me.GroupBoxPatientArchiving.Controls.Add(Me.LabelDisplayPatientArchiveStatus)
        Me.GroupBoxPatientArchiving.Controls.Add(Me.LabelPatientArchiveStatus)
        Me.GroupBoxPatientArchiving.Controls.Add(Me.CheckBoxRecordType)
        Me.GroupBoxPatientArchiving.Controls.Add(Me.LabelRecordType)
        Me.GroupBoxPatientArchiving.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPatientArchiving.Location = New System.Drawing.Point(0, 108)
        Me.GroupBoxPatientArchiving.Name = "GroupBoxPatientArchiving"
        Me.GroupBoxPatientArchiving.Size = New System.Drawing.Size(464, 72)
        Me.GroupBoxPatientArchiving.TabIndex = 49
        Me.GroupBoxPatientArchiving.TabStop = False
        Me.GroupBoxPatientArchiving.Text = "Arkivering"
        '
        'ButtonSetPatientArchiveStatus
        '
        Me.ButtonSetPatientArchiveStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetPatientArchiveStatus.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSetPatientArchiveStatus.Enabled = False
        Me.ButtonSetPatientArchiveStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSetPatientArchiveStatus.Location = New System.Drawing.Point(256, 24)
        Me.ButtonSetPatientArchiveStatus.Name = "ButtonSetPatientArchiveStatus"
        Me.ButtonSetPatientArchiveStatus.Size = New System.Drawing.Size(104, 20)
        Me.ButtonSetPatientArchiveStatus.TabIndex = 2
        Me.ButtonSetPatientArchiveStatus.Text = "Arkiver"
        Me.ButtonSetPatientArchiveStatus.UseVisualStyleBackColor = False
        '
        'LabelDisplayPatientArchiveStatus
        '
        Me.LabelDisplayPatientArchiveStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelDisplayPatientArchiveStatus.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelDisplayPatientArchiveStatus.Location = New System.Drawing.Point(83, 27)
        Me.LabelDisplayPatientArchiveStatus.Name = "LabelDisplayPatientArchiveStatus"
        Me.LabelDisplayPatientArchiveStatus.Size = New System.Drawing.Size(168, 16)
        Me.LabelDisplayPatientArchiveStatus.TabIndex = 1
        Me.LabelDisplayPatientArchiveStatus.Text = "Aktiv"
        '
        'LabelPatientArchiveStatus
        '
        Me.LabelPatientArchiveStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientArchiveStatus.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientArchiveStatus.Location = New System.Drawing.Point(19, 26)
        Me.LabelPatientArchiveStatus.Name = "LabelPatientArchiveStatus"
        Me.LabelPatientArchiveStatus.Size = New System.Drawing.Size(48, 16)
        Me.LabelPatientArchiveStatus.TabIndex = 0
        Me.LabelPatientArchiveStatus.Text = "S&tatus"
        '
        'CheckBoxRecordType
        '
        Me.CheckBoxRecordType.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxRecordType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxRecordType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxRecordType.Location = New System.Drawing.Point(256, 53)
        Me.CheckBoxRecordType.Name = "CheckBoxRecordType"
        Me.CheckBoxRecordType.Size = New System.Drawing.Size(40, 18)
        Me.CheckBoxRecordType.TabIndex = 4
        Me.CheckBoxRecordType.Text = "Ja"
        Me.CheckBoxRecordType.UseVisualStyleBackColor = False
        '
        'LabelRecordType
        '
        Me.LabelRecordType.BackColor = System.Drawing.Color.Transparent
        Me.LabelRecordType.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelRecordType.Location = New System.Drawing.Point(16, 53)
        Me.LabelRecordType.Name = "LabelRecordType"
        Me.LabelRecordType.Size = New System.Drawing.Size(216, 16)
        Me.LabelRecordType.TabIndex = 3
        Me.LabelRecordType.Text = "Manuel styring af stamkort"
        '
        'GroupBoxPatientStatusOther
        '
        Me.GroupBoxPatientStatusOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxPatientStatusOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.CheckBoxAllowPatientBookingEmergency)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.CheckBoxAllowPatientBookingRegular)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.LabelCheckBoxAllowPatientBooking)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.ComboBoxRiskProfile)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.LabelRiskProfile)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.TextPatientJournal)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.CheckBoxAppointmentByLetter)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.CheckBoxAppointmentBySMS)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.CheckBoxAppointmentByEmail)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.TextPatientMeansOfTravel)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.LabelPatientAppointmentBy)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.LabelPatientMeansOfTravel)
        Me.GroupBoxPatientStatusOther.Controls.Add(Me.LabelPatientJournal)
        Me.GroupBoxPatientStatusOther.Location = New System.Drawing.Point(0, 32)
        Me.GroupBoxPatientStatusOther.Name = "GroupBoxPatientStatusOther"
        Me.GroupBoxPatientStatusOther.Size = New System.Drawing.Size(512, 148)
        Me.GroupBoxPatientStatusOther.TabIndex = 51
        Me.GroupBoxPatientStatusOther.TabStop = False
        Me.GroupBoxPatientStatusOther.Text = "Andet"
        '
        'CheckBoxAllowPatientBookingEmergency
        '
        Me.CheckBoxAllowPatientBookingEmergency.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllowPatientBookingEmergency.Checked = True
        Me.CheckBoxAllowPatientBookingEmergency.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllowPatientBookingEmergency.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAllowPatientBookingEmergency.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAllowPatientBookingEmergency.Location = New System.Drawing.Point(345, 122)
        Me.CheckBoxAllowPatientBookingEmergency.Name = "CheckBoxAllowPatientBookingEmergency"
        Me.CheckBoxAllowPatientBookingEmergency.Size = New System.Drawing.Size(86, 24)
        Me.CheckBoxAllowPatientBookingEmergency.TabIndex = 12
        Me.CheckBoxAllowPatientBookingEmergency.Text = "Akutaftaler"
        Me.CheckBoxAllowPatientBookingEmergency.UseVisualStyleBackColor = False
        '
        'CheckBoxAllowPatientBookingRegular
        '
        Me.CheckBoxAllowPatientBookingRegular.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllowPatientBookingRegular.Checked = True
        Me.CheckBoxAllowPatientBookingRegular.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllowPatientBookingRegular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAllowPatientBookingRegular.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAllowPatientBookingRegular.Location = New System.Drawing.Point(248, 122)
        Me.CheckBoxAllowPatientBookingRegular.Name = "CheckBoxAllowPatientBookingRegular"
        Me.CheckBoxAllowPatientBookingRegular.Size = New System.Drawing.Size(91, 24)
        Me.CheckBoxAllowPatientBookingRegular.TabIndex = 11
        Me.CheckBoxAllowPatientBookingRegular.Text = "Alm. aftaler"
        Me.CheckBoxAllowPatientBookingRegular.UseVisualStyleBackColor = False
        '
        'LabelCheckBoxAllowPatientBooking
        '
        Me.LabelCheckBoxAllowPatientBooking.AutoSize = True
        Me.LabelCheckBoxAllowPatientBooking.BackColor = System.Drawing.Color.Transparent
        Me.LabelCheckBoxAllowPatientBooking.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelCheckBoxAllowPatientBooking.Location = New System.Drawing.Point(8, 128)
        Me.LabelCheckBoxAllowPatientBooking.Name = "LabelCheckBoxAllowPatientBooking"
        Me.LabelCheckBoxAllowPatientBooking.Size = New System.Drawing.Size(239, 13)
        Me.LabelCheckBoxAllowPatientBooking.TabIndex = 10
        Me.LabelCheckBoxAllowPatientBooking.Text = "Tillad aftaleredigering via borger.dk for: "
        '
        'ComboBoxRiskProfile
        '
        Me.ComboBoxRiskProfile.BackColor = System.Drawing.Color.White
        Me.ComboBoxRiskProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRiskProfile.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxRiskProfile.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxRiskProfile.Location = New System.Drawing.Point(128, 95)
        Me.ComboBoxRiskProfile.MaxDropDownItems = 25
        Me.ComboBoxRiskProfile.Name = "ComboBoxRiskProfile"
        Me.ComboBoxRiskProfile.Size = New System.Drawing.Size(68, 21)
        Me.ComboBoxRiskProfile.TabIndex = 9
        '
        'LabelRiskProfile
        '
        Me.LabelRiskProfile.AutoSize = True
        Me.LabelRiskProfile.BackColor = System.Drawing.Color.Transparent
        Me.LabelRiskProfile.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelRiskProfile.ForeColor = System.Drawing.Color.Black
        Me.LabelRiskProfile.Location = New System.Drawing.Point(8, 100)
        Me.LabelRiskProfile.Name = "LabelRiskProfile"
        Me.LabelRiskProfile.Size = New System.Drawing.Size(70, 13)
        Me.LabelRiskProfile.TabIndex = 8
        Me.LabelRiskProfile.Text = "Risikoprofil"
        '
        'TextPatientJournal
        '
        Me.TextPatientJournal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientJournal.ForeColor = System.Drawing.Color.Black
        Me.TextPatientJournal.Location = New System.Drawing.Point(128, 70)
        Me.TextPatientJournal.MaxLength = 50
        Me.TextPatientJournal.Name = "TextPatientJournal"
        Me.TextPatientJournal.Size = New System.Drawing.Size(272, 20)
        Me.TextPatientJournal.TabIndex = 7
        '
        'CheckBoxAppointmentByLetter
        '
        Me.CheckBoxAppointmentByLetter.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAppointmentByLetter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAppointmentByLetter.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAppointmentByLetter.Location = New System.Drawing.Point(248, 22)
        Me.CheckBoxAppointmentByLetter.Name = "CheckBoxAppointmentByLetter"
        Me.CheckBoxAppointmentByLetter.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxAppointmentByLetter.TabIndex = 3
        Me.CheckBoxAppointmentByLetter.Text = "Brev"
        Me.CheckBoxAppointmentByLetter.UseVisualStyleBackColor = False
        '
        'CheckBoxAppointmentBySMS
        '
        Me.CheckBoxAppointmentBySMS.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAppointmentBySMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAppointmentBySMS.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAppointmentBySMS.Location = New System.Drawing.Point(192, 22)
        Me.CheckBoxAppointmentBySMS.Name = "CheckBoxAppointmentBySMS"
        Me.CheckBoxAppointmentBySMS.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxAppointmentBySMS.TabIndex = 2
        Me.CheckBoxAppointmentBySMS.Text = "SMS"
        Me.CheckBoxAppointmentBySMS.UseVisualStyleBackColor = False
        '
        'CheckBoxAppointmentByEmail
        '
        Me.CheckBoxAppointmentByEmail.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAppointmentByEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAppointmentByEmail.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAppointmentByEmail.Location = New System.Drawing.Point(128, 22)
        Me.CheckBoxAppointmentByEmail.Name = "CheckBoxAppointmentByEmail"
        Me.CheckBoxAppointmentByEmail.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxAppointmentByEmail.TabIndex = 1
        Me.CheckBoxAppointmentByEmail.Text = "Email"
        Me.CheckBoxAppointmentByEmail.UseVisualStyleBackColor = False
        '
        'TextPatientMeansOfTravel
        '
        Me.TextPatientMeansOfTravel.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientMeansOfTravel.ForeColor = System.Drawing.Color.Black
        Me.TextPatientMeansOfTravel.Location = New System.Drawing.Point(128, 46)
        Me.TextPatientMeansOfTravel.MaxLength = 20
        Me.TextPatientMeansOfTravel.Name = "TextPatientMeansOfTravel"
        Me.TextPatientMeansOfTravel.Size = New System.Drawing.Size(272, 20)
        Me.TextPatientMeansOfTravel.TabIndex = 5
        '
        'LabelPatientAppointmentBy
        '
        Me.LabelPatientAppointmentBy.AutoSize = True
        Me.LabelPatientAppointmentBy.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientAppointmentBy.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAppointmentBy.Location = New System.Drawing.Point(8, 25)
        Me.LabelPatientAppointmentBy.Name = "LabelPatientAppointmentBy"
        Me.LabelPatientAppointmentBy.Size = New System.Drawing.Size(84, 13)
        Me.LabelPatientAppointmentBy.TabIndex = 0
        Me.LabelPatientAppointmentBy.Text = "Indkaldes via"
        '
        'LabelPatientMeansOfTravel
        '
        Me.LabelPatientMeansOfTravel.AutoSize = True
        Me.LabelPatientMeansOfTravel.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientMeansOfTravel.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientMeansOfTravel.Location = New System.Drawing.Point(8, 48)
        Me.LabelPatientMeansOfTravel.Name = "LabelPatientMeansOfTravel"
        Me.LabelPatientMeansOfTravel.Size = New System.Drawing.Size(67, 13)
        Me.LabelPatientMeansOfTravel.TabIndex = 4
        Me.LabelPatientMeansOfTravel.Text = "Befordring"
        '
        'LabelPatientJournal
        '
        Me.LabelPatientJournal.AutoSize = True
        Me.LabelPatientJournal.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientJournal.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientJournal.Location = New System.Drawing.Point(8, 70)
        Me.LabelPatientJournal.Name = "LabelPatientJournal"
        Me.LabelPatientJournal.Size = New System.Drawing.Size(86, 13)
        Me.LabelPatientJournal.TabIndex = 6
        Me.LabelPatientJournal.Text = "Fysisk journal"
        '
        'GroupBoxPatientStatus
        '
        Me.GroupBoxPatientStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientStatus.Controls.Add(Me.LabelPatientStatusComment)
        Me.GroupBoxPatientStatus.Controls.Add(Me.TextPatientStatusComment)
        Me.GroupBoxPatientStatus.Controls.Add(Me.LabelPatientLastEditedDate)
        Me.GroupBoxPatientStatus.Controls.Add(Me.LabelPatientLastEdited)
        Me.GroupBoxPatientStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPatientStatus.Location = New System.Drawing.Point(0, 32)
        Me.GroupBoxPatientStatus.Name = "GroupBoxPatientStatus"
        Me.GroupBoxPatientStatus.Size = New System.Drawing.Size(464, 76)
        Me.GroupBoxPatientStatus.TabIndex = 48
        Me.GroupBoxPatientStatus.TabStop = False
        Me.GroupBoxPatientStatus.Text = "Patientstatus"
        '
        'LabelPatientStatusComment
        '
        Me.LabelPatientStatusComment.AutoSize = True
        Me.LabelPatientStatusComment.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientStatusComment.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientStatusComment.Location = New System.Drawing.Point(8, 28)
        Me.LabelPatientStatusComment.Name = "LabelPatientStatusComment"
        Me.LabelPatientStatusComment.Size = New System.Drawing.Size(74, 13)
        Me.LabelPatientStatusComment.TabIndex = 0
        Me.LabelPatientStatusComment.Text = "Kommentar"
        '
        'TextPatientStatusComment
        '
        Me.TextPatientStatusComment.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientStatusComment.ForeColor = System.Drawing.Color.Black
        Me.TextPatientStatusComment.Location = New System.Drawing.Point(96, 28)
        Me.TextPatientStatusComment.MaxLength = 50
        Me.TextPatientStatusComment.Name = "TextPatientStatusComment"
        Me.TextPatientStatusComment.Size = New System.Drawing.Size(344, 20)
        Me.TextPatientStatusComment.TabIndex = 1
        '
        'LabelPatientLastEditedDate
        '
        Me.LabelPatientLastEditedDate.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientLastEditedDate.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientLastEditedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientLastEditedDate.Location = New System.Drawing.Point(96, 56)
        Me.LabelPatientLastEditedDate.Name = "LabelPatientLastEditedDate"
        Me.LabelPatientLastEditedDate.Size = New System.Drawing.Size(344, 16)
        Me.LabelPatientLastEditedDate.TabIndex = 3
        '
        'LabelPatientLastEdited
        '
        Me.LabelPatientLastEdited.AutoSize = True
        Me.LabelPatientLastEdited.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientLastEdited.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientLastEdited.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientLastEdited.Location = New System.Drawing.Point(8, 56)
        Me.LabelPatientLastEdited.Name = "LabelPatientLastEdited"
        Me.LabelPatientLastEdited.Size = New System.Drawing.Size(91, 13)
        Me.LabelPatientLastEdited.TabIndex = 2
        Me.LabelPatientLastEdited.Text = "Sidst redigeret"
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.GroupBoxRecordType)
        Me.PanelLeft.Controls.Add(Me.GroupBoxPatientArchiving)
        Me.PanelLeft.Controls.Add(Me.GroupBoxPatientStatus)
        Me.PanelLeft.Controls.Add(Me.Panel1)
        Me.PanelLeft.Controls.Add(Me.LabelLeft)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(464, 280)
        Me.PanelLeft.TabIndex = 54
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(464, 16)
        Me.Panel1.TabIndex = 55
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(464, 16)
        Me.Panel2.TabIndex = 51
        '
        'LabelLeft
        '
        Me.LabelLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelLeft.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLeft.ForeColor = System.Drawing.Color.White
        Me.LabelLeft.Location = New System.Drawing.Point(0, 0)
        Me.LabelLeft.Name = "LabelLeft"
        Me.LabelLeft.Size = New System.Drawing.Size(464, 16)
        Me.LabelLeft.TabIndex = 54
        Me.LabelLeft.Text = "PATIENTSTATUS"
        Me.LabelLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.GroupBoxHealthSchema)
        Me.PanelRight.Controls.Add(Me.GroupBoxPatientStatusOther)
        Me.PanelRight.Controls.Add(Me.Panel3)
        Me.PanelRight.Controls.Add(Me.LabelRight)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Location = New System.Drawing.Point(464, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(512, 280)
        Me.PanelRight.TabIndex = 55
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(512, 16)
        Me.Panel3.TabIndex = 56
        '
        'LabelRight
        '
        Me.LabelRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelRight.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelRight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRight.ForeColor = System.Drawing.Color.White
        Me.LabelRight.Location = New System.Drawing.Point(0, 0)
        Me.LabelRight.Name = "LabelRight"
        Me.LabelRight.Size = New System.Drawing.Size(512, 16)
        Me.LabelRight.TabIndex = 55
        Me.LabelRight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'checkBoxPreventHealthSchemaRequest
        '
        Me.checkBoxPreventHealthSchemaRequest.BackColor = System.Drawing.Color.Transparent
        Me.checkBoxPreventHealthSchemaRequest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.checkBoxPreventHealthSchemaRequest.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.checkBoxPreventHealthSchemaRequest.ForeColor = System.Drawing.Color.Black
        Me.checkBoxPreventHealthSchemaRequest.Location = New System.Drawing.Point(11, 23)
        Me.checkBoxPreventHealthSchemaRequest.Name = "checkBoxPreventHealthSchemaRequest"
        Me.checkBoxPreventHealthSchemaRequest.Size = New System.Drawing.Size(319, 24)
        Me.checkBoxPreventHealthSchemaRequest.TabIndex = 50
        Me.checkBoxPreventHealthSchemaRequest.Text = "Anmod aldrig denne patient om et helbredskema"
        Me.checkBoxPreventHealthSchemaRequest.UseVisualStyleBackColor = False
        '
        'GroupBoxHealthSchema
        '
        Me.GroupBoxHealthSchema.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxHealthSchema.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxHealthSchema.Controls.Add(Me.checkBoxPreventHealthSchemaRequest)
        Me.GroupBoxHealthSchema.Location = New System.Drawing.Point(0, 180)
        Me.GroupBoxHealthSchema.Name = "GroupBoxHealthSchema"
        Me.GroupBoxHealthSchema.Size = New System.Drawing.Size(512, 100)
        Me.GroupBoxHealthSchema.TabIndex = 57
        Me.GroupBoxHealthSchema.TabStop = False
        Me.GroupBoxHealthSchema.Text = "Helbredsskema"
        '
        'ControlPatientRecordStatus
        '
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PanelLeft)
        Me.Name = "ControlPatientRecordStatus"
        Me.Size = New System.Drawing.Size(976, 280)
        Me.GroupBoxRecordType.ResumeLayout(False)
        Me.GroupBoxPatientArchiving.ResumeLayout(False)
        Me.GroupBoxPatientStatusOther.ResumeLayout(False)
        Me.GroupBoxPatientStatusOther.PerformLayout()
        Me.GroupBoxPatientStatus.ResumeLayout(False)
        Me.GroupBoxPatientStatus.PerformLayout()
        Me.PanelLeft.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelRight.ResumeLayout(False)
        Me.GroupBoxHealthSchema.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxRecordType As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxWeekMask As PrireRel.Controls.ComboBox
    Friend WithEvents CheckBoxSunday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxSaturday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxFriday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxThursday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxWednesday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxTuesday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxMonday As PrireRel.Controls.CheckBox
    Friend WithEvents Label23 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxHourMask As PrireRel.Controls.ComboBox
    Friend WithEvents Label22 As PrireRel.Controls.Label
    Friend WithEvents GroupBoxPatientArchiving As PrireRel.Controls.GroupBox
    Friend WithEvents ButtonSetPatientArchiveStatus As PrireRel.Controls.Button
    Friend WithEvents LabelDisplayPatientArchiveStatus As System.Windows.Forms.Label
    Friend WithEvents LabelPatientArchiveStatus As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRecordType As PrireRel.Controls.CheckBox
    Friend WithEvents LabelRecordType As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPatientStatusOther As PrireRel.Controls.GroupBox
    Friend WithEvents TextPatientMeansOfTravel As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientAppointmentBy As System.Windows.Forms.Label
    Friend WithEvents LabelPatientMeansOfTravel As System.Windows.Forms.Label
    Friend WithEvents LabelPatientJournal As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPatientStatus As PrireRel.Controls.GroupBox
    Friend WithEvents LabelPatientStatusComment As System.Windows.Forms.Label
    Friend WithEvents TextPatientStatusComment As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientLastEditedDate As System.Windows.Forms.Label
    Friend WithEvents LabelPatientLastEdited As System.Windows.Forms.Label
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents LabelLeft As System.Windows.Forms.Label
    Friend WithEvents LabelRight As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxAppointmentByEmail As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxAppointmentBySMS As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxAppointmentByLetter As PrireRel.Controls.CheckBox
    Friend WithEvents TextPatientJournal As PrireRel.Controls.TextBox
    Friend WithEvents ComboBoxRiskProfile As PrireRel.Controls.ComboBox
    Friend WithEvents LabelRiskProfile As PrireRel.Controls.Label
    Friend WithEvents CheckBoxAllowPatientBookingEmergency As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxAllowPatientBookingRegular As PrireRel.Controls.CheckBox
    Friend WithEvents LabelCheckBoxAllowPatientBooking As System.Windows.Forms.Label
    Friend WithEvents checkBoxPreventHealthSchemaRequest As PrireRel.Controls.CheckBox
    Friend WithEvents GroupBoxHealthSchema As PrireRel.Controls.GroupBox
End Class
