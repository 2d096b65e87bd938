<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCalendarBookingPasteSpecial
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents PanelMain As PrireRel.Controls.Panel
    Friend WithEvents PanelButtons As PrireRel.Controls.Panel
    Friend WithEvents ComboBoxStatus As PrireRel.Controls.ComboBox
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents DateTimePickerFrom As PrireRel.Controls.DateTimePicker
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents DateTimePickerTo As PrireRel.Controls.DateTimePicker
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents CheckedListBoxDentists As PrireRel.Controls.CheckedListBox
    Friend WithEvents RadioButtonSimple As PrireRel.Controls.RadioButton
    Friend WithEvents RadioButtonAdvanced As PrireRel.Controls.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New PrireRel.Controls.Label
        Me.PanelMain = New PrireRel.Controls.Panel
        Me.RadioButtonAdvanced = New PrireRel.Controls.RadioButton
        Me.RadioButtonSimple = New PrireRel.Controls.RadioButton
        Me.CheckedListBoxDentists = New PrireRel.Controls.CheckedListBox
        Me.Label4 = New PrireRel.Controls.Label
        Me.Label3 = New PrireRel.Controls.Label
        Me.DateTimePickerTo = New PrireRel.Controls.DateTimePicker
        Me.DateTimePickerFrom = New PrireRel.Controls.DateTimePicker
        Me.Label2 = New PrireRel.Controls.Label
        Me.ComboBoxStatus = New PrireRel.Controls.ComboBox
        Me.PanelButtons = New PrireRel.Controls.Panel
        Me.ButtonOk = New PrireRel.Controls.Button
        Me.ButtonCancel = New PrireRel.Controls.Button
        Me.PanelMain.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Skift status til :"
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.PanelMain.Controls.Add(Me.RadioButtonAdvanced)
        Me.PanelMain.Controls.Add(Me.RadioButtonSimple)
        Me.PanelMain.Controls.Add(Me.CheckedListBoxDentists)
        Me.PanelMain.Controls.Add(Me.Label4)
        Me.PanelMain.Controls.Add(Me.Label3)
        Me.PanelMain.Controls.Add(Me.DateTimePickerTo)
        Me.PanelMain.Controls.Add(Me.DateTimePickerFrom)
        Me.PanelMain.Controls.Add(Me.Label2)
        Me.PanelMain.Controls.Add(Me.ComboBoxStatus)
        Me.PanelMain.Controls.Add(Me.Label1)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(314, 404)
        Me.PanelMain.TabIndex = 1
        '
        'RadioButtonAdvanced
        '
        Me.RadioButtonAdvanced.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonAdvanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButtonAdvanced.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.RadioButtonAdvanced.Location = New System.Drawing.Point(128, 8)
        Me.RadioButtonAdvanced.Name = "RadioButtonAdvanced"
        Me.RadioButtonAdvanced.Size = New System.Drawing.Size(160, 24)
        Me.RadioButtonAdvanced.TabIndex = 11
        Me.RadioButtonAdvanced.Text = "Fordelt over ressourcer"
        '
        'RadioButtonSimple
        '
        Me.RadioButtonSimple.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonSimple.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButtonSimple.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.RadioButtonSimple.Location = New System.Drawing.Point(8, 8)
        Me.RadioButtonSimple.Name = "RadioButtonSimple"
        Me.RadioButtonSimple.Size = New System.Drawing.Size(112, 24)
        Me.RadioButtonSimple.TabIndex = 10
        Me.RadioButtonSimple.Text = "Perlekæde"
        '
        'CheckedListBoxDentists
        '
        Me.CheckedListBoxDentists.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CheckedListBoxDentists.CheckOnClick = True
        Me.CheckedListBoxDentists.Location = New System.Drawing.Point(136, 120)
        Me.CheckedListBoxDentists.Name = "CheckedListBoxDentists"
        Me.CheckedListBoxDentists.Size = New System.Drawing.Size(168, 274)
        Me.CheckedListBoxDentists.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 25)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Behandlere :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(184, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "og"
        '
        'DateTimePickerTo
        '
        Me.DateTimePickerTo.CalendarForeColor = System.Drawing.Color.LightGreen
        Me.DateTimePickerTo.CalendarMonthBackground = System.Drawing.Color.White
        Me.DateTimePickerTo.CalendarTitleBackColor = System.Drawing.Color.Green
        Me.DateTimePickerTo.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerTo.CustomFormat = "HH"
        Me.DateTimePickerTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerTo.Location = New System.Drawing.Point(214, 82)
        Me.DateTimePickerTo.Name = "DateTimePickerTo"
        Me.DateTimePickerTo.ShowUpDown = True
        Me.DateTimePickerTo.Size = New System.Drawing.Size(44, 21)
        Me.DateTimePickerTo.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerTo.TabIndex = 4
        '
        'DateTimePickerFrom
        '
        Me.DateTimePickerFrom.CalendarForeColor = System.Drawing.Color.LightGreen
        Me.DateTimePickerFrom.CalendarMonthBackground = System.Drawing.Color.White
        Me.DateTimePickerFrom.CalendarTitleBackColor = System.Drawing.Color.Green
        Me.DateTimePickerFrom.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerFrom.CustomFormat = "HH"
        Me.DateTimePickerFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerFrom.Location = New System.Drawing.Point(136, 82)
        Me.DateTimePickerFrom.Name = "DateTimePickerFrom"
        Me.DateTimePickerFrom.ShowUpDown = True
        Me.DateTimePickerFrom.Size = New System.Drawing.Size(40, 21)
        Me.DateTimePickerFrom.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerFrom.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Kun imellem kl. :"
        '
        'ComboBoxStatus
        '
        Me.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxStatus.Location = New System.Drawing.Point(136, 47)
        Me.ComboBoxStatus.Name = "ComboBoxStatus"
        Me.ComboBoxStatus.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxStatus.TabIndex = 1
        '
        'PanelButtons
        '
        Me.PanelButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.PanelButtons.Controls.Add(Me.ButtonOk)
        Me.PanelButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Location = New System.Drawing.Point(0, 404)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(314, 35)
        Me.PanelButtons.TabIndex = 2
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(170, 6)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(64, 20)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "&Ok"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(242, 6)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(64, 20)
        Me.ButtonCancel.TabIndex = 0
        Me.ButtonCancel.Text = "&Annuller"
        '
        'FormCalendarBookingPasteSpecial
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(314, 439)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.PanelButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FormCalendarBookingPasteSpecial"
        Me.ShowInTaskbar = False
        Me.Text = "Indsæt speciel"
        Me.PanelMain.ResumeLayout(False)
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
