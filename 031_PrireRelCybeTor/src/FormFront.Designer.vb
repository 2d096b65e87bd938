Partial Class FormFront
    Inherits FormMainBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Main.IsRunning Then
            If disposing Then
                If Not IsNothing(activeScanner) Then
                    HookUpEvents(activeScanner.PosCommon, False)
                    If Not (activeScanner.PosCommon.State = Microsoft.PointOfService.ControlState.Closed) Then
                        activeScanner.PosCommon.Release()
                        activeScanner.PosCommon.Close()
                    End If
                End If
                Tools.TerminateThread(CheckForProgramUpdatesThread)
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End If
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ComboBoxHomeCountyCode As PrireRel.Controls.ComboBox
    Friend WithEvents LabelHomeCountyCode As PrireRel.Controls.Label
    Friend WithEvents ediPortalLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PanelServices As System.Windows.Forms.Panel
    Friend WithEvents PanelWelcome As System.Windows.Forms.Panel
    Friend WithEvents PictureTMLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PictureTMLogo1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkPatientBasicInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkBooking As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckClinicLocked As PrireRel.Controls.CheckBox
    Friend WithEvents TextClass As PrireRel.Controls.TextBox
    Friend WithEvents LabelClinic As PrireRel.Controls.Label
    Friend WithEvents LabelSchool As PrireRel.Controls.Label
    Friend WithEvents LabelAge As PrireRel.Controls.Label
    Friend WithEvents LabelClass As PrireRel.Controls.Label
    Friend WithEvents LinkExit As System.Windows.Forms.LinkLabel
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ImageListPatientEvents As System.Windows.Forms.ImageList
    Friend WithEvents TabControlFeatures As PrireRel.Controls.TabControl
    Friend WithEvents TabPageSearch As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxSearchAdvanced As PrireRel.Controls.GroupBox
    Friend WithEvents TextPatientCPR As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientLastName As PrireRel.Controls.TextBox
    Friend WithEvents LabelLastName As PrireRel.Controls.Label
    Friend WithEvents LabelPatientCpr As PrireRel.Controls.Label
    Friend WithEvents LabelPatientName As PrireRel.Controls.Label
    Friend WithEvents TextPatientName As PrireRel.Controls.TextBox
    Friend WithEvents GroupBoxSearchStandard As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBoxSearchContext As PrireRel.Controls.GroupBox
    Friend WithEvents CheckBox1 As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBox2 As PrireRel.Controls.CheckBox
    Friend WithEvents ButtonPatientSearch As PrireRel.Controls.Button
    Public WithEvents ButtonArrived As PrireRel.Controls.Button
    Friend WithEvents ComboBoxPatientStatus As PrireRel.Controls.ComboBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents ToolBarImageList As System.Windows.Forms.ImageList
    Friend WithEvents GroupEvents As PrireRel.Controls.GroupBox
    Friend WithEvents ListEvents As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelEventTotalCountDsp As PrireRel.Controls.Label
    Friend WithEvents LabelEventTotalCount As PrireRel.Controls.Label
    Friend WithEvents TextEventClinic As PrireRel.Controls.TextBox
    Friend WithEvents TreeViewPatientEvents As System.Windows.Forms.TreeView
    Friend WithEvents TabPageEvents As System.Windows.Forms.TabPage
    Friend WithEvents ControlEvents1 As PrireRel.CybeTor.ControlEvents
    Friend WithEvents ComboSchool As PrireRel.Controls.ComboBox
    Friend WithEvents ControlClinicSelector As PrireRel.CybeTor.Controls.ClinicSelector
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents PanelTopSplit As System.Windows.Forms.Panel
    Friend WithEvents LabelFindPatient As System.Windows.Forms.Label
    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelWelcomeText As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents CheckBoxSearchManuallyMaintained As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxAutomaticallyMaintained As PrireRel.Controls.CheckBox
    Friend WithEvents LabelArchiveStatus As PrireRel.Controls.Label
    Friend WithEvents LabelMaintenance As PrireRel.Controls.Label
    Friend WithEvents LabelWelcomeMessage As System.Windows.Forms.Label
    Friend WithEvents TextBoxCpr As PrireRel.Controls.TextBox
    Friend WithEvents LinkStatistics As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelM710 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelB0010 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxSearchActive As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxSearchArchive As PrireRel.Controls.CheckBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents LabelAgeFrom As PrireRel.Controls.Label
    Friend WithEvents LabelAgeTo As PrireRel.Controls.Label
    Friend WithEvents TextBoxAgeFrom As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxAgeTo As PrireRel.Controls.TextBox

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFront))
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.TabControlFeatures = New PrireRel.Controls.TabControl()
        Me.TabPageSearch = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBoxSearchContext = New PrireRel.Controls.GroupBox()
        Me.LabelArchiveStatus = New PrireRel.Controls.Label()
        Me.CheckBoxSearchArchive = New PrireRel.Controls.CheckBox()
        Me.CheckBoxSearchActive = New PrireRel.Controls.CheckBox()
        Me.CheckBox1 = New PrireRel.Controls.CheckBox()
        Me.CheckBox2 = New PrireRel.Controls.CheckBox()
        Me.CheckBoxSearchManuallyMaintained = New PrireRel.Controls.CheckBox()
        Me.CheckBoxAutomaticallyMaintained = New PrireRel.Controls.CheckBox()
        Me.LabelMaintenance = New PrireRel.Controls.Label()
        Me.GroupBoxSearchAdvanced = New PrireRel.Controls.GroupBox()
        Me.ComboBoxHomeCountyCode = New PrireRel.Controls.ComboBox()
        Me.LabelHomeCountyCode = New PrireRel.Controls.Label()
        Me.ControlClinicSelector = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.LabelAgeFrom = New PrireRel.Controls.Label()
        Me.TextBoxAgeTo = New PrireRel.Controls.TextBox()
        Me.LabelAgeTo = New PrireRel.Controls.Label()
        Me.LabelAge = New PrireRel.Controls.Label()
        Me.TextBoxAgeFrom = New PrireRel.Controls.TextBox()
        Me.LabelSchool = New PrireRel.Controls.Label()
        Me.CheckClinicLocked = New PrireRel.Controls.CheckBox()
        Me.LabelClinic = New PrireRel.Controls.Label()
        Me.TextClass = New PrireRel.Controls.TextBox()
        Me.ComboSchool = New PrireRel.Controls.ComboBox()
        Me.GroupBoxSearchStandard = New PrireRel.Controls.GroupBox()
        Me.ComboBoxPatientStatus = New PrireRel.Controls.ComboBox()
        Me.ButtonPatientSearch = New PrireRel.Controls.Button()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.TextPatientCPR = New PrireRel.Controls.TextBox()
        Me.TextPatientLastName = New PrireRel.Controls.TextBox()
        Me.LabelLastName = New PrireRel.Controls.Label()
        Me.LabelPatientCpr = New PrireRel.Controls.Label()
        Me.LabelPatientName = New PrireRel.Controls.Label()
        Me.TextPatientName = New PrireRel.Controls.TextBox()
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel()
        Me.LabelFindPatient = New System.Windows.Forms.Label()
        Me.TabPageEvents = New System.Windows.Forms.TabPage()
        Me.ControlEvents1 = New PrireRel.CybeTor.ControlEvents()
        Me.ImageListPatientEvents = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTopSplit = New System.Windows.Forms.Panel()
        Me.PanelServices = New System.Windows.Forms.Panel()
        Me.LinkLabelM710 = New System.Windows.Forms.LinkLabel()
        Me.LinkStatistics = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelB0010 = New System.Windows.Forms.LinkLabel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.LinkExit = New System.Windows.Forms.LinkLabel()
        Me.LinkBooking = New System.Windows.Forms.LinkLabel()
        Me.LinkPatientBasicInfo = New System.Windows.Forms.LinkLabel()
        Me.PictureTMLogo = New System.Windows.Forms.PictureBox()
        Me.LabelWelcomeMessage = New System.Windows.Forms.Label()
        Me.TextBoxCpr = New PrireRel.Controls.TextBox()
        Me.ButtonArrived = New PrireRel.Controls.Button()
        Me.PanelWelcome = New System.Windows.Forms.Panel()
        Me.PictureTMLogo1 = New System.Windows.Forms.PictureBox()
        Me.PanelWelcomeText = New System.Windows.Forms.Panel()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolBarImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupEvents = New PrireRel.Controls.GroupBox()
        Me.ListEvents = New System.Windows.Forms.ListView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelEventTotalCountDsp = New PrireRel.Controls.Label()
        Me.LabelEventTotalCount = New PrireRel.Controls.Label()
        Me.TextEventClinic = New PrireRel.Controls.TextBox()
        Me.TreeViewPatientEvents = New System.Windows.Forms.TreeView()
        Me.ediPortalLabel = New System.Windows.Forms.LinkLabel()
        Me.PanelRight.SuspendLayout()
        Me.TabControlFeatures.SuspendLayout()
        Me.TabPageSearch.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBoxPanel1.SuspendLayout()
        Me.GroupBoxSearchContext.SuspendLayout()
        Me.GroupBoxSearchAdvanced.SuspendLayout()
        Me.GroupBoxSearchStandard.SuspendLayout()
        Me.TabPageEvents.SuspendLayout()
        Me.PanelServices.SuspendLayout()
        CType(Me.PictureTMLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelWelcome.SuspendLayout()
        CType(Me.PictureTMLogo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelWelcomeText.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupEvents.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.TabControlFeatures)
        Me.PanelRight.Controls.Add(Me.PanelTopSplit)
        Me.PanelRight.Controls.Add(Me.PanelServices)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Location = New System.Drawing.Point(0, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(1034, 644)
        Me.PanelRight.TabIndex = 17
        '
        'TabControlFeatures
        '
        Me.TabControlFeatures.AllowCloseTabs = False
        Me.TabControlFeatures.AllowTabReordering = False
        Me.TabControlFeatures.Controls.Add(Me.TabPageSearch)
        Me.TabControlFeatures.Controls.Add(Me.TabPageEvents)
        Me.TabControlFeatures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlFeatures.ImageList = Me.ImageListPatientEvents
        Me.TabControlFeatures.Location = New System.Drawing.Point(219, 16)
        Me.TabControlFeatures.Name = "TabControlFeatures"
        Me.TabControlFeatures.SelectedIndex = 0
        Me.TabControlFeatures.ShowToolTips = True
        Me.TabControlFeatures.Size = New System.Drawing.Size(815, 628)
        Me.TabControlFeatures.SwitchPageViaKeyboard = True
        Me.TabControlFeatures.TabIndex = 38
        '
        'TabPageSearch
        '
        Me.TabPageSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageSearch.Controls.Add(Me.Panel3)
        Me.TabPageSearch.Controls.Add(Me.PanelSplitBelowTItle)
        Me.TabPageSearch.Controls.Add(Me.LabelFindPatient)
        Me.TabPageSearch.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSearch.Name = "TabPageSearch"
        Me.TabPageSearch.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.TabPageSearch.Size = New System.Drawing.Size(807, 599)
        Me.TabPageSearch.TabIndex = 0
        Me.TabPageSearch.Text = "Søgning"
        Me.TabPageSearch.ToolTipText = "Her kan du søge på patienter"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.GroupBoxPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(807, 552)
        Me.Panel3.TabIndex = 61
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxSearchContext)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxSearchAdvanced)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxSearchStandard)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(807, 362)
        Me.GroupBoxPanel1.TabIndex = 45
        '
        'GroupBoxSearchContext
        '
        Me.GroupBoxSearchContext.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxSearchContext.Controls.Add(Me.LabelArchiveStatus)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxSearchArchive)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxSearchActive)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBox1)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBox2)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxSearchManuallyMaintained)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxAutomaticallyMaintained)
        Me.GroupBoxSearchContext.Controls.Add(Me.LabelMaintenance)
        Me.GroupBoxSearchContext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxSearchContext.Location = New System.Drawing.Point(1, 292)
        Me.GroupBoxSearchContext.Name = "GroupBoxSearchContext"
        Me.GroupBoxSearchContext.Size = New System.Drawing.Size(805, 70)
        Me.GroupBoxSearchContext.TabIndex = 44
        Me.GroupBoxSearchContext.TabStop = False
        Me.GroupBoxSearchContext.Text = "Medtag ..."
        '
        'LabelArchiveStatus
        '
        Me.LabelArchiveStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelArchiveStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelArchiveStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelArchiveStatus.Location = New System.Drawing.Point(8, 24)
        Me.LabelArchiveStatus.Name = "LabelArchiveStatus"
        Me.LabelArchiveStatus.Size = New System.Drawing.Size(168, 12)
        Me.LabelArchiveStatus.TabIndex = 14
        Me.LabelArchiveStatus.Text = "Arkiveringsstatus:"
        Me.LabelArchiveStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBoxSearchArchive
        '
        Me.CheckBoxSearchArchive.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSearchArchive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSearchArchive.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSearchArchive.Location = New System.Drawing.Point(96, 40)
        Me.CheckBoxSearchArchive.Name = "CheckBoxSearchArchive"
        Me.CheckBoxSearchArchive.Size = New System.Drawing.Size(80, 16)
        Me.CheckBoxSearchArchive.TabIndex = 2
        Me.CheckBoxSearchArchive.Text = "Arkiverede"
        Me.CheckBoxSearchArchive.UseVisualStyleBackColor = False
        '
        'CheckBoxSearchActive
        '
        Me.CheckBoxSearchActive.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSearchActive.Checked = True
        Me.CheckBoxSearchActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSearchActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSearchActive.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSearchActive.Location = New System.Drawing.Point(8, 40)
        Me.CheckBoxSearchActive.Name = "CheckBoxSearchActive"
        Me.CheckBoxSearchActive.Size = New System.Drawing.Size(64, 16)
        Me.CheckBoxSearchActive.TabIndex = 1
        Me.CheckBoxSearchActive.Text = "Aktive"
        Me.CheckBoxSearchActive.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox1.Location = New System.Drawing.Point(72, -174)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 127)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Arkiverede"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox2.Location = New System.Drawing.Point(8, -174)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(64, 127)
        Me.CheckBox2.TabIndex = 12
        Me.CheckBox2.Text = "Aktive"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBoxSearchManuallyMaintained
        '
        Me.CheckBoxSearchManuallyMaintained.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSearchManuallyMaintained.Checked = True
        Me.CheckBoxSearchManuallyMaintained.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSearchManuallyMaintained.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSearchManuallyMaintained.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSearchManuallyMaintained.Location = New System.Drawing.Point(208, 40)
        Me.CheckBoxSearchManuallyMaintained.Name = "CheckBoxSearchManuallyMaintained"
        Me.CheckBoxSearchManuallyMaintained.Size = New System.Drawing.Size(64, 16)
        Me.CheckBoxSearchManuallyMaintained.TabIndex = 2
        Me.CheckBoxSearchManuallyMaintained.Text = "Manuelt"
        Me.CheckBoxSearchManuallyMaintained.UseVisualStyleBackColor = False
        '
        'CheckBoxAutomaticallyMaintained
        '
        Me.CheckBoxAutomaticallyMaintained.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAutomaticallyMaintained.Checked = True
        Me.CheckBoxAutomaticallyMaintained.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutomaticallyMaintained.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutomaticallyMaintained.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAutomaticallyMaintained.Location = New System.Drawing.Point(280, 40)
        Me.CheckBoxAutomaticallyMaintained.Name = "CheckBoxAutomaticallyMaintained"
        Me.CheckBoxAutomaticallyMaintained.Size = New System.Drawing.Size(88, 16)
        Me.CheckBoxAutomaticallyMaintained.TabIndex = 2
        Me.CheckBoxAutomaticallyMaintained.Text = "Automatisk"
        Me.CheckBoxAutomaticallyMaintained.UseVisualStyleBackColor = False
        '
        'LabelMaintenance
        '
        Me.LabelMaintenance.BackColor = System.Drawing.Color.Transparent
        Me.LabelMaintenance.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelMaintenance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelMaintenance.Location = New System.Drawing.Point(208, 24)
        Me.LabelMaintenance.Name = "LabelMaintenance"
        Me.LabelMaintenance.Size = New System.Drawing.Size(160, 12)
        Me.LabelMaintenance.TabIndex = 14
        Me.LabelMaintenance.Text = "Vedligeholdelse:"
        Me.LabelMaintenance.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxSearchAdvanced
        '
        Me.GroupBoxSearchAdvanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.ComboBoxHomeCountyCode)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.LabelHomeCountyCode)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.ControlClinicSelector)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.Label4)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.LabelAgeFrom)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.TextBoxAgeTo)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.LabelAgeTo)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.LabelAge)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.TextBoxAgeFrom)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.LabelSchool)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.CheckClinicLocked)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.LabelClinic)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.TextClass)
        Me.GroupBoxSearchAdvanced.Controls.Add(Me.ComboSchool)
        Me.GroupBoxSearchAdvanced.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxSearchAdvanced.Location = New System.Drawing.Point(1, 140)
        Me.GroupBoxSearchAdvanced.Name = "GroupBoxSearchAdvanced"
        Me.GroupBoxSearchAdvanced.Size = New System.Drawing.Size(805, 172)
        Me.GroupBoxSearchAdvanced.TabIndex = 42
        Me.GroupBoxSearchAdvanced.TabStop = False
        Me.GroupBoxSearchAdvanced.Text = "Avancerede kriterier"
        '
        'ComboBoxHomeCountyCode
        '
        Me.ComboBoxHomeCountyCode.BackColor = System.Drawing.Color.White
        Me.ComboBoxHomeCountyCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHomeCountyCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxHomeCountyCode.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxHomeCountyCode.Location = New System.Drawing.Point(120, 120)
        Me.ComboBoxHomeCountyCode.MaxDropDownItems = 25
        Me.ComboBoxHomeCountyCode.Name = "ComboBoxHomeCountyCode"
        Me.ComboBoxHomeCountyCode.Size = New System.Drawing.Size(320, 21)
        Me.ComboBoxHomeCountyCode.TabIndex = 60
        '
        'LabelHomeCountyCode
        '
        Me.LabelHomeCountyCode.AutoSize = True
        Me.LabelHomeCountyCode.BackColor = System.Drawing.Color.Transparent
        Me.LabelHomeCountyCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelHomeCountyCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelHomeCountyCode.Location = New System.Drawing.Point(8, 123)
        Me.LabelHomeCountyCode.Name = "LabelHomeCountyCode"
        Me.LabelHomeCountyCode.Size = New System.Drawing.Size(106, 13)
        Me.LabelHomeCountyCode.TabIndex = 52
        Me.LabelHomeCountyCode.Text = "&Bopælskommune"
        '
        'ControlClinicSelector
        '
        Me.ControlClinicSelector.Clinic = Nothing
        Me.ControlClinicSelector.ClinicId = Nothing
        Me.ControlClinicSelector.Location = New System.Drawing.Point(120, 96)
        Me.ControlClinicSelector.Name = "ControlClinicSelector"
        Me.ControlClinicSelector.Size = New System.Drawing.Size(344, 24)
        Me.ControlClinicSelector.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Klasse"
        '
        'LabelAgeFrom
        '
        Me.LabelAgeFrom.AutoSize = True
        Me.LabelAgeFrom.BackColor = System.Drawing.Color.Transparent
        Me.LabelAgeFrom.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAgeFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAgeFrom.Location = New System.Drawing.Point(95, 51)
        Me.LabelAgeFrom.Name = "LabelAgeFrom"
        Me.LabelAgeFrom.Size = New System.Drawing.Size(25, 13)
        Me.LabelAgeFrom.TabIndex = 39
        Me.LabelAgeFrom.Text = "Fra"
        '
        'TextBoxAgeTo
        '
        Me.TextBoxAgeTo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAgeTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxAgeTo.Location = New System.Drawing.Point(232, 48)
        Me.TextBoxAgeTo.Name = "TextBoxAgeTo"
        Me.TextBoxAgeTo.Size = New System.Drawing.Size(88, 20)
        Me.TextBoxAgeTo.TabIndex = 6
        '
        'LabelAgeTo
        '
        Me.LabelAgeTo.AutoSize = True
        Me.LabelAgeTo.BackColor = System.Drawing.Color.Transparent
        Me.LabelAgeTo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAgeTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAgeTo.Location = New System.Drawing.Point(213, 51)
        Me.LabelAgeTo.Name = "LabelAgeTo"
        Me.LabelAgeTo.Size = New System.Drawing.Size(20, 13)
        Me.LabelAgeTo.TabIndex = 38
        Me.LabelAgeTo.Text = "Til"
        '
        'LabelAge
        '
        Me.LabelAge.AutoSize = True
        Me.LabelAge.BackColor = System.Drawing.Color.Transparent
        Me.LabelAge.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAge.Location = New System.Drawing.Point(8, 51)
        Me.LabelAge.Name = "LabelAge"
        Me.LabelAge.Size = New System.Drawing.Size(74, 13)
        Me.LabelAge.TabIndex = 1
        Me.LabelAge.Text = "Fødselsdato"
        '
        'TextBoxAgeFrom
        '
        Me.TextBoxAgeFrom.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAgeFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxAgeFrom.Location = New System.Drawing.Point(120, 48)
        Me.TextBoxAgeFrom.Name = "TextBoxAgeFrom"
        Me.TextBoxAgeFrom.Size = New System.Drawing.Size(88, 20)
        Me.TextBoxAgeFrom.TabIndex = 5
        '
        'LabelSchool
        '
        Me.LabelSchool.AutoSize = True
        Me.LabelSchool.BackColor = System.Drawing.Color.Transparent
        Me.LabelSchool.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelSchool.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelSchool.Location = New System.Drawing.Point(8, 75)
        Me.LabelSchool.Name = "LabelSchool"
        Me.LabelSchool.Size = New System.Drawing.Size(39, 13)
        Me.LabelSchool.TabIndex = 2
        Me.LabelSchool.Text = "Skole"
        '
        'CheckClinicLocked
        '
        Me.CheckClinicLocked.BackColor = System.Drawing.Color.Transparent
        Me.CheckClinicLocked.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckClinicLocked.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckClinicLocked.Location = New System.Drawing.Point(488, 96)
        Me.CheckClinicLocked.Name = "CheckClinicLocked"
        Me.CheckClinicLocked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckClinicLocked.Size = New System.Drawing.Size(137, 24)
        Me.CheckClinicLocked.TabIndex = 50
        Me.CheckClinicLocked.Text = "Låst stamklinik"
        Me.CheckClinicLocked.UseVisualStyleBackColor = False
        '
        'LabelClinic
        '
        Me.LabelClinic.AutoSize = True
        Me.LabelClinic.BackColor = System.Drawing.Color.Transparent
        Me.LabelClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelClinic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelClinic.Location = New System.Drawing.Point(8, 99)
        Me.LabelClinic.Name = "LabelClinic"
        Me.LabelClinic.Size = New System.Drawing.Size(38, 13)
        Me.LabelClinic.TabIndex = 3
        Me.LabelClinic.Text = "Klinik"
        '
        'TextClass
        '
        Me.TextClass.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextClass.Location = New System.Drawing.Point(120, 24)
        Me.TextClass.MaxLength = 50
        Me.TextClass.Name = "TextClass"
        Me.TextClass.Size = New System.Drawing.Size(320, 20)
        Me.TextClass.TabIndex = 4
        '
        'ComboSchool
        '
        Me.ComboSchool.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSchool.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboSchool.Location = New System.Drawing.Point(120, 72)
        Me.ComboSchool.MaxDropDownItems = 25
        Me.ComboSchool.Name = "ComboSchool"
        Me.ComboSchool.Size = New System.Drawing.Size(320, 21)
        Me.ComboSchool.TabIndex = 7
        '
        'GroupBoxSearchStandard
        '
        Me.GroupBoxSearchStandard.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxSearchStandard.Controls.Add(Me.ComboBoxPatientStatus)
        Me.GroupBoxSearchStandard.Controls.Add(Me.ButtonPatientSearch)
        Me.GroupBoxSearchStandard.Controls.Add(Me.Label2)
        Me.GroupBoxSearchStandard.Controls.Add(Me.TextPatientCPR)
        Me.GroupBoxSearchStandard.Controls.Add(Me.TextPatientLastName)
        Me.GroupBoxSearchStandard.Controls.Add(Me.LabelLastName)
        Me.GroupBoxSearchStandard.Controls.Add(Me.LabelPatientCpr)
        Me.GroupBoxSearchStandard.Controls.Add(Me.LabelPatientName)
        Me.GroupBoxSearchStandard.Controls.Add(Me.TextPatientName)
        Me.GroupBoxSearchStandard.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxSearchStandard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSearchStandard.Location = New System.Drawing.Point(1, 0)
        Me.GroupBoxSearchStandard.Name = "GroupBoxSearchStandard"
        Me.GroupBoxSearchStandard.Size = New System.Drawing.Size(805, 160)
        Me.GroupBoxSearchStandard.TabIndex = 41
        Me.GroupBoxSearchStandard.TabStop = False
        Me.GroupBoxSearchStandard.Text = "Standard kriterier"
        '
        'ComboBoxPatientStatus
        '
        Me.ComboBoxPatientStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPatientStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxPatientStatus.Location = New System.Drawing.Point(120, 104)
        Me.ComboBoxPatientStatus.MaxDropDownItems = 25
        Me.ComboBoxPatientStatus.Name = "ComboBoxPatientStatus"
        Me.ComboBoxPatientStatus.Size = New System.Drawing.Size(320, 21)
        Me.ComboBoxPatientStatus.TabIndex = 14
        '
        'ButtonPatientSearch
        '
        Me.ButtonPatientSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonPatientSearch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonPatientSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPatientSearch.ForeColor = System.Drawing.Color.Black
        Me.ButtonPatientSearch.Location = New System.Drawing.Point(447, 105)
        Me.ButtonPatientSearch.Name = "ButtonPatientSearch"
        Me.ButtonPatientSearch.Size = New System.Drawing.Size(33, 20)
        Me.ButtonPatientSearch.TabIndex = 50
        Me.ButtonPatientSearch.Text = "&Søg"
        Me.ButtonPatientSearch.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Patient status"
        '
        'TextPatientCPR
        '
        Me.TextPatientCPR.BackColor = System.Drawing.Color.White
        Me.TextPatientCPR.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientCPR.ForeColor = System.Drawing.Color.Black
        Me.TextPatientCPR.Location = New System.Drawing.Point(120, 32)
        Me.TextPatientCPR.MaxLength = 11
        Me.TextPatientCPR.Name = "TextPatientCPR"
        Me.TextPatientCPR.Size = New System.Drawing.Size(88, 20)
        Me.TextPatientCPR.TabIndex = 1
        '
        'TextPatientLastName
        '
        Me.TextPatientLastName.BackColor = System.Drawing.Color.White
        Me.TextPatientLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientLastName.ForeColor = System.Drawing.Color.Black
        Me.TextPatientLastName.Location = New System.Drawing.Point(120, 80)
        Me.TextPatientLastName.Name = "TextPatientLastName"
        Me.TextPatientLastName.Size = New System.Drawing.Size(320, 20)
        Me.TextPatientLastName.TabIndex = 3
        '
        'LabelLastName
        '
        Me.LabelLastName.AutoSize = True
        Me.LabelLastName.BackColor = System.Drawing.Color.Transparent
        Me.LabelLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelLastName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelLastName.Location = New System.Drawing.Point(8, 80)
        Me.LabelLastName.Name = "LabelLastName"
        Me.LabelLastName.Size = New System.Drawing.Size(105, 13)
        Me.LabelLastName.TabIndex = 13
        Me.LabelLastName.Text = "Patient efternavn"
        '
        'LabelPatientCpr
        '
        Me.LabelPatientCpr.AutoSize = True
        Me.LabelPatientCpr.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientCpr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatientCpr.Location = New System.Drawing.Point(8, 32)
        Me.LabelPatientCpr.Name = "LabelPatientCpr"
        Me.LabelPatientCpr.Size = New System.Drawing.Size(92, 13)
        Me.LabelPatientCpr.TabIndex = 12
        Me.LabelPatientCpr.Text = "Patient CPR nr."
        '
        'LabelPatientName
        '
        Me.LabelPatientName.AutoSize = True
        Me.LabelPatientName.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatientName.Location = New System.Drawing.Point(8, 56)
        Me.LabelPatientName.Name = "LabelPatientName"
        Me.LabelPatientName.Size = New System.Drawing.Size(94, 13)
        Me.LabelPatientName.TabIndex = 9
        Me.LabelPatientName.Text = "Patient fornavn"
        '
        'TextPatientName
        '
        Me.TextPatientName.BackColor = System.Drawing.Color.White
        Me.TextPatientName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientName.ForeColor = System.Drawing.Color.Black
        Me.TextPatientName.Location = New System.Drawing.Point(120, 56)
        Me.TextPatientName.Name = "TextPatientName"
        Me.TextPatientName.Size = New System.Drawing.Size(320, 20)
        Me.TextPatientName.TabIndex = 2
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 33)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(807, 14)
        Me.PanelSplitBelowTItle.TabIndex = 59
        '
        'LabelFindPatient
        '
        Me.LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelFindPatient.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFindPatient.ForeColor = System.Drawing.Color.White
        Me.LabelFindPatient.Location = New System.Drawing.Point(0, 15)
        Me.LabelFindPatient.Name = "LabelFindPatient"
        Me.LabelFindPatient.Size = New System.Drawing.Size(807, 18)
        Me.LabelFindPatient.TabIndex = 57
        Me.LabelFindPatient.Text = "    FIND PATIENT"
        Me.LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageEvents
        '
        Me.TabPageEvents.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageEvents.Controls.Add(Me.ControlEvents1)
        Me.TabPageEvents.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEvents.Name = "TabPageEvents"
        Me.TabPageEvents.Size = New System.Drawing.Size(512, 485)
        Me.TabPageEvents.TabIndex = 1
        Me.TabPageEvents.Text = "Hændelser"
        '
        'ControlEvents1
        '
        Me.ControlEvents1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ControlEvents1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlEvents1.Location = New System.Drawing.Point(0, 0)
        Me.ControlEvents1.Name = "ControlEvents1"
        Me.ControlEvents1.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.ControlEvents1.Size = New System.Drawing.Size(512, 485)
        Me.ControlEvents1.TabIndex = 0
        '
        'ImageListPatientEvents
        '
        Me.ImageListPatientEvents.ImageStream = CType(resources.GetObject("ImageListPatientEvents.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListPatientEvents.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListPatientEvents.Images.SetKeyName(0, "")
        Me.ImageListPatientEvents.Images.SetKeyName(1, "")
        Me.ImageListPatientEvents.Images.SetKeyName(2, "")
        Me.ImageListPatientEvents.Images.SetKeyName(3, "")
        Me.ImageListPatientEvents.Images.SetKeyName(4, "")
        '
        'PanelTopSplit
        '
        Me.PanelTopSplit.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTopSplit.Location = New System.Drawing.Point(219, 0)
        Me.PanelTopSplit.Name = "PanelTopSplit"
        Me.PanelTopSplit.Size = New System.Drawing.Size(815, 16)
        Me.PanelTopSplit.TabIndex = 39
        '
        'PanelServices
        '
        Me.PanelServices.BackColor = System.Drawing.Color.White
        Me.PanelServices.Controls.Add(Me.ediPortalLabel)
        Me.PanelServices.Controls.Add(Me.LinkLabelM710)
        Me.PanelServices.Controls.Add(Me.LinkStatistics)
        Me.PanelServices.Controls.Add(Me.LinkLabelB0010)
        Me.PanelServices.Controls.Add(Me.Splitter1)
        Me.PanelServices.Controls.Add(Me.LinkExit)
        Me.PanelServices.Controls.Add(Me.LinkBooking)
        Me.PanelServices.Controls.Add(Me.LinkPatientBasicInfo)
        Me.PanelServices.Controls.Add(Me.PictureTMLogo)
        Me.PanelServices.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelServices.Location = New System.Drawing.Point(0, 0)
        Me.PanelServices.Name = "PanelServices"
        Me.PanelServices.Size = New System.Drawing.Size(219, 644)
        Me.PanelServices.TabIndex = 10
        '
        'LinkLabelM710
        '
        Me.LinkLabelM710.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabelM710.AutoSize = True
        Me.LinkLabelM710.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelM710.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelM710.LinkColor = System.Drawing.Color.Black
        Me.LinkLabelM710.Location = New System.Drawing.Point(24, 232)
        Me.LinkLabelM710.Name = "LinkLabelM710"
        Me.LinkLabelM710.Size = New System.Drawing.Size(115, 19)
        Me.LinkLabelM710.TabIndex = 14
        Me.LinkLabelM710.TabStop = True
        Me.LinkLabelM710.Text = "Henvisninger"
        Me.LinkLabelM710.VisitedLinkColor = System.Drawing.Color.Black
        '
        'LinkStatistics
        '
        Me.LinkStatistics.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkStatistics.AutoSize = True
        Me.LinkStatistics.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkStatistics.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkStatistics.LinkColor = System.Drawing.Color.Black
        Me.LinkStatistics.Location = New System.Drawing.Point(24, 192)
        Me.LinkStatistics.Name = "LinkStatistics"
        Me.LinkStatistics.Size = New System.Drawing.Size(78, 19)
        Me.LinkStatistics.TabIndex = 4
        Me.LinkStatistics.TabStop = True
        Me.LinkStatistics.Text = "Statistik"
        Me.LinkStatistics.VisitedLinkColor = System.Drawing.Color.Black
        '
        'LinkLabelB0010
        '
        Me.LinkLabelB0010.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabelB0010.AutoSize = True
        Me.LinkLabelB0010.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelB0010.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelB0010.LinkColor = System.Drawing.Color.Black
        Me.LinkLabelB0010.Location = New System.Drawing.Point(24, 348)
        Me.LinkLabelB0010.Name = "LinkLabelB0010"
        Me.LinkLabelB0010.Size = New System.Drawing.Size(151, 19)
        Me.LinkLabelB0010.TabIndex = 4
        Me.LinkLabelB0010.TabStop = True
        Me.LinkLabelB0010.Text = "Journaloverførsel"
        Me.LinkLabelB0010.VisitedLinkColor = System.Drawing.Color.Black
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 644)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'LinkExit
        '
        Me.LinkExit.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkExit.AutoSize = True
        Me.LinkExit.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkExit.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkExit.LinkColor = System.Drawing.Color.Black
        Me.LinkExit.Location = New System.Drawing.Point(24, 312)
        Me.LinkExit.Name = "LinkExit"
        Me.LinkExit.Size = New System.Drawing.Size(57, 19)
        Me.LinkExit.TabIndex = 5
        Me.LinkExit.TabStop = True
        Me.LinkExit.Text = "Afslut"
        Me.LinkExit.VisitedLinkColor = System.Drawing.Color.Black
        '
        'LinkBooking
        '
        Me.LinkBooking.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkBooking.AutoSize = True
        Me.LinkBooking.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkBooking.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkBooking.LinkColor = System.Drawing.Color.Black
        Me.LinkBooking.Location = New System.Drawing.Point(24, 152)
        Me.LinkBooking.Name = "LinkBooking"
        Me.LinkBooking.Size = New System.Drawing.Size(89, 19)
        Me.LinkBooking.TabIndex = 2
        Me.LinkBooking.TabStop = True
        Me.LinkBooking.Text = "Aftalebog"
        Me.LinkBooking.VisitedLinkColor = System.Drawing.Color.Black
        '
        'LinkPatientBasicInfo
        '
        Me.LinkPatientBasicInfo.AccessibleDescription = ""
        Me.LinkPatientBasicInfo.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkPatientBasicInfo.AutoSize = True
        Me.LinkPatientBasicInfo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkPatientBasicInfo.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkPatientBasicInfo.LinkColor = System.Drawing.Color.Black
        Me.LinkPatientBasicInfo.Location = New System.Drawing.Point(24, 112)
        Me.LinkPatientBasicInfo.Name = "LinkPatientBasicInfo"
        Me.LinkPatientBasicInfo.Size = New System.Drawing.Size(122, 19)
        Me.LinkPatientBasicInfo.TabIndex = 1
        Me.LinkPatientBasicInfo.TabStop = True
        Me.LinkPatientBasicInfo.Text = "Find stamkort"
        Me.LinkPatientBasicInfo.VisitedLinkColor = System.Drawing.Color.Black
        '
        'PictureTMLogo
        '
        Me.PictureTMLogo.Image = CType(resources.GetObject("PictureTMLogo.Image"), System.Drawing.Image)
        Me.PictureTMLogo.Location = New System.Drawing.Point(32, 16)
        Me.PictureTMLogo.Name = "PictureTMLogo"
        Me.PictureTMLogo.Size = New System.Drawing.Size(136, 80)
        Me.PictureTMLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureTMLogo.TabIndex = 0
        Me.PictureTMLogo.TabStop = False
        '
        'LabelWelcomeMessage
        '
        Me.LabelWelcomeMessage.AutoSize = True
        Me.LabelWelcomeMessage.BackColor = System.Drawing.Color.Transparent
        Me.LabelWelcomeMessage.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWelcomeMessage.ForeColor = System.Drawing.Color.Red
        Me.LabelWelcomeMessage.Location = New System.Drawing.Point(219, 116)
        Me.LabelWelcomeMessage.Name = "LabelWelcomeMessage"
        Me.LabelWelcomeMessage.Size = New System.Drawing.Size(0, 27)
        Me.LabelWelcomeMessage.TabIndex = 14
        Me.LabelWelcomeMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCpr
        '
        Me.TextBoxCpr.Font = New System.Drawing.Font("Marlett", 10.0!)
        Me.TextBoxCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxCpr.Location = New System.Drawing.Point(219, 316)
        Me.TextBoxCpr.Name = "TextBoxCpr"
        Me.TextBoxCpr.PasswordChar = Global.Microsoft.VisualBasic.ChrW(104)
        Me.TextBoxCpr.Size = New System.Drawing.Size(140, 21)
        Me.TextBoxCpr.TabIndex = 1
        '
        'ButtonArrived
        '
        Me.ButtonArrived.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonArrived.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonArrived.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonArrived.Enabled = False
        Me.ButtonArrived.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonArrived.Location = New System.Drawing.Point(370, 316)
        Me.ButtonArrived.Name = "ButtonArrived"
        Me.ButtonArrived.Size = New System.Drawing.Size(160, 20)
        Me.ButtonArrived.TabIndex = 2
        Me.ButtonArrived.Text = "Ankommet"
        Me.ButtonArrived.UseVisualStyleBackColor = False
        '
        'PanelWelcome
        '
        Me.PanelWelcome.BackColor = System.Drawing.Color.White
        Me.PanelWelcome.Controls.Add(Me.PictureTMLogo1)
        Me.PanelWelcome.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelWelcome.Location = New System.Drawing.Point(0, 0)
        Me.PanelWelcome.Name = "PanelWelcome"
        Me.PanelWelcome.Size = New System.Drawing.Size(219, 595)
        Me.PanelWelcome.TabIndex = 10
        '
        'PictureTMLogo1
        '
        Me.PictureTMLogo1.Image = CType(resources.GetObject("PictureTMLogo1.Image"), System.Drawing.Image)
        Me.PictureTMLogo1.Location = New System.Drawing.Point(32, 16)
        Me.PictureTMLogo1.Name = "PictureTMLogo1"
        Me.PictureTMLogo1.Size = New System.Drawing.Size(136, 80)
        Me.PictureTMLogo1.TabIndex = 0
        Me.PictureTMLogo1.TabStop = False
        '
        'PanelWelcomeText
        '
        Me.PanelWelcomeText.Controls.Add(Me.LabelWelcomeMessage)
        Me.PanelWelcomeText.Controls.Add(Me.TextBoxCpr)
        Me.PanelWelcomeText.Controls.Add(Me.ButtonArrived)
        Me.PanelWelcomeText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelWelcomeText.Location = New System.Drawing.Point(219, 16)
        Me.PanelWelcomeText.Name = "PanelWelcomeText"
        Me.PanelWelcomeText.Size = New System.Drawing.Size(605, 579)
        Me.PanelWelcomeText.TabIndex = 38
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxLogo.BackColor = System.Drawing.Color.White
        Me.PictureBoxLogo.Image = CType(resources.GetObject("PictureBoxLogo.Image"), System.Drawing.Image)
        Me.PictureBoxLogo.Location = New System.Drawing.Point(744, 8)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(55, 88)
        Me.PictureBoxLogo.TabIndex = 30
        Me.PictureBoxLogo.TabStop = False
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        Me.ErrorProvider.DataMember = ""
        '
        'ToolBarImageList
        '
        Me.ToolBarImageList.ImageStream = CType(resources.GetObject("ToolBarImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolBarImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ToolBarImageList.Images.SetKeyName(0, "")
        Me.ToolBarImageList.Images.SetKeyName(1, "")
        Me.ToolBarImageList.Images.SetKeyName(2, "")
        Me.ToolBarImageList.Images.SetKeyName(3, "")
        Me.ToolBarImageList.Images.SetKeyName(4, "")
        Me.ToolBarImageList.Images.SetKeyName(5, "")
        Me.ToolBarImageList.Images.SetKeyName(6, "")
        Me.ToolBarImageList.Images.SetKeyName(7, "")
        Me.ToolBarImageList.Images.SetKeyName(8, "")
        Me.ToolBarImageList.Images.SetKeyName(9, "")
        '
        'GroupEvents
        '
        Me.GroupEvents.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupEvents.Controls.Add(Me.ListEvents)
        Me.GroupEvents.Controls.Add(Me.Panel2)
        Me.GroupEvents.Controls.Add(Me.TextEventClinic)
        Me.GroupEvents.Controls.Add(Me.TreeViewPatientEvents)
        Me.GroupEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupEvents.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupEvents.Location = New System.Drawing.Point(0, 12)
        Me.GroupEvents.Name = "GroupEvents"
        Me.GroupEvents.Size = New System.Drawing.Size(634, 508)
        Me.GroupEvents.TabIndex = 37
        Me.GroupEvents.TabStop = False
        Me.GroupEvents.Text = "Hændelser"
        '
        'ListEvents
        '
        Me.ListEvents.HideSelection = False
        Me.ListEvents.Location = New System.Drawing.Point(56, 104)
        Me.ListEvents.Name = "ListEvents"
        Me.ListEvents.Size = New System.Drawing.Size(440, 232)
        Me.ListEvents.TabIndex = 44
        Me.ListEvents.UseCompatibleStateImageBehavior = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelEventTotalCountDsp)
        Me.Panel2.Controls.Add(Me.LabelEventTotalCount)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(4, 478)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(626, 24)
        Me.Panel2.TabIndex = 43
        '
        'LabelEventTotalCountDsp
        '
        Me.LabelEventTotalCountDsp.BackColor = System.Drawing.Color.Transparent
        Me.LabelEventTotalCountDsp.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelEventTotalCountDsp.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelEventTotalCountDsp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelEventTotalCountDsp.Location = New System.Drawing.Point(96, 0)
        Me.LabelEventTotalCountDsp.Name = "LabelEventTotalCountDsp"
        Me.LabelEventTotalCountDsp.Size = New System.Drawing.Size(32, 24)
        Me.LabelEventTotalCountDsp.TabIndex = 42
        Me.LabelEventTotalCountDsp.Text = "0"
        Me.LabelEventTotalCountDsp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEventTotalCount
        '
        Me.LabelEventTotalCount.BackColor = System.Drawing.Color.Transparent
        Me.LabelEventTotalCount.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelEventTotalCount.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelEventTotalCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelEventTotalCount.Location = New System.Drawing.Point(0, 0)
        Me.LabelEventTotalCount.Name = "LabelEventTotalCount"
        Me.LabelEventTotalCount.Size = New System.Drawing.Size(96, 24)
        Me.LabelEventTotalCount.TabIndex = 41
        Me.LabelEventTotalCount.Text = "Hændelser ialt"
        Me.LabelEventTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextEventClinic
        '
        Me.TextEventClinic.BackColor = System.Drawing.SystemColors.Control
        Me.TextEventClinic.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextEventClinic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEventClinic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextEventClinic.Location = New System.Drawing.Point(4, 20)
        Me.TextEventClinic.Name = "TextEventClinic"
        Me.TextEventClinic.ReadOnly = True
        Me.TextEventClinic.Size = New System.Drawing.Size(626, 21)
        Me.TextEventClinic.TabIndex = 10
        '
        'TreeViewPatientEvents
        '
        Me.TreeViewPatientEvents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewPatientEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewPatientEvents.Location = New System.Drawing.Point(4, 20)
        Me.TreeViewPatientEvents.Name = "TreeViewPatientEvents"
        Me.TreeViewPatientEvents.Size = New System.Drawing.Size(626, 482)
        Me.TreeViewPatientEvents.TabIndex = 38
        '
        'ediPortalLabel
        '
        Me.ediPortalLabel.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ediPortalLabel.AutoSize = True
        Me.ediPortalLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ediPortalLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.ediPortalLabel.LinkColor = System.Drawing.Color.Black
        Me.ediPortalLabel.Location = New System.Drawing.Point(24, 273)
        Me.ediPortalLabel.Name = "ediPortalLabel"
        Me.ediPortalLabel.Size = New System.Drawing.Size(112, 19)
        Me.ediPortalLabel.TabIndex = 15
        Me.ediPortalLabel.TabStop = True
        Me.ediPortalLabel.Text = "EDI portalen"
        Me.ediPortalLabel.VisitedLinkColor = System.Drawing.Color.Black
        '
        'FormFront
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1034, 644)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PictureBoxLogo)
        Me.MinimumSize = New System.Drawing.Size(750, 580)
        Me.Name = "FormFront"
        Me.Text = resources.GetString("$this.Text")
        Me.PanelRight.ResumeLayout(False)
        Me.TabControlFeatures.ResumeLayout(False)
        Me.TabPageSearch.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBoxPanel1.ResumeLayout(False)
        Me.GroupBoxSearchContext.ResumeLayout(False)
        Me.GroupBoxSearchAdvanced.ResumeLayout(False)
        Me.GroupBoxSearchAdvanced.PerformLayout()
        Me.GroupBoxSearchStandard.ResumeLayout(False)
        Me.GroupBoxSearchStandard.PerformLayout()
        Me.TabPageEvents.ResumeLayout(False)
        Me.PanelServices.ResumeLayout(False)
        Me.PanelServices.PerformLayout()
        CType(Me.PictureTMLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelWelcome.ResumeLayout(False)
        CType(Me.PictureTMLogo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelWelcomeText.ResumeLayout(False)
        Me.PanelWelcomeText.PerformLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupEvents.ResumeLayout(False)
        Me.GroupEvents.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
