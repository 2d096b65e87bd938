Imports PrireRel.Controls

Partial Class TraumaSchema
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            InstanceJEO = Nothing
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            If Not (DataProvider Is Nothing) Then
                RemoveHandler DataProvider.DataOutOfSyncEvent, AddressOf Me.HandleOutOfSync
            End If
            DataProvider = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelTitle = New PrireRel.Controls.Label()
        Me.GroupBoxPanelRight = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBox4 = New PrireRel.Controls.GroupBox()
        Me.GridTreatment = New PrireRel.Controls.Grid()
        Me.TextBoxNoter = New PrireRel.Controls.TextBox()
        Me.Label24 = New PrireRel.Controls.Label()
        Me.TextBoxDentaleDiagnoser = New PrireRel.Controls.TextBox()
        Me.Label23 = New PrireRel.Controls.Label()
        Me.TextBoxTetanus = New PrireRel.Controls.TextBox()
        Me.Label22 = New PrireRel.Controls.Label()
        Me.TextBoxPenicillin = New PrireRel.Controls.TextBox()
        Me.Label21 = New PrireRel.Controls.Label()
        Me.TextBoxHospital = New PrireRel.Controls.TextBox()
        Me.Label20 = New PrireRel.Controls.Label()
        Me.GroupBox2 = New PrireRel.Controls.GroupBox()
        Me.DateTimePickerBekraeftet = New PrireRel.Controls.DateTimePicker()
        Me.DateTimePickerAnmeldt = New PrireRel.Controls.DateTimePicker()
        Me.CheckBoxBekraeftet = New PrireRel.Controls.CheckBox()
        Me.CheckBoxAnmeldt = New PrireRel.Controls.CheckBox()
        Me.TextBoxErstatning = New PrireRel.Controls.TextBox()
        Me.Label12 = New PrireRel.Controls.Label()
        Me.CheckBoxKopiTilHjemmet = New System.Windows.Forms.CheckBox()
        Me.Label11 = New PrireRel.Controls.Label()
        Me.Label10 = New PrireRel.Controls.Label()
        Me.TextBoxSkadeNr = New PrireRel.Controls.TextBox()
        Me.Label9 = New PrireRel.Controls.Label()
        Me.TextBoxPoliceNr = New PrireRel.Controls.TextBox()
        Me.Label8 = New PrireRel.Controls.Label()
        Me.TextBoxForsikringTlf = New PrireRel.Controls.TextBox()
        Me.Label7 = New PrireRel.Controls.Label()
        Me.TextBoxForsikringAdresse = New PrireRel.Controls.TextBox()
        Me.Label6 = New PrireRel.Controls.Label()
        Me.TextBoxForsikingNavn = New PrireRel.Controls.TextBox()
        Me.Label5 = New PrireRel.Controls.Label()
        Me.TabControl1 = New PrireRel.Controls.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBoxPanelLeft = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBox3 = New PrireRel.Controls.GroupBox()
        Me.ComboBoxToothSelector = New PrireRel.Controls.ComboBox()
        Me.ButtonSelectTeeth = New PrireRel.Controls.Button()
        Me.TextBoxPladsforhold = New PrireRel.Controls.TextBox()
        Me.Label19 = New PrireRel.Controls.Label()
        Me.TextBoxOverbid = New PrireRel.Controls.TextBox()
        Me.Label18 = New PrireRel.Controls.Label()
        Me.TextBoxOkklusionFront = New PrireRel.Controls.TextBox()
        Me.Label17 = New PrireRel.Controls.Label()
        Me.TextBoxOkklusionVenstre = New PrireRel.Controls.TextBox()
        Me.Label16 = New PrireRel.Controls.Label()
        Me.TextBoxOkklusionHoejre = New PrireRel.Controls.TextBox()
        Me.Label15 = New PrireRel.Controls.Label()
        Me.TextBoxKaebeFractur = New PrireRel.Controls.TextBox()
        Me.Label14 = New PrireRel.Controls.Label()
        Me.GridUndersoegelse = New PrireRel.Controls.Grid()
        Me.TextBoxBloeddelsskade = New PrireRel.Controls.TextBox()
        Me.Label13 = New PrireRel.Controls.Label()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.RadioButtonSkadenSketMere = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSkadenSketMindre = New System.Windows.Forms.RadioButton()
        Me.DateTimePickerTime = New PrireRel.Controls.DateTimePicker()
        Me.DateTimePickerDate = New PrireRel.Controls.DateTimePicker()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.TextBoxHvordan = New PrireRel.Controls.TextBox()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.TextBoxSted = New PrireRel.Controls.TextBox()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ControlJournalTreatmentPlan1 = New PrireRel.Journal.Controls.ControlJournalTreatmentPlan()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PanelConsultations = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New PrireRel.Controls.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ControlJournalContinuation1 = New PrireRel.Journal.Controls.ControlJournalContinuation()
        Me.GroupBoxPanelRight.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxPanelLeft.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitle.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelTitle.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(990, 24)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "TRAUME JOURNAL"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxPanelRight
        '
        Me.GroupBoxPanelRight.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanelRight.Controls.Add(Me.GroupBox4)
        Me.GroupBoxPanelRight.Controls.Add(Me.GroupBox2)
        Me.GroupBoxPanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanelRight.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanelRight.Location = New System.Drawing.Point(491, 0)
        Me.GroupBoxPanelRight.Name = "GroupBoxPanelRight"
        Me.GroupBoxPanelRight.Size = New System.Drawing.Size(491, 675)
        Me.GroupBoxPanelRight.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.GroupBox4.Controls.Add(Me.GridTreatment)
        Me.GroupBox4.Controls.Add(Me.TextBoxNoter)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.TextBoxDentaleDiagnoser)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.TextBoxTetanus)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.TextBoxPenicillin)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.TextBoxHospital)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(1, 292)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(489, 383)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "&4 Behandlingsoversigt"
        '
        'GridTreatment
        '
        Me.GridTreatment.Location = New System.Drawing.Point(16, 152)
        Me.GridTreatment.Name = "GridTreatment"
        Me.GridTreatment.Size = New System.Drawing.Size(464, 184)
        Me.GridTreatment.TabIndex = 5
        Me.GridTreatment.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        '
        'TextBoxNoter
        '
        Me.TextBoxNoter.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxNoter.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxNoter.Location = New System.Drawing.Point(128, 344)
        Me.TextBoxNoter.Multiline = True
        Me.TextBoxNoter.Name = "TextBoxNoter"
        Me.TextBoxNoter.Size = New System.Drawing.Size(352, 32)
        Me.TextBoxNoter.TabIndex = 32
        Me.TextBoxNoter.Text = ""
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 352)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(112, 24)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Bemærkninger"
        '
        'TextBoxDentaleDiagnoser
        '
        Me.TextBoxDentaleDiagnoser.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxDentaleDiagnoser.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxDentaleDiagnoser.Location = New System.Drawing.Point(128, 120)
        Me.TextBoxDentaleDiagnoser.Name = "TextBoxDentaleDiagnoser"
        Me.TextBoxDentaleDiagnoser.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxDentaleDiagnoser.TabIndex = 4
        Me.TextBoxDentaleDiagnoser.Text = ""
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 120)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 24)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "Dentale diagnoser"
        '
        'TextBoxTetanus
        '
        Me.TextBoxTetanus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxTetanus.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxTetanus.Location = New System.Drawing.Point(128, 88)
        Me.TextBoxTetanus.Name = "TextBoxTetanus"
        Me.TextBoxTetanus.Size = New System.Drawing.Size(152, 20)
        Me.TextBoxTetanus.TabIndex = 3
        Me.TextBoxTetanus.Text = ""
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 24)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Tetanus"
        '
        'TextBoxPenicillin
        '
        Me.TextBoxPenicillin.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPenicillin.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxPenicillin.Location = New System.Drawing.Point(128, 56)
        Me.TextBoxPenicillin.Name = "TextBoxPenicillin"
        Me.TextBoxPenicillin.Size = New System.Drawing.Size(152, 20)
        Me.TextBoxPenicillin.TabIndex = 2
        Me.TextBoxPenicillin.Text = ""
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 24)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = "Penicillin"
        '
        'TextBoxHospital
        '
        Me.TextBoxHospital.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxHospital.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxHospital.Location = New System.Drawing.Point(128, 24)
        Me.TextBoxHospital.Name = "TextBoxHospital"
        Me.TextBoxHospital.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxHospital.TabIndex = 1
        Me.TextBoxHospital.Text = ""
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 24)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Nødhjælp/hospital"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.GroupBox2.Controls.Add(Me.DateTimePickerBekraeftet)
        Me.GroupBox2.Controls.Add(Me.DateTimePickerAnmeldt)
        Me.GroupBox2.Controls.Add(Me.CheckBoxBekraeftet)
        Me.GroupBox2.Controls.Add(Me.CheckBoxAnmeldt)
        Me.GroupBox2.Controls.Add(Me.TextBoxErstatning)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.CheckBoxKopiTilHjemmet)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TextBoxSkadeNr)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBoxPoliceNr)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TextBoxForsikringTlf)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBoxForsikringAdresse)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBoxForsikingNavn)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(489, 312)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "&2 Forsikring"
        '
        'DateTimePickerBekraeftet
        '
        Me.DateTimePickerBekraeftet.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerBekraeftet.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(231, Byte), CType(243, Byte), CType(255, Byte))
        Me.DateTimePickerBekraeftet.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(55, Byte), CType(188, Byte), CType(254, Byte))
        Me.DateTimePickerBekraeftet.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerBekraeftet.Location = New System.Drawing.Point(148, 207)
        Me.DateTimePickerBekraeftet.Name = "DateTimePickerBekraeftet"
        Me.DateTimePickerBekraeftet.Size = New System.Drawing.Size(140, 20)
        Me.DateTimePickerBekraeftet.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerBekraeftet.TabIndex = 64
        Me.DateTimePickerBekraeftet.Visible = False
        '
        'DateTimePickerAnmeldt
        '
        Me.DateTimePickerAnmeldt.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerAnmeldt.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(231, Byte), CType(243, Byte), CType(255, Byte))
        Me.DateTimePickerAnmeldt.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(55, Byte), CType(188, Byte), CType(254, Byte))
        Me.DateTimePickerAnmeldt.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerAnmeldt.Location = New System.Drawing.Point(148, 176)
        Me.DateTimePickerAnmeldt.Name = "DateTimePickerAnmeldt"
        Me.DateTimePickerAnmeldt.Size = New System.Drawing.Size(140, 20)
        Me.DateTimePickerAnmeldt.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerAnmeldt.TabIndex = 62
        Me.DateTimePickerAnmeldt.Visible = False
        '
        'CheckBoxBekraeftet
        '
        Me.CheckBoxBekraeftet.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxBekraeftet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBekraeftet.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxBekraeftet.Location = New System.Drawing.Point(129, 203)
        Me.CheckBoxBekraeftet.Name = "CheckBoxBekraeftet"
        Me.CheckBoxBekraeftet.Size = New System.Drawing.Size(16, 24)
        Me.CheckBoxBekraeftet.TabIndex = 63
        '
        'CheckBoxAnmeldt
        '
        Me.CheckBoxAnmeldt.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAnmeldt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAnmeldt.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAnmeldt.Location = New System.Drawing.Point(129, 172)
        Me.CheckBoxAnmeldt.Name = "CheckBoxAnmeldt"
        Me.CheckBoxAnmeldt.Size = New System.Drawing.Size(16, 24)
        Me.CheckBoxAnmeldt.TabIndex = 61
        '
        'TextBoxErstatning
        '
        Me.TextBoxErstatning.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxErstatning.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxErstatning.Location = New System.Drawing.Point(128, 240)
        Me.TextBoxErstatning.Name = "TextBoxErstatning"
        Me.TextBoxErstatning.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxErstatning.TabIndex = 65
        Me.TextBoxErstatning.Text = ""
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 240)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 24)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Erstatning"
        '
        'CheckBoxKopiTilHjemmet
        '
        Me.CheckBoxKopiTilHjemmet.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxKopiTilHjemmet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxKopiTilHjemmet.Location = New System.Drawing.Point(8, 264)
        Me.CheckBoxKopiTilHjemmet.Name = "CheckBoxKopiTilHjemmet"
        Me.CheckBoxKopiTilHjemmet.Size = New System.Drawing.Size(131, 24)
        Me.CheckBoxKopiTilHjemmet.TabIndex = 66
        Me.CheckBoxKopiTilHjemmet.Text = "Kopi til hjemmet"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 24)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Bekræftet dato"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 24)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Anmeldt dato"
        '
        'TextBoxSkadeNr
        '
        Me.TextBoxSkadeNr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxSkadeNr.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxSkadeNr.Location = New System.Drawing.Point(128, 112)
        Me.TextBoxSkadeNr.Name = "TextBoxSkadeNr"
        Me.TextBoxSkadeNr.Size = New System.Drawing.Size(152, 20)
        Me.TextBoxSkadeNr.TabIndex = 59
        Me.TextBoxSkadeNr.Text = ""
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 24)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Skade nr"
        '
        'TextBoxPoliceNr
        '
        Me.TextBoxPoliceNr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPoliceNr.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxPoliceNr.Location = New System.Drawing.Point(128, 144)
        Me.TextBoxPoliceNr.Name = "TextBoxPoliceNr"
        Me.TextBoxPoliceNr.Size = New System.Drawing.Size(152, 20)
        Me.TextBoxPoliceNr.TabIndex = 60
        Me.TextBoxPoliceNr.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 24)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Police nr"
        '
        'TextBoxForsikringTlf
        '
        Me.TextBoxForsikringTlf.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxForsikringTlf.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxForsikringTlf.Location = New System.Drawing.Point(128, 88)
        Me.TextBoxForsikringTlf.Name = "TextBoxForsikringTlf"
        Me.TextBoxForsikringTlf.Size = New System.Drawing.Size(152, 20)
        Me.TextBoxForsikringTlf.TabIndex = 58
        Me.TextBoxForsikringTlf.Text = ""
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 24)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Tlf"
        '
        'TextBoxForsikringAdresse
        '
        Me.TextBoxForsikringAdresse.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxForsikringAdresse.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxForsikringAdresse.Location = New System.Drawing.Point(128, 56)
        Me.TextBoxForsikringAdresse.Name = "TextBoxForsikringAdresse"
        Me.TextBoxForsikringAdresse.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxForsikringAdresse.TabIndex = 57
        Me.TextBoxForsikringAdresse.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 24)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Adresse"
        '
        'TextBoxForsikingNavn
        '
        Me.TextBoxForsikingNavn.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxForsikingNavn.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxForsikingNavn.Location = New System.Drawing.Point(128, 24)
        Me.TextBoxForsikingNavn.Name = "TextBoxForsikingNavn"
        Me.TextBoxForsikingNavn.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxForsikingNavn.TabIndex = 56
        Me.TextBoxForsikingNavn.Text = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 24)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Forsikringsselskab"
        '
        'TabControl1
        '
        Me.TabControl1.AllowCloseTabs = False
        Me.TabControl1.AllowTabReordering = False
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(990, 704)
        Me.TabControl1.TabIndex = 25
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.TabPage1.Controls.Add(Me.GroupBoxPanelRight)
        Me.TabPage1.Controls.Add(Me.GroupBoxPanelLeft)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(982, 675)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Traume"
        '
        'GroupBoxPanelLeft
        '
        Me.GroupBoxPanelLeft.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanelLeft.Controls.Add(Me.GroupBox3)
        Me.GroupBoxPanelLeft.Controls.Add(Me.GroupBox1)
        Me.GroupBoxPanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBoxPanelLeft.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPanelLeft.Name = "GroupBoxPanelLeft"
        Me.GroupBoxPanelLeft.Size = New System.Drawing.Size(491, 675)
        Me.GroupBoxPanelLeft.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.GroupBox3.Controls.Add(Me.ComboBoxToothSelector)
        Me.GroupBox3.Controls.Add(Me.ButtonSelectTeeth)
        Me.GroupBox3.Controls.Add(Me.TextBoxPladsforhold)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TextBoxOverbid)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.TextBoxOkklusionFront)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.TextBoxOkklusionVenstre)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.TextBoxOkklusionHoejre)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TextBoxKaebeFractur)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.GridUndersoegelse)
        Me.GroupBox3.Controls.Add(Me.TextBoxBloeddelsskade)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(1, 204)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(489, 471)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "&3 Objektiv undersøgelse"
        '
        'ComboBoxToothSelector
        '
        Me.ComboBoxToothSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxToothSelector.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxToothSelector.Location = New System.Drawing.Point(320, 192)
        Me.ComboBoxToothSelector.Name = "ComboBoxToothSelector"
        Me.ComboBoxToothSelector.Size = New System.Drawing.Size(72, 21)
        Me.ComboBoxToothSelector.TabIndex = 74
        '
        'ButtonSelectTeeth
        '
        Me.ButtonSelectTeeth.BackColor = System.Drawing.Color.FromArgb(CType(231, Byte), CType(243, Byte), CType(255, Byte))
        Me.ButtonSelectTeeth.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSelectTeeth.Location = New System.Drawing.Point(400, 192)
        Me.ButtonSelectTeeth.Name = "ButtonSelectTeeth"
        Me.ButtonSelectTeeth.Size = New System.Drawing.Size(72, 20)
        Me.ButtonSelectTeeth.TabIndex = 75
        Me.ButtonSelectTeeth.Text = "Tilføj &tand"
        '
        'TextBoxPladsforhold
        '
        Me.TextBoxPladsforhold.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPladsforhold.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxPladsforhold.Location = New System.Drawing.Point(128, 192)
        Me.TextBoxPladsforhold.Name = "TextBoxPladsforhold"
        Me.TextBoxPladsforhold.Size = New System.Drawing.Size(176, 20)
        Me.TextBoxPladsforhold.TabIndex = 73
        Me.TextBoxPladsforhold.Text = ""
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 192)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 24)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "Pladsforhold"
        '
        'TextBoxOverbid
        '
        Me.TextBoxOverbid.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxOverbid.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxOverbid.Location = New System.Drawing.Point(304, 160)
        Me.TextBoxOverbid.Name = "TextBoxOverbid"
        Me.TextBoxOverbid.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxOverbid.TabIndex = 72
        Me.TextBoxOverbid.Text = ""
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label18.Location = New System.Drawing.Point(184, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 24)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "mm horis. overb."
        '
        'TextBoxOkklusionFront
        '
        Me.TextBoxOkklusionFront.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxOkklusionFront.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxOkklusionFront.Location = New System.Drawing.Point(128, 160)
        Me.TextBoxOkklusionFront.Name = "TextBoxOkklusionFront"
        Me.TextBoxOkklusionFront.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxOkklusionFront.TabIndex = 71
        Me.TextBoxOkklusionFront.Text = ""
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 160)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 24)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Okklusion, front"
        '
        'TextBoxOkklusionVenstre
        '
        Me.TextBoxOkklusionVenstre.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxOkklusionVenstre.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxOkklusionVenstre.Location = New System.Drawing.Point(128, 128)
        Me.TextBoxOkklusionVenstre.Name = "TextBoxOkklusionVenstre"
        Me.TextBoxOkklusionVenstre.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxOkklusionVenstre.TabIndex = 70
        Me.TextBoxOkklusionVenstre.Text = ""
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 24)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Okklusion, venstre"
        '
        'TextBoxOkklusionHoejre
        '
        Me.TextBoxOkklusionHoejre.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxOkklusionHoejre.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxOkklusionHoejre.Location = New System.Drawing.Point(128, 96)
        Me.TextBoxOkklusionHoejre.Name = "TextBoxOkklusionHoejre"
        Me.TextBoxOkklusionHoejre.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxOkklusionHoejre.TabIndex = 69
        Me.TextBoxOkklusionHoejre.Text = ""
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 24)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Okklusion, højre"
        '
        'TextBoxKaebeFractur
        '
        Me.TextBoxKaebeFractur.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxKaebeFractur.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxKaebeFractur.Location = New System.Drawing.Point(128, 64)
        Me.TextBoxKaebeFractur.Name = "TextBoxKaebeFractur"
        Me.TextBoxKaebeFractur.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxKaebeFractur.TabIndex = 68
        Me.TextBoxKaebeFractur.Text = ""
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 24)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Kæbefractur"
        '
        'GridUndersoegelse
        '
        Me.GridUndersoegelse.Location = New System.Drawing.Point(16, 224)
        Me.GridUndersoegelse.Name = "GridUndersoegelse"
        Me.GridUndersoegelse.Size = New System.Drawing.Size(464, 240)
        Me.GridUndersoegelse.TabIndex = 76
        Me.GridUndersoegelse.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        '
        'TextBoxBloeddelsskade
        '
        Me.TextBoxBloeddelsskade.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxBloeddelsskade.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxBloeddelsskade.Location = New System.Drawing.Point(128, 32)
        Me.TextBoxBloeddelsskade.Name = "TextBoxBloeddelsskade"
        Me.TextBoxBloeddelsskade.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxBloeddelsskade.TabIndex = 67
        Me.TextBoxBloeddelsskade.Text = ""
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 24)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Bløddelsskade"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.GroupBox1.Controls.Add(Me.RadioButtonSkadenSketMere)
        Me.GroupBox1.Controls.Add(Me.RadioButtonSkadenSketMindre)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerTime)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerDate)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxHvordan)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBoxSted)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(489, 224)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "&1 Detaljer"
        '
        'RadioButtonSkadenSketMere
        '
        Me.RadioButtonSkadenSketMere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButtonSkadenSketMere.Location = New System.Drawing.Point(128, 176)
        Me.RadioButtonSkadenSketMere.Name = "RadioButtonSkadenSketMere"
        Me.RadioButtonSkadenSketMere.Size = New System.Drawing.Size(280, 24)
        Me.RadioButtonSkadenSketMere.TabIndex = 55
        Me.RadioButtonSkadenSketMere.Text = "mere end 1 time før beh. er påbegyndt"
        '
        'RadioButtonSkadenSketMindre
        '
        Me.RadioButtonSkadenSketMindre.Checked = True
        Me.RadioButtonSkadenSketMindre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButtonSkadenSketMindre.Location = New System.Drawing.Point(128, 152)
        Me.RadioButtonSkadenSketMindre.Name = "RadioButtonSkadenSketMindre"
        Me.RadioButtonSkadenSketMindre.Size = New System.Drawing.Size(280, 24)
        Me.RadioButtonSkadenSketMindre.TabIndex = 54
        Me.RadioButtonSkadenSketMindre.TabStop = True
        Me.RadioButtonSkadenSketMindre.Text = "mindre end 1 time før beh. er påbegyndt"
        '
        'DateTimePickerTime
        '
        Me.DateTimePickerTime.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerTime.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(231, Byte), CType(243, Byte), CType(255, Byte))
        Me.DateTimePickerTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(55, Byte), CType(188, Byte), CType(254, Byte))
        Me.DateTimePickerTime.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePickerTime.Location = New System.Drawing.Point(288, 24)
        Me.DateTimePickerTime.Name = "DateTimePickerTime"
        Me.DateTimePickerTime.Size = New System.Drawing.Size(80, 20)
        Me.DateTimePickerTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerTime.TabIndex = 51
        '
        'DateTimePickerDate
        '
        Me.DateTimePickerDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(231, Byte), CType(243, Byte), CType(255, Byte))
        Me.DateTimePickerDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(55, Byte), CType(188, Byte), CType(254, Byte))
        Me.DateTimePickerDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerDate.Location = New System.Drawing.Point(128, 24)
        Me.DateTimePickerDate.Name = "DateTimePickerDate"
        Me.DateTimePickerDate.Size = New System.Drawing.Size(152, 20)
        Me.DateTimePickerDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerDate.TabIndex = 50
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Skaden sket"
        '
        'TextBoxHvordan
        '
        Me.TextBoxHvordan.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxHvordan.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxHvordan.Location = New System.Drawing.Point(128, 88)
        Me.TextBoxHvordan.Multiline = True
        Me.TextBoxHvordan.Name = "TextBoxHvordan"
        Me.TextBoxHvordan.Size = New System.Drawing.Size(352, 56)
        Me.TextBoxHvordan.TabIndex = 53
        Me.TextBoxHvordan.Text = ""
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Hvordan"
        '
        'TextBoxSted
        '
        Me.TextBoxSted.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxSted.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte))
        Me.TextBoxSted.Location = New System.Drawing.Point(128, 56)
        Me.TextBoxSted.Name = "TextBoxSted"
        Me.TextBoxSted.Size = New System.Drawing.Size(352, 20)
        Me.TextBoxSted.TabIndex = 52
        Me.TextBoxSted.Text = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Sted"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(85, Byte), CType(85, Byte), CType(85, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Dato og tid"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.ControlJournalTreatmentPlan1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(982, 675)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Behandlingsplan"
        '
        'ControlJournalTreatmentPlan1
        '
        Me.ControlJournalTreatmentPlan1.DataProvider = Nothing
        Me.ControlJournalTreatmentPlan1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ControlJournalTreatmentPlan1.InstanceJEO = Nothing
        Me.ControlJournalTreatmentPlan1.Location = New System.Drawing.Point(0, 0)
        Me.ControlJournalTreatmentPlan1.Name = "ControlJournalTreatmentPlan1"
        Me.ControlJournalTreatmentPlan1.Size = New System.Drawing.Size(982, 456)
        Me.ControlJournalTreatmentPlan1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.TabPage2.Controls.Add(Me.PanelConsultations)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(982, 675)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Kontrol"
        '
        'PanelConsultations
        '
        Me.PanelConsultations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelConsultations.Location = New System.Drawing.Point(0, 40)
        Me.PanelConsultations.Name = "PanelConsultations"
        Me.PanelConsultations.Size = New System.Drawing.Size(982, 635)
        Me.PanelConsultations.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(982, 40)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(231, Byte), CType(243, Byte), CType(255, Byte))
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button1.Location = New System.Drawing.Point(8, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Opret kontrol"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.ControlJournalContinuation1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(982, 675)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Kontinuation"
        '
        'ControlJournalContinuation1
        '
        Me.ControlJournalContinuation1.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.ControlJournalContinuation1.DataProvider = Nothing
        Me.ControlJournalContinuation1.DeciderId = 0
        Me.ControlJournalContinuation1.DefaultNoteType = "TMTAR02"
        Me.ControlJournalContinuation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ControlJournalContinuation1.DocumenterId = 0
        Me.ControlJournalContinuation1.Location = New System.Drawing.Point(0, 0)
        Me.ControlJournalContinuation1.Name = "ControlJournalContinuation1"
        Me.ControlJournalContinuation1.ParentDiagGepjId = 0
        Me.ControlJournalContinuation1.PatientId = Nothing
        Me.ControlJournalContinuation1.Size = New System.Drawing.Size(982, 488)
        Me.ControlJournalContinuation1.TabIndex = 1
        '
        'TraumaSchema
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(248, Byte), CType(253, Byte))
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LabelTitle)
        Me.Name = "TraumaSchema"
        Me.Size = New System.Drawing.Size(990, 728)
        Me.GroupBoxPanelRight.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBoxPanelLeft.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelTitle As PrireRel.Controls.Label
    Friend WithEvents GroupBoxPanelRight As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBox2 As PrireRel.Controls.GroupBox
    Friend WithEvents Label12 As PrireRel.Controls.Label
    Friend WithEvents Label11 As PrireRel.Controls.Label
    Friend WithEvents Label10 As PrireRel.Controls.Label
    Friend WithEvents Label9 As PrireRel.Controls.Label
    Friend WithEvents Label8 As PrireRel.Controls.Label
    Friend WithEvents Label7 As PrireRel.Controls.Label
    Friend WithEvents Label6 As PrireRel.Controls.Label
    Friend WithEvents Label5 As PrireRel.Controls.Label
    Friend WithEvents GroupBox4 As PrireRel.Controls.GroupBox
    Friend WithEvents Label20 As PrireRel.Controls.Label
    Friend WithEvents Label21 As PrireRel.Controls.Label
    Friend WithEvents Label22 As PrireRel.Controls.Label
    Friend WithEvents Label23 As PrireRel.Controls.Label
    Friend WithEvents Label24 As PrireRel.Controls.Label
    Friend WithEvents TabControl1 As PrireRel.Controls.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxPanelLeft As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBox3 As PrireRel.Controls.GroupBox
    Friend WithEvents Label19 As PrireRel.Controls.Label
    Friend WithEvents Label18 As PrireRel.Controls.Label
    Friend WithEvents Label17 As PrireRel.Controls.Label
    Friend WithEvents Label16 As PrireRel.Controls.Label
    Friend WithEvents Label15 As PrireRel.Controls.Label
    Friend WithEvents Label14 As PrireRel.Controls.Label
    Friend WithEvents Label13 As PrireRel.Controls.Label
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As PrireRel.Controls.Button
    Friend WithEvents PanelConsultations As System.Windows.Forms.Panel
    Friend WithEvents TextBoxNoter As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxDentaleDiagnoser As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxTetanus As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxPenicillin As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxHospital As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxErstatning As PrireRel.Controls.TextBox
    Friend WithEvents CheckBoxKopiTilHjemmet As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePickerBekraeftet As PrireRel.Controls.DateTimePicker
    Friend WithEvents DateTimePickerAnmeldt As PrireRel.Controls.DateTimePicker
    Friend WithEvents TextBoxSkadeNr As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxPoliceNr As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxForsikringTlf As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxForsikringAdresse As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxForsikingNavn As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxPladsforhold As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxOverbid As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxOkklusionFront As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxOkklusionVenstre As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxOkklusionHoejre As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxKaebeFractur As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxBloeddelsskade As PrireRel.Controls.TextBox
    Friend WithEvents RadioButtonSkadenSketMere As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSkadenSketMindre As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxHvordan As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxSted As PrireRel.Controls.TextBox
    Friend WithEvents GridUndersoegelse As PrireRel.Controls.Grid
    Friend WithEvents ButtonSelectTeeth As PrireRel.Controls.Button
    Friend WithEvents ComboBoxToothSelector As PrireRel.Controls.ComboBox
    Friend WithEvents GridTreatment As PrireRel.Controls.Grid
    Friend WithEvents DateTimePickerTime As PrireRel.Controls.DateTimePicker
    Friend WithEvents DateTimePickerDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ControlJournalContinuation1 As PrireRel.Journal.Controls.ControlJournalContinuation
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ControlJournalTreatmentPlan1 As PrireRel.Journal.Controls.ControlJournalTreatmentPlan
    Friend WithEvents CheckBoxAnmeldt As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxBekraeftet As PrireRel.Controls.CheckBox
End Class
