Imports System.Collections.Generic
Imports System.ComponentModel
Imports PrireRel.Controls

Namespace Modules.Admin.Controls.Clinic
Partial Class ControlAdminClinicEdit
    Inherits CybeTor.Admin.UI.EditableDataObjectControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBox4 As PrireRel.Controls.GroupBox
    Friend WithEvents LabelContractId As PrireRel.Controls.Label
    Friend WithEvents ComboBoxDepartmentJournal As PrireRel.Controls.ComboBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents CheckBoxNemSMS As PrireRel.Controls.CheckBox
    Friend WithEvents ComboBoxDisabilityWelfareContractId As PrireRel.Controls.ComboBox
    Friend WithEvents LabelDisabilityWelfareContractId As PrireRel.Controls.Label
    Friend WithEvents TextBoxEan As PrireRel.Controls.TextBox
    Friend WithEvents LabelEan As PrireRel.Controls.Label

    'Required by the Windows Form Designer
    Private components As IContainer

    Friend WithEvents TextBoxName As PrireRel.Controls.TextBox
    Friend WithEvents LabelName As PrireRel.Controls.Label
    Friend WithEvents LabelId As PrireRel.Controls.Label
    Friend WithEvents TextBoxId As PrireRel.Controls.TextBox
    Friend WithEvents LabelType As PrireRel.Controls.Label
    Friend WithEvents TextBoxEmail As PrireRel.Controls.TextBox
    Friend WithEvents Email As PrireRel.Controls.Label
    Friend WithEvents TextBoxStreetAddress As PrireRel.Controls.TextBox
    Friend WithEvents LabelStreetAddress As PrireRel.Controls.Label
    Friend WithEvents TextBoxZip As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxCity As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxPhoneNumber As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxFaxNumber As PrireRel.Controls.TextBox

    Friend WithEvents LabelZip As PrireRel.Controls.Label
    Friend WithEvents LabelCity As PrireRel.Controls.Label
    Friend WithEvents LabelPhoneNumber As PrireRel.Controls.Label
    Friend WithEvents LabelFaxNumber As PrireRel.Controls.Label
    Friend WithEvents TextBoxComments As PrireRel.Controls.TextBox
    Friend WithEvents LabelComments As PrireRel.Controls.Label
    Friend WithEvents CheckBoxIsPrimary As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxIsDental As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxIsOrtho As PrireRel.Controls.CheckBox
    Friend WithEvents TextBoxContractorId As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxVatId As PrireRel.Controls.TextBox
    Friend WithEvents LabelDepartmentJournal As PrireRel.Controls.Label
    Friend WithEvents LabelVatId As PrireRel.Controls.Label
    Friend WithEvents LabelMinorContractId As PrireRel.Controls.Label
    Friend WithEvents LabelTeenContractId As PrireRel.Controls.Label
    Friend WithEvents LabelMunicipal As PrireRel.Controls.Label
    Friend WithEvents ComboBoxMunicipal As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxMinorContractId As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxTeenContractId As PrireRel.Controls.ComboBox
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBox2 As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBox3 As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxType As PrireRel.Controls.ComboBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents Panel1 As PrireRel.Controls.Panel
    Friend WithEvents Panel2 As PrireRel.Controls.Panel
    Friend WithEvents Panel3 As PrireRel.Controls.Panel
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents TextBoxShortName As PrireRel.Controls.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelName = New PrireRel.Controls.Label()
        Me.TextBoxName = New PrireRel.Controls.TextBox()
        Me.LabelId = New PrireRel.Controls.Label()
        Me.TextBoxId = New PrireRel.Controls.TextBox()
        Me.LabelType = New PrireRel.Controls.Label()
        Me.TextBoxEmail = New PrireRel.Controls.TextBox()
        Me.Email = New PrireRel.Controls.Label()
        Me.TextBoxStreetAddress = New PrireRel.Controls.TextBox()
        Me.LabelStreetAddress = New PrireRel.Controls.Label()
        Me.TextBoxZip = New PrireRel.Controls.TextBox()
        Me.TextBoxCity = New PrireRel.Controls.TextBox()
        Me.TextBoxPhoneNumber = New PrireRel.Controls.TextBox()
        Me.TextBoxFaxNumber = New PrireRel.Controls.TextBox()
        Me.LabelZip = New PrireRel.Controls.Label()
        Me.LabelCity = New PrireRel.Controls.Label()
        Me.LabelPhoneNumber = New PrireRel.Controls.Label()
        Me.LabelMunicipal = New PrireRel.Controls.Label()
        Me.ComboBoxMunicipal = New PrireRel.Controls.ComboBox()
        Me.LabelFaxNumber = New PrireRel.Controls.Label()
        Me.TextBoxComments = New PrireRel.Controls.TextBox()
        Me.LabelComments = New PrireRel.Controls.Label()
        Me.CheckBoxIsPrimary = New PrireRel.Controls.CheckBox()
        Me.CheckBoxIsDental = New PrireRel.Controls.CheckBox()
        Me.CheckBoxIsOrtho = New PrireRel.Controls.CheckBox()
        Me.TextBoxContractorId = New PrireRel.Controls.TextBox()
        Me.TextBoxVatId = New PrireRel.Controls.TextBox()
        Me.LabelDepartmentJournal = New PrireRel.Controls.Label()
        Me.LabelVatId = New PrireRel.Controls.Label()
        Me.LabelMinorContractId = New PrireRel.Controls.Label()
        Me.LabelTeenContractId = New PrireRel.Controls.Label()
        Me.ComboBoxMinorContractId = New PrireRel.Controls.ComboBox()
        Me.ComboBoxTeenContractId = New PrireRel.Controls.ComboBox()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.ComboBoxDisabilityWelfareContractId = New PrireRel.Controls.ComboBox()
        Me.LabelDisabilityWelfareContractId = New PrireRel.Controls.Label()
        Me.GroupBox2 = New PrireRel.Controls.GroupBox()
        Me.GroupBox3 = New PrireRel.Controls.GroupBox()
        Me.TextBoxEan = New PrireRel.Controls.TextBox()
        Me.LabelEan = New PrireRel.Controls.Label()
        Me.LabelContractId = New PrireRel.Controls.Label()
        Me.ComboBoxType = New PrireRel.Controls.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBox4 = New PrireRel.Controls.GroupBox()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.ComboBoxDepartmentJournal = New PrireRel.Controls.ComboBox()
        Me.Panel1 = New PrireRel.Controls.Panel()
        Me.CheckBoxNemSMS = New PrireRel.Controls.CheckBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.TextBoxShortName = New PrireRel.Controls.TextBox()
        Me.Panel2 = New PrireRel.Controls.Panel()
        Me.Panel3 = New PrireRel.Controls.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.BackColor = System.Drawing.Color.Transparent
        Me.LabelName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelName.Location = New System.Drawing.Point(6, 40)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(104, 24)
        Me.LabelName.TabIndex = 2
        Me.LabelName.Text = "Navn"
        '
        'TextBoxName
        '
        Me.TextBoxName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxName.Location = New System.Drawing.Point(118, 40)
        Me.TextBoxName.MaxLength = 50
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxName.TabIndex = 3
        '
        'LabelId
        '
        Me.LabelId.BackColor = System.Drawing.Color.Transparent
        Me.LabelId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelId.Location = New System.Drawing.Point(6, 10)
        Me.LabelId.Name = "LabelId"
        Me.LabelId.Size = New System.Drawing.Size(104, 24)
        Me.LabelId.TabIndex = 0
        Me.LabelId.Text = "ID"
        '
        'TextBoxId
        '
        Me.TextBoxId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxId.Location = New System.Drawing.Point(118, 9)
        Me.TextBoxId.Name = "TextBoxId"
        Me.TextBoxId.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxId.TabIndex = 1
        '
        'LabelType
        '
        Me.LabelType.BackColor = System.Drawing.Color.Transparent
        Me.LabelType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelType.Location = New System.Drawing.Point(6, 96)
        Me.LabelType.Name = "LabelType"
        Me.LabelType.Size = New System.Drawing.Size(104, 24)
        Me.LabelType.TabIndex = 6
        Me.LabelType.Text = "Type"
        '
        'TextBoxEmail
        '
        Me.TextBoxEmail.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxEmail.Location = New System.Drawing.Point(118, 120)
        Me.TextBoxEmail.MaxLength = 50
        Me.TextBoxEmail.Name = "TextBoxEmail"
        Me.TextBoxEmail.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxEmail.TabIndex = 9
        '
        'Email
        '
        Me.Email.BackColor = System.Drawing.Color.Transparent
        Me.Email.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Email.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Email.Location = New System.Drawing.Point(6, 120)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(104, 24)
        Me.Email.TabIndex = 8
        Me.Email.Text = "Email"
        '
        'TextBoxStreetAddress
        '
        Me.TextBoxStreetAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxStreetAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxStreetAddress.Location = New System.Drawing.Point(118, 144)
        Me.TextBoxStreetAddress.MaxLength = 30
        Me.TextBoxStreetAddress.Multiline = True
        Me.TextBoxStreetAddress.Name = "TextBoxStreetAddress"
        Me.TextBoxStreetAddress.Size = New System.Drawing.Size(168, 36)
        Me.TextBoxStreetAddress.TabIndex = 11
        '
        'LabelStreetAddress
        '
        Me.LabelStreetAddress.BackColor = System.Drawing.Color.Transparent
        Me.LabelStreetAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelStreetAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelStreetAddress.Location = New System.Drawing.Point(6, 144)
        Me.LabelStreetAddress.Name = "LabelStreetAddress"
        Me.LabelStreetAddress.Size = New System.Drawing.Size(104, 24)
        Me.LabelStreetAddress.TabIndex = 10
        Me.LabelStreetAddress.Text = "Adresse"
        '
        'TextBoxZip
        '
        Me.TextBoxZip.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxZip.Location = New System.Drawing.Point(118, 184)
        Me.TextBoxZip.Name = "TextBoxZip"
        Me.TextBoxZip.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxZip.TabIndex = 13
        '
        'TextBoxCity
        '
        Me.TextBoxCity.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxCity.Location = New System.Drawing.Point(118, 208)
        Me.TextBoxCity.Name = "TextBoxCity"
        Me.TextBoxCity.ReadOnly = True
        Me.TextBoxCity.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxCity.TabIndex = 15
        '
        'TextBoxPhoneNumber
        '
        Me.TextBoxPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPhoneNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxPhoneNumber.Location = New System.Drawing.Point(118, 240)
        Me.TextBoxPhoneNumber.MaxLength = 25
        Me.TextBoxPhoneNumber.Name = "TextBoxPhoneNumber"
        Me.TextBoxPhoneNumber.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxPhoneNumber.TabIndex = 17
        '
        'TextBoxFaxNumber
        '
        Me.TextBoxFaxNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxFaxNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxFaxNumber.Location = New System.Drawing.Point(118, 264)
        Me.TextBoxFaxNumber.MaxLength = 25
        Me.TextBoxFaxNumber.Name = "TextBoxFaxNumber"
        Me.TextBoxFaxNumber.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxFaxNumber.TabIndex = 19
        '
        'LabelZip
        '
        Me.LabelZip.BackColor = System.Drawing.Color.Transparent
        Me.LabelZip.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelZip.Location = New System.Drawing.Point(6, 184)
        Me.LabelZip.Name = "LabelZip"
        Me.LabelZip.Size = New System.Drawing.Size(104, 24)
        Me.LabelZip.TabIndex = 12
        Me.LabelZip.Text = "Post nr"
        '
        'LabelCity
        '
        Me.LabelCity.BackColor = System.Drawing.Color.Transparent
        Me.LabelCity.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelCity.Location = New System.Drawing.Point(6, 208)
        Me.LabelCity.Name = "LabelCity"
        Me.LabelCity.Size = New System.Drawing.Size(104, 24)
        Me.LabelCity.TabIndex = 14
        Me.LabelCity.Text = "By"
        '
        'LabelPhoneNumber
        '
        Me.LabelPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.LabelPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPhoneNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPhoneNumber.Location = New System.Drawing.Point(6, 232)
        Me.LabelPhoneNumber.Name = "LabelPhoneNumber"
        Me.LabelPhoneNumber.Size = New System.Drawing.Size(104, 24)
        Me.LabelPhoneNumber.TabIndex = 16
        Me.LabelPhoneNumber.Text = "Telefon"
        '
        'LabelMunicipal
        '
        Me.LabelMunicipal.BackColor = System.Drawing.Color.Transparent
        Me.LabelMunicipal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelMunicipal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelMunicipal.Location = New System.Drawing.Point(6, 288)
        Me.LabelMunicipal.Name = "LabelMunicipal"
        Me.LabelMunicipal.Size = New System.Drawing.Size(104, 24)
        Me.LabelMunicipal.TabIndex = 20
        Me.LabelMunicipal.Text = "Kommune"
        '
        'ComboBoxMunicipal
        '
        Me.ComboBoxMunicipal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMunicipal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxMunicipal.Location = New System.Drawing.Point(118, 288)
        Me.ComboBoxMunicipal.MaxDropDownItems = 25
        Me.ComboBoxMunicipal.Name = "ComboBoxMunicipal"
        Me.ComboBoxMunicipal.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxMunicipal.TabIndex = 21
        '
        'LabelFaxNumber
        '
        Me.LabelFaxNumber.BackColor = System.Drawing.Color.Transparent
        Me.LabelFaxNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelFaxNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelFaxNumber.Location = New System.Drawing.Point(6, 264)
        Me.LabelFaxNumber.Name = "LabelFaxNumber"
        Me.LabelFaxNumber.Size = New System.Drawing.Size(104, 24)
        Me.LabelFaxNumber.TabIndex = 18
        Me.LabelFaxNumber.Text = "Fax"
        '
        'TextBoxComments
        '
        Me.TextBoxComments.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxComments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxComments.Location = New System.Drawing.Point(120, 16)
        Me.TextBoxComments.MaxLength = 255
        Me.TextBoxComments.Name = "TextBoxComments"
        Me.TextBoxComments.Size = New System.Drawing.Size(480, 20)
        Me.TextBoxComments.TabIndex = 1
        '
        'LabelComments
        '
        Me.LabelComments.BackColor = System.Drawing.Color.Transparent
        Me.LabelComments.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelComments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelComments.Location = New System.Drawing.Point(8, 16)
        Me.LabelComments.Name = "LabelComments"
        Me.LabelComments.Size = New System.Drawing.Size(104, 24)
        Me.LabelComments.TabIndex = 0
        Me.LabelComments.Text = "Kommentar"
        '
        'CheckBoxIsPrimary
        '
        Me.CheckBoxIsPrimary.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIsPrimary.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxIsPrimary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIsPrimary.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIsPrimary.Location = New System.Drawing.Point(8, 24)
        Me.CheckBoxIsPrimary.Name = "CheckBoxIsPrimary"
        Me.CheckBoxIsPrimary.Size = New System.Drawing.Size(72, 16)
        Me.CheckBoxIsPrimary.TabIndex = 0
        Me.CheckBoxIsPrimary.Text = "Primær"
        Me.CheckBoxIsPrimary.UseVisualStyleBackColor = False
        '
        'CheckBoxIsDental
        '
        Me.CheckBoxIsDental.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIsDental.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxIsDental.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIsDental.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIsDental.Location = New System.Drawing.Point(96, 24)
        Me.CheckBoxIsDental.Name = "CheckBoxIsDental"
        Me.CheckBoxIsDental.Size = New System.Drawing.Size(64, 16)
        Me.CheckBoxIsDental.TabIndex = 1
        Me.CheckBoxIsDental.Text = "Dental"
        Me.CheckBoxIsDental.UseVisualStyleBackColor = False
        '
        'CheckBoxIsOrtho
        '
        Me.CheckBoxIsOrtho.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIsOrtho.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxIsOrtho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIsOrtho.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIsOrtho.Location = New System.Drawing.Point(192, 24)
        Me.CheckBoxIsOrtho.Name = "CheckBoxIsOrtho"
        Me.CheckBoxIsOrtho.Size = New System.Drawing.Size(64, 16)
        Me.CheckBoxIsOrtho.TabIndex = 2
        Me.CheckBoxIsOrtho.Text = "Ortho"
        Me.CheckBoxIsOrtho.UseVisualStyleBackColor = False
        '
        'TextBoxContractorId
        '
        Me.TextBoxContractorId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxContractorId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxContractorId.Location = New System.Drawing.Point(120, 25)
        Me.TextBoxContractorId.MaxLength = 10
        Me.TextBoxContractorId.Name = "TextBoxContractorId"
        Me.TextBoxContractorId.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxContractorId.TabIndex = 1
        '
        'TextBoxVatId
        '
        Me.TextBoxVatId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxVatId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxVatId.Location = New System.Drawing.Point(120, 53)
        Me.TextBoxVatId.MaxLength = 10
        Me.TextBoxVatId.Name = "TextBoxVatId"
        Me.TextBoxVatId.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxVatId.TabIndex = 3
        '
        'LabelDepartmentJournal
        '
        Me.LabelDepartmentJournal.BackColor = System.Drawing.Color.Transparent
        Me.LabelDepartmentJournal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDepartmentJournal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelDepartmentJournal.Location = New System.Drawing.Point(8, 23)
        Me.LabelDepartmentJournal.Name = "LabelDepartmentJournal"
        Me.LabelDepartmentJournal.Size = New System.Drawing.Size(296, 14)
        Me.LabelDepartmentJournal.TabIndex = 0
        Me.LabelDepartmentJournal.Text = "Angivelse af standard journal type:"
        '
        'LabelVatId
        '
        Me.LabelVatId.BackColor = System.Drawing.Color.Transparent
        Me.LabelVatId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelVatId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelVatId.Location = New System.Drawing.Point(8, 53)
        Me.LabelVatId.Name = "LabelVatId"
        Me.LabelVatId.Size = New System.Drawing.Size(104, 24)
        Me.LabelVatId.TabIndex = 2
        Me.LabelVatId.Text = "CVR-Nummer"
        '
        'LabelMinorContractId
        '
        Me.LabelMinorContractId.BackColor = System.Drawing.Color.Transparent
        Me.LabelMinorContractId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelMinorContractId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelMinorContractId.Location = New System.Drawing.Point(8, 27)
        Me.LabelMinorContractId.Name = "LabelMinorContractId"
        Me.LabelMinorContractId.Size = New System.Drawing.Size(104, 24)
        Me.LabelMinorContractId.TabIndex = 0
        Me.LabelMinorContractId.Text = "0-15 år (fritvalg)"
        '
        'LabelTeenContractId
        '
        Me.LabelTeenContractId.BackColor = System.Drawing.Color.Transparent
        Me.LabelTeenContractId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelTeenContractId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelTeenContractId.Location = New System.Drawing.Point(8, 59)
        Me.LabelTeenContractId.Name = "LabelTeenContractId"
        Me.LabelTeenContractId.Size = New System.Drawing.Size(152, 24)
        Me.LabelTeenContractId.TabIndex = 2
        Me.LabelTeenContractId.Text = "16-18 år (ungdomsaftale)"
        '
        'ComboBoxMinorContractId
        '
        Me.ComboBoxMinorContractId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMinorContractId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxMinorContractId.Location = New System.Drawing.Point(160, 26)
        Me.ComboBoxMinorContractId.MaxDropDownItems = 25
        Me.ComboBoxMinorContractId.Name = "ComboBoxMinorContractId"
        Me.ComboBoxMinorContractId.Size = New System.Drawing.Size(143, 21)
        Me.ComboBoxMinorContractId.TabIndex = 1
        '
        'ComboBoxTeenContractId
        '
        Me.ComboBoxTeenContractId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTeenContractId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxTeenContractId.Location = New System.Drawing.Point(160, 57)
        Me.ComboBoxTeenContractId.MaxDropDownItems = 25
        Me.ComboBoxTeenContractId.Name = "ComboBoxTeenContractId"
        Me.ComboBoxTeenContractId.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxTeenContractId.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.ComboBoxDisabilityWelfareContractId)
        Me.GroupBox1.Controls.Add(Me.LabelDisabilityWelfareContractId)
        Me.GroupBox1.Controls.Add(Me.ComboBoxTeenContractId)
        Me.GroupBox1.Controls.Add(Me.ComboBoxMinorContractId)
        Me.GroupBox1.Controls.Add(Me.LabelMinorContractId)
        Me.GroupBox1.Controls.Add(Me.LabelTeenContractId)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 143)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Afregningsaftaler"
        '
        'ComboBoxDisabilityWelfareContractId
        '
        Me.ComboBoxDisabilityWelfareContractId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDisabilityWelfareContractId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDisabilityWelfareContractId.Location = New System.Drawing.Point(159, 86)
        Me.ComboBoxDisabilityWelfareContractId.MaxDropDownItems = 25
        Me.ComboBoxDisabilityWelfareContractId.Name = "ComboBoxDisabilityWelfareContractId"
        Me.ComboBoxDisabilityWelfareContractId.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxDisabilityWelfareContractId.TabIndex = 5
        '
        'LabelDisabilityWelfareContractId
        '
        Me.LabelDisabilityWelfareContractId.BackColor = System.Drawing.Color.Transparent
        Me.LabelDisabilityWelfareContractId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDisabilityWelfareContractId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelDisabilityWelfareContractId.Location = New System.Drawing.Point(8, 89)
        Me.LabelDisabilityWelfareContractId.Name = "LabelDisabilityWelfareContractId"
        Me.LabelDisabilityWelfareContractId.Size = New System.Drawing.Size(152, 24)
        Me.LabelDisabilityWelfareContractId.TabIndex = 4
        Me.LabelDisabilityWelfareContractId.Text = "Specialtandpleje"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.CheckBoxIsPrimary)
        Me.GroupBox2.Controls.Add(Me.CheckBoxIsDental)
        Me.GroupBox2.Controls.Add(Me.CheckBoxIsOrtho)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 69)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Hovedtype"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.TextBoxEan)
        Me.GroupBox3.Controls.Add(Me.LabelEan)
        Me.GroupBox3.Controls.Add(Me.TextBoxVatId)
        Me.GroupBox3.Controls.Add(Me.LabelContractId)
        Me.GroupBox3.Controls.Add(Me.LabelVatId)
        Me.GroupBox3.Controls.Add(Me.TextBoxContractorId)
        Me.GroupBox3.Location = New System.Drawing.Point(1, 172)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(310, 139)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kun privat-klinikker"
        '
        'TextBoxEan
        '
        Me.TextBoxEan.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxEan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxEan.Location = New System.Drawing.Point(120, 81)
        Me.TextBoxEan.MaxLength = 30
        Me.TextBoxEan.Name = "TextBoxEan"
        Me.TextBoxEan.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxEan.TabIndex = 5
        '
        'LabelEan
        '
        Me.LabelEan.BackColor = System.Drawing.Color.Transparent
        Me.LabelEan.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelEan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelEan.Location = New System.Drawing.Point(7, 81)
        Me.LabelEan.Name = "LabelEan"
        Me.LabelEan.Size = New System.Drawing.Size(104, 24)
        Me.LabelEan.TabIndex = 4
        Me.LabelEan.Text = "EAN Nummer"
        '
        'LabelContractId
        '
        Me.LabelContractId.BackColor = System.Drawing.Color.Transparent
        Me.LabelContractId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelContractId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelContractId.Location = New System.Drawing.Point(7, 25)
        Me.LabelContractId.Name = "LabelContractId"
        Me.LabelContractId.Size = New System.Drawing.Size(104, 24)
        Me.LabelContractId.TabIndex = 0
        Me.LabelContractId.Text = "Ydernummer"
        '
        'ComboBoxType
        '
        Me.ComboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxType.Location = New System.Drawing.Point(118, 96)
        Me.ComboBoxType.MaxDropDownItems = 25
        Me.ComboBoxType.Name = "ComboBoxType"
        Me.ComboBoxType.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxType.TabIndex = 7
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox4)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox3)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox1)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox2)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(296, 0)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(312, 451)
        Me.GroupBoxPanel1.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.LabelDepartmentJournal)
        Me.GroupBox4.Controls.Add(Me.ComboBoxDepartmentJournal)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(1, 291)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(310, 160)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Standardjournal"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(10, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 28)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Angiver den journal, hvor kontinuations indtastninger bliver gemt som udgangspunk" &
    "t."
        '
        'ComboBoxDepartmentJournal
        '
        Me.ComboBoxDepartmentJournal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxDepartmentJournal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDepartmentJournal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDepartmentJournal.Location = New System.Drawing.Point(11, 38)
        Me.ComboBoxDepartmentJournal.MaxDropDownItems = 25
        Me.ComboBoxDepartmentJournal.Name = "ComboBoxDepartmentJournal"
        Me.ComboBoxDepartmentJournal.Size = New System.Drawing.Size(292, 21)
        Me.ComboBoxDepartmentJournal.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel1.Controls.Add(Me.CheckBoxNemSMS)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBoxShortName)
        Me.Panel1.Controls.Add(Me.LabelFaxNumber)
        Me.Panel1.Controls.Add(Me.LabelName)
        Me.Panel1.Controls.Add(Me.TextBoxName)
        Me.Panel1.Controls.Add(Me.LabelId)
        Me.Panel1.Controls.Add(Me.TextBoxId)
        Me.Panel1.Controls.Add(Me.LabelType)
        Me.Panel1.Controls.Add(Me.TextBoxEmail)
        Me.Panel1.Controls.Add(Me.Email)
        Me.Panel1.Controls.Add(Me.TextBoxStreetAddress)
        Me.Panel1.Controls.Add(Me.ComboBoxType)
        Me.Panel1.Controls.Add(Me.LabelStreetAddress)
        Me.Panel1.Controls.Add(Me.TextBoxZip)
        Me.Panel1.Controls.Add(Me.TextBoxCity)
        Me.Panel1.Controls.Add(Me.TextBoxPhoneNumber)
        Me.Panel1.Controls.Add(Me.TextBoxFaxNumber)
        Me.Panel1.Controls.Add(Me.LabelZip)
        Me.Panel1.Controls.Add(Me.LabelCity)
        Me.Panel1.Controls.Add(Me.LabelPhoneNumber)
        Me.Panel1.Controls.Add(Me.LabelMunicipal)
        Me.Panel1.Controls.Add(Me.ComboBoxMunicipal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 451)
        Me.Panel1.TabIndex = 0
        '
        'CheckBoxNemSMS
        '
        Me.CheckBoxNemSMS.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxNemSMS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxNemSMS.Enabled = False
        Me.CheckBoxNemSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxNemSMS.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxNemSMS.Location = New System.Drawing.Point(5, 315)
        Me.CheckBoxNemSMS.Name = "CheckBoxNemSMS"
        Me.CheckBoxNemSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxNemSMS.Size = New System.Drawing.Size(124, 24)
        Me.CheckBoxNemSMS.TabIndex = 23
        Me.CheckBoxNemSMS.Text = "Tilmeldt NemSMS"
        Me.CheckBoxNemSMS.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Kort navn"
        '
        'TextBoxShortName
        '
        Me.TextBoxShortName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxShortName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxShortName.Location = New System.Drawing.Point(118, 67)
        Me.TextBoxShortName.MaxLength = 6
        Me.TextBoxShortName.Name = "TextBoxShortName"
        Me.TextBoxShortName.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxShortName.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel2.Controls.Add(Me.TextBoxComments)
        Me.Panel2.Controls.Add(Me.LabelComments)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 451)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(608, 71)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel3.Controls.Add(Me.GroupBoxPanel1)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(608, 451)
        Me.Panel3.TabIndex = 0
        '
        'ControlAdminClinicEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ControlAdminClinicEdit"
        Me.Size = New System.Drawing.Size(608, 522)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPanel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
