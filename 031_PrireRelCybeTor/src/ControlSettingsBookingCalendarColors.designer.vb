<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsBookingCalendarColors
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

    Friend WithEvents GroupBox5 As PrireRel.Controls.GroupBox
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents TextBoxAvailabilityAlpha As PrireRel.Controls.TextBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents TextBoxAvailabilityWidth As PrireRel.Controls.TextBox
    Friend WithEvents ButtonAvailability As PrireRel.Controls.Button
    Friend WithEvents GroupBox4 As PrireRel.Controls.GroupBox
    Friend WithEvents ButtonSlotHeader As PrireRel.Controls.Button
    Friend WithEvents ButtonSlotDefault As PrireRel.Controls.Button
    Friend WithEvents ButtonSlotFocused As PrireRel.Controls.Button
    Friend WithEvents ButtonSlotSelected As PrireRel.Controls.Button
    Friend WithEvents GroupBox3 As PrireRel.Controls.GroupBox
    Friend WithEvents ButtonColumnSelectedFrame As PrireRel.Controls.Button
    Friend WithEvents ButtonColumnDefault As PrireRel.Controls.Button
    Friend WithEvents ButtonColumnSelected As PrireRel.Controls.Button
    Friend WithEvents ButtonColumnToday As PrireRel.Controls.Button
    Friend WithEvents ButtonResetToDefault As PrireRel.Controls.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox5 = New PrireRel.Controls.GroupBox()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.TextBoxAvailabilityAlpha = New PrireRel.Controls.TextBox()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.TextBoxAvailabilityWidth = New PrireRel.Controls.TextBox()
        Me.ButtonAvailability = New PrireRel.Controls.Button()
        Me.GroupBox4 = New PrireRel.Controls.GroupBox()
        Me.ButtonSlotHeader = New PrireRel.Controls.Button()
        Me.ButtonSlotDefault = New PrireRel.Controls.Button()
        Me.ButtonSlotFocused = New PrireRel.Controls.Button()
        Me.ButtonSlotSelected = New PrireRel.Controls.Button()
        Me.GroupBox3 = New PrireRel.Controls.GroupBox()
        Me.ButtonColumnSelectedFrame = New PrireRel.Controls.Button()
        Me.ButtonColumnDefault = New PrireRel.Controls.Button()
        Me.ButtonColumnSelected = New PrireRel.Controls.Button()
        Me.ButtonColumnToday = New PrireRel.Controls.Button()
        Me.ButtonResetToDefault = New PrireRel.Controls.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.TextBoxAvailabilityAlpha)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.TextBoxAvailabilityWidth)
        Me.GroupBox5.Controls.Add(Me.ButtonAvailability)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 175)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(424, 137)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tilgængelighed"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.Location = New System.Drawing.Point(8, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Gennemsigtighed i %"
        '
        'TextBoxAvailabilityAlpha
        '
        Me.TextBoxAvailabilityAlpha.Enabled = False
        Me.TextBoxAvailabilityAlpha.Location = New System.Drawing.Point(160, 72)
        Me.TextBoxAvailabilityAlpha.Name = "TextBoxAvailabilityAlpha"
        Me.TextBoxAvailabilityAlpha.Size = New System.Drawing.Size(32, 20)
        Me.TextBoxAvailabilityAlpha.TabIndex = 7
        Me.TextBoxAvailabilityAlpha.Text = "100"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Bredde i %"
        '
        'TextBoxAvailabilityWidth
        '
        Me.TextBoxAvailabilityWidth.Enabled = False
        Me.TextBoxAvailabilityWidth.Location = New System.Drawing.Point(160, 48)
        Me.TextBoxAvailabilityWidth.Name = "TextBoxAvailabilityWidth"
        Me.TextBoxAvailabilityWidth.Size = New System.Drawing.Size(32, 20)
        Me.TextBoxAvailabilityWidth.TabIndex = 5
        Me.TextBoxAvailabilityWidth.Text = "100"
        '
        'ButtonAvailability
        '
        Me.ButtonAvailability.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAvailability.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAvailability.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAvailability.Location = New System.Drawing.Point(8, 24)
        Me.ButtonAvailability.Name = "ButtonAvailability"
        Me.ButtonAvailability.Size = New System.Drawing.Size(104, 20)
        Me.ButtonAvailability.TabIndex = 4
        Me.ButtonAvailability.Text = "Standard"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.ButtonSlotHeader)
        Me.GroupBox4.Controls.Add(Me.ButtonSlotDefault)
        Me.GroupBox4.Controls.Add(Me.ButtonSlotFocused)
        Me.GroupBox4.Controls.Add(Me.ButtonSlotSelected)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 87)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(424, 113)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Opslagsfarve"
        '
        'ButtonSlotHeader
        '
        Me.ButtonSlotHeader.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSlotHeader.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSlotHeader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSlotHeader.Location = New System.Drawing.Point(8, 56)
        Me.ButtonSlotHeader.Name = "ButtonSlotHeader"
        Me.ButtonSlotHeader.Size = New System.Drawing.Size(104, 20)
        Me.ButtonSlotHeader.TabIndex = 5
        Me.ButtonSlotHeader.Text = "Overskrift"
        '
        'ButtonSlotDefault
        '
        Me.ButtonSlotDefault.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSlotDefault.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSlotDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSlotDefault.Location = New System.Drawing.Point(120, 56)
        Me.ButtonSlotDefault.Name = "ButtonSlotDefault"
        Me.ButtonSlotDefault.Size = New System.Drawing.Size(104, 20)
        Me.ButtonSlotDefault.TabIndex = 4
        Me.ButtonSlotDefault.Text = "Standard"
        '
        'ButtonSlotFocused
        '
        Me.ButtonSlotFocused.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSlotFocused.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSlotFocused.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSlotFocused.Location = New System.Drawing.Point(120, 24)
        Me.ButtonSlotFocused.Name = "ButtonSlotFocused"
        Me.ButtonSlotFocused.Size = New System.Drawing.Size(104, 20)
        Me.ButtonSlotFocused.TabIndex = 3
        Me.ButtonSlotFocused.Text = "Valgt"
        '
        'ButtonSlotSelected
        '
        Me.ButtonSlotSelected.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSlotSelected.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSlotSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSlotSelected.Location = New System.Drawing.Point(8, 24)
        Me.ButtonSlotSelected.Name = "ButtonSlotSelected"
        Me.ButtonSlotSelected.Size = New System.Drawing.Size(104, 20)
        Me.ButtonSlotSelected.TabIndex = 2
        Me.ButtonSlotSelected.Text = "Markeret"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.ButtonColumnSelectedFrame)
        Me.GroupBox3.Controls.Add(Me.ButtonColumnDefault)
        Me.GroupBox3.Controls.Add(Me.ButtonColumnSelected)
        Me.GroupBox3.Controls.Add(Me.ButtonColumnToday)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(424, 112)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kolonnefarver"
        '
        'ButtonColumnSelectedFrame
        '
        Me.ButtonColumnSelectedFrame.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonColumnSelectedFrame.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonColumnSelectedFrame.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonColumnSelectedFrame.Location = New System.Drawing.Point(8, 56)
        Me.ButtonColumnSelectedFrame.Name = "ButtonColumnSelectedFrame"
        Me.ButtonColumnSelectedFrame.Size = New System.Drawing.Size(104, 20)
        Me.ButtonColumnSelectedFrame.TabIndex = 5
        Me.ButtonColumnSelectedFrame.Text = "Valgt Ramme"
        '
        'ButtonColumnDefault
        '
        Me.ButtonColumnDefault.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonColumnDefault.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonColumnDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonColumnDefault.Location = New System.Drawing.Point(120, 56)
        Me.ButtonColumnDefault.Name = "ButtonColumnDefault"
        Me.ButtonColumnDefault.Size = New System.Drawing.Size(104, 20)
        Me.ButtonColumnDefault.TabIndex = 4
        Me.ButtonColumnDefault.Text = "Standard"
        '
        'ButtonColumnSelected
        '
        Me.ButtonColumnSelected.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonColumnSelected.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonColumnSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonColumnSelected.Location = New System.Drawing.Point(120, 24)
        Me.ButtonColumnSelected.Name = "ButtonColumnSelected"
        Me.ButtonColumnSelected.Size = New System.Drawing.Size(104, 20)
        Me.ButtonColumnSelected.TabIndex = 3
        Me.ButtonColumnSelected.Text = "Valgt"
        '
        'ButtonColumnToday
        '
        Me.ButtonColumnToday.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonColumnToday.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonColumnToday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonColumnToday.Location = New System.Drawing.Point(8, 24)
        Me.ButtonColumnToday.Name = "ButtonColumnToday"
        Me.ButtonColumnToday.Size = New System.Drawing.Size(104, 20)
        Me.ButtonColumnToday.TabIndex = 2
        Me.ButtonColumnToday.Text = "Dags dato"
        '
        'ButtonResetToDefault
        '
        Me.ButtonResetToDefault.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonResetToDefault.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonResetToDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonResetToDefault.Location = New System.Drawing.Point(304, 376)
        Me.ButtonResetToDefault.Name = "ButtonResetToDefault"
        Me.ButtonResetToDefault.Size = New System.Drawing.Size(112, 20)
        Me.ButtonResetToDefault.TabIndex = 16
        Me.ButtonResetToDefault.Text = "Gendan standarder"
        '
        'ControlSettingsBookingCalendarColors
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ButtonResetToDefault)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "ControlSettingsBookingCalendarColors"
        Me.Size = New System.Drawing.Size(424, 408)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
