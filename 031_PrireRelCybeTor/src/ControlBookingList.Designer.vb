Partial Class ControlBookingList
	Inherits ControlBookingBase

	'UserControl overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Columns = Nothing
		If _AllColumnHeaders IsNot Nothing AndAlso _AllColumnHeaders.Count > 0 Then
			For i As Integer = _AllColumnHeaders.Count - 1 To 0 Step -1
				Dim CH As System.Windows.Forms.ColumnHeader = CType(_AllColumnHeaders(i), System.Windows.Forms.ColumnHeader)
				_AllColumnHeaders.RemoveAt(i)
				CH.Dispose()
			Next
		End If
		_AllColumnHeaders = Nothing
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		If oldAL IsNot Nothing Then
			oldAL = Nothing
		End If
		CheckedListBoxStatus.DataSource = Nothing
		ComboBoxStatusShortcutF7.DataSource = Nothing
		ComboBoxStatusShortcutF8.DataSource = Nothing
		If RefreshTimer IsNot Nothing Then
			log.Debug("disposing timer")
			RefreshTimer.Dispose()
		End If
		KillComponent()
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents CH1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH7 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH8 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH9 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CH10 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ComboBoxDentist As PrireRel.Controls.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents ButtonToggleStatusList As PrireRel.Controls.Button
	Friend WithEvents toolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents contextMenuStatus As System.Windows.Forms.ContextMenu
	Friend WithEvents menuItemAll As System.Windows.Forms.MenuItem
	Friend WithEvents menuItemNone As System.Windows.Forms.MenuItem
	Private WithEvents menuItemBehovSeperator As System.Windows.Forms.MenuItem
	Friend WithEvents menuItemBehov As System.Windows.Forms.MenuItem
	Friend WithEvents menuItemNotBehov As System.Windows.Forms.MenuItem

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.DateTimePickerFromDate = New PrireRel.Controls.DateTimePicker()
		Me.ButtonBookingNew = New PrireRel.Controls.Button()
		Me.GroupBoxNavigator = New System.Windows.Forms.GroupBox()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.ButtonToggleStatusList = New PrireRel.Controls.Button()
		Me.LabelTotalNumber = New PrireRel.Controls.Label()
		Me.CheckedListBoxStatus = New PrireRel.Controls.CheckedListBox()
		Me.LabelNumSelected = New PrireRel.Controls.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.ComboBoxDentist = New PrireRel.Controls.ComboBox()
		Me.ButtonBookingsDelete = New PrireRel.Controls.Button()
		Me.ControlClinicSelector1 = New ControlClinicSelectorCalendar()
		Me.ButtonPreviousDay = New PrireRel.Controls.Button()
		Me.ButtonNextDay = New PrireRel.Controls.Button()
		Me.DateTimePickerToDate = New PrireRel.Controls.DateTimePicker()
		Me.ComboBoxStatusShortcutF7 = New PrireRel.Controls.ComboBox()
		Me.LabelFunctionKeyF8 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.ComboBoxStatusShortcutF8 = New PrireRel.Controls.ComboBox()
		Me.LabelFunctionKeyF7 = New System.Windows.Forms.Label()
		Me.PanelDateInfo = New System.Windows.Forms.Panel()
		Me.ButtonDateInfo = New PrireRel.Controls.Button()
		Me.GroupBoxView = New System.Windows.Forms.GroupBox()
		Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.contextMenuStatus = New System.Windows.Forms.ContextMenu()
		Me.menuItemAll = New System.Windows.Forms.MenuItem()
		Me.menuItemNone = New System.Windows.Forms.MenuItem()
		Me.menuItemBehovSeperator = New System.Windows.Forms.MenuItem()
		Me.menuItemBehov = New System.Windows.Forms.MenuItem()
		Me.menuItemNotBehov = New System.Windows.Forms.MenuItem()
		Me.GroupBoxNavigator.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.PanelDateInfo.SuspendLayout()
		Me.SuspendLayout()
		'
		'DateTimePickerFromDate
		'
		Me.DateTimePickerFromDate.CalendarForeColor = System.Drawing.Color.Black
		Me.DateTimePickerFromDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.DateTimePickerFromDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.DateTimePickerFromDate.CalendarTitleForeColor = System.Drawing.Color.Black
		Me.DateTimePickerFromDate.Location = New System.Drawing.Point(5, 4)
		Me.DateTimePickerFromDate.Name = "DateTimePickerFromDate"
		Me.DateTimePickerFromDate.Size = New System.Drawing.Size(120, 20)
		Me.DateTimePickerFromDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
		Me.DateTimePickerFromDate.TabIndex = 0
		'
		'ButtonBookingNew
		'
		Me.ButtonBookingNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonBookingNew.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ButtonBookingNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonBookingNew.Location = New System.Drawing.Point(5, 56)
		Me.ButtonBookingNew.Name = "ButtonBookingNew"
		Me.ButtonBookingNew.Size = New System.Drawing.Size(56, 20)
		Me.ButtonBookingNew.TabIndex = 4
		Me.ButtonBookingNew.Text = "&Opret"
		Me.ButtonBookingNew.UseVisualStyleBackColor = False
		'
		'GroupBoxNavigator
		'
		Me.GroupBoxNavigator.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.GroupBoxNavigator.Controls.Add(Me.Panel1)
		Me.GroupBoxNavigator.Controls.Add(Me.PanelDateInfo)
		Me.GroupBoxNavigator.Dock = System.Windows.Forms.DockStyle.Left
		Me.GroupBoxNavigator.Location = New System.Drawing.Point(0, 0)
		Me.GroupBoxNavigator.Name = "GroupBoxNavigator"
		Me.GroupBoxNavigator.Size = New System.Drawing.Size(136, 589)
		Me.GroupBoxNavigator.TabIndex = 0
		Me.GroupBoxNavigator.TabStop = False
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.ButtonToggleStatusList)
		Me.Panel1.Controls.Add(Me.LabelTotalNumber)
		Me.Panel1.Controls.Add(Me.CheckedListBoxStatus)
		Me.Panel1.Controls.Add(Me.LabelNumSelected)
		Me.Panel1.Controls.Add(Me.Label4)
		Me.Panel1.Controls.Add(Me.ComboBoxDentist)
		Me.Panel1.Controls.Add(Me.ButtonBookingsDelete)
		Me.Panel1.Controls.Add(Me.ControlClinicSelector1)
		Me.Panel1.Controls.Add(Me.ButtonPreviousDay)
		Me.Panel1.Controls.Add(Me.ButtonNextDay)
		Me.Panel1.Controls.Add(Me.DateTimePickerToDate)
		Me.Panel1.Controls.Add(Me.ComboBoxStatusShortcutF7)
		Me.Panel1.Controls.Add(Me.LabelFunctionKeyF8)
		Me.Panel1.Controls.Add(Me.ButtonBookingNew)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Controls.Add(Me.DateTimePickerFromDate)
		Me.Panel1.Controls.Add(Me.ComboBoxStatusShortcutF8)
		Me.Panel1.Controls.Add(Me.LabelFunctionKeyF7)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(3, 40)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(130, 546)
		Me.Panel1.TabIndex = 0
		'
		'ButtonToggleStatusList
		'
		Me.ButtonToggleStatusList.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonToggleStatusList.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ButtonToggleStatusList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonToggleStatusList.Location = New System.Drawing.Point(8, 377)
		Me.ButtonToggleStatusList.Name = "ButtonToggleStatusList"
		Me.ButtonToggleStatusList.Size = New System.Drawing.Size(120, 20)
		Me.ButtonToggleStatusList.TabIndex = 17
		Me.ButtonToggleStatusList.Text = "Vælge alle"
		Me.ButtonToggleStatusList.UseVisualStyleBackColor = False
		'
		'LabelTotalNumber
		'
		Me.LabelTotalNumber.BackColor = System.Drawing.Color.Transparent
		Me.LabelTotalNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelTotalNumber.ForeColor = System.Drawing.Color.Black
		Me.LabelTotalNumber.Location = New System.Drawing.Point(8, 525)
		Me.LabelTotalNumber.Name = "LabelTotalNumber"
		Me.LabelTotalNumber.Size = New System.Drawing.Size(115, 16)
		Me.LabelTotalNumber.TabIndex = 16
		Me.LabelTotalNumber.Text = "total"
		'
		'CheckedListBoxStatus
		'
		Me.CheckedListBoxStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.CheckedListBoxStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CheckedListBoxStatus.CheckOnClick = True
		Me.CheckedListBoxStatus.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CheckedListBoxStatus.Location = New System.Drawing.Point(6, 144)
		Me.CheckedListBoxStatus.Name = "CheckedListBoxStatus"
		Me.CheckedListBoxStatus.Size = New System.Drawing.Size(119, 227)
		Me.CheckedListBoxStatus.TabIndex = 9
		Me.CheckedListBoxStatus.ContextMenu = Me.contextMenuStatus
		'
		'LabelNumSelected
		'
		Me.LabelNumSelected.BackColor = System.Drawing.Color.Transparent
		Me.LabelNumSelected.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.LabelNumSelected.ForeColor = System.Drawing.Color.Black
		Me.LabelNumSelected.Location = New System.Drawing.Point(8, 507)
		Me.LabelNumSelected.Name = "LabelNumSelected"
		Me.LabelNumSelected.Size = New System.Drawing.Size(115, 16)
		Me.LabelNumSelected.TabIndex = 15
		Me.LabelNumSelected.Text = "selected"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(8, 88)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(64, 16)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "&Behandler"
		'
		'ComboBoxDentist
		'
		Me.ComboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxDentist.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.ComboBoxDentist.Location = New System.Drawing.Point(8, 104)
		Me.ComboBoxDentist.Name = "ComboBoxDentist"
		Me.ComboBoxDentist.Size = New System.Drawing.Size(120, 21)
		Me.ComboBoxDentist.TabIndex = 7
		'
		'ButtonBookingsDelete
		'
		Me.ButtonBookingsDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonBookingsDelete.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ButtonBookingsDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonBookingsDelete.Location = New System.Drawing.Point(72, 56)
		Me.ButtonBookingsDelete.Name = "ButtonBookingsDelete"
		Me.ButtonBookingsDelete.Size = New System.Drawing.Size(56, 20)
		Me.ButtonBookingsDelete.TabIndex = 5
		Me.ButtonBookingsDelete.Text = "S&let"
		Me.ButtonBookingsDelete.UseVisualStyleBackColor = False
		'
		'ControlClinicSelector1
		'
		Me.ControlClinicSelector1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.ControlClinicSelector1.Clinic = Nothing
		Me.ControlClinicSelector1.Location = New System.Drawing.Point(8, 403)
		Me.ControlClinicSelector1.Name = "ControlClinicSelector1"
		Me.ControlClinicSelector1.Size = New System.Drawing.Size(120, 24)
		Me.ControlClinicSelector1.TabIndex = 11
		'
		'ButtonPreviousDay
		'
		Me.ButtonPreviousDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonPreviousDay.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ButtonPreviousDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonPreviousDay.Location = New System.Drawing.Point(5, 28)
		Me.ButtonPreviousDay.Name = "ButtonPreviousDay"
		Me.ButtonPreviousDay.Size = New System.Drawing.Size(56, 20)
		Me.ButtonPreviousDay.TabIndex = 1
		Me.ButtonPreviousDay.Text = "<<"
		Me.ButtonPreviousDay.UseVisualStyleBackColor = False
		'
		'ButtonNextDay
		'
		Me.ButtonNextDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonNextDay.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ButtonNextDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonNextDay.Location = New System.Drawing.Point(69, 28)
		Me.ButtonNextDay.Name = "ButtonNextDay"
		Me.ButtonNextDay.Size = New System.Drawing.Size(56, 20)
		Me.ButtonNextDay.TabIndex = 2
		Me.ButtonNextDay.Text = ">>"
		Me.ButtonNextDay.UseVisualStyleBackColor = False
		'
		'DateTimePickerToDate
		'
		Me.DateTimePickerToDate.CalendarForeColor = System.Drawing.Color.Black
		Me.DateTimePickerToDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.DateTimePickerToDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.DateTimePickerToDate.CalendarTitleForeColor = System.Drawing.Color.Black
		Me.DateTimePickerToDate.Location = New System.Drawing.Point(5, 28)
		Me.DateTimePickerToDate.Name = "DateTimePickerToDate"
		Me.DateTimePickerToDate.Size = New System.Drawing.Size(120, 20)
		Me.DateTimePickerToDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
		Me.DateTimePickerToDate.TabIndex = 3
		'
		'ComboBoxStatusShortcutF7
		'
		Me.ComboBoxStatusShortcutF7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxStatusShortcutF7.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.ComboBoxStatusShortcutF7.Location = New System.Drawing.Point(8, 443)
		Me.ComboBoxStatusShortcutF7.Name = "ComboBoxStatusShortcutF7"
		Me.ComboBoxStatusShortcutF7.Size = New System.Drawing.Size(120, 21)
		Me.ComboBoxStatusShortcutF7.TabIndex = 12
		'
		'LabelFunctionKeyF8
		'
		Me.LabelFunctionKeyF8.Location = New System.Drawing.Point(8, 467)
		Me.LabelFunctionKeyF8.Name = "LabelFunctionKeyF8"
		Me.LabelFunctionKeyF8.Size = New System.Drawing.Size(120, 16)
		Me.LabelFunctionKeyF8.TabIndex = 13
		Me.LabelFunctionKeyF8.Text = "F8 sætter status til :"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 128)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(112, 16)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "S&tatus"
		'
		'ComboBoxStatusShortcutF8
		'
		Me.ComboBoxStatusShortcutF8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxStatusShortcutF8.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.ComboBoxStatusShortcutF8.Location = New System.Drawing.Point(8, 483)
		Me.ComboBoxStatusShortcutF8.Name = "ComboBoxStatusShortcutF8"
		Me.ComboBoxStatusShortcutF8.Size = New System.Drawing.Size(120, 21)
		Me.ComboBoxStatusShortcutF8.TabIndex = 14
		'
		'LabelFunctionKeyF7
		'
		Me.LabelFunctionKeyF7.Location = New System.Drawing.Point(8, 427)
		Me.LabelFunctionKeyF7.Name = "LabelFunctionKeyF7"
		Me.LabelFunctionKeyF7.Size = New System.Drawing.Size(120, 16)
		Me.LabelFunctionKeyF7.TabIndex = 11
		Me.LabelFunctionKeyF7.Text = "F7 sætter status til :"
		'
		'PanelDateInfo
		'
		Me.PanelDateInfo.Controls.Add(Me.ButtonDateInfo)
		Me.PanelDateInfo.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelDateInfo.Location = New System.Drawing.Point(3, 16)
		Me.PanelDateInfo.Name = "PanelDateInfo"
		Me.PanelDateInfo.Size = New System.Drawing.Size(130, 24)
		Me.PanelDateInfo.TabIndex = 0
		'
		'ButtonDateInfo
		'
		Me.ButtonDateInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonDateInfo.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ButtonDateInfo.Location = New System.Drawing.Point(5, 0)
		Me.ButtonDateInfo.Name = "ButtonDateInfo"
		Me.ButtonDateInfo.Size = New System.Drawing.Size(120, 20)
		Me.ButtonDateInfo.TabIndex = 214
		Me.ButtonDateInfo.TabStop = False
		Me.ButtonDateInfo.UseVisualStyleBackColor = False
		'
		'GroupBoxView
		'
		Me.GroupBoxView.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
		Me.GroupBoxView.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GroupBoxView.Location = New System.Drawing.Point(136, 0)
		Me.GroupBoxView.Name = "GroupBoxView"
		Me.GroupBoxView.Size = New System.Drawing.Size(464, 589)
		Me.GroupBoxView.TabIndex = 1
		Me.GroupBoxView.TabStop = False
		'
		'contextMenuStatus
		'
		Me.contextMenuStatus.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemAll, Me.menuItemNone, Me.menuItemBehovSeperator, Me.menuItemBehov, Me.menuItemNotBehov})
		'
		'menuItemAll
		'
		Me.menuItemAll.Index = 0
		Me.menuItemAll.Text = "&Alle"
		'
		'menuItemNone
		'
		Me.menuItemNone.Index = 1
		Me.menuItemNone.Text = "&Ingen"
		'
		'menuItemBehovSeperator
		'
		Me.menuItemBehovSeperator.Index = 2
		Me.menuItemBehovSeperator.Text = "-"
		'
		'menuItemBehov
		'
		Me.menuItemBehov.Index = 3
		Me.menuItemBehov.Text = "&Behov"
		'
		'menuItemNotBehov
		'
		Me.menuItemNotBehov.Index = 4
		Me.menuItemNotBehov.Text = "I&kke behov"
		'
		'ControlBookingList
		'
		Me.Controls.Add(Me.GroupBoxView)
		Me.Controls.Add(Me.GroupBoxNavigator)
		Me.Name = "ControlBookingList"
		Me.Size = New System.Drawing.Size(600, 589)
		Me.GroupBoxNavigator.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.PanelDateInfo.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ButtonBookingNew As PrireRel.Controls.Button
	Friend WithEvents GroupBoxNavigator As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxView As System.Windows.Forms.GroupBox
	Friend WithEvents ButtonPreviousDay As PrireRel.Controls.Button
	Friend WithEvents ButtonNextDay As PrireRel.Controls.Button
	Friend WithEvents DateTimePickerFromDate As PrireRel.Controls.DateTimePicker
	Friend WithEvents ButtonBookingsDelete As PrireRel.Controls.Button
	Friend WithEvents DateTimePickerToDate As PrireRel.Controls.DateTimePicker
	Friend WithEvents ControlClinicSelector1 As ControlClinicSelectorCalendar
	Friend WithEvents LabelFunctionKeyF7 As System.Windows.Forms.Label
	Friend WithEvents LabelFunctionKeyF8 As System.Windows.Forms.Label
	Friend WithEvents ComboBoxStatusShortcutF7 As PrireRel.Controls.ComboBox
	Friend WithEvents ComboBoxStatusShortcutF8 As PrireRel.Controls.ComboBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents ButtonDateInfo As PrireRel.Controls.Button
	Friend WithEvents PanelDateInfo As System.Windows.Forms.Panel
	Friend WithEvents LabelNumSelected As PrireRel.Controls.Label
	Friend WithEvents CheckedListBoxStatus As PrireRel.Controls.CheckedListBox
	Friend WithEvents LabelTotalNumber As PrireRel.Controls.Label
End Class
