<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMultiBooking
    Inherits System.Windows.Forms.Form

#Region " Handling: Dispose "

    '/// <summary>
    '/// Clean up any resources being used
    '/// </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            Main.LORVAFENStatusMessageHandler.RemoveListener(SBM)
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents GroupBoxPatients As PrireRel.Controls.GroupBox
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxChoices As PrireRel.Controls.GroupBox
    Friend WithEvents ListViewPatients As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeaderCPR As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBoxDentist As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxChair As PrireRel.Controls.ComboBox
    Friend WithEvents TabControlChoices As PrireRel.Controls.TabControl
    Friend WithEvents CheckedListBoxDentist As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckedListBoxChair As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents Label7 As PrireRel.Controls.Label
    Friend WithEvents TabPageWithoutAvailabilityCheck As System.Windows.Forms.TabPage
    Friend WithEvents TabPageWithAvailabilityCheck As System.Windows.Forms.TabPage
    Friend WithEvents ButtonOKWithoutAvailabilityCheck As PrireRel.Controls.Button
    Friend WithEvents ButtonOKWithAvailabilityCheck As PrireRel.Controls.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSameStartTime As PrireRel.Controls.CheckBox
    Friend WithEvents LabelMinutes As PrireRel.Controls.Label
    Friend WithEvents TextBoxDuration As PrireRel.Controls.TextBox
    Friend WithEvents LabelDuration As PrireRel.Controls.Label
    Friend WithEvents ComboBoxStatus As PrireRel.Controls.ComboBox
    Friend WithEvents LabelBookingStatus As PrireRel.Controls.Label
    Friend WithEvents ComboBoxBookingType As PrireRel.Controls.ComboBox
    Friend WithEvents LabelBookingType As PrireRel.Controls.Label
    Friend WithEvents LabelClinic As PrireRel.Controls.Label
    Friend WithEvents ControlClinicSelector1 As PrireRel.CybeTor.Controls.ClinicSelector
    Friend WithEvents DateTimePickerDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents LabelDate As PrireRel.Controls.Label
    Friend WithEvents LabelTime As PrireRel.Controls.Label
    Friend WithEvents DateTimePickerTime As PrireRel.Controls.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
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
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents DateTimePickerMeetingTime As PrireRel.Controls.DateTimePicker
    Friend WithEvents CheckBoxUseSpecificMeetingTime As PrireRel.Controls.CheckBox
    Private WithEvents TextBoxText As PrireRel.Controls.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMultiBooking))
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.GroupBoxPatients = New PrireRel.Controls.GroupBox()
        Me.ListViewPatients = New PrireRel.Controls.ListView()
        Me.ColumnHeaderCPR = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.GroupBoxChoices = New PrireRel.Controls.GroupBox()
        Me.TabControlChoices = New PrireRel.Controls.TabControl()
        Me.TabPageWithAvailabilityCheck = New System.Windows.Forms.TabPage()
        Me.ComboBoxWeekMask = New PrireRel.Controls.ComboBox()
        Me.ButtonOKWithAvailabilityCheck = New PrireRel.Controls.Button()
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
        Me.Label2 = New PrireRel.Controls.Label()
        Me.Label7 = New PrireRel.Controls.Label()
        Me.ComboBoxDentist = New PrireRel.Controls.ComboBox()
        Me.ComboBoxChair = New PrireRel.Controls.ComboBox()
        Me.TabPageWithoutAvailabilityCheck = New System.Windows.Forms.TabPage()
        Me.ButtonOKWithoutAvailabilityCheck = New PrireRel.Controls.Button()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.CheckedListBoxChair = New System.Windows.Forms.CheckedListBox()
        Me.CheckedListBoxDentist = New System.Windows.Forms.CheckedListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBoxUseSpecificMeetingTime = New PrireRel.Controls.CheckBox()
        Me.DateTimePickerMeetingTime = New PrireRel.Controls.DateTimePicker()
        Me.TextBoxText = New PrireRel.Controls.TextBox()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.LabelTime = New PrireRel.Controls.Label()
        Me.LabelDate = New PrireRel.Controls.Label()
        Me.LabelBookingType = New PrireRel.Controls.Label()
        Me.DateTimePickerDate = New PrireRel.Controls.DateTimePicker()
        Me.LabelClinic = New PrireRel.Controls.Label()
        Me.DateTimePickerTime = New PrireRel.Controls.DateTimePicker()
        Me.CheckBoxSameStartTime = New PrireRel.Controls.CheckBox()
        Me.ComboBoxStatus = New PrireRel.Controls.ComboBox()
        Me.TextBoxDuration = New PrireRel.Controls.TextBox()
        Me.LabelDuration = New PrireRel.Controls.Label()
        Me.LabelMinutes = New PrireRel.Controls.Label()
        Me.ComboBoxBookingType = New PrireRel.Controls.ComboBox()
        Me.LabelBookingStatus = New PrireRel.Controls.Label()
        Me.PanelButtons = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ControlClinicSelector1 = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.GroupBoxPatients.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.GroupBoxChoices.SuspendLayout()
        Me.TabControlChoices.SuspendLayout()
        Me.TabPageWithAvailabilityCheck.SuspendLayout()
        Me.TabPageWithoutAvailabilityCheck.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(518, 8)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 20)
        Me.ButtonCancel.TabIndex = 13
        Me.ButtonCancel.Text = "&Luk"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'GroupBoxPatients
        '
        Me.GroupBoxPatients.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatients.Controls.Add(Me.ListViewPatients)
        Me.GroupBoxPatients.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBoxPatients.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPatients.Name = "GroupBoxPatients"
        Me.GroupBoxPatients.Size = New System.Drawing.Size(288, 687)
        Me.GroupBoxPatients.TabIndex = 14
        Me.GroupBoxPatients.TabStop = False
        Me.GroupBoxPatients.Text = "Patienter"
        '
        'ListViewPatients
        '
        Me.ListViewPatients.AllowColumnReorder = True
        Me.ListViewPatients.AllowColumnToggling = False
        Me.ListViewPatients.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListViewPatients.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListViewPatients.CheckBoxes = True
        Me.ListViewPatients.CheckedDataObjects = CType(resources.GetObject("ListViewPatients.CheckedDataObjects"), System.Collections.ArrayList)
        Me.ListViewPatients.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderCPR, Me.ColumnHeaderName})
        Me.ListViewPatients.ConfigName = ""
        Me.ListViewPatients.DataList = Nothing
        Me.ListViewPatients.DefaultSortedColumnIndex = 0
        Me.ListViewPatients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewPatients.EnableSearch = False
        Me.ListViewPatients.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewPatients.FullRowSelect = True
        Me.ListViewPatients.GridLines = True
        Me.ListViewPatients.ListViewFormat = Nothing
        Me.ListViewPatients.Location = New System.Drawing.Point(4, 19)
        Me.ListViewPatients.Name = "ListViewPatients"
        Me.ListViewPatients.SelectedDataObject = Nothing
        Me.ListViewPatients.SelectedDataObjects = CType(resources.GetObject("ListViewPatients.SelectedDataObjects"), System.Collections.ArrayList)
        Me.ListViewPatients.Size = New System.Drawing.Size(280, 662)
        Me.ListViewPatients.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewPatients.StatusMessageHandler = Nothing
        Me.ListViewPatients.TabIndex = 1
        Me.ListViewPatients.UseColoredList = False
        Me.ListViewPatients.UseCompatibleStateImageBehavior = False
        Me.ListViewPatients.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderCPR
        '
        Me.ColumnHeaderCPR.Text = "CPR"
        '
        'ColumnHeaderName
        '
        Me.ColumnHeaderName.Text = "Navn"
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.GroupBoxChoices)
        Me.PanelMain.Controls.Add(Me.GroupBoxPatients)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 48)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(614, 687)
        Me.PanelMain.TabIndex = 16
        '
        'GroupBoxChoices
        '
        Me.GroupBoxChoices.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxChoices.Controls.Add(Me.TabControlChoices)
        Me.GroupBoxChoices.Controls.Add(Me.Panel1)
        Me.GroupBoxChoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxChoices.Location = New System.Drawing.Point(288, 0)
        Me.GroupBoxChoices.Name = "GroupBoxChoices"
        Me.GroupBoxChoices.Size = New System.Drawing.Size(326, 687)
        Me.GroupBoxChoices.TabIndex = 15
        Me.GroupBoxChoices.TabStop = False
        Me.GroupBoxChoices.Text = "Aftale detal&jer"
        '
        'TabControlChoices
        '
        Me.TabControlChoices.AllowCloseTabs = False
        Me.TabControlChoices.AllowTabReordering = False
        Me.TabControlChoices.Controls.Add(Me.TabPageWithAvailabilityCheck)
        Me.TabControlChoices.Controls.Add(Me.TabPageWithoutAvailabilityCheck)
        Me.TabControlChoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlChoices.Location = New System.Drawing.Point(4, 257)
        Me.TabControlChoices.Name = "TabControlChoices"
        Me.TabControlChoices.SelectedIndex = 0
        Me.TabControlChoices.Size = New System.Drawing.Size(318, 424)
        Me.TabControlChoices.TabIndex = 0
        '
        'TabPageWithAvailabilityCheck
        '
        Me.TabPageWithAvailabilityCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.ComboBoxWeekMask)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.ButtonOKWithAvailabilityCheck)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.CheckBoxSunday)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.CheckBoxSaturday)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.CheckBoxFriday)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.CheckBoxThursday)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.CheckBoxWednesday)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.CheckBoxTuesday)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.CheckBoxMonday)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.Label23)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.ComboBoxHourMask)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.Label22)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.Label2)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.Label7)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.ComboBoxDentist)
        Me.TabPageWithAvailabilityCheck.Controls.Add(Me.ComboBoxChair)
        Me.TabPageWithAvailabilityCheck.Location = New System.Drawing.Point(4, 25)
        Me.TabPageWithAvailabilityCheck.Name = "TabPageWithAvailabilityCheck"
        Me.TabPageWithAvailabilityCheck.Size = New System.Drawing.Size(310, 395)
        Me.TabPageWithAvailabilityCheck.TabIndex = 2
        Me.TabPageWithAvailabilityCheck.Text = "&Med tilgængelighed"
        '
        'ComboBoxWeekMask
        '
        Me.ComboBoxWeekMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWeekMask.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxWeekMask.Items.AddRange(New Object() {"Alle", "Lige", "Ulige"})
        Me.ComboBoxWeekMask.Location = New System.Drawing.Point(64, 88)
        Me.ComboBoxWeekMask.Name = "ComboBoxWeekMask"
        Me.ComboBoxWeekMask.Size = New System.Drawing.Size(88, 21)
        Me.ComboBoxWeekMask.TabIndex = 5
        '
        'ButtonOKWithAvailabilityCheck
        '
        Me.ButtonOKWithAvailabilityCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOKWithAvailabilityCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOKWithAvailabilityCheck.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOKWithAvailabilityCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOKWithAvailabilityCheck.Location = New System.Drawing.Point(222, 366)
        Me.ButtonOKWithAvailabilityCheck.Name = "ButtonOKWithAvailabilityCheck"
        Me.ButtonOKWithAvailabilityCheck.Size = New System.Drawing.Size(80, 20)
        Me.ButtonOKWithAvailabilityCheck.TabIndex = 15
        Me.ButtonOKWithAvailabilityCheck.Text = "&Opret"
        Me.ButtonOKWithAvailabilityCheck.UseVisualStyleBackColor = False
        '
        'CheckBoxSunday
        '
        Me.CheckBoxSunday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSunday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSunday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSunday.Location = New System.Drawing.Point(264, 88)
        Me.CheckBoxSunday.Name = "CheckBoxSunday"
        Me.CheckBoxSunday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxSunday.TabIndex = 14
        Me.CheckBoxSunday.Text = "Sø"
        Me.CheckBoxSunday.UseVisualStyleBackColor = False
        '
        'CheckBoxSaturday
        '
        Me.CheckBoxSaturday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSaturday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSaturday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSaturday.Location = New System.Drawing.Point(224, 120)
        Me.CheckBoxSaturday.Name = "CheckBoxSaturday"
        Me.CheckBoxSaturday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxSaturday.TabIndex = 13
        Me.CheckBoxSaturday.Text = "Lø"
        Me.CheckBoxSaturday.UseVisualStyleBackColor = False
        '
        'CheckBoxFriday
        '
        Me.CheckBoxFriday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxFriday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxFriday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxFriday.Location = New System.Drawing.Point(224, 104)
        Me.CheckBoxFriday.Name = "CheckBoxFriday"
        Me.CheckBoxFriday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxFriday.TabIndex = 12
        Me.CheckBoxFriday.Text = "Fre"
        Me.CheckBoxFriday.UseVisualStyleBackColor = False
        '
        'CheckBoxThursday
        '
        Me.CheckBoxThursday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxThursday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxThursday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxThursday.Location = New System.Drawing.Point(224, 88)
        Me.CheckBoxThursday.Name = "CheckBoxThursday"
        Me.CheckBoxThursday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxThursday.TabIndex = 11
        Me.CheckBoxThursday.Text = "To"
        Me.CheckBoxThursday.UseVisualStyleBackColor = False
        '
        'CheckBoxWednesday
        '
        Me.CheckBoxWednesday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWednesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxWednesday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxWednesday.Location = New System.Drawing.Point(176, 120)
        Me.CheckBoxWednesday.Name = "CheckBoxWednesday"
        Me.CheckBoxWednesday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxWednesday.TabIndex = 10
        Me.CheckBoxWednesday.Text = "On"
        Me.CheckBoxWednesday.UseVisualStyleBackColor = False
        '
        'CheckBoxTuesday
        '
        Me.CheckBoxTuesday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxTuesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxTuesday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxTuesday.Location = New System.Drawing.Point(176, 104)
        Me.CheckBoxTuesday.Name = "CheckBoxTuesday"
        Me.CheckBoxTuesday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxTuesday.TabIndex = 9
        Me.CheckBoxTuesday.Text = "Ti"
        Me.CheckBoxTuesday.UseVisualStyleBackColor = False
        '
        'CheckBoxMonday
        '
        Me.CheckBoxMonday.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxMonday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxMonday.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxMonday.Location = New System.Drawing.Point(176, 88)
        Me.CheckBoxMonday.Name = "CheckBoxMonday"
        Me.CheckBoxMonday.Size = New System.Drawing.Size(40, 16)
        Me.CheckBoxMonday.TabIndex = 8
        Me.CheckBoxMonday.Text = "Ma"
        Me.CheckBoxMonday.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(16, 117)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 16)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Tid"
        '
        'ComboBoxHourMask
        '
        Me.ComboBoxHourMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHourMask.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxHourMask.Items.AddRange(New Object() {"Hele dagen", "8-10", "10-14", "14-16"})
        Me.ComboBoxHourMask.Location = New System.Drawing.Point(64, 113)
        Me.ComboBoxHourMask.Name = "ComboBoxHourMask"
        Me.ComboBoxHourMask.Size = New System.Drawing.Size(88, 21)
        Me.ComboBoxHourMask.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(16, 91)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Uge"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Stol"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(3, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Behandler"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxDentist
        '
        Me.ComboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDentist.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDentist.Location = New System.Drawing.Point(80, 8)
        Me.ComboBoxDentist.Name = "ComboBoxDentist"
        Me.ComboBoxDentist.Size = New System.Drawing.Size(224, 21)
        Me.ComboBoxDentist.TabIndex = 1
        '
        'ComboBoxChair
        '
        Me.ComboBoxChair.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChair.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxChair.Location = New System.Drawing.Point(80, 32)
        Me.ComboBoxChair.Name = "ComboBoxChair"
        Me.ComboBoxChair.Size = New System.Drawing.Size(224, 21)
        Me.ComboBoxChair.TabIndex = 3
        '
        'TabPageWithoutAvailabilityCheck
        '
        Me.TabPageWithoutAvailabilityCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageWithoutAvailabilityCheck.Controls.Add(Me.ButtonOKWithoutAvailabilityCheck)
        Me.TabPageWithoutAvailabilityCheck.Controls.Add(Me.Label3)
        Me.TabPageWithoutAvailabilityCheck.Controls.Add(Me.Label1)
        Me.TabPageWithoutAvailabilityCheck.Controls.Add(Me.CheckedListBoxChair)
        Me.TabPageWithoutAvailabilityCheck.Controls.Add(Me.CheckedListBoxDentist)
        Me.TabPageWithoutAvailabilityCheck.Location = New System.Drawing.Point(4, 25)
        Me.TabPageWithoutAvailabilityCheck.Name = "TabPageWithoutAvailabilityCheck"
        Me.TabPageWithoutAvailabilityCheck.Size = New System.Drawing.Size(310, 395)
        Me.TabPageWithoutAvailabilityCheck.TabIndex = 0
        Me.TabPageWithoutAvailabilityCheck.Text = "&Uden tilgængelighed"
        '
        'ButtonOKWithoutAvailabilityCheck
        '
        Me.ButtonOKWithoutAvailabilityCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOKWithoutAvailabilityCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOKWithoutAvailabilityCheck.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOKWithoutAvailabilityCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOKWithoutAvailabilityCheck.Location = New System.Drawing.Point(222, 366)
        Me.ButtonOKWithoutAvailabilityCheck.Name = "ButtonOKWithoutAvailabilityCheck"
        Me.ButtonOKWithoutAvailabilityCheck.Size = New System.Drawing.Size(80, 20)
        Me.ButtonOKWithoutAvailabilityCheck.TabIndex = 4
        Me.ButtonOKWithoutAvailabilityCheck.Text = "&Opret"
        Me.ButtonOKWithoutAvailabilityCheck.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(160, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Stol"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Behandler"
        '
        'CheckedListBoxChair
        '
        Me.CheckedListBoxChair.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBoxChair.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CheckedListBoxChair.Location = New System.Drawing.Point(160, 32)
        Me.CheckedListBoxChair.Name = "CheckedListBoxChair"
        Me.CheckedListBoxChair.Size = New System.Drawing.Size(142, 315)
        Me.CheckedListBoxChair.TabIndex = 3
        '
        'CheckedListBoxDentist
        '
        Me.CheckedListBoxDentist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBoxDentist.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CheckedListBoxDentist.Location = New System.Drawing.Point(8, 32)
        Me.CheckedListBoxDentist.Name = "CheckedListBoxDentist"
        Me.CheckedListBoxDentist.Size = New System.Drawing.Size(144, 315)
        Me.CheckedListBoxDentist.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckBoxUseSpecificMeetingTime)
        Me.Panel1.Controls.Add(Me.DateTimePickerMeetingTime)
        Me.Panel1.Controls.Add(Me.TextBoxText)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ControlClinicSelector1)
        Me.Panel1.Controls.Add(Me.LabelTime)
        Me.Panel1.Controls.Add(Me.LabelDate)
        Me.Panel1.Controls.Add(Me.LabelBookingType)
        Me.Panel1.Controls.Add(Me.DateTimePickerDate)
        Me.Panel1.Controls.Add(Me.LabelClinic)
        Me.Panel1.Controls.Add(Me.DateTimePickerTime)
        Me.Panel1.Controls.Add(Me.CheckBoxSameStartTime)
        Me.Panel1.Controls.Add(Me.ComboBoxStatus)
        Me.Panel1.Controls.Add(Me.TextBoxDuration)
        Me.Panel1.Controls.Add(Me.LabelDuration)
        Me.Panel1.Controls.Add(Me.LabelMinutes)
        Me.Panel1.Controls.Add(Me.ComboBoxBookingType)
        Me.Panel1.Controls.Add(Me.LabelBookingStatus)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(4, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(318, 238)
        Me.Panel1.TabIndex = 0
        '
        'CheckBoxUseSpecificMeetingTime
        '
        Me.CheckBoxUseSpecificMeetingTime.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxUseSpecificMeetingTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxUseSpecificMeetingTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUseSpecificMeetingTime.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxUseSpecificMeetingTime.Location = New System.Drawing.Point(21, 88)
        Me.CheckBoxUseSpecificMeetingTime.Name = "CheckBoxUseSpecificMeetingTime"
        Me.CheckBoxUseSpecificMeetingTime.Size = New System.Drawing.Size(73, 16)
        Me.CheckBoxUseSpecificMeetingTime.TabIndex = 7
        Me.CheckBoxUseSpecificMeetingTime.Text = "M&øde tid"
        Me.CheckBoxUseSpecificMeetingTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxUseSpecificMeetingTime.UseVisualStyleBackColor = False
        '
        'DateTimePickerMeetingTime
        '
        Me.DateTimePickerMeetingTime.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerMeetingTime.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerMeetingTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerMeetingTime.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerMeetingTime.CustomFormat = "HH:mm"
        Me.DateTimePickerMeetingTime.Enabled = False
        Me.DateTimePickerMeetingTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerMeetingTime.Location = New System.Drawing.Point(96, 86)
        Me.DateTimePickerMeetingTime.Name = "DateTimePickerMeetingTime"
        Me.DateTimePickerMeetingTime.ShowUpDown = True
        Me.DateTimePickerMeetingTime.Size = New System.Drawing.Size(56, 20)
        Me.DateTimePickerMeetingTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerMeetingTime.TabIndex = 8
        Me.DateTimePickerMeetingTime.Value = New Date(2004, 3, 30, 17, 6, 11, 78)
        '
        'TextBoxText
        '
        Me.TextBoxText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxText.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxText.Location = New System.Drawing.Point(96, 182)
        Me.TextBoxText.Multiline = True
        Me.TextBoxText.Name = "TextBoxText"
        Me.TextBoxText.Size = New System.Drawing.Size(178, 40)
        Me.TextBoxText.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label4.Location = New System.Drawing.Point(32, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Tekst"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTime
        '
        Me.LabelTime.BackColor = System.Drawing.Color.Transparent
        Me.LabelTime.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelTime.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LabelTime.Location = New System.Drawing.Point(56, 64)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(24, 20)
        Me.LabelTime.TabIndex = 4
        Me.LabelTime.Text = "&Tid"
        Me.LabelTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDate
        '
        Me.LabelDate.BackColor = System.Drawing.Color.Transparent
        Me.LabelDate.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelDate.Location = New System.Drawing.Point(27, 42)
        Me.LabelDate.Name = "LabelDate"
        Me.LabelDate.Size = New System.Drawing.Size(53, 16)
        Me.LabelDate.TabIndex = 2
        Me.LabelDate.Text = "&Dato"
        Me.LabelDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBookingType
        '
        Me.LabelBookingType.BackColor = System.Drawing.Color.Transparent
        Me.LabelBookingType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelBookingType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelBookingType.Location = New System.Drawing.Point(4, 13)
        Me.LabelBookingType.Name = "LabelBookingType"
        Me.LabelBookingType.Size = New System.Drawing.Size(76, 16)
        Me.LabelBookingType.TabIndex = 0
        Me.LabelBookingType.Text = "Aftale t&ype"
        Me.LabelBookingType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DateTimePickerDate
        '
        Me.DateTimePickerDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerDate.CustomFormat = "HH:mm (d.M.yyyy)"
        Me.DateTimePickerDate.Location = New System.Drawing.Point(96, 37)
        Me.DateTimePickerDate.Name = "DateTimePickerDate"
        Me.DateTimePickerDate.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePickerDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerDate.TabIndex = 3
        Me.DateTimePickerDate.Value = New Date(2004, 3, 30, 17, 6, 11, 31)
        '
        'LabelClinic
        '
        Me.LabelClinic.BackColor = System.Drawing.Color.Transparent
        Me.LabelClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelClinic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelClinic.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LabelClinic.Location = New System.Drawing.Point(32, 158)
        Me.LabelClinic.Name = "LabelClinic"
        Me.LabelClinic.Size = New System.Drawing.Size(48, 20)
        Me.LabelClinic.TabIndex = 12
        Me.LabelClinic.Text = "&Klinik"
        Me.LabelClinic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerTime
        '
        Me.DateTimePickerTime.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerTime.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerTime.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerTime.CustomFormat = "HH:mm"
        Me.DateTimePickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerTime.Location = New System.Drawing.Point(96, 63)
        Me.DateTimePickerTime.Name = "DateTimePickerTime"
        Me.DateTimePickerTime.ShowUpDown = True
        Me.DateTimePickerTime.Size = New System.Drawing.Size(56, 20)
        Me.DateTimePickerTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerTime.TabIndex = 5
        Me.DateTimePickerTime.Value = New Date(2004, 3, 30, 17, 6, 11, 78)
        '
        'CheckBoxSameStartTime
        '
        Me.CheckBoxSameStartTime.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSameStartTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSameStartTime.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSameStartTime.Location = New System.Drawing.Point(168, 65)
        Me.CheckBoxSameStartTime.Name = "CheckBoxSameStartTime"
        Me.CheckBoxSameStartTime.Size = New System.Drawing.Size(120, 16)
        Me.CheckBoxSameStartTime.TabIndex = 6
        Me.CheckBoxSameStartTime.Text = "Samme start t&id"
        Me.CheckBoxSameStartTime.UseVisualStyleBackColor = False
        '
        'ComboBoxStatus
        '
        Me.ComboBoxStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxStatus.ItemHeight = 13
        Me.ComboBoxStatus.Location = New System.Drawing.Point(96, 110)
        Me.ComboBoxStatus.Name = "ComboBoxStatus"
        Me.ComboBoxStatus.Size = New System.Drawing.Size(178, 21)
        Me.ComboBoxStatus.TabIndex = 10
        '
        'TextBoxDuration
        '
        Me.TextBoxDuration.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxDuration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxDuration.Location = New System.Drawing.Point(96, 134)
        Me.TextBoxDuration.Name = "TextBoxDuration"
        Me.TextBoxDuration.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxDuration.TabIndex = 11
        Me.TextBoxDuration.Text = "0"
        '
        'LabelDuration
        '
        Me.LabelDuration.BackColor = System.Drawing.Color.Transparent
        Me.LabelDuration.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDuration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelDuration.Location = New System.Drawing.Point(7, 137)
        Me.LabelDuration.Name = "LabelDuration"
        Me.LabelDuration.Size = New System.Drawing.Size(73, 16)
        Me.LabelDuration.TabIndex = 9
        Me.LabelDuration.Text = "Varighed"
        Me.LabelDuration.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelMinutes
        '
        Me.LabelMinutes.BackColor = System.Drawing.Color.Transparent
        Me.LabelMinutes.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelMinutes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelMinutes.Location = New System.Drawing.Point(160, 136)
        Me.LabelMinutes.Name = "LabelMinutes"
        Me.LabelMinutes.Size = New System.Drawing.Size(72, 17)
        Me.LabelMinutes.TabIndex = 11
        Me.LabelMinutes.Text = "Minutter"
        '
        'ComboBoxBookingType
        '
        Me.ComboBoxBookingType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxBookingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBookingType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxBookingType.ItemHeight = 13
        Me.ComboBoxBookingType.Location = New System.Drawing.Point(96, 10)
        Me.ComboBoxBookingType.Name = "ComboBoxBookingType"
        Me.ComboBoxBookingType.Size = New System.Drawing.Size(178, 21)
        Me.ComboBoxBookingType.TabIndex = 1
        '
        'LabelBookingStatus
        '
        Me.LabelBookingStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelBookingStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelBookingStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelBookingStatus.Location = New System.Drawing.Point(32, 112)
        Me.LabelBookingStatus.Name = "LabelBookingStatus"
        Me.LabelBookingStatus.Size = New System.Drawing.Size(48, 16)
        Me.LabelBookingStatus.TabIndex = 7
        Me.LabelBookingStatus.Text = "St&atus"
        Me.LabelBookingStatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Location = New System.Drawing.Point(0, 735)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(614, 40)
        Me.PanelButtons.TabIndex = 17
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Location = New System.Drawing.Point(0, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(614, 12)
        Me.Label19.TabIndex = 52
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(0, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(614, 16)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "    OPRET AFTALER"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ControlClinicSelector1
        '
        Me.ControlClinicSelector1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ControlClinicSelector1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ControlClinicSelector1.Clinic = Nothing
        Me.ControlClinicSelector1.Location = New System.Drawing.Point(96, 158)
        Me.ControlClinicSelector1.Name = "ControlClinicSelector1"
        Me.ControlClinicSelector1.Size = New System.Drawing.Size(178, 24)
        Me.ControlClinicSelector1.TabIndex = 13
        '
        'FormMultiBooking
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(614, 775)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.PanelButtons)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMultiBooking"
        Me.Padding = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBoxPatients.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.GroupBoxChoices.ResumeLayout(False)
        Me.TabControlChoices.ResumeLayout(False)
        Me.TabPageWithAvailabilityCheck.ResumeLayout(False)
        Me.TabPageWithoutAvailabilityCheck.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
