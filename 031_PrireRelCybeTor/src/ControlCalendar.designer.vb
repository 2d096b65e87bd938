<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ControlCalendar
    Inherits ControlBookingBase

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If RefreshTimer IsNot Nothing Then
            RefreshTimer.Dispose()
        End If

        If disposing Then
            If DentistDL IsNot Nothing Then
                RemoveHandler DentistDL.DataListChanged, AddressOf HandleDentistListChanged
            End If
            If ChairDL IsNot Nothing Then
                RemoveHandler ChairDL.DataListChanged, AddressOf HandleChairListChanged
            End If
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If

        Me.KillComponent()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonScroll = New PrireRel.Controls.Button
        Me.ButtonCreate = New PrireRel.Controls.Button
        Me.ButtonDelete = New PrireRel.Controls.Button
        Me.ButtonChairMode = New PrireRel.Controls.Button
        Me.ComboBoxChairs = New PrireRel.Controls.ComboBox
        Me.ComboBoxDentists = New PrireRel.Controls.ComboBox
        Me.ButtonDentistMode = New PrireRel.Controls.Button
        Me.ButtonPreviousDay = New PrireRel.Controls.Button
        Me.ButtonNextDay = New PrireRel.Controls.Button
        Me.DateTimePickerDate = New PrireRel.Controls.DateTimePicker
        Me.ButtonGoNow = New PrireRel.Controls.Button
        Me.PanelView = New System.Windows.Forms.Panel
        Me.PanelNavigator = New System.Windows.Forms.Panel
        Me.ButtonFilter = New PrireRel.Controls.Button
        Me.CheckBoxShowAvail = New PrireRel.Controls.CheckBox
        Me.PanelWhite = New System.Windows.Forms.Panel
        Me.ButtonDateInfo = New PrireRel.Controls.Button
        Me.TabControlZoomMode = New PrireRel.Controls.TabControl
        Me.TabPageZoomModeAM = New System.Windows.Forms.TabPage
        Me.TabPageZoomModePM = New System.Windows.Forms.TabPage
        Me.TabPageZoomModeAllDay = New System.Windows.Forms.TabPage
        Me.TabControlSpan = New PrireRel.Controls.TabControl
        Me.TabPageMonth = New System.Windows.Forms.TabPage
        Me.TabPageWeek = New System.Windows.Forms.TabPage
        Me.TabPageDay = New System.Windows.Forms.TabPage
        Me.ControlClinicSelector1 = New PrireRel.CybeTor.ControlClinicSelectorCalendar
        Me.PanelBlue = New System.Windows.Forms.Panel
        Me.PanelNavigator.SuspendLayout()
        Me.TabControlZoomMode.SuspendLayout()
        Me.TabControlSpan.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonScroll
        '
        Me.ButtonScroll.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonScroll.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonScroll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonScroll.Location = New System.Drawing.Point(728, 32)
        Me.ButtonScroll.Name = "ButtonScroll"
        Me.ButtonScroll.Size = New System.Drawing.Size(48, 20)
        Me.ButtonScroll.TabIndex = 24
        Me.ButtonScroll.Text = "S&croll"
        Me.ButtonScroll.UseVisualStyleBackColor = False
        Me.ButtonScroll.Visible = False
        '
        'ButtonCreate
        '
        Me.ButtonCreate.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreate.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCreate.Location = New System.Drawing.Point(672, 8)
        Me.ButtonCreate.Name = "ButtonCreate"
        Me.ButtonCreate.Size = New System.Drawing.Size(48, 20)
        Me.ButtonCreate.TabIndex = 20
        Me.ButtonCreate.Text = "&Opret"
        Me.ButtonCreate.UseVisualStyleBackColor = False
        '
        'ButtonDelete
        '
        Me.ButtonDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDelete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDelete.Location = New System.Drawing.Point(672, 32)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(48, 20)
        Me.ButtonDelete.TabIndex = 23
        Me.ButtonDelete.Text = "S&let"
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'ButtonChairMode
        '
        Me.ButtonChairMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonChairMode.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonChairMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonChairMode.Location = New System.Drawing.Point(512, 8)
        Me.ButtonChairMode.Name = "ButtonChairMode"
        Me.ButtonChairMode.Size = New System.Drawing.Size(24, 20)
        Me.ButtonChairMode.TabIndex = 12
        Me.ButtonChairMode.Text = "&S"
        Me.ButtonChairMode.UseVisualStyleBackColor = False
        '
        'ComboBoxChairs
        '
        Me.ComboBoxChairs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChairs.DropDownWidth = 150
        Me.ComboBoxChairs.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxChairs.Location = New System.Drawing.Point(544, 8)
        Me.ComboBoxChairs.MaxDropDownItems = 25
        Me.ComboBoxChairs.Name = "ComboBoxChairs"
        Me.ComboBoxChairs.Size = New System.Drawing.Size(104, 21)
        Me.ComboBoxChairs.TabIndex = 13
        '
        'ComboBoxDentists
        '
        Me.ComboBoxDentists.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDentists.DropDownWidth = 150
        Me.ComboBoxDentists.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDentists.Location = New System.Drawing.Point(544, 8)
        Me.ComboBoxDentists.MaxDropDownItems = 25
        Me.ComboBoxDentists.Name = "ComboBoxDentists"
        Me.ComboBoxDentists.Size = New System.Drawing.Size(104, 21)
        Me.ComboBoxDentists.TabIndex = 13
        '
        'ButtonDentistMode
        '
        Me.ButtonDentistMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDentistMode.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDentistMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDentistMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDentistMode.Location = New System.Drawing.Point(484, 8)
        Me.ButtonDentistMode.Name = "ButtonDentistMode"
        Me.ButtonDentistMode.Size = New System.Drawing.Size(24, 20)
        Me.ButtonDentistMode.TabIndex = 11
        Me.ButtonDentistMode.Text = "&B"
        Me.ButtonDentistMode.UseVisualStyleBackColor = False
        '
        'ButtonPreviousDay
        '
        Me.ButtonPreviousDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonPreviousDay.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonPreviousDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPreviousDay.Location = New System.Drawing.Point(8, 32)
        Me.ButtonPreviousDay.Name = "ButtonPreviousDay"
        Me.ButtonPreviousDay.Size = New System.Drawing.Size(32, 20)
        Me.ButtonPreviousDay.TabIndex = 2
        Me.ButtonPreviousDay.Text = "<<"
        Me.ButtonPreviousDay.UseVisualStyleBackColor = False
        '
        'ButtonNextDay
        '
        Me.ButtonNextDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNextDay.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNextDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNextDay.Location = New System.Drawing.Point(127, 32)
        Me.ButtonNextDay.Name = "ButtonNextDay"
        Me.ButtonNextDay.Size = New System.Drawing.Size(32, 20)
        Me.ButtonNextDay.TabIndex = 4
        Me.ButtonNextDay.Text = ">>"
        Me.ButtonNextDay.UseVisualStyleBackColor = False
        '
        'DateTimePickerDate
        '
        Me.DateTimePickerDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerDate.Location = New System.Drawing.Point(8, 8)
        Me.DateTimePickerDate.Name = "DateTimePickerDate"
        Me.DateTimePickerDate.Size = New System.Drawing.Size(152, 20)
        Me.DateTimePickerDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Normal
        Me.DateTimePickerDate.TabIndex = 1
        '
        'ButtonGoNow
        '
        Me.ButtonGoNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonGoNow.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonGoNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGoNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGoNow.Location = New System.Drawing.Point(48, 32)
        Me.ButtonGoNow.Name = "ButtonGoNow"
        Me.ButtonGoNow.Size = New System.Drawing.Size(72, 20)
        Me.ButtonGoNow.TabIndex = 3
        Me.ButtonGoNow.Text = "D&ags Dato"
        Me.ButtonGoNow.UseVisualStyleBackColor = False
        '
        'PanelView
        '
        Me.PanelView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelView.Location = New System.Drawing.Point(0, 64)
        Me.PanelView.Name = "PanelView"
        Me.PanelView.Size = New System.Drawing.Size(1024, 624)
        Me.PanelView.TabIndex = 42
        '
        'PanelNavigator
        '
        Me.PanelNavigator.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.PanelNavigator.Controls.Add(Me.ButtonFilter)
        Me.PanelNavigator.Controls.Add(Me.CheckBoxShowAvail)
        Me.PanelNavigator.Controls.Add(Me.ComboBoxChairs)
        Me.PanelNavigator.Controls.Add(Me.ComboBoxDentists)
        Me.PanelNavigator.Controls.Add(Me.PanelWhite)
        Me.PanelNavigator.Controls.Add(Me.ButtonDateInfo)
        Me.PanelNavigator.Controls.Add(Me.TabControlZoomMode)
        Me.PanelNavigator.Controls.Add(Me.TabControlSpan)
        Me.PanelNavigator.Controls.Add(Me.ControlClinicSelector1)
        Me.PanelNavigator.Controls.Add(Me.ButtonGoNow)
        Me.PanelNavigator.Controls.Add(Me.ButtonCreate)
        Me.PanelNavigator.Controls.Add(Me.ButtonDelete)
        Me.PanelNavigator.Controls.Add(Me.ButtonChairMode)
        Me.PanelNavigator.Controls.Add(Me.ButtonDentistMode)
        Me.PanelNavigator.Controls.Add(Me.ButtonPreviousDay)
        Me.PanelNavigator.Controls.Add(Me.ButtonNextDay)
        Me.PanelNavigator.Controls.Add(Me.DateTimePickerDate)
        Me.PanelNavigator.Controls.Add(Me.ButtonScroll)
        Me.PanelNavigator.Controls.Add(Me.PanelBlue)
        Me.PanelNavigator.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelNavigator.Location = New System.Drawing.Point(0, 0)
        Me.PanelNavigator.Name = "PanelNavigator"
        Me.PanelNavigator.Size = New System.Drawing.Size(1024, 64)
        Me.PanelNavigator.TabIndex = 43
        '
        'ButtonFilter
        '
        Me.ButtonFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonFilter.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFilter.Location = New System.Drawing.Point(419, 8)
        Me.ButtonFilter.Name = "ButtonFilter"
        Me.ButtonFilter.Size = New System.Drawing.Size(38, 20)
        Me.ButtonFilter.TabIndex = 10
        Me.ButtonFilter.Text = "Fil&ter"
        Me.ButtonFilter.UseVisualStyleBackColor = False
        '
        'CheckBoxShowAvail
        '
        Me.CheckBoxShowAvail.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowAvail.Checked = True
        Me.CheckBoxShowAvail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxShowAvail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowAvail.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowAvail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxShowAvail.Location = New System.Drawing.Point(856, 32)
        Me.CheckBoxShowAvail.Name = "CheckBoxShowAvail"
        Me.CheckBoxShowAvail.Size = New System.Drawing.Size(144, 16)
        Me.CheckBoxShowAvail.TabIndex = 25
        Me.CheckBoxShowAvail.Text = "Vis tilg&ængelighed"
        Me.CheckBoxShowAvail.UseVisualStyleBackColor = False
        '
        'PanelWhite
        '
        Me.PanelWhite.BackColor = System.Drawing.Color.White
        Me.PanelWhite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelWhite.Location = New System.Drawing.Point(0, 52)
        Me.PanelWhite.Name = "PanelWhite"
        Me.PanelWhite.Size = New System.Drawing.Size(1024, 12)
        Me.PanelWhite.TabIndex = 215
        '
        'ButtonDateInfo
        '
        Me.ButtonDateInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDateInfo.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDateInfo.Location = New System.Drawing.Point(728, 8)
        Me.ButtonDateInfo.Name = "ButtonDateInfo"
        Me.ButtonDateInfo.Size = New System.Drawing.Size(248, 20)
        Me.ButtonDateInfo.TabIndex = 213
        Me.ButtonDateInfo.TabStop = False
        Me.ButtonDateInfo.UseVisualStyleBackColor = False
        '
        'TabControlZoomMode
        '
        Me.TabControlZoomMode.AllowCloseTabs = False
        Me.TabControlZoomMode.AllowTabReordering = False
        Me.TabControlZoomMode.Controls.Add(Me.TabPageZoomModeAM)
        Me.TabControlZoomMode.Controls.Add(Me.TabPageZoomModePM)
        Me.TabControlZoomMode.Controls.Add(Me.TabPageZoomModeAllDay)
        Me.TabControlZoomMode.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlZoomMode.ItemSize = New System.Drawing.Size(54, 21)
        Me.TabControlZoomMode.Location = New System.Drawing.Point(173, 28)
        Me.TabControlZoomMode.Name = "TabControlZoomMode"
        Me.TabControlZoomMode.SelectedIndex = 0
        Me.TabControlZoomMode.Size = New System.Drawing.Size(291, 48)
        Me.TabControlZoomMode.SwitchPageViaKeyboard = True
        Me.TabControlZoomMode.TabIndex = 21
        '
        'TabPageZoomModeAM
        '
        Me.TabPageZoomModeAM.BackColor = System.Drawing.Color.White
        Me.TabPageZoomModeAM.Location = New System.Drawing.Point(4, 25)
        Me.TabPageZoomModeAM.Name = "TabPageZoomModeAM"
        Me.TabPageZoomModeAM.Size = New System.Drawing.Size(283, 19)
        Me.TabPageZoomModeAM.TabIndex = 0
        Me.TabPageZoomModeAM.Text = "&Formiddag"
        '
        'TabPageZoomModePM
        '
        Me.TabPageZoomModePM.BackColor = System.Drawing.Color.White
        Me.TabPageZoomModePM.Location = New System.Drawing.Point(4, 25)
        Me.TabPageZoomModePM.Name = "TabPageZoomModePM"
        Me.TabPageZoomModePM.Size = New System.Drawing.Size(283, 19)
        Me.TabPageZoomModePM.TabIndex = 1
        Me.TabPageZoomModePM.Text = "&Eftermiddag"
        Me.TabPageZoomModePM.Visible = False
        '
        'TabPageZoomModeAllDay
        '
        Me.TabPageZoomModeAllDay.BackColor = System.Drawing.Color.White
        Me.TabPageZoomModeAllDay.Location = New System.Drawing.Point(4, 25)
        Me.TabPageZoomModeAllDay.Name = "TabPageZoomModeAllDay"
        Me.TabPageZoomModeAllDay.Size = New System.Drawing.Size(283, 19)
        Me.TabPageZoomModeAllDay.TabIndex = 2
        Me.TabPageZoomModeAllDay.Text = "&Hele dagen"
        Me.TabPageZoomModeAllDay.Visible = False
        '
        'TabControlSpan
        '
        Me.TabControlSpan.AllowCloseTabs = False
        Me.TabControlSpan.AllowTabReordering = False
        Me.TabControlSpan.Controls.Add(Me.TabPageMonth)
        Me.TabControlSpan.Controls.Add(Me.TabPageWeek)
        Me.TabControlSpan.Controls.Add(Me.TabPageDay)
        Me.TabControlSpan.ItemSize = New System.Drawing.Size(54, 21)
        Me.TabControlSpan.Location = New System.Drawing.Point(484, 28)
        Me.TabControlSpan.Name = "TabControlSpan"
        Me.TabControlSpan.SelectedIndex = 0
        Me.TabControlSpan.Size = New System.Drawing.Size(168, 48)
        Me.TabControlSpan.SwitchPageViaKeyboard = True
        Me.TabControlSpan.TabIndex = 22
        '
        'TabPageMonth
        '
        Me.TabPageMonth.BackColor = System.Drawing.Color.White
        Me.TabPageMonth.Location = New System.Drawing.Point(4, 25)
        Me.TabPageMonth.Name = "TabPageMonth"
        Me.TabPageMonth.Size = New System.Drawing.Size(160, 19)
        Me.TabPageMonth.TabIndex = 0
        Me.TabPageMonth.Text = "&Mnd"
        '
        'TabPageWeek
        '
        Me.TabPageWeek.BackColor = System.Drawing.Color.White
        Me.TabPageWeek.Location = New System.Drawing.Point(4, 25)
        Me.TabPageWeek.Name = "TabPageWeek"
        Me.TabPageWeek.Size = New System.Drawing.Size(160, 19)
        Me.TabPageWeek.TabIndex = 1
        Me.TabPageWeek.Text = "&Uge"
        '
        'TabPageDay
        '
        Me.TabPageDay.BackColor = System.Drawing.Color.White
        Me.TabPageDay.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDay.Name = "TabPageDay"
        Me.TabPageDay.Size = New System.Drawing.Size(160, 19)
        Me.TabPageDay.TabIndex = 2
        Me.TabPageDay.Text = "&Dag"
        '
        'ControlClinicSelector1
        '
        Me.ControlClinicSelector1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ControlClinicSelector1.Clinic = Nothing
        Me.ControlClinicSelector1.Location = New System.Drawing.Point(173, 8)
        Me.ControlClinicSelector1.Name = "ControlClinicSelector1"
        Me.ControlClinicSelector1.Size = New System.Drawing.Size(240, 24)
        Me.ControlClinicSelector1.TabIndex = 9
        '
        'PanelBlue
        '
        Me.PanelBlue.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.PanelBlue.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.PanelBlue.Location = New System.Drawing.Point(0, 51)
        Me.PanelBlue.Name = "PanelBlue"
        Me.PanelBlue.Size = New System.Drawing.Size(1024, 16)
        Me.PanelBlue.TabIndex = 214
        '
        'ControlCalendar
        '
        Me.Controls.Add(Me.PanelView)
        Me.Controls.Add(Me.PanelNavigator)
        Me.Name = "ControlCalendar"
        Me.Size = New System.Drawing.Size(1024, 688)
        Me.PanelNavigator.ResumeLayout(False)
        Me.TabControlZoomMode.ResumeLayout(False)
        Me.TabControlSpan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonFilter As PrireRel.Controls.Button
    Friend WithEvents ButtonScroll As PrireRel.Controls.Button
    Friend WithEvents ButtonCreate As PrireRel.Controls.Button
    Friend WithEvents ButtonDelete As PrireRel.Controls.Button
    Friend WithEvents ButtonChairMode As PrireRel.Controls.Button
    Friend WithEvents ComboBoxChairs As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxDentists As PrireRel.Controls.ComboBox
    Friend WithEvents ButtonDentistMode As PrireRel.Controls.Button
    Friend WithEvents ButtonPreviousDay As PrireRel.Controls.Button
    Friend WithEvents ButtonNextDay As PrireRel.Controls.Button
    Friend WithEvents DateTimePickerDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents ButtonGoNow As PrireRel.Controls.Button
    Friend WithEvents PanelView As System.Windows.Forms.Panel
    Friend WithEvents CalendarView As PrireRel.CybeTor.ControlCalendarView
    Friend WithEvents PanelNavigator As System.Windows.Forms.Panel
    Friend WithEvents ControlClinicSelector1 As PrireRel.CybeTor.ControlClinicSelectorCalendar
    Friend WithEvents TabPageMonth As System.Windows.Forms.TabPage
    Friend WithEvents TabPageWeek As System.Windows.Forms.TabPage
    Friend WithEvents TabPageDay As System.Windows.Forms.TabPage
    Friend WithEvents TabControlSpan As PrireRel.Controls.TabControl
    Friend WithEvents TabControlZoomMode As PrireRel.Controls.TabControl
    Friend WithEvents TabPageZoomModeAM As System.Windows.Forms.TabPage
    Friend WithEvents TabPageZoomModePM As System.Windows.Forms.TabPage
    Friend WithEvents TabPageZoomModeAllDay As System.Windows.Forms.TabPage
    Friend WithEvents ButtonDateInfo As PrireRel.Controls.Button
    Friend WithEvents PanelWhite As System.Windows.Forms.Panel
    Friend WithEvents PanelBlue As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxShowAvail As PrireRel.Controls.CheckBox


End Class
