Partial Class FormAdminAvailability
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LabelX As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDentist As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxChair As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxAllocationType As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePickerStartTime As PrireRel.Controls.DateTimePicker
    Friend WithEvents DateTimePickerEndTime As PrireRel.Controls.DateTimePicker
    Friend WithEvents DateTimePickerValidTo As PrireRel.Controls.DateTimePicker
    Friend WithEvents DateTimePickerValidFrom As PrireRel.Controls.DateTimePicker
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ComboBoxDentist = New System.Windows.Forms.ComboBox
        Me.LabelX = New System.Windows.Forms.Label
        Me.ComboBoxChair = New System.Windows.Forms.ComboBox
        Me.ComboBoxPeriod = New System.Windows.Forms.ComboBox
        Me.ComboBoxDayOfWeek = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxAllocationType = New System.Windows.Forms.ComboBox
        Me.DateTimePickerStartTime = New PrireRel.Controls.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.DateTimePickerEndTime = New PrireRel.Controls.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateTimePickerValidTo = New PrireRel.Controls.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.DateTimePickerValidFrom = New PrireRel.Controls.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ComboBoxDentist
        '
        Me.ComboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDentist.Location = New System.Drawing.Point(88, 8)
        Me.ComboBoxDentist.Name = "ComboBoxDentist"
        Me.ComboBoxDentist.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxDentist.TabIndex = 0
        '
        'LabelX
        '
        Me.LabelX.Location = New System.Drawing.Point(8, 14)
        Me.LabelX.Name = "LabelX"
        Me.LabelX.Size = New System.Drawing.Size(100, 17)
        Me.LabelX.TabIndex = 1
        Me.LabelX.Text = "Behandler"
        '
        'ComboBoxChair
        '
        Me.ComboBoxChair.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChair.Location = New System.Drawing.Point(272, 8)
        Me.ComboBoxChair.Name = "ComboBoxChair"
        Me.ComboBoxChair.Size = New System.Drawing.Size(88, 21)
        Me.ComboBoxChair.TabIndex = 2
        '
        'ComboBoxPeriod
        '
        Me.ComboBoxPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPeriod.Items.AddRange(New Object() {"Een gang", "Lige uger", "Ulige uger", "Alle uger"})
        Me.ComboBoxPeriod.Location = New System.Drawing.Point(688, 8)
        Me.ComboBoxPeriod.Name = "ComboBoxPeriod"
        Me.ComboBoxPeriod.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxPeriod.TabIndex = 6
        '
        'ComboBoxDayOfWeek
        '
        Me.ComboBoxDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDayOfWeek.Items.AddRange(New Object() {"Alle dage", "Søndag", "Mandag", "Tirsdag", "Onsdag", "Torsdag", "Fredag", "Lørdag"})
        Me.ComboBoxDayOfWeek.Location = New System.Drawing.Point(544, 8)
        Me.ComboBoxDayOfWeek.Name = "ComboBoxDayOfWeek"
        Me.ComboBoxDayOfWeek.Size = New System.Drawing.Size(128, 21)
        Me.ComboBoxDayOfWeek.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "På stol"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(368, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Er "
        '
        'ComboBoxAllocationType
        '
        Me.ComboBoxAllocationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAllocationType.Items.AddRange(New Object() {"Til stede", "Ikke tilstede", "Ude", "Ekstraordinært tilstede"})
        Me.ComboBoxAllocationType.Location = New System.Drawing.Point(400, 8)
        Me.ComboBoxAllocationType.Name = "ComboBoxAllocationType"
        Me.ComboBoxAllocationType.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxAllocationType.TabIndex = 10
        '
        'DateTimePickerStartTime
        '
        Me.DateTimePickerStartTime.CustomFormat = "HH:mm"
        Me.DateTimePickerStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerStartTime.Location = New System.Drawing.Point(88, 48)
        Me.DateTimePickerStartTime.Name = "DateTimePickerStartTime"
        Me.DateTimePickerStartTime.ShowUpDown = True
        Me.DateTimePickerStartTime.Size = New System.Drawing.Size(64, 20)
        Me.DateTimePickerStartTime.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 23)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Fra kl:"
        '
        'DateTimePickerEndTime
        '
        Me.DateTimePickerEndTime.CustomFormat = "HH:mm"
        Me.DateTimePickerEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerEndTime.Location = New System.Drawing.Point(208, 48)
        Me.DateTimePickerEndTime.Name = "DateTimePickerEndTime"
        Me.DateTimePickerEndTime.ShowUpDown = True
        Me.DateTimePickerEndTime.Size = New System.Drawing.Size(64, 20)
        Me.DateTimePickerEndTime.TabIndex = 13
        Me.DateTimePickerEndTime.Value = New Date(2003, 12, 11, 18, 26, 0, 0)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(168, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 23)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Til kl:"
        '
        'DateTimePickerValidTo
        '
        Me.DateTimePickerValidTo.CustomFormat = "HH:mm"
        Me.DateTimePickerValidTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerValidTo.Location = New System.Drawing.Point(472, 48)
        Me.DateTimePickerValidTo.Name = "DateTimePickerValidTo"
        Me.DateTimePickerValidTo.ShowUpDown = True
        Me.DateTimePickerValidTo.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePickerValidTo.TabIndex = 17
        Me.DateTimePickerValidTo.Value = New Date(2003, 12, 11, 18, 26, 0, 0)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(448, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 23)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Til"
        '
        'DateTimePickerValidFrom
        '
        Me.DateTimePickerValidFrom.CustomFormat = "HH:mm"
        Me.DateTimePickerValidFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerValidFrom.Location = New System.Drawing.Point(352, 48)
        Me.DateTimePickerValidFrom.Name = "DateTimePickerValidFrom"
        Me.DateTimePickerValidFrom.ShowUpDown = True
        Me.DateTimePickerValidFrom.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePickerValidFrom.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(288, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 23)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "I perioden : "
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(672, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "Annuller"
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.Location = New System.Drawing.Point(568, 80)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(96, 32)
        Me.ButtonOK.TabIndex = 20
        Me.ButtonOK.Text = "Ok"
        '
        'FormAdminAvailability
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(776, 119)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ButtonOK, Me.Button1, Me.DateTimePickerValidTo, Me.Label5, Me.DateTimePickerValidFrom, Me.Label6, Me.DateTimePickerEndTime, Me.Label4, Me.DateTimePickerStartTime, Me.Label3, Me.ComboBoxAllocationType, Me.Label1, Me.Label2, Me.ComboBoxPeriod, Me.ComboBoxDayOfWeek, Me.ComboBoxChair, Me.ComboBoxDentist, Me.LabelX})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormAdminAvailability"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
