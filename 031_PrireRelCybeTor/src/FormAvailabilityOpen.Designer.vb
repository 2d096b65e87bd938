Partial Class FormAvailabilityOpen
    Inherits PrireRel.CybeTor.Controls.FormSuper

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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    Friend WithEvents CheckBoxAllDentists As PrireRel.Controls.CheckBox
    Friend WithEvents CheckedListBoxDentist As PrireRel.Controls.CheckedListBox
    Friend WithEvents CheckedListBoxStatus As PrireRel.Controls.CheckedListBox
    Friend WithEvents PanelForButtons As WELDAZO.Controls.Panel
    Friend WithEvents CheckBoxSunday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxSaturday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxFriday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxThursday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxWednesday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxTuesday As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxMonday As PrireRel.Controls.CheckBox
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents Label6 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxStatus As PrireRel.Controls.ComboBox
    Friend WithEvents GroupBoxPeriode As PrireRel.Controls.GroupBox
    Friend WithEvents LabelDate As PrireRel.Controls.Label
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents DateTimePickerStartTime As PrireRel.Controls.DateTimePicker
    Friend WithEvents GroupBoxRessourcer As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxChair As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxDentist As PrireRel.Controls.ComboBox
    Friend WithEvents Label16 As PrireRel.Controls.Label
    Friend WithEvents Label15 As PrireRel.Controls.Label
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerValidFrom As PrireRel.Controls.DateTimePicker
    Friend WithEvents DateTimePickerValidTo As PrireRel.Controls.DateTimePicker
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents DateTimePickerEndTime As PrireRel.Controls.DateTimePicker
    Friend WithEvents Label7 As PrireRel.Controls.Label
    Friend WithEvents ControlClinicSelectorClinic As PrireRel.CybeTor.Controls.ClinicSelector
    Friend WithEvents Label8 As PrireRel.Controls.Label
    Friend WithEvents Label9 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxWeekType As PrireRel.Controls.ComboBox
    Friend WithEvents Label10 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxDayOfWeek As PrireRel.Controls.ComboBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ButtonOk = New PrireRel.Controls.Button()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.Label6 = New PrireRel.Controls.Label()
        Me.ComboBoxStatus = New PrireRel.Controls.ComboBox()
        Me.GroupBoxPeriode = New PrireRel.Controls.GroupBox()
        Me.CheckBoxSunday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxSaturday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxFriday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxThursday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxWednesday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxTuesday = New PrireRel.Controls.CheckBox()
        Me.CheckBoxMonday = New PrireRel.Controls.CheckBox()
        Me.CheckedListBoxStatus = New PrireRel.Controls.CheckedListBox()
        Me.ComboBoxDayOfWeek = New PrireRel.Controls.ComboBox()
        Me.Label10 = New PrireRel.Controls.Label()
        Me.ComboBoxWeekType = New PrireRel.Controls.ComboBox()
        Me.Label9 = New PrireRel.Controls.Label()
        Me.Label8 = New PrireRel.Controls.Label()
        Me.Label7 = New PrireRel.Controls.Label()
        Me.DateTimePickerEndTime = New PrireRel.Controls.DateTimePicker()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.DateTimePickerValidTo = New PrireRel.Controls.DateTimePicker()
        Me.DateTimePickerValidFrom = New PrireRel.Controls.DateTimePicker()
        Me.LabelDate = New PrireRel.Controls.Label()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.DateTimePickerStartTime = New PrireRel.Controls.DateTimePicker()
        Me.GroupBoxRessourcer = New PrireRel.Controls.GroupBox()
        Me.CheckedListBoxDentist = New PrireRel.Controls.CheckedListBox()
        Me.CheckBoxAllDentists = New PrireRel.Controls.CheckBox()
        Me.ControlClinicSelectorClinic = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.ComboBoxChair = New PrireRel.Controls.ComboBox()
        Me.ComboBoxDentist = New PrireRel.Controls.ComboBox()
        Me.Label16 = New PrireRel.Controls.Label()
        Me.Label15 = New PrireRel.Controls.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PanelForButtons = New WELDAZO.Controls.Panel()
        Me.GroupBoxPeriode.SuspendLayout()
        Me.GroupBoxRessourcer.SuspendLayout()
        Me.PanelForButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOk
        '
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(211, 5)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(80, 20)
        Me.ButtonOk.TabIndex = 80
        Me.ButtonOk.Text = "&Ok"
        Me.ButtonOk.UseVisualStyleBackColor = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(299, 5)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 20)
        Me.ButtonCancel.TabIndex = 90
        Me.ButtonCancel.Text = "&Annuller"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(32, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Status"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxStatus
        '
        Me.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxStatus.Items.AddRange(New Object() {"Tilgængelig på klinik", "Ikke tilgængelig", "Ekstra ikke tilgængelig", "Ekstra tilgængelig", "Tilgængelig til BVL aftaler", "Tilgængelig til BVL akut"})
        Me.ComboBoxStatus.Location = New System.Drawing.Point(88, 146)
        Me.ComboBoxStatus.MaxDropDownItems = 25
        Me.ComboBoxStatus.Name = "ComboBoxStatus"
        Me.ComboBoxStatus.Size = New System.Drawing.Size(232, 21)
        Me.ComboBoxStatus.TabIndex = 16
        '
        'GroupBoxPeriode
        '
        Me.GroupBoxPeriode.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPeriode.Controls.Add(Me.CheckBoxSunday)
        Me.GroupBoxPeriode.Controls.Add(Me.CheckBoxSaturday)
        Me.GroupBoxPeriode.Controls.Add(Me.CheckBoxFriday)
        Me.GroupBoxPeriode.Controls.Add(Me.CheckBoxThursday)
        Me.GroupBoxPeriode.Controls.Add(Me.CheckBoxWednesday)
        Me.GroupBoxPeriode.Controls.Add(Me.CheckBoxTuesday)
        Me.GroupBoxPeriode.Controls.Add(Me.CheckBoxMonday)
        Me.GroupBoxPeriode.Controls.Add(Me.CheckedListBoxStatus)
        Me.GroupBoxPeriode.Controls.Add(Me.ComboBoxDayOfWeek)
        Me.GroupBoxPeriode.Controls.Add(Me.Label10)
        Me.GroupBoxPeriode.Controls.Add(Me.ComboBoxWeekType)
        Me.GroupBoxPeriode.Controls.Add(Me.Label9)
        Me.GroupBoxPeriode.Controls.Add(Me.Label8)
        Me.GroupBoxPeriode.Controls.Add(Me.Label7)
        Me.GroupBoxPeriode.Controls.Add(Me.DateTimePickerEndTime)
        Me.GroupBoxPeriode.Controls.Add(Me.Label3)
        Me.GroupBoxPeriode.Controls.Add(Me.DateTimePickerValidTo)
        Me.GroupBoxPeriode.Controls.Add(Me.DateTimePickerValidFrom)
        Me.GroupBoxPeriode.Controls.Add(Me.LabelDate)
        Me.GroupBoxPeriode.Controls.Add(Me.Label1)
        Me.GroupBoxPeriode.Controls.Add(Me.DateTimePickerStartTime)
        Me.GroupBoxPeriode.Controls.Add(Me.Label6)
        Me.GroupBoxPeriode.Controls.Add(Me.ComboBoxStatus)
        Me.GroupBoxPeriode.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPeriode.Location = New System.Drawing.Point(0, 241)
        Me.GroupBoxPeriode.Name = "GroupBoxPeriode"
        Me.GroupBoxPeriode.Size = New System.Drawing.Size(383, 251)
        Me.GroupBoxPeriode.TabIndex = 2
        Me.GroupBoxPeriode.TabStop = False
        Me.GroupBoxPeriode.Text = "&Periode"
        '
        'CheckBoxSunday
        '
        Me.CheckBoxSunday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSunday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSunday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSunday.Location = New System.Drawing.Point(341, 88)
        Me.CheckBoxSunday.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxSunday.Name = "CheckBoxSunday"
        Me.CheckBoxSunday.Size = New System.Drawing.Size(38, 17)
        Me.CheckBoxSunday.TabIndex = 11
        Me.CheckBoxSunday.Text = "Sø"
        Me.CheckBoxSunday.UseVisualStyleBackColor = False
        '
        'CheckBoxSaturday
        '
        Me.CheckBoxSaturday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSaturday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSaturday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSaturday.Location = New System.Drawing.Point(299, 88)
        Me.CheckBoxSaturday.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxSaturday.Name = "CheckBoxSaturday"
        Me.CheckBoxSaturday.Size = New System.Drawing.Size(38, 17)
        Me.CheckBoxSaturday.TabIndex = 10
        Me.CheckBoxSaturday.Text = "Lø"
        Me.CheckBoxSaturday.UseVisualStyleBackColor = False
        '
        'CheckBoxFriday
        '
        Me.CheckBoxFriday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxFriday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxFriday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxFriday.Location = New System.Drawing.Point(256, 88)
        Me.CheckBoxFriday.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxFriday.Name = "CheckBoxFriday"
        Me.CheckBoxFriday.Size = New System.Drawing.Size(39, 17)
        Me.CheckBoxFriday.TabIndex = 9
        Me.CheckBoxFriday.Text = "Fre"
        Me.CheckBoxFriday.UseVisualStyleBackColor = False
        '
        'CheckBoxThursday
        '
        Me.CheckBoxThursday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxThursday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxThursday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxThursday.Location = New System.Drawing.Point(214, 88)
        Me.CheckBoxThursday.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxThursday.Name = "CheckBoxThursday"
        Me.CheckBoxThursday.Size = New System.Drawing.Size(39, 17)
        Me.CheckBoxThursday.TabIndex = 8
        Me.CheckBoxThursday.Text = "To"
        Me.CheckBoxThursday.UseVisualStyleBackColor = False
        '
        'CheckBoxWednesday
        '
        Me.CheckBoxWednesday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWednesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxWednesday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxWednesday.Location = New System.Drawing.Point(172, 88)
        Me.CheckBoxWednesday.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxWednesday.Name = "CheckBoxWednesday"
        Me.CheckBoxWednesday.Size = New System.Drawing.Size(39, 17)
        Me.CheckBoxWednesday.TabIndex = 7
        Me.CheckBoxWednesday.Text = "On"
        Me.CheckBoxWednesday.UseVisualStyleBackColor = False
        '
        'CheckBoxTuesday
        '
        Me.CheckBoxTuesday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxTuesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxTuesday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxTuesday.Location = New System.Drawing.Point(130, 88)
        Me.CheckBoxTuesday.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTuesday.Name = "CheckBoxTuesday"
        Me.CheckBoxTuesday.Size = New System.Drawing.Size(39, 17)
        Me.CheckBoxTuesday.TabIndex = 6
        Me.CheckBoxTuesday.Text = "Ti"
        Me.CheckBoxTuesday.UseVisualStyleBackColor = False
        '
        'CheckBoxMonday
        '
        Me.CheckBoxMonday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxMonday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxMonday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxMonday.Location = New System.Drawing.Point(88, 88)
        Me.CheckBoxMonday.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxMonday.Name = "CheckBoxMonday"
        Me.CheckBoxMonday.Size = New System.Drawing.Size(38, 17)
        Me.CheckBoxMonday.TabIndex = 5
        Me.CheckBoxMonday.Text = "Ma"
        Me.CheckBoxMonday.UseVisualStyleBackColor = False
        '
        'CheckedListBoxStatus
        '
        Me.CheckedListBoxStatus.CheckOnClick = True
        Me.CheckedListBoxStatus.FormattingEnabled = True
        Me.CheckedListBoxStatus.Items.AddRange(New Object() {"Tilgængelig på klinik", "Tilgængelig til BVL aftaler", "Tilgængelig til BVL akut", "Ikke tilgængelig", "Ekstra tilgængelig", "Ekstra ikke tilgængelig"})
        Me.CheckedListBoxStatus.Location = New System.Drawing.Point(88, 146)
        Me.CheckedListBoxStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckedListBoxStatus.Name = "CheckedListBoxStatus"
        Me.CheckedListBoxStatus.Size = New System.Drawing.Size(168, 84)
        Me.CheckedListBoxStatus.TabIndex = 15
        '
        'ComboBoxDayOfWeek
        '
        Me.ComboBoxDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDayOfWeek.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDayOfWeek.Items.AddRange(New Object() {"Alle", "Søndag", "Mandag", "Tirsdag", "Onsdag", "Torsdag", "Fredag", "Lørdag"})
        Me.ComboBoxDayOfWeek.Location = New System.Drawing.Point(88, 86)
        Me.ComboBoxDayOfWeek.MaxDropDownItems = 25
        Me.ComboBoxDayOfWeek.Name = "ComboBoxDayOfWeek"
        Me.ComboBoxDayOfWeek.Size = New System.Drawing.Size(128, 21)
        Me.ComboBoxDayOfWeek.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(24, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Ugedag"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxWeekType
        '
        Me.ComboBoxWeekType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWeekType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxWeekType.Items.AddRange(New Object() {"Lige", "Ulige", "Alle"})
        Me.ComboBoxWeekType.Location = New System.Drawing.Point(88, 114)
        Me.ComboBoxWeekType.MaxDropDownItems = 25
        Me.ComboBoxWeekType.Name = "ComboBoxWeekType"
        Me.ComboBoxWeekType.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxWeekType.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label9.Location = New System.Drawing.Point(150, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 22)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "uger"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label8.Location = New System.Drawing.Point(0, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 22)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Gældende for"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label7.Location = New System.Drawing.Point(151, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 22)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "til"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerEndTime
        '
        Me.DateTimePickerEndTime.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerEndTime.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerEndTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerEndTime.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerEndTime.CustomFormat = "HH:mm"
        Me.DateTimePickerEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerEndTime.Location = New System.Drawing.Point(176, 58)
        Me.DateTimePickerEndTime.Name = "DateTimePickerEndTime"
        Me.DateTimePickerEndTime.ShowUpDown = True
        Me.DateTimePickerEndTime.Size = New System.Drawing.Size(56, 21)
        Me.DateTimePickerEndTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerEndTime.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(218, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "til"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DateTimePickerValidTo
        '
        Me.DateTimePickerValidTo.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerValidTo.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerValidTo.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerValidTo.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerValidTo.CustomFormat = "HH:mm (d.M.yyyy)"
        Me.DateTimePickerValidTo.Location = New System.Drawing.Point(248, 28)
        Me.DateTimePickerValidTo.Name = "DateTimePickerValidTo"
        Me.DateTimePickerValidTo.Size = New System.Drawing.Size(128, 21)
        Me.DateTimePickerValidTo.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerValidTo.TabIndex = 2
        '
        'DateTimePickerValidFrom
        '
        Me.DateTimePickerValidFrom.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerValidFrom.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerValidFrom.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerValidFrom.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerValidFrom.CustomFormat = "HH:mm (d.M.yyyy)"
        Me.DateTimePickerValidFrom.Location = New System.Drawing.Point(88, 29)
        Me.DateTimePickerValidFrom.Name = "DateTimePickerValidFrom"
        Me.DateTimePickerValidFrom.Size = New System.Drawing.Size(128, 21)
        Me.DateTimePickerValidFrom.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerValidFrom.TabIndex = 1
        '
        'LabelDate
        '
        Me.LabelDate.BackColor = System.Drawing.Color.Transparent
        Me.LabelDate.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelDate.Location = New System.Drawing.Point(-8, 33)
        Me.LabelDate.Name = "LabelDate"
        Me.LabelDate.Size = New System.Drawing.Size(88, 17)
        Me.LabelDate.TabIndex = 1
        Me.LabelDate.Text = "Dato fra"
        Me.LabelDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label1.Location = New System.Drawing.Point(43, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 22)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Kl"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerStartTime
        '
        Me.DateTimePickerStartTime.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerStartTime.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerStartTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerStartTime.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerStartTime.CustomFormat = "HH:mm"
        Me.DateTimePickerStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerStartTime.Location = New System.Drawing.Point(88, 58)
        Me.DateTimePickerStartTime.Name = "DateTimePickerStartTime"
        Me.DateTimePickerStartTime.ShowUpDown = True
        Me.DateTimePickerStartTime.Size = New System.Drawing.Size(56, 21)
        Me.DateTimePickerStartTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerStartTime.TabIndex = 3
        '
        'GroupBoxRessourcer
        '
        Me.GroupBoxRessourcer.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxRessourcer.Controls.Add(Me.CheckedListBoxDentist)
        Me.GroupBoxRessourcer.Controls.Add(Me.CheckBoxAllDentists)
        Me.GroupBoxRessourcer.Controls.Add(Me.ControlClinicSelectorClinic)
        Me.GroupBoxRessourcer.Controls.Add(Me.Label4)
        Me.GroupBoxRessourcer.Controls.Add(Me.ComboBoxChair)
        Me.GroupBoxRessourcer.Controls.Add(Me.ComboBoxDentist)
        Me.GroupBoxRessourcer.Controls.Add(Me.Label16)
        Me.GroupBoxRessourcer.Controls.Add(Me.Label15)
        Me.GroupBoxRessourcer.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxRessourcer.Location = New System.Drawing.Point(0, 52)
        Me.GroupBoxRessourcer.Name = "GroupBoxRessourcer"
        Me.GroupBoxRessourcer.Size = New System.Drawing.Size(383, 189)
        Me.GroupBoxRessourcer.TabIndex = 1
        Me.GroupBoxRessourcer.TabStop = False
        Me.GroupBoxRessourcer.Text = "&Ressourcer"
        '
        'CheckedListBoxDentist
        '
        Me.CheckedListBoxDentist.CheckOnClick = True
        Me.CheckedListBoxDentist.FormattingEnabled = True
        Me.CheckedListBoxDentist.Items.AddRange(New Object() {"aa", "aa", "aa", "aa", "aa", "aa"})
        Me.CheckedListBoxDentist.Location = New System.Drawing.Point(88, 59)
        Me.CheckedListBoxDentist.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckedListBoxDentist.Name = "CheckedListBoxDentist"
        Me.CheckedListBoxDentist.Size = New System.Drawing.Size(168, 84)
        Me.CheckedListBoxDentist.TabIndex = 2
        '
        'CheckBoxAllDentists
        '
        Me.CheckBoxAllDentists.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllDentists.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAllDentists.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAllDentists.Location = New System.Drawing.Point(268, 60)
        Me.CheckBoxAllDentists.Name = "CheckBoxAllDentists"
        Me.CheckBoxAllDentists.Size = New System.Drawing.Size(52, 20)
        Me.CheckBoxAllDentists.TabIndex = 3
        Me.CheckBoxAllDentists.Text = "Alle"
        Me.CheckBoxAllDentists.UseVisualStyleBackColor = False
        '
        'ControlClinicSelectorClinic
        '
        Me.ControlClinicSelectorClinic.Clinic = Nothing
        Me.ControlClinicSelectorClinic.ClinicId = Nothing
        Me.ControlClinicSelectorClinic.Location = New System.Drawing.Point(88, 32)
        Me.ControlClinicSelectorClinic.Name = "ControlClinicSelectorClinic"
        Me.ControlClinicSelectorClinic.Size = New System.Drawing.Size(200, 26)
        Me.ControlClinicSelectorClinic.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(32, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 18)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Klinik"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxChair
        '
        Me.ComboBoxChair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxChair.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChair.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxChair.Location = New System.Drawing.Point(88, 162)
        Me.ComboBoxChair.MaxDropDownItems = 25
        Me.ComboBoxChair.Name = "ComboBoxChair"
        Me.ComboBoxChair.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxChair.TabIndex = 4
        '
        'ComboBoxDentist
        '
        Me.ComboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDentist.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDentist.Location = New System.Drawing.Point(88, 59)
        Me.ComboBoxDentist.MaxDropDownItems = 25
        Me.ComboBoxDentist.Name = "ComboBoxDentist"
        Me.ComboBoxDentist.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxDentist.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(40, 166)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Stol"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(12, 61)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 17)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Behandler"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(0, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(383, 18)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "    TILGÆNGELIGHEDS DETALJER"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.Location = New System.Drawing.Point(0, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(383, 13)
        Me.Label21.TabIndex = 52
        '
        'PanelForButtons
        '
        Me.PanelForButtons.Controls.Add(Me.ButtonOk)
        Me.PanelForButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelForButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelForButtons.Location = New System.Drawing.Point(0, 492)
        Me.PanelForButtons.Name = "PanelForButtons"
        Me.PanelForButtons.Size = New System.Drawing.Size(383, 29)
        Me.PanelForButtons.TabIndex = 91
        '
        'FormAvailabilityOpen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(383, 516)
        Me.Controls.Add(Me.PanelForButtons)
        Me.Controls.Add(Me.GroupBoxPeriode)
        Me.Controls.Add(Me.GroupBoxRessourcer)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(399, 555)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(399, 0)
        Me.Name = "FormAvailabilityOpen"
        Me.Padding = New System.Windows.Forms.Padding(0, 21, 0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ny tilgængelighed"
        Me.GroupBoxPeriode.ResumeLayout(False)
        Me.GroupBoxRessourcer.ResumeLayout(False)
        Me.PanelForButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
