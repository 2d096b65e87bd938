Partial Class ControlPatientRecordGeneralInfo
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

    Friend WithEvents ButtonNemSMSSettings As PrireRel.Controls.Button
    Friend WithEvents ButtonSendNemSMS As PrireRel.Controls.Button
    Friend WithEvents LabelNickName As System.Windows.Forms.Label
    Friend WithEvents TextBoxNickName As PrireRel.Controls.TextBox
    Friend WithEvents GroupBoxPatientOrthoInfo As PrireRel.Controls.GroupBox
    Friend WithEvents LabelPatientDentistOrtho As System.Windows.Forms.Label
    Friend WithEvents ComboPatientDentistOrtho As PrireRel.Controls.ComboBox
    Friend WithEvents ComboPatientOrtoStatus As PrireRel.Controls.ComboBox
    Friend WithEvents LabelPatientClinicOrtho As System.Windows.Forms.Label
    Friend WithEvents CheckPatientClinicOrthoLocked As PrireRel.Controls.CheckBox
    Friend WithEvents CheckIsEdited As PrireRel.Controls.CheckBox
    Friend WithEvents LabelPatientEdited As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPatientDentalInfo As PrireRel.Controls.GroupBox
    Friend WithEvents CheckPatientClinicRegLocked As PrireRel.Controls.CheckBox
    Friend WithEvents LabelPatientDentistReg As System.Windows.Forms.Label
    Friend WithEvents ComboPatientDentistReg As PrireRel.Controls.ComboBox
    Friend WithEvents LabelPatientClinicReg As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents TextPatientLastName As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientLastName As System.Windows.Forms.Label
    Friend WithEvents CheckPatientPhoneEx As PrireRel.Controls.CheckBox
    Friend WithEvents TextPatientPhone As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientEmail As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientSchool As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientClass As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientAge As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientFirstName As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientCprNumber As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientPhone As System.Windows.Forms.Label
    Friend WithEvents LabelPatientEmail As System.Windows.Forms.Label
    Friend WithEvents LabelPatientSchool As System.Windows.Forms.Label
    Friend WithEvents LabelPatientClass As System.Windows.Forms.Label
    Friend WithEvents LabelPatientAge As System.Windows.Forms.Label
    Friend WithEvents LabelPatientFirstName As System.Windows.Forms.Label
    Friend WithEvents LabelPatientCprNumber As System.Windows.Forms.Label
    Friend WithEvents LabelPatientStatus As System.Windows.Forms.Label
    Friend WithEvents LabelPatientArchivedMessage As System.Windows.Forms.Label
    Friend WithEvents ComboPatientStatus As PrireRel.Controls.ComboBox
    Friend WithEvents LabelDentistTitle As System.Windows.Forms.Label
    Friend WithEvents LabelPatientTitle As System.Windows.Forms.Label
    Friend WithEvents ControlClinicSelectorPatientClinicReg As PrireRel.CybeTor.Controls.ClinicSelector
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents ControlClinicSelectorPatientClinicOrtho As PrireRel.CybeTor.Controls.ClinicSelector
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolNote As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents LabelMobile As System.Windows.Forms.Label
    Friend WithEvents TextBoxMobileShow As PrireRel.Controls.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlPatientRecordGeneralInfo))
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBoxPatientOrthoInfo = New PrireRel.Controls.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ControlClinicSelectorPatientClinicOrtho = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.LabelPatientDentistOrtho = New System.Windows.Forms.Label()
        Me.ComboPatientDentistOrtho = New PrireRel.Controls.ComboBox()
        Me.ComboPatientOrtoStatus = New PrireRel.Controls.ComboBox()
        Me.LabelPatientClinicOrtho = New System.Windows.Forms.Label()
        Me.CheckPatientClinicOrthoLocked = New PrireRel.Controls.CheckBox()
        Me.CheckIsEdited = New PrireRel.Controls.CheckBox()
        Me.LabelPatientEdited = New System.Windows.Forms.Label()
        Me.GroupBoxPatientDentalInfo = New PrireRel.Controls.GroupBox()
        Me.CheckPatientClinicRegLocked = New PrireRel.Controls.CheckBox()
        Me.LabelPatientDentistReg = New System.Windows.Forms.Label()
        Me.ComboPatientDentistReg = New PrireRel.Controls.ComboBox()
        Me.LabelPatientClinicReg = New System.Windows.Forms.Label()
        Me.ControlClinicSelectorPatientClinicReg = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelDentistTitle = New System.Windows.Forms.Label()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.LabelNickName = New System.Windows.Forms.Label()
        Me.TextBoxNickName = New PrireRel.Controls.TextBox()
        Me.ButtonNemSMSSettings = New PrireRel.Controls.Button()
        Me.ButtonSendNemSMS = New PrireRel.Controls.Button()
        Me.TextBoxMobileShow = New PrireRel.Controls.TextBox()
        Me.ToolNote = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TextPatientLastName = New PrireRel.Controls.TextBox()
        Me.LabelPatientLastName = New System.Windows.Forms.Label()
        Me.TextPatientPhone = New PrireRel.Controls.TextBox()
        Me.TextPatientEmail = New PrireRel.Controls.TextBox()
        Me.TextPatientSchool = New PrireRel.Controls.TextBox()
        Me.TextPatientClass = New PrireRel.Controls.TextBox()
        Me.TextPatientAge = New PrireRel.Controls.TextBox()
        Me.TextPatientFirstName = New PrireRel.Controls.TextBox()
        Me.TextPatientCprNumber = New PrireRel.Controls.TextBox()
        Me.LabelPatientPhone = New System.Windows.Forms.Label()
        Me.LabelPatientEmail = New System.Windows.Forms.Label()
        Me.LabelPatientSchool = New System.Windows.Forms.Label()
        Me.LabelPatientClass = New System.Windows.Forms.Label()
        Me.LabelPatientAge = New System.Windows.Forms.Label()
        Me.LabelPatientFirstName = New System.Windows.Forms.Label()
        Me.LabelPatientCprNumber = New System.Windows.Forms.Label()
        Me.LabelPatientStatus = New System.Windows.Forms.Label()
        Me.LabelPatientArchivedMessage = New System.Windows.Forms.Label()
        Me.ComboPatientStatus = New PrireRel.Controls.ComboBox()
        Me.CheckPatientPhoneEx = New PrireRel.Controls.CheckBox()
        Me.LabelMobile = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelPatientTitle = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PanelRight.SuspendLayout()
        Me.GroupBoxPanel1.SuspendLayout()
        Me.GroupBoxPatientOrthoInfo.SuspendLayout()
        Me.GroupBoxPatientDentalInfo.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelRight
        '
        Me.PanelRight.BackColor = System.Drawing.Color.White
        Me.PanelRight.Controls.Add(Me.GroupBoxPanel1)
        Me.PanelRight.Controls.Add(Me.Panel2)
        Me.PanelRight.Controls.Add(Me.LabelDentistTitle)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelRight.ForeColor = System.Drawing.Color.Black
        Me.PanelRight.Location = New System.Drawing.Point(480, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(504, 240)
        Me.PanelRight.TabIndex = 18
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxPatientOrthoInfo)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxPatientDentalInfo)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(0, 32)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(504, 208)
        Me.GroupBoxPanel1.TabIndex = 51
        '
        'GroupBoxPatientOrthoInfo
        '
        Me.GroupBoxPatientOrthoInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.Label1)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.ControlClinicSelectorPatientClinicOrtho)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.LabelPatientDentistOrtho)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.ComboPatientDentistOrtho)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.ComboPatientOrtoStatus)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.LabelPatientClinicOrtho)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.CheckPatientClinicOrthoLocked)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.CheckIsEdited)
        Me.GroupBoxPatientOrthoInfo.Controls.Add(Me.LabelPatientEdited)
        Me.GroupBoxPatientOrthoInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPatientOrthoInfo.Location = New System.Drawing.Point(1, 92)
        Me.GroupBoxPatientOrthoInfo.Name = "GroupBoxPatientOrthoInfo"
        Me.GroupBoxPatientOrthoInfo.Size = New System.Drawing.Size(502, 116)
        Me.GroupBoxPatientOrthoInfo.TabIndex = 41
        Me.GroupBoxPatientOrthoInfo.TabStop = False
        Me.GroupBoxPatientOrthoInfo.Text = "Orto"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Ortostatus"
        '
        'ControlClinicSelectorPatientClinicOrtho
        '
        Me.ControlClinicSelectorPatientClinicOrtho.Clinic = Nothing
        Me.ControlClinicSelectorPatientClinicOrtho.ClinicId = Nothing
        Me.ControlClinicSelectorPatientClinicOrtho.Location = New System.Drawing.Point(88, 33)
        Me.ControlClinicSelectorPatientClinicOrtho.Name = "ControlClinicSelectorPatientClinicOrtho"
        Me.ControlClinicSelectorPatientClinicOrtho.Size = New System.Drawing.Size(296, 24)
        Me.ControlClinicSelectorPatientClinicOrtho.TabIndex = 47
        '
        'LabelPatientDentistOrtho
        '
        Me.LabelPatientDentistOrtho.AutoSize = True
        Me.LabelPatientDentistOrtho.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientDentistOrtho.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientDentistOrtho.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientDentistOrtho.Location = New System.Drawing.Point(8, 57)
        Me.LabelPatientDentistOrtho.Name = "LabelPatientDentistOrtho"
        Me.LabelPatientDentistOrtho.Size = New System.Drawing.Size(65, 13)
        Me.LabelPatientDentistOrtho.TabIndex = 45
        Me.LabelPatientDentistOrtho.Text = "Behandler"
        '
        'ComboPatientDentistOrtho
        '
        Me.ComboPatientDentistOrtho.BackColor = System.Drawing.Color.White
        Me.ComboPatientDentistOrtho.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboPatientDentistOrtho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPatientDentistOrtho.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboPatientDentistOrtho.Location = New System.Drawing.Point(88, 57)
        Me.ComboPatientDentistOrtho.MaxDropDownItems = 28
        Me.ComboPatientDentistOrtho.Name = "ComboPatientDentistOrtho"
        Me.ComboPatientDentistOrtho.Size = New System.Drawing.Size(264, 21)
        Me.ComboPatientDentistOrtho.TabIndex = 49
        '
        'ComboPatientOrtoStatus
        '
        Me.ComboPatientOrtoStatus.BackColor = System.Drawing.Color.White
        Me.ComboPatientOrtoStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboPatientOrtoStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPatientOrtoStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboPatientOrtoStatus.Location = New System.Drawing.Point(88, 82)
        Me.ComboPatientOrtoStatus.MaxDropDownItems = 28
        Me.ComboPatientOrtoStatus.Name = "ComboPatientOrtoStatus"
        Me.ComboPatientOrtoStatus.Size = New System.Drawing.Size(264, 21)
        Me.ComboPatientOrtoStatus.TabIndex = 49
        '
        'LabelPatientClinicOrtho
        '
        Me.LabelPatientClinicOrtho.AutoSize = True
        Me.LabelPatientClinicOrtho.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientClinicOrtho.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientClinicOrtho.Location = New System.Drawing.Point(8, 32)
        Me.LabelPatientClinicOrtho.Name = "LabelPatientClinicOrtho"
        Me.LabelPatientClinicOrtho.Size = New System.Drawing.Size(38, 13)
        Me.LabelPatientClinicOrtho.TabIndex = 40
        Me.LabelPatientClinicOrtho.Text = "Klinik"
        '
        'CheckPatientClinicOrthoLocked
        '
        Me.CheckPatientClinicOrthoLocked.BackColor = System.Drawing.Color.Transparent
        Me.CheckPatientClinicOrthoLocked.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckPatientClinicOrthoLocked.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckPatientClinicOrthoLocked.Location = New System.Drawing.Point(384, 36)
        Me.CheckPatientClinicOrthoLocked.Name = "CheckPatientClinicOrthoLocked"
        Me.CheckPatientClinicOrthoLocked.Size = New System.Drawing.Size(48, 18)
        Me.CheckPatientClinicOrthoLocked.TabIndex = 48
        Me.CheckPatientClinicOrthoLocked.Text = "Låst"
        Me.CheckPatientClinicOrthoLocked.UseVisualStyleBackColor = False
        '
        'CheckIsEdited
        '
        Me.CheckIsEdited.BackColor = System.Drawing.Color.Transparent
        Me.CheckIsEdited.Enabled = False
        Me.CheckIsEdited.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckIsEdited.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckIsEdited.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckIsEdited.Location = New System.Drawing.Point(168, 89)
        Me.CheckIsEdited.Name = "CheckIsEdited"
        Me.CheckIsEdited.Size = New System.Drawing.Size(16, 16)
        Me.CheckIsEdited.TabIndex = 20
        Me.CheckIsEdited.TabStop = False
        Me.CheckIsEdited.UseVisualStyleBackColor = False
        Me.CheckIsEdited.Visible = False
        '
        'LabelPatientEdited
        '
        Me.LabelPatientEdited.AutoSize = True
        Me.LabelPatientEdited.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientEdited.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientEdited.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientEdited.Location = New System.Drawing.Point(8, 89)
        Me.LabelPatientEdited.Name = "LabelPatientEdited"
        Me.LabelPatientEdited.Size = New System.Drawing.Size(157, 13)
        Me.LabelPatientEdited.TabIndex = 5
        Me.LabelPatientEdited.Text = "Redigeret siden oprettelse"
        Me.LabelPatientEdited.Visible = False
        '
        'GroupBoxPatientDentalInfo
        '
        Me.GroupBoxPatientDentalInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientDentalInfo.Controls.Add(Me.CheckPatientClinicRegLocked)
        Me.GroupBoxPatientDentalInfo.Controls.Add(Me.LabelPatientDentistReg)
        Me.GroupBoxPatientDentalInfo.Controls.Add(Me.ComboPatientDentistReg)
        Me.GroupBoxPatientDentalInfo.Controls.Add(Me.LabelPatientClinicReg)
        Me.GroupBoxPatientDentalInfo.Controls.Add(Me.ControlClinicSelectorPatientClinicReg)
        Me.GroupBoxPatientDentalInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPatientDentalInfo.Location = New System.Drawing.Point(1, 0)
        Me.GroupBoxPatientDentalInfo.Name = "GroupBoxPatientDentalInfo"
        Me.GroupBoxPatientDentalInfo.Size = New System.Drawing.Size(502, 112)
        Me.GroupBoxPatientDentalInfo.TabIndex = 8
        Me.GroupBoxPatientDentalInfo.TabStop = False
        Me.GroupBoxPatientDentalInfo.Text = "Tandpleje"
        '
        'CheckPatientClinicRegLocked
        '
        Me.CheckPatientClinicRegLocked.BackColor = System.Drawing.Color.Transparent
        Me.CheckPatientClinicRegLocked.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckPatientClinicRegLocked.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckPatientClinicRegLocked.Location = New System.Drawing.Point(384, 34)
        Me.CheckPatientClinicRegLocked.Name = "CheckPatientClinicRegLocked"
        Me.CheckPatientClinicRegLocked.Size = New System.Drawing.Size(48, 19)
        Me.CheckPatientClinicRegLocked.TabIndex = 47
        Me.CheckPatientClinicRegLocked.Text = "Låst"
        Me.CheckPatientClinicRegLocked.UseVisualStyleBackColor = False
        '
        'LabelPatientDentistReg
        '
        Me.LabelPatientDentistReg.AutoSize = True
        Me.LabelPatientDentistReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientDentistReg.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientDentistReg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientDentistReg.Location = New System.Drawing.Point(8, 56)
        Me.LabelPatientDentistReg.Name = "LabelPatientDentistReg"
        Me.LabelPatientDentistReg.Size = New System.Drawing.Size(65, 13)
        Me.LabelPatientDentistReg.TabIndex = 41
        Me.LabelPatientDentistReg.Text = "Behandler"
        '
        'ComboPatientDentistReg
        '
        Me.ComboPatientDentistReg.BackColor = System.Drawing.Color.White
        Me.ComboPatientDentistReg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboPatientDentistReg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPatientDentistReg.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboPatientDentistReg.Location = New System.Drawing.Point(88, 56)
        Me.ComboPatientDentistReg.MaxDropDownItems = 28
        Me.ComboPatientDentistReg.Name = "ComboPatientDentistReg"
        Me.ComboPatientDentistReg.Size = New System.Drawing.Size(264, 21)
        Me.ComboPatientDentistReg.TabIndex = 48
        '
        'LabelPatientClinicReg
        '
        Me.LabelPatientClinicReg.AutoSize = True
        Me.LabelPatientClinicReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientClinicReg.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientClinicReg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientClinicReg.Location = New System.Drawing.Point(8, 32)
        Me.LabelPatientClinicReg.Name = "LabelPatientClinicReg"
        Me.LabelPatientClinicReg.Size = New System.Drawing.Size(38, 13)
        Me.LabelPatientClinicReg.TabIndex = 36
        Me.LabelPatientClinicReg.Text = "Klinik"
        '
        'ControlClinicSelectorPatientClinicReg
        '
        Me.ControlClinicSelectorPatientClinicReg.Clinic = Nothing
        Me.ControlClinicSelectorPatientClinicReg.ClinicId = Nothing
        Me.ControlClinicSelectorPatientClinicReg.Location = New System.Drawing.Point(88, 32)
        Me.ControlClinicSelectorPatientClinicReg.Name = "ControlClinicSelectorPatientClinicReg"
        Me.ControlClinicSelectorPatientClinicReg.Size = New System.Drawing.Size(296, 24)
        Me.ControlClinicSelectorPatientClinicReg.TabIndex = 46
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(504, 16)
        Me.Panel2.TabIndex = 50
        '
        'LabelDentistTitle
        '
        Me.LabelDentistTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelDentistTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelDentistTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDentistTitle.ForeColor = System.Drawing.Color.White
        Me.LabelDentistTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelDentistTitle.Name = "LabelDentistTitle"
        Me.LabelDentistTitle.Size = New System.Drawing.Size(504, 16)
        Me.LabelDentistTitle.TabIndex = 44
        Me.LabelDentistTitle.Text = "    BEHANDLER"
        Me.LabelDentistTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.Color.White
        Me.PanelLeft.Controls.Add(Me.GroupBox1)
        Me.PanelLeft.Controls.Add(Me.Panel1)
        Me.PanelLeft.Controls.Add(Me.LabelPatientTitle)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeft.ForeColor = System.Drawing.Color.Black
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(480, 240)
        Me.PanelLeft.TabIndex = 17
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.LabelNickName)
        Me.GroupBox1.Controls.Add(Me.TextBoxNickName)
        Me.GroupBox1.Controls.Add(Me.ButtonNemSMSSettings)
        Me.GroupBox1.Controls.Add(Me.ButtonSendNemSMS)
        Me.GroupBox1.Controls.Add(Me.TextBoxMobileShow)
        Me.GroupBox1.Controls.Add(Me.ToolNote)
        Me.GroupBox1.Controls.Add(Me.TextPatientLastName)
        Me.GroupBox1.Controls.Add(Me.LabelPatientLastName)
        Me.GroupBox1.Controls.Add(Me.TextPatientPhone)
        Me.GroupBox1.Controls.Add(Me.TextPatientEmail)
        Me.GroupBox1.Controls.Add(Me.TextPatientSchool)
        Me.GroupBox1.Controls.Add(Me.TextPatientClass)
        Me.GroupBox1.Controls.Add(Me.TextPatientAge)
        Me.GroupBox1.Controls.Add(Me.TextPatientFirstName)
        Me.GroupBox1.Controls.Add(Me.TextPatientCprNumber)
        Me.GroupBox1.Controls.Add(Me.LabelPatientPhone)
        Me.GroupBox1.Controls.Add(Me.LabelPatientEmail)
        Me.GroupBox1.Controls.Add(Me.LabelPatientSchool)
        Me.GroupBox1.Controls.Add(Me.LabelPatientClass)
        Me.GroupBox1.Controls.Add(Me.LabelPatientAge)
        Me.GroupBox1.Controls.Add(Me.LabelPatientFirstName)
        Me.GroupBox1.Controls.Add(Me.LabelPatientCprNumber)
        Me.GroupBox1.Controls.Add(Me.LabelPatientStatus)
        Me.GroupBox1.Controls.Add(Me.LabelPatientArchivedMessage)
        Me.GroupBox1.Controls.Add(Me.ComboPatientStatus)
        Me.GroupBox1.Controls.Add(Me.CheckPatientPhoneEx)
        Me.GroupBox1.Controls.Add(Me.LabelMobile)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 208)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Information"
        '
        'LabelNickName
        '
        Me.LabelNickName.AutoSize = True
        Me.LabelNickName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelNickName.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelNickName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelNickName.Location = New System.Drawing.Point(282, 60)
        Me.LabelNickName.Name = "LabelNickName"
        Me.LabelNickName.Size = New System.Drawing.Size(67, 13)
        Me.LabelNickName.TabIndex = 58
        Me.LabelNickName.Text = "Kaldenavn"
        '
        'TextBoxNickName
        '
        Me.TextBoxNickName.BackColor = System.Drawing.Color.White
        Me.TextBoxNickName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxNickName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxNickName.Location = New System.Drawing.Point(359, 58)
        Me.TextBoxNickName.MaxLength = 50
        Me.TextBoxNickName.Name = "TextBoxNickName"
        Me.TextBoxNickName.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxNickName.TabIndex = 70
        '
        'ButtonNemSMSSettings
        '
        Me.ButtonNemSMSSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNemSMSSettings.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNemSMSSettings.Location = New System.Drawing.Point(378, 106)
        Me.ButtonNemSMSSettings.Name = "ButtonNemSMSSettings"
        Me.ButtonNemSMSSettings.Size = New System.Drawing.Size(95, 20)
        Me.ButtonNemSMSSettings.TabIndex = 90
        Me.ButtonNemSMSSettings.Text = "Besked indst."
        Me.ButtonNemSMSSettings.UseVisualStyleBackColor = False
        '
        'ButtonSendNemSMS
        '
        Me.ButtonSendNemSMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSendNemSMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonSendNemSMS.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSendNemSMS.Location = New System.Drawing.Point(276, 106)
        Me.ButtonSendNemSMS.Name = "ButtonSendNemSMS"
        Me.ButtonSendNemSMS.Size = New System.Drawing.Size(96, 20)
        Me.ButtonSendNemSMS.TabIndex = 80
        Me.ButtonSendNemSMS.Text = "Digital besked"
        Me.ButtonSendNemSMS.UseVisualStyleBackColor = False
        '
        'TextBoxMobileShow
        '
        Me.TextBoxMobileShow.BackColor = System.Drawing.Color.White
        Me.TextBoxMobileShow.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxMobileShow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxMobileShow.Location = New System.Drawing.Point(413, 131)
        Me.TextBoxMobileShow.Name = "TextBoxMobileShow"
        Me.TextBoxMobileShow.Size = New System.Drawing.Size(64, 20)
        Me.TextBoxMobileShow.TabIndex = 110
        '
        'ToolNote
        '
        Me.ToolNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ToolNote.ForeColor = System.Drawing.Color.Transparent
        Me.ToolNote.ImageIndex = 0
        Me.ToolNote.ImageList = Me.ImageList
        Me.ToolNote.Location = New System.Drawing.Point(448, 80)
        Me.ToolNote.Name = "ToolNote"
        Me.ToolNote.Size = New System.Drawing.Size(24, 24)
        Me.ToolNote.TabIndex = 60
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        '
        'TextPatientLastName
        '
        Me.TextPatientLastName.BackColor = System.Drawing.Color.White
        Me.TextPatientLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientLastName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientLastName.Location = New System.Drawing.Point(80, 81)
        Me.TextPatientLastName.MaxLength = 30
        Me.TextPatientLastName.Name = "TextPatientLastName"
        Me.TextPatientLastName.Size = New System.Drawing.Size(192, 20)
        Me.TextPatientLastName.TabIndex = 4
        '
        'LabelPatientLastName
        '
        Me.LabelPatientLastName.AutoSize = True
        Me.LabelPatientLastName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientLastName.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientLastName.Location = New System.Drawing.Point(8, 82)
        Me.LabelPatientLastName.Name = "LabelPatientLastName"
        Me.LabelPatientLastName.Size = New System.Drawing.Size(62, 13)
        Me.LabelPatientLastName.TabIndex = 45
        Me.LabelPatientLastName.Text = "Efternavn"
        '
        'TextPatientPhone
        '
        Me.TextPatientPhone.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientPhone.Location = New System.Drawing.Point(80, 131)
        Me.TextPatientPhone.MaxLength = 25
        Me.TextPatientPhone.Name = "TextPatientPhone"
        Me.TextPatientPhone.Size = New System.Drawing.Size(192, 20)
        Me.TextPatientPhone.TabIndex = 6
        '
        'TextPatientEmail
        '
        Me.TextPatientEmail.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientEmail.Location = New System.Drawing.Point(80, 106)
        Me.TextPatientEmail.MaxLength = 50
        Me.TextPatientEmail.Name = "TextPatientEmail"
        Me.TextPatientEmail.Size = New System.Drawing.Size(192, 20)
        Me.TextPatientEmail.TabIndex = 5
        '
        'TextPatientSchool
        '
        Me.TextPatientSchool.BackColor = System.Drawing.Color.White
        Me.TextPatientSchool.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientSchool.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientSchool.Location = New System.Drawing.Point(80, 156)
        Me.TextPatientSchool.Name = "TextPatientSchool"
        Me.TextPatientSchool.Size = New System.Drawing.Size(192, 20)
        Me.TextPatientSchool.TabIndex = 8
        '
        'TextPatientClass
        '
        Me.TextPatientClass.BackColor = System.Drawing.Color.White
        Me.TextPatientClass.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientClass.Location = New System.Drawing.Point(325, 182)
        Me.TextPatientClass.MaxLength = 50
        Me.TextPatientClass.Name = "TextPatientClass"
        Me.TextPatientClass.Size = New System.Drawing.Size(152, 20)
        Me.TextPatientClass.TabIndex = 120
        '
        'TextPatientAge
        '
        Me.TextPatientAge.BackColor = System.Drawing.Color.White
        Me.TextPatientAge.Cursor = System.Windows.Forms.Cursors.No
        Me.TextPatientAge.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientAge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientAge.Location = New System.Drawing.Point(360, 32)
        Me.TextPatientAge.Name = "TextPatientAge"
        Me.TextPatientAge.ReadOnly = True
        Me.TextPatientAge.Size = New System.Drawing.Size(118, 20)
        Me.TextPatientAge.TabIndex = 50
        Me.TextPatientAge.TabStop = False
        '
        'TextPatientFirstName
        '
        Me.TextPatientFirstName.BackColor = System.Drawing.Color.White
        Me.TextPatientFirstName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientFirstName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientFirstName.Location = New System.Drawing.Point(80, 56)
        Me.TextPatientFirstName.MaxLength = 30
        Me.TextPatientFirstName.Name = "TextPatientFirstName"
        Me.TextPatientFirstName.Size = New System.Drawing.Size(192, 20)
        Me.TextPatientFirstName.TabIndex = 3
        '
        'TextPatientCprNumber
        '
        Me.TextPatientCprNumber.BackColor = System.Drawing.Color.White
        Me.TextPatientCprNumber.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientCprNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextPatientCprNumber.Location = New System.Drawing.Point(80, 32)
        Me.TextPatientCprNumber.MaxLength = 10
        Me.TextPatientCprNumber.Name = "TextPatientCprNumber"
        Me.TextPatientCprNumber.Size = New System.Drawing.Size(192, 20)
        Me.TextPatientCprNumber.TabIndex = 2
        '
        'LabelPatientPhone
        '
        Me.LabelPatientPhone.AutoSize = True
        Me.LabelPatientPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientPhone.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientPhone.Location = New System.Drawing.Point(8, 132)
        Me.LabelPatientPhone.Name = "LabelPatientPhone"
        Me.LabelPatientPhone.Size = New System.Drawing.Size(48, 13)
        Me.LabelPatientPhone.TabIndex = 35
        Me.LabelPatientPhone.Text = "Telefon"
        '
        'LabelPatientEmail
        '
        Me.LabelPatientEmail.AutoSize = True
        Me.LabelPatientEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientEmail.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientEmail.Location = New System.Drawing.Point(8, 107)
        Me.LabelPatientEmail.Name = "LabelPatientEmail"
        Me.LabelPatientEmail.Size = New System.Drawing.Size(47, 13)
        Me.LabelPatientEmail.TabIndex = 34
        Me.LabelPatientEmail.Text = "E-mail "
        '
        'LabelPatientSchool
        '
        Me.LabelPatientSchool.AutoSize = True
        Me.LabelPatientSchool.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientSchool.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientSchool.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientSchool.Location = New System.Drawing.Point(8, 157)
        Me.LabelPatientSchool.Name = "LabelPatientSchool"
        Me.LabelPatientSchool.Size = New System.Drawing.Size(39, 13)
        Me.LabelPatientSchool.TabIndex = 33
        Me.LabelPatientSchool.Text = "Skole"
        '
        'LabelPatientClass
        '
        Me.LabelPatientClass.AutoSize = True
        Me.LabelPatientClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientClass.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientClass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientClass.Location = New System.Drawing.Point(278, 185)
        Me.LabelPatientClass.Name = "LabelPatientClass"
        Me.LabelPatientClass.Size = New System.Drawing.Size(44, 13)
        Me.LabelPatientClass.TabIndex = 32
        Me.LabelPatientClass.Text = "Klasse"
        '
        'LabelPatientAge
        '
        Me.LabelPatientAge.AutoSize = True
        Me.LabelPatientAge.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientAge.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientAge.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientAge.Location = New System.Drawing.Point(282, 35)
        Me.LabelPatientAge.Name = "LabelPatientAge"
        Me.LabelPatientAge.Size = New System.Drawing.Size(37, 13)
        Me.LabelPatientAge.TabIndex = 31
        Me.LabelPatientAge.Text = "Alder"
        '
        'LabelPatientFirstName
        '
        Me.LabelPatientFirstName.AutoSize = True
        Me.LabelPatientFirstName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientFirstName.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientFirstName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientFirstName.Location = New System.Drawing.Point(8, 57)
        Me.LabelPatientFirstName.Name = "LabelPatientFirstName"
        Me.LabelPatientFirstName.Size = New System.Drawing.Size(70, 13)
        Me.LabelPatientFirstName.TabIndex = 30
        Me.LabelPatientFirstName.Text = "Fornavn(e)"
        '
        'LabelPatientCprNumber
        '
        Me.LabelPatientCprNumber.AutoSize = True
        Me.LabelPatientCprNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientCprNumber.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientCprNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientCprNumber.Location = New System.Drawing.Point(8, 32)
        Me.LabelPatientCprNumber.Name = "LabelPatientCprNumber"
        Me.LabelPatientCprNumber.Size = New System.Drawing.Size(49, 13)
        Me.LabelPatientCprNumber.TabIndex = 1
        Me.LabelPatientCprNumber.Text = "&CPR nr."
        '
        'LabelPatientStatus
        '
        Me.LabelPatientStatus.AutoSize = True
        Me.LabelPatientStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelPatientStatus.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelPatientStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPatientStatus.Location = New System.Drawing.Point(8, 182)
        Me.LabelPatientStatus.Name = "LabelPatientStatus"
        Me.LabelPatientStatus.Size = New System.Drawing.Size(43, 13)
        Me.LabelPatientStatus.TabIndex = 3
        Me.LabelPatientStatus.Text = "Status"
        '
        'LabelPatientArchivedMessage
        '
        Me.LabelPatientArchivedMessage.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientArchivedMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPatientArchivedMessage.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelPatientArchivedMessage.Location = New System.Drawing.Point(280, 77)
        Me.LabelPatientArchivedMessage.Name = "LabelPatientArchivedMessage"
        Me.LabelPatientArchivedMessage.Size = New System.Drawing.Size(96, 32)
        Me.LabelPatientArchivedMessage.TabIndex = 46
        Me.LabelPatientArchivedMessage.Text = "Denne patient er arkiveret!"
        Me.LabelPatientArchivedMessage.Visible = False
        '
        'ComboPatientStatus
        '
        Me.ComboPatientStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPatientStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboPatientStatus.Location = New System.Drawing.Point(80, 181)
        Me.ComboPatientStatus.MaxDropDownItems = 25
        Me.ComboPatientStatus.Name = "ComboPatientStatus"
        Me.ComboPatientStatus.Size = New System.Drawing.Size(192, 21)
        Me.ComboPatientStatus.TabIndex = 9
        '
        'CheckPatientPhoneEx
        '
        Me.CheckPatientPhoneEx.BackColor = System.Drawing.Color.Transparent
        Me.CheckPatientPhoneEx.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckPatientPhoneEx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckPatientPhoneEx.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckPatientPhoneEx.ForeColor = System.Drawing.Color.Black
        Me.CheckPatientPhoneEx.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckPatientPhoneEx.Location = New System.Drawing.Point(268, 132)
        Me.CheckPatientPhoneEx.Name = "CheckPatientPhoneEx"
        Me.CheckPatientPhoneEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPatientPhoneEx.Size = New System.Drawing.Size(104, 20)
        Me.CheckPatientPhoneEx.TabIndex = 100
        Me.CheckPatientPhoneEx.Text = "Hemmeligt nr."
        Me.CheckPatientPhoneEx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckPatientPhoneEx.UseVisualStyleBackColor = False
        '
        'LabelMobile
        '
        Me.LabelMobile.AutoSize = True
        Me.LabelMobile.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LabelMobile.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LabelMobile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelMobile.Location = New System.Drawing.Point(380, 134)
        Me.LabelMobile.Name = "LabelMobile"
        Me.LabelMobile.Size = New System.Drawing.Size(36, 13)
        Me.LabelMobile.TabIndex = 49
        Me.LabelMobile.Text = "Mobil"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 16)
        Me.Panel1.TabIndex = 49
        '
        'LabelPatientTitle
        '
        Me.LabelPatientTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelPatientTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelPatientTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPatientTitle.ForeColor = System.Drawing.Color.White
        Me.LabelPatientTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelPatientTitle.Name = "LabelPatientTitle"
        Me.LabelPatientTitle.Size = New System.Drawing.Size(480, 16)
        Me.LabelPatientTitle.TabIndex = 43
        Me.LabelPatientTitle.Text = "    PATIENT"
        Me.LabelPatientTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ControlPatientRecordGeneralInfo
        '
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PanelLeft)
        Me.Name = "ControlPatientRecordGeneralInfo"
        Me.Size = New System.Drawing.Size(984, 240)
        Me.PanelRight.ResumeLayout(False)
        Me.GroupBoxPanel1.ResumeLayout(False)
        Me.GroupBoxPatientOrthoInfo.ResumeLayout(False)
        Me.GroupBoxPatientOrthoInfo.PerformLayout()
        Me.GroupBoxPatientDentalInfo.ResumeLayout(False)
        Me.GroupBoxPatientDentalInfo.PerformLayout()
        Me.PanelLeft.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
