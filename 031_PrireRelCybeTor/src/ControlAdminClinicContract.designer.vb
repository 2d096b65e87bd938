Partial Class ControlAdminClinicContract
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListBoxClinics As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents TextBoxYderNr As PrireRel.Controls.TextBox
    Friend WithEvents ButtonSave As PrireRel.Controls.Button
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents TextBoxCVRNr As PrireRel.Controls.TextBox
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents Label5 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxYouthContract As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxMinorContract As PrireRel.Controls.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label6 As PrireRel.Controls.Label
    Friend WithEvents LabelClinicName As PrireRel.Controls.Label
    Friend WithEvents LabelClinicAddress As PrireRel.Controls.Label
    Friend WithEvents LabelClinicZipCity As PrireRel.Controls.Label
    Friend WithEvents LabelClinicPhone As PrireRel.Controls.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ListBoxClinics = New System.Windows.Forms.ListBox()
        Me.TextBoxYderNr = New PrireRel.Controls.TextBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.ComboBoxYouthContract = New PrireRel.Controls.ComboBox()
        Me.ButtonSave = New PrireRel.Controls.Button()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.TextBoxCVRNr = New PrireRel.Controls.TextBox()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.Label5 = New PrireRel.Controls.Label()
        Me.ComboBoxMinorContract = New PrireRel.Controls.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelClinicPhone = New PrireRel.Controls.Label()
        Me.LabelClinicZipCity = New PrireRel.Controls.Label()
        Me.LabelClinicAddress = New PrireRel.Controls.Label()
        Me.LabelClinicName = New PrireRel.Controls.Label()
        Me.Label6 = New PrireRel.Controls.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxClinics
        '
        Me.ListBoxClinics.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListBoxClinics.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxClinics.Name = "ListBoxClinics"
        Me.ListBoxClinics.Size = New System.Drawing.Size(272, 524)
        Me.ListBoxClinics.TabIndex = 0
        '
        'TextBoxYderNr
        '
        Me.TextBoxYderNr.Location = New System.Drawing.Point(120, 160)
        Me.TextBoxYderNr.Name = "TextBoxYderNr"
        Me.TextBoxYderNr.Size = New System.Drawing.Size(128, 20)
        Me.TextBoxYderNr.TabIndex = 1
        Me.TextBoxYderNr.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ydernummer:"
        '
        'ComboBoxYouthContract
        '
        Me.ComboBoxYouthContract.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxYouthContract.Location = New System.Drawing.Point(152, 240)
        Me.ComboBoxYouthContract.Name = "ComboBoxYouthContract"
        Me.ComboBoxYouthContract.Size = New System.Drawing.Size(182, 21)
        Me.ComboBoxYouthContract.TabIndex = 3
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.Location = New System.Drawing.Point(16, 496)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(128, 24)
        Me.ButtonSave.TabIndex = 4
        Me.ButtonSave.Text = "&Gem ændringer"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "CVR-Nr:"
        '
        'TextBoxCVRNr
        '
        Me.TextBoxCVRNr.Location = New System.Drawing.Point(120, 184)
        Me.TextBoxCVRNr.Name = "TextBoxCVRNr"
        Me.TextBoxCVRNr.Size = New System.Drawing.Size(128, 20)
        Me.TextBoxCVRNr.TabIndex = 5
        Me.TextBoxCVRNr.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(408, 48)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Denne side henvender sig primært til de privat-klinikker der er oprettet i systemet. Herfra kan du sætte Ydernummer, CVR-Nr og tilknytte både en Fritvalgsaftale og en Ungdomsaftale"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Ungdomsaftale (16-18 år)"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Fritvalgsaftale (0-15 år)"
        '
        'ComboBoxMinorContract
        '
        Me.ComboBoxMinorContract.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMinorContract.Location = New System.Drawing.Point(152, 216)
        Me.ComboBoxMinorContract.Name = "ComboBoxMinorContract"
        Me.ComboBoxMinorContract.Size = New System.Drawing.Size(182, 21)
        Me.ComboBoxMinorContract.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelClinicPhone)
        Me.Panel1.Controls.Add(Me.LabelClinicZipCity)
        Me.Panel1.Controls.Add(Me.LabelClinicAddress)
        Me.Panel1.Controls.Add(Me.LabelClinicName)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.ButtonSave)
        Me.Panel1.Controls.Add(Me.TextBoxCVRNr)
        Me.Panel1.Controls.Add(Me.ComboBoxMinorContract)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TextBoxYderNr)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBoxYouthContract)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(272, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(616, 528)
        Me.Panel1.TabIndex = 11
        '
        'LabelClinicPhone
        '
        Me.LabelClinicPhone.Location = New System.Drawing.Point(112, 120)
        Me.LabelClinicPhone.Name = "LabelClinicPhone"
        Me.LabelClinicPhone.Size = New System.Drawing.Size(320, 16)
        Me.LabelClinicPhone.TabIndex = 15
        Me.LabelClinicPhone.Text = "Telefon"
        '
        'LabelClinicZipCity
        '
        Me.LabelClinicZipCity.Location = New System.Drawing.Point(112, 104)
        Me.LabelClinicZipCity.Name = "LabelClinicZipCity"
        Me.LabelClinicZipCity.Size = New System.Drawing.Size(320, 16)
        Me.LabelClinicZipCity.TabIndex = 14
        Me.LabelClinicZipCity.Text = "Postnr/By"
        '
        'LabelClinicAddress
        '
        Me.LabelClinicAddress.Location = New System.Drawing.Point(112, 88)
        Me.LabelClinicAddress.Name = "LabelClinicAddress"
        Me.LabelClinicAddress.Size = New System.Drawing.Size(320, 16)
        Me.LabelClinicAddress.TabIndex = 13
        Me.LabelClinicAddress.Text = "Adresse"
        '
        'LabelClinicName
        '
        Me.LabelClinicName.Location = New System.Drawing.Point(112, 72)
        Me.LabelClinicName.Name = "LabelClinicName"
        Me.LabelClinicName.Size = New System.Drawing.Size(320, 16)
        Me.LabelClinicName.TabIndex = 12
        Me.LabelClinicName.Text = "Klinik:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Klinik:"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(272, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 528)
        Me.Splitter1.TabIndex = 12
        Me.Splitter1.TabStop = False
        '
        'ControlAdminClinicContract
        '
        Me.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListBoxClinics)
        Me.Name = "ControlAdminClinicContract"
        Me.Size = New System.Drawing.Size(888, 528)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
