Namespace Patient.UI
Partial Public Class ctrlFindPatients

    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ColumnCPR As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnFirstName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnLastName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuSearch As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemShowPatient As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents LabelRiskProfile As PrireRel.Controls.Label
    Friend WithEvents LabelHomeCountyCode As PrireRel.Controls.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrlFindPatients))
        Me.ColumnCPR = New System.Windows.Forms.ColumnHeader()
        Me.ColumnFirstName = New System.Windows.Forms.ColumnHeader()
        Me.ColumnLastName = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuSearch = New System.Windows.Forms.ContextMenu()
        Me.MenuItemChoose = New System.Windows.Forms.MenuItem()
        Me.MenuItemShowPatient = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CLV = New PrireRel.Controls.ListView()
        Me.PanelButtons = New System.Windows.Forms.Panel()
        Me.ButtonCreateRangedBooking = New PrireRel.Controls.Button()
        Me.ButtonBook = New PrireRel.Controls.Button()
        Me.ButtonMerge = New PrireRel.Controls.Button()
        Me.ButtonOpenPatients = New PrireRel.Controls.Button()
        Me.CheckSelectAll = New PrireRel.Controls.CheckBox()
        Me.CheckBoxAddToList = New PrireRel.Controls.CheckBox()
        Me.ButtonAddPatientJournalNote = New PrireRel.Controls.Button()
        Me.GroupBoxSearchContext = New PrireRel.Controls.GroupBox()
        Me.CheckBoxGenderBoy = New PrireRel.Controls.CheckBox()
        Me.CheckBoxGenderGirl = New PrireRel.Controls.CheckBox()
        Me.CheckBoxSearchArchive = New PrireRel.Controls.CheckBox()
        Me.CheckBoxSearchActive = New PrireRel.Controls.CheckBox()
        Me.LabelSex = New PrireRel.Controls.Label()
        Me.LabelArchiveStatus = New PrireRel.Controls.Label()
        Me.CheckBoxAutomaticallyMaintained = New PrireRel.Controls.CheckBox()
        Me.CheckBoxManuallyMaintained = New PrireRel.Controls.CheckBox()
        Me.LabelMaintenance = New PrireRel.Controls.Label()
        Me.GroupSearchParam = New PrireRel.Controls.GroupBox()
        Me.TabControl1 = New PrireRel.Controls.TabControl()
        Me.TabPageBasis = New System.Windows.Forms.TabPage()
        Me.ComboBoxRiskProfile = New PrireRel.Controls.ComboBox()
        Me.LabelRiskProfile = New PrireRel.Controls.Label()
        Me.ComboBoxHomeCountyCode = New PrireRel.Controls.ComboBox()
        Me.LabelHomeCountyCode = New PrireRel.Controls.Label()
        Me.ControlClinicSelectorClinic = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.TextBoxAgeTo = New PrireRel.Controls.TextBox()
        Me.LabelAgeTo = New PrireRel.Controls.Label()
        Me.TextClass = New PrireRel.Controls.TextBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.LabelClass = New PrireRel.Controls.Label()
        Me.TextBoxAgeFrom = New PrireRel.Controls.TextBox()
        Me.LabelAgeFrom = New PrireRel.Controls.Label()
        Me.LabelClinic = New PrireRel.Controls.Label()
        Me.TabPageDentist = New System.Windows.Forms.TabPage()
        Me.ComboBoxDentist = New PrireRel.Controls.ComboBox()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ComboBoxBookingCategory = New PrireRel.Controls.ComboBox()
        Me.DateTimePickerWithoutBookingsAfterDate = New PrireRel.Controls.DateTimePicker()
        Me.ComboBoxBookingType = New PrireRel.Controls.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBoxWithoutBookings = New PrireRel.Controls.CheckBox()
        Me.CheckBoxBookingType = New PrireRel.Controls.CheckBox()
        Me.CheckBoxBookingTypeCategory = New PrireRel.Controls.CheckBox()
        Me.TabPageAddress = New System.Windows.Forms.TabPage()
        Me.TextBoxEmail = New PrireRel.Controls.TextBox()
        Me.TextBoxPhone = New PrireRel.Controls.TextBox()
        Me.Label8 = New PrireRel.Controls.Label()
        Me.Label7 = New PrireRel.Controls.Label()
        Me.TextBoxZipCode = New PrireRel.Controls.TextBox()
        Me.Label6 = New PrireRel.Controls.Label()
        Me.TextBoxAddress = New PrireRel.Controls.TextBox()
        Me.LabelAddress = New PrireRel.Controls.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBoxInstitut = New PrireRel.Controls.TextBox()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.CleverComboSchool = New PrireRel.Controls.ComboBox()
        Me.LabelSchool = New PrireRel.Controls.Label()
        Me.CheckClinicLocked = New PrireRel.Controls.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ComboBoxJournalSearch = New PrireRel.Controls.ComboBox()
        Me.Label12 = New PrireRel.Controls.Label()
        Me.ButtonJournalSearch = New PrireRel.Controls.Button()
        Me.TextBoxJournalSearch = New PrireRel.Controls.TextBox()
        Me.Label11 = New PrireRel.Controls.Label()
        Me.ComboBoxOrtoStatus = New PrireRel.Controls.ComboBox()
        Me.LabelOrtoStatus = New PrireRel.Controls.Label()
        Me.ComboBoxPatientStatus = New PrireRel.Controls.ComboBox()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.TextPatientLastName = New PrireRel.Controls.TextBox()
        Me.LabelLastName = New PrireRel.Controls.Label()
        Me.ButtonNewSearch = New PrireRel.Controls.Button()
        Me.ButtonSearch = New PrireRel.Controls.Button()
        Me.TextPatientCPR = New PrireRel.Controls.TextBox()
        Me.TextPatientName = New PrireRel.Controls.TextBox()
        Me.LabelPatientCpr = New PrireRel.Controls.Label()
        Me.LabelPatientName = New PrireRel.Controls.Label()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.GroupBoxSearchContext.SuspendLayout()
        Me.GroupSearchParam.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageBasis.SuspendLayout()
        Me.TabPageDentist.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPageAddress.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnCPR
        '
        Me.ColumnCPR.Text = "CPR"
        Me.ColumnCPR.Width = 100
        '
        'ColumnFirstName
        '
        Me.ColumnFirstName.Text = "Fornavn"
        Me.ColumnFirstName.Width = 125
        '
        'ColumnLastName
        '
        Me.ColumnLastName.Text = "Efternavn"
        Me.ColumnLastName.Width = 171
        '
        'ContextMenuSearch
        '
        Me.ContextMenuSearch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemChoose, Me.MenuItemShowPatient, Me.MenuItem11, Me.MenuItem12})
        '
        'MenuItemChoose
        '
        Me.MenuItemChoose.Index = 0
        Me.MenuItemChoose.Text = "&Vælg"
        '
        'MenuItemShowPatient
        '
        Me.MenuItemShowPatient.Index = 1
        Me.MenuItemShowPatient.Text = "V&is patient(er)"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "&Udskriv liste"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        Me.ErrorProvider.DataMember = ""
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.Panel1)
        Me.PanelMain.Controls.Add(Me.GroupBoxSearchContext)
        Me.PanelMain.Controls.Add(Me.GroupSearchParam)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(527, 660)
        Me.PanelMain.TabIndex = 64
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CLV)
        Me.Panel1.Controls.Add(Me.PanelButtons)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 319)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 341)
        Me.Panel1.TabIndex = 6
        '
        'CLV
        '
        Me.CLV.AllowColumnReorder = True
        Me.CLV.AllowColumnSort = True
        Me.CLV.AllowColumnToggling = False
        Me.CLV.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CLV.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CLV.BackColor = System.Drawing.Color.White
        Me.CLV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CLV.CheckChangeOnDoubleClick = True
        Me.CLV.CheckedDataObjects = CType(resources.GetObject("CLV.CheckedDataObjects"), System.Collections.ArrayList)
        Me.CLV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnCPR, Me.ColumnFirstName, Me.ColumnLastName})
        Me.CLV.ConfigName = ""
        Me.CLV.ContextMenu = Me.ContextMenuSearch
        Me.CLV.DataList = Nothing
        Me.CLV.DefaultSortedColumnIndex = 0
        Me.CLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CLV.EnableSearch = False
        Me.CLV.FitToPage = False
        Me.CLV.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CLV.ForeColor = System.Drawing.Color.Black
        Me.CLV.FullRowSelect = True
        Me.CLV.GridLines = True
        Me.CLV.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.CLV.ListViewFormat = Nothing
        Me.CLV.Location = New System.Drawing.Point(0, 0)
        Me.CLV.Name = "CLV"
        Me.CLV.SelectedDataObject = Nothing
        Me.CLV.SelectedDataObjects = CType(resources.GetObject("CLV.SelectedDataObjects"), System.Collections.ArrayList)
        Me.CLV.Size = New System.Drawing.Size(527, 264)
        Me.CLV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.CLV.StatusMessageHandler = Nothing
        Me.CLV.TabIndex = 5
        Me.CLV.Title = ""
        Me.CLV.UseColoredList = False
        Me.CLV.UseCompatibleStateImageBehavior = False
        Me.CLV.View = System.Windows.Forms.View.Details
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.ButtonCreateRangedBooking)
        Me.PanelButtons.Controls.Add(Me.ButtonBook)
        Me.PanelButtons.Controls.Add(Me.ButtonMerge)
        Me.PanelButtons.Controls.Add(Me.ButtonOpenPatients)
        Me.PanelButtons.Controls.Add(Me.CheckSelectAll)
        Me.PanelButtons.Controls.Add(Me.CheckBoxAddToList)
        Me.PanelButtons.Controls.Add(Me.ButtonAddPatientJournalNote)
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Location = New System.Drawing.Point(0, 264)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(527, 77)
        Me.PanelButtons.TabIndex = 62
        '
        'ButtonCreateRangedBooking
        '
        Me.ButtonCreateRangedBooking.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCreateRangedBooking.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateRangedBooking.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCreateRangedBooking.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCreateRangedBooking.Location = New System.Drawing.Point(204, 34)
        Me.ButtonCreateRangedBooking.Name = "ButtonCreateRangedBooking"
        Me.ButtonCreateRangedBooking.Size = New System.Drawing.Size(84, 20)
        Me.ButtonCreateRangedBooking.TabIndex = 9
        Me.ButtonCreateRangedBooking.Text = "Aftaleforl&øb"
        Me.ButtonCreateRangedBooking.UseVisualStyleBackColor = False
        '
        'ButtonBook
        '
        Me.ButtonBook.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBook.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonBook.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBook.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBook.Location = New System.Drawing.Point(107, 34)
        Me.ButtonBook.Name = "ButtonBook"
        Me.ButtonBook.Size = New System.Drawing.Size(91, 20)
        Me.ButtonBook.TabIndex = 8
        Me.ButtonBook.Text = "&Opret aftale(r)"
        Me.ButtonBook.UseVisualStyleBackColor = False
        '
        'ButtonMerge
        '
        Me.ButtonMerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMerge.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonMerge.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonMerge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMerge.Location = New System.Drawing.Point(294, 34)
        Me.ButtonMerge.Name = "ButtonMerge"
        Me.ButtonMerge.Size = New System.Drawing.Size(66, 20)
        Me.ButtonMerge.TabIndex = 10
        Me.ButtonMerge.Text = "&Flet/Print"
        Me.ButtonMerge.UseVisualStyleBackColor = False
        '
        'ButtonOpenPatients
        '
        Me.ButtonOpenPatients.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpenPatients.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOpenPatients.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonOpenPatients.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOpenPatients.Location = New System.Drawing.Point(451, 34)
        Me.ButtonOpenPatients.Name = "ButtonOpenPatients"
        Me.ButtonOpenPatients.Size = New System.Drawing.Size(72, 20)
        Me.ButtonOpenPatients.TabIndex = 12
        Me.ButtonOpenPatients.Text = "&Vis valgte"
        Me.ButtonOpenPatients.UseVisualStyleBackColor = False
        '
        'CheckSelectAll
        '
        Me.CheckSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.CheckSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckSelectAll.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckSelectAll.Location = New System.Drawing.Point(8, 6)
        Me.CheckSelectAll.Name = "CheckSelectAll"
        Me.CheckSelectAll.Size = New System.Drawing.Size(99, 18)
        Me.CheckSelectAll.TabIndex = 6
        Me.CheckSelectAll.Text = "V&ælg alle"
        Me.CheckSelectAll.UseVisualStyleBackColor = False
        '
        'CheckBoxAddToList
        '
        Me.CheckBoxAddToList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxAddToList.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAddToList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAddToList.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAddToList.Location = New System.Drawing.Point(424, 8)
        Me.CheckBoxAddToList.Name = "CheckBoxAddToList"
        Me.CheckBoxAddToList.Size = New System.Drawing.Size(99, 18)
        Me.CheckBoxAddToList.TabIndex = 7
        Me.CheckBoxAddToList.Text = "T&ilføj til liste"
        Me.CheckBoxAddToList.UseVisualStyleBackColor = False
        '
        'ButtonAddPatientJournalNote
        '
        Me.ButtonAddPatientJournalNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddPatientJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAddPatientJournalNote.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAddPatientJournalNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddPatientJournalNote.Location = New System.Drawing.Point(366, 34)
        Me.ButtonAddPatientJournalNote.Name = "ButtonAddPatientJournalNote"
        Me.ButtonAddPatientJournalNote.Size = New System.Drawing.Size(79, 20)
        Me.ButtonAddPatientJournalNote.TabIndex = 11
        Me.ButtonAddPatientJournalNote.Text = "Tilføj  &notat"
        Me.ButtonAddPatientJournalNote.UseVisualStyleBackColor = False
        '
        'GroupBoxSearchContext
        '
        Me.GroupBoxSearchContext.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxGenderBoy)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxGenderGirl)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxSearchArchive)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxSearchActive)
        Me.GroupBoxSearchContext.Controls.Add(Me.LabelSex)
        Me.GroupBoxSearchContext.Controls.Add(Me.LabelArchiveStatus)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxAutomaticallyMaintained)
        Me.GroupBoxSearchContext.Controls.Add(Me.CheckBoxManuallyMaintained)
        Me.GroupBoxSearchContext.Controls.Add(Me.LabelMaintenance)
        Me.GroupBoxSearchContext.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxSearchContext.Location = New System.Drawing.Point(0, 260)
        Me.GroupBoxSearchContext.Name = "GroupBoxSearchContext"
        Me.GroupBoxSearchContext.Size = New System.Drawing.Size(527, 59)
        Me.GroupBoxSearchContext.TabIndex = 4
        Me.GroupBoxSearchContext.TabStop = False
        Me.GroupBoxSearchContext.Text = "&Medtag kun ..."
        '
        'CheckBoxGenderBoy
        '
        Me.CheckBoxGenderBoy.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxGenderBoy.Checked = True
        Me.CheckBoxGenderBoy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxGenderBoy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxGenderBoy.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxGenderBoy.Location = New System.Drawing.Point(361, 30)
        Me.CheckBoxGenderBoy.Name = "CheckBoxGenderBoy"
        Me.CheckBoxGenderBoy.Size = New System.Drawing.Size(65, 18)
        Me.CheckBoxGenderBoy.TabIndex = 4
        Me.CheckBoxGenderBoy.Text = "Drenge"
        Me.CheckBoxGenderBoy.UseVisualStyleBackColor = False
        '
        'CheckBoxGenderGirl
        '
        Me.CheckBoxGenderGirl.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxGenderGirl.Checked = True
        Me.CheckBoxGenderGirl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxGenderGirl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxGenderGirl.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxGenderGirl.Location = New System.Drawing.Point(309, 30)
        Me.CheckBoxGenderGirl.Name = "CheckBoxGenderGirl"
        Me.CheckBoxGenderGirl.Size = New System.Drawing.Size(48, 18)
        Me.CheckBoxGenderGirl.TabIndex = 3
        Me.CheckBoxGenderGirl.Text = "Piger"
        Me.CheckBoxGenderGirl.UseVisualStyleBackColor = False
        '
        'CheckBoxSearchArchive
        '
        Me.CheckBoxSearchArchive.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSearchArchive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSearchArchive.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSearchArchive.Location = New System.Drawing.Point(64, 30)
        Me.CheckBoxSearchArchive.Name = "CheckBoxSearchArchive"
        Me.CheckBoxSearchArchive.Size = New System.Drawing.Size(80, 18)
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
        Me.CheckBoxSearchActive.Location = New System.Drawing.Point(8, 30)
        Me.CheckBoxSearchActive.Name = "CheckBoxSearchActive"
        Me.CheckBoxSearchActive.Size = New System.Drawing.Size(64, 18)
        Me.CheckBoxSearchActive.TabIndex = 1
        Me.CheckBoxSearchActive.Text = "Aktive"
        Me.CheckBoxSearchActive.UseVisualStyleBackColor = False
        '
        'LabelSex
        '
        Me.LabelSex.BackColor = System.Drawing.Color.Transparent
        Me.LabelSex.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelSex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelSex.Location = New System.Drawing.Point(312, 19)
        Me.LabelSex.Name = "LabelSex"
        Me.LabelSex.Size = New System.Drawing.Size(104, 11)
        Me.LabelSex.TabIndex = 5
        Me.LabelSex.Text = "Køn:"
        Me.LabelSex.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelArchiveStatus
        '
        Me.LabelArchiveStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelArchiveStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelArchiveStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelArchiveStatus.Location = New System.Drawing.Point(8, 17)
        Me.LabelArchiveStatus.Name = "LabelArchiveStatus"
        Me.LabelArchiveStatus.Size = New System.Drawing.Size(128, 11)
        Me.LabelArchiveStatus.TabIndex = 5
        Me.LabelArchiveStatus.Text = "Arkiveringsstatus:"
        Me.LabelArchiveStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBoxAutomaticallyMaintained
        '
        Me.CheckBoxAutomaticallyMaintained.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAutomaticallyMaintained.Checked = True
        Me.CheckBoxAutomaticallyMaintained.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutomaticallyMaintained.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutomaticallyMaintained.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAutomaticallyMaintained.Location = New System.Drawing.Point(216, 30)
        Me.CheckBoxAutomaticallyMaintained.Name = "CheckBoxAutomaticallyMaintained"
        Me.CheckBoxAutomaticallyMaintained.Size = New System.Drawing.Size(88, 18)
        Me.CheckBoxAutomaticallyMaintained.TabIndex = 4
        Me.CheckBoxAutomaticallyMaintained.Text = "Automatisk"
        Me.CheckBoxAutomaticallyMaintained.UseVisualStyleBackColor = False
        '
        'CheckBoxManuallyMaintained
        '
        Me.CheckBoxManuallyMaintained.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxManuallyMaintained.Checked = True
        Me.CheckBoxManuallyMaintained.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxManuallyMaintained.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxManuallyMaintained.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxManuallyMaintained.Location = New System.Drawing.Point(152, 30)
        Me.CheckBoxManuallyMaintained.Name = "CheckBoxManuallyMaintained"
        Me.CheckBoxManuallyMaintained.Size = New System.Drawing.Size(64, 18)
        Me.CheckBoxManuallyMaintained.TabIndex = 3
        Me.CheckBoxManuallyMaintained.Text = "Manuelt"
        Me.CheckBoxManuallyMaintained.UseVisualStyleBackColor = False
        '
        'LabelMaintenance
        '
        Me.LabelMaintenance.BackColor = System.Drawing.Color.Transparent
        Me.LabelMaintenance.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelMaintenance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelMaintenance.Location = New System.Drawing.Point(160, 17)
        Me.LabelMaintenance.Name = "LabelMaintenance"
        Me.LabelMaintenance.Size = New System.Drawing.Size(136, 11)
        Me.LabelMaintenance.TabIndex = 5
        Me.LabelMaintenance.Text = "Vedligeholdelse:"
        Me.LabelMaintenance.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupSearchParam
        '
        Me.GroupSearchParam.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupSearchParam.Controls.Add(Me.TabControl1)
        Me.GroupSearchParam.Controls.Add(Me.ComboBoxPatientStatus)
        Me.GroupSearchParam.Controls.Add(Me.Label2)
        Me.GroupSearchParam.Controls.Add(Me.TextPatientLastName)
        Me.GroupSearchParam.Controls.Add(Me.LabelLastName)
        Me.GroupSearchParam.Controls.Add(Me.ButtonNewSearch)
        Me.GroupSearchParam.Controls.Add(Me.ButtonSearch)
        Me.GroupSearchParam.Controls.Add(Me.TextPatientCPR)
        Me.GroupSearchParam.Controls.Add(Me.TextPatientName)
        Me.GroupSearchParam.Controls.Add(Me.LabelPatientCpr)
        Me.GroupSearchParam.Controls.Add(Me.LabelPatientName)
        Me.GroupSearchParam.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupSearchParam.Location = New System.Drawing.Point(0, 0)
        Me.GroupSearchParam.Name = "GroupSearchParam"
        Me.GroupSearchParam.Size = New System.Drawing.Size(527, 260)
        Me.GroupSearchParam.TabIndex = 3
        Me.GroupSearchParam.TabStop = False
        Me.GroupSearchParam.Text = "Søgekriterier"
        '
        'TabControl1
        '
        Me.TabControl1.AllowCloseTabs = False
        Me.TabControl1.AllowTabReordering = False
        Me.TabControl1.Controls.Add(Me.TabPageBasis)
        Me.TabControl1.Controls.Add(Me.TabPageDentist)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPageAddress)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl1.Location = New System.Drawing.Point(4, 128)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(519, 126)
        Me.TabControl1.SwitchPageViaKeyboard = True
        Me.TabControl1.TabIndex = 11
        Me.TabControl1.TabStop = False
        '
        'TabPageBasis
        '
        Me.TabPageBasis.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageBasis.Controls.Add(Me.ComboBoxRiskProfile)
        Me.TabPageBasis.Controls.Add(Me.LabelRiskProfile)
        Me.TabPageBasis.Controls.Add(Me.ComboBoxHomeCountyCode)
        Me.TabPageBasis.Controls.Add(Me.LabelHomeCountyCode)
        Me.TabPageBasis.Controls.Add(Me.ControlClinicSelectorClinic)
        Me.TabPageBasis.Controls.Add(Me.TextBoxAgeTo)
        Me.TabPageBasis.Controls.Add(Me.LabelAgeTo)
        Me.TabPageBasis.Controls.Add(Me.TextClass)
        Me.TabPageBasis.Controls.Add(Me.Label1)
        Me.TabPageBasis.Controls.Add(Me.LabelClass)
        Me.TabPageBasis.Controls.Add(Me.TextBoxAgeFrom)
        Me.TabPageBasis.Controls.Add(Me.LabelAgeFrom)
        Me.TabPageBasis.Controls.Add(Me.LabelClinic)
        Me.TabPageBasis.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBasis.Name = "TabPageBasis"
        Me.TabPageBasis.Size = New System.Drawing.Size(511, 97)
        Me.TabPageBasis.TabIndex = 0
        Me.TabPageBasis.Text = "&Basis"
        '
        'ComboBoxRiskProfile
        '
        Me.ComboBoxRiskProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxRiskProfile.BackColor = System.Drawing.Color.White
        Me.ComboBoxRiskProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRiskProfile.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxRiskProfile.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxRiskProfile.Location = New System.Drawing.Point(482, 7)
        Me.ComboBoxRiskProfile.MaxDropDownItems = 25
        Me.ComboBoxRiskProfile.MaximumSize = New System.Drawing.Size(100, 0)
        Me.ComboBoxRiskProfile.Name = "ComboBoxRiskProfile"
        Me.ComboBoxRiskProfile.Size = New System.Drawing.Size(0, 21)
        Me.ComboBoxRiskProfile.TabIndex = 14
        '
        'LabelRiskProfile
        '
        Me.LabelRiskProfile.AutoSize = True
        Me.LabelRiskProfile.BackColor = System.Drawing.Color.Transparent
        Me.LabelRiskProfile.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelRiskProfile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelRiskProfile.Location = New System.Drawing.Point(406, 10)
        Me.LabelRiskProfile.Name = "LabelRiskProfile"
        Me.LabelRiskProfile.Size = New System.Drawing.Size(70, 13)
        Me.LabelRiskProfile.TabIndex = 13
        Me.LabelRiskProfile.Text = "&Risikoprofil"
        '
        'ComboBoxHomeCountyCode
        '
        Me.ComboBoxHomeCountyCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxHomeCountyCode.BackColor = System.Drawing.Color.White
        Me.ComboBoxHomeCountyCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHomeCountyCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxHomeCountyCode.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxHomeCountyCode.Location = New System.Drawing.Point(121, 74)
        Me.ComboBoxHomeCountyCode.MaxDropDownItems = 25
        Me.ComboBoxHomeCountyCode.Name = "ComboBoxHomeCountyCode"
        Me.ComboBoxHomeCountyCode.Size = New System.Drawing.Size(356, 21)
        Me.ComboBoxHomeCountyCode.TabIndex = 12
        '
        'LabelHomeCountyCode
        '
        Me.LabelHomeCountyCode.AutoSize = True
        Me.LabelHomeCountyCode.BackColor = System.Drawing.Color.Transparent
        Me.LabelHomeCountyCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelHomeCountyCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelHomeCountyCode.Location = New System.Drawing.Point(8, 77)
        Me.LabelHomeCountyCode.Name = "LabelHomeCountyCode"
        Me.LabelHomeCountyCode.Size = New System.Drawing.Size(110, 13)
        Me.LabelHomeCountyCode.TabIndex = 11
        Me.LabelHomeCountyCode.Text = "&Bopælskommune"
        '
        'ControlClinicSelectorClinic
        '
        Me.ControlClinicSelectorClinic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ControlClinicSelectorClinic.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ControlClinicSelectorClinic.Clinic = Nothing
        Me.ControlClinicSelectorClinic.ClinicId = New Integer?()
        Me.ControlClinicSelectorClinic.Location = New System.Drawing.Point(121, 52)
        Me.ControlClinicSelectorClinic.Name = "ControlClinicSelectorClinic"
        Me.ControlClinicSelectorClinic.Size = New System.Drawing.Size(388, 22)
        Me.ControlClinicSelectorClinic.TabIndex = 10
        '
        'TextBoxAgeTo
        '
        Me.TextBoxAgeTo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAgeTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxAgeTo.Location = New System.Drawing.Point(230, 30)
        Me.TextBoxAgeTo.MaxLength = 10
        Me.TextBoxAgeTo.Name = "TextBoxAgeTo"
        Me.TextBoxAgeTo.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxAgeTo.TabIndex = 6
        '
        'LabelAgeTo
        '
        Me.LabelAgeTo.AutoSize = True
        Me.LabelAgeTo.BackColor = System.Drawing.Color.Transparent
        Me.LabelAgeTo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAgeTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAgeTo.Location = New System.Drawing.Point(208, 32)
        Me.LabelAgeTo.Name = "LabelAgeTo"
        Me.LabelAgeTo.Size = New System.Drawing.Size(20, 13)
        Me.LabelAgeTo.TabIndex = 5
        Me.LabelAgeTo.Text = "Til"
        '
        'TextClass
        '
        Me.TextClass.BackColor = System.Drawing.Color.White
        Me.TextClass.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextClass.ForeColor = System.Drawing.Color.Black
        Me.TextClass.Location = New System.Drawing.Point(121, 7)
        Me.TextClass.MaxLength = 50
        Me.TextClass.Name = "TextClass"
        Me.TextClass.Size = New System.Drawing.Size(279, 20)
        Me.TextClass.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Fødselsdato"
        '
        'LabelClass
        '
        Me.LabelClass.AutoSize = True
        Me.LabelClass.BackColor = System.Drawing.Color.Transparent
        Me.LabelClass.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelClass.Location = New System.Drawing.Point(8, 10)
        Me.LabelClass.Name = "LabelClass"
        Me.LabelClass.Size = New System.Drawing.Size(44, 13)
        Me.LabelClass.TabIndex = 0
        Me.LabelClass.Text = "Klasse"
        '
        'TextBoxAgeFrom
        '
        Me.TextBoxAgeFrom.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAgeFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxAgeFrom.Location = New System.Drawing.Point(121, 30)
        Me.TextBoxAgeFrom.MaxLength = 10
        Me.TextBoxAgeFrom.Name = "TextBoxAgeFrom"
        Me.TextBoxAgeFrom.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxAgeFrom.TabIndex = 4
        '
        'LabelAgeFrom
        '
        Me.LabelAgeFrom.AutoSize = True
        Me.LabelAgeFrom.BackColor = System.Drawing.Color.Transparent
        Me.LabelAgeFrom.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAgeFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAgeFrom.Location = New System.Drawing.Point(91, 32)
        Me.LabelAgeFrom.Name = "LabelAgeFrom"
        Me.LabelAgeFrom.Size = New System.Drawing.Size(25, 13)
        Me.LabelAgeFrom.TabIndex = 3
        Me.LabelAgeFrom.Text = "Fra"
        '
        'LabelClinic
        '
        Me.LabelClinic.AutoSize = True
        Me.LabelClinic.BackColor = System.Drawing.Color.Transparent
        Me.LabelClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelClinic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelClinic.Location = New System.Drawing.Point(8, 56)
        Me.LabelClinic.Name = "LabelClinic"
        Me.LabelClinic.Size = New System.Drawing.Size(38, 13)
        Me.LabelClinic.TabIndex = 9
        Me.LabelClinic.Text = "&Klinik"
        '
        'TabPageDentist
        '
        Me.TabPageDentist.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageDentist.Controls.Add(Me.ComboBoxDentist)
        Me.TabPageDentist.Controls.Add(Me.Label4)
        Me.TabPageDentist.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDentist.Name = "TabPageDentist"
        Me.TabPageDentist.Size = New System.Drawing.Size(511, 97)
        Me.TabPageDentist.TabIndex = 2
        Me.TabPageDentist.Text = "Be&handler"
        Me.TabPageDentist.Visible = False
        '
        'ComboBoxDentist
        '
        Me.ComboBoxDentist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxDentist.BackColor = System.Drawing.Color.White
        Me.ComboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDentist.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDentist.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxDentist.Location = New System.Drawing.Point(79, 5)
        Me.ComboBoxDentist.MaxDropDownItems = 25
        Me.ComboBoxDentist.Name = "ComboBoxDentist"
        Me.ComboBoxDentist.Size = New System.Drawing.Size(423, 21)
        Me.ComboBoxDentist.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Behandler"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.ComboBoxBookingCategory)
        Me.TabPage5.Controls.Add(Me.DateTimePickerWithoutBookingsAfterDate)
        Me.TabPage5.Controls.Add(Me.ComboBoxBookingType)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.CheckBoxWithoutBookings)
        Me.TabPage5.Controls.Add(Me.CheckBoxBookingType)
        Me.TabPage5.Controls.Add(Me.CheckBoxBookingTypeCategory)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(511, 97)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Af&taler"
        Me.TabPage5.Visible = False
        '
        'ComboBoxBookingCategory
        '
        Me.ComboBoxBookingCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxBookingCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBookingCategory.Enabled = False
        Me.ComboBoxBookingCategory.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxBookingCategory.Location = New System.Drawing.Point(204, 47)
        Me.ComboBoxBookingCategory.MaxDropDownItems = 25
        Me.ComboBoxBookingCategory.Name = "ComboBoxBookingCategory"
        Me.ComboBoxBookingCategory.Size = New System.Drawing.Size(294, 21)
        Me.ComboBoxBookingCategory.TabIndex = 4
        '
        'DateTimePickerWithoutBookingsAfterDate
        '
        Me.DateTimePickerWithoutBookingsAfterDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePickerWithoutBookingsAfterDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerWithoutBookingsAfterDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerWithoutBookingsAfterDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerWithoutBookingsAfterDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerWithoutBookingsAfterDate.CustomFormat = "HH:mm (d.M.yyyy)"
        Me.DateTimePickerWithoutBookingsAfterDate.Location = New System.Drawing.Point(268, 5)
        Me.DateTimePickerWithoutBookingsAfterDate.Name = "DateTimePickerWithoutBookingsAfterDate"
        Me.DateTimePickerWithoutBookingsAfterDate.Size = New System.Drawing.Size(230, 20)
        Me.DateTimePickerWithoutBookingsAfterDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Normal
        Me.DateTimePickerWithoutBookingsAfterDate.TabIndex = 1
        '
        'ComboBoxBookingType
        '
        Me.ComboBoxBookingType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxBookingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBookingType.Enabled = False
        Me.ComboBoxBookingType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxBookingType.Location = New System.Drawing.Point(204, 73)
        Me.ComboBoxBookingType.MaxDropDownItems = 25
        Me.ComboBoxBookingType.Name = "ComboBoxBookingType"
        Me.ComboBoxBookingType.Size = New System.Drawing.Size(294, 21)
        Me.ComboBoxBookingType.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(8, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(352, 14)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Find kun patienter der mangler aftaler indenfor:"
        '
        'CheckBoxWithoutBookings
        '
        Me.CheckBoxWithoutBookings.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWithoutBookings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxWithoutBookings.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxWithoutBookings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxWithoutBookings.Location = New System.Drawing.Point(8, 7)
        Me.CheckBoxWithoutBookings.Name = "CheckBoxWithoutBookings"
        Me.CheckBoxWithoutBookings.Size = New System.Drawing.Size(216, 18)
        Me.CheckBoxWithoutBookings.TabIndex = 0
        Me.CheckBoxWithoutBookings.Text = "Kun patienter uden aftaler efter"
        Me.CheckBoxWithoutBookings.UseVisualStyleBackColor = False
        '
        'CheckBoxBookingType
        '
        Me.CheckBoxBookingType.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxBookingType.Enabled = False
        Me.CheckBoxBookingType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBookingType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxBookingType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxBookingType.Location = New System.Drawing.Point(8, 73)
        Me.CheckBoxBookingType.Name = "CheckBoxBookingType"
        Me.CheckBoxBookingType.Size = New System.Drawing.Size(88, 18)
        Me.CheckBoxBookingType.TabIndex = 5
        Me.CheckBoxBookingType.Text = "Aftaletypen"
        Me.CheckBoxBookingType.UseVisualStyleBackColor = False
        '
        'CheckBoxBookingTypeCategory
        '
        Me.CheckBoxBookingTypeCategory.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxBookingTypeCategory.Enabled = False
        Me.CheckBoxBookingTypeCategory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBookingTypeCategory.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxBookingTypeCategory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxBookingTypeCategory.Location = New System.Drawing.Point(8, 47)
        Me.CheckBoxBookingTypeCategory.Name = "CheckBoxBookingTypeCategory"
        Me.CheckBoxBookingTypeCategory.Size = New System.Drawing.Size(88, 18)
        Me.CheckBoxBookingTypeCategory.TabIndex = 3
        Me.CheckBoxBookingTypeCategory.Text = "Kategorien"
        Me.CheckBoxBookingTypeCategory.UseVisualStyleBackColor = False
        '
        'TabPageAddress
        '
        Me.TabPageAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageAddress.Controls.Add(Me.TextBoxEmail)
        Me.TabPageAddress.Controls.Add(Me.TextBoxPhone)
        Me.TabPageAddress.Controls.Add(Me.Label8)
        Me.TabPageAddress.Controls.Add(Me.Label7)
        Me.TabPageAddress.Controls.Add(Me.TextBoxZipCode)
        Me.TabPageAddress.Controls.Add(Me.Label6)
        Me.TabPageAddress.Controls.Add(Me.TextBoxAddress)
        Me.TabPageAddress.Controls.Add(Me.LabelAddress)
        Me.TabPageAddress.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAddress.Name = "TabPageAddress"
        Me.TabPageAddress.Size = New System.Drawing.Size(511, 97)
        Me.TabPageAddress.TabIndex = 3
        Me.TabPageAddress.Text = "Ad&resse"
        Me.TabPageAddress.Visible = False
        '
        'TextBoxEmail
        '
        Me.TextBoxEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxEmail.BackColor = System.Drawing.Color.White
        Me.TextBoxEmail.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxEmail.ForeColor = System.Drawing.Color.Black
        Me.TextBoxEmail.Location = New System.Drawing.Point(72, 74)
        Me.TextBoxEmail.Name = "TextBoxEmail"
        Me.TextBoxEmail.Size = New System.Drawing.Size(430, 20)
        Me.TextBoxEmail.TabIndex = 13
        '
        'TextBoxPhone
        '
        Me.TextBoxPhone.BackColor = System.Drawing.Color.White
        Me.TextBoxPhone.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPhone.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPhone.Location = New System.Drawing.Point(72, 52)
        Me.TextBoxPhone.Name = "TextBoxPhone"
        Me.TextBoxPhone.Size = New System.Drawing.Size(96, 20)
        Me.TextBoxPhone.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(8, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Email"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Telefonnr"
        '
        'TextBoxZipCode
        '
        Me.TextBoxZipCode.BackColor = System.Drawing.Color.White
        Me.TextBoxZipCode.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxZipCode.ForeColor = System.Drawing.Color.Black
        Me.TextBoxZipCode.Location = New System.Drawing.Point(72, 30)
        Me.TextBoxZipCode.Name = "TextBoxZipCode"
        Me.TextBoxZipCode.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxZipCode.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Postnr."
        '
        'TextBoxAddress
        '
        Me.TextBoxAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAddress.BackColor = System.Drawing.Color.White
        Me.TextBoxAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAddress.ForeColor = System.Drawing.Color.Black
        Me.TextBoxAddress.Location = New System.Drawing.Point(72, 7)
        Me.TextBoxAddress.Name = "TextBoxAddress"
        Me.TextBoxAddress.Size = New System.Drawing.Size(430, 20)
        Me.TextBoxAddress.TabIndex = 7
        '
        'LabelAddress
        '
        Me.LabelAddress.AutoSize = True
        Me.LabelAddress.BackColor = System.Drawing.Color.Transparent
        Me.LabelAddress.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelAddress.Location = New System.Drawing.Point(8, 7)
        Me.LabelAddress.Name = "LabelAddress"
        Me.LabelAddress.Size = New System.Drawing.Size(53, 13)
        Me.LabelAddress.TabIndex = 6
        Me.LabelAddress.Text = "Adresse"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.TextBoxInstitut)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.CleverComboSchool)
        Me.TabPage2.Controls.Add(Me.LabelSchool)
        Me.TabPage2.Controls.Add(Me.CheckClinicLocked)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(511, 97)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tilh&ør"
        Me.TabPage2.Visible = False
        '
        'TextBoxInstitut
        '
        Me.TextBoxInstitut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxInstitut.BackColor = System.Drawing.Color.White
        Me.TextBoxInstitut.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxInstitut.ForeColor = System.Drawing.Color.Black
        Me.TextBoxInstitut.Location = New System.Drawing.Point(88, 30)
        Me.TextBoxInstitut.Name = "TextBoxInstitut"
        Me.TextBoxInstitut.Size = New System.Drawing.Size(414, 20)
        Me.TextBoxInstitut.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Institution"
        '
        'CleverComboSchool
        '
        Me.CleverComboSchool.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CleverComboSchool.BackColor = System.Drawing.Color.White
        Me.CleverComboSchool.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CleverComboSchool.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CleverComboSchool.ForeColor = System.Drawing.Color.Black
        Me.CleverComboSchool.Location = New System.Drawing.Point(88, 7)
        Me.CleverComboSchool.MaxDropDownItems = 25
        Me.CleverComboSchool.Name = "CleverComboSchool"
        Me.CleverComboSchool.Size = New System.Drawing.Size(414, 21)
        Me.CleverComboSchool.TabIndex = 1
        '
        'LabelSchool
        '
        Me.LabelSchool.AutoSize = True
        Me.LabelSchool.BackColor = System.Drawing.Color.Transparent
        Me.LabelSchool.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelSchool.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelSchool.Location = New System.Drawing.Point(16, 10)
        Me.LabelSchool.Name = "LabelSchool"
        Me.LabelSchool.Size = New System.Drawing.Size(39, 13)
        Me.LabelSchool.TabIndex = 7
        Me.LabelSchool.Text = "Skole"
        '
        'CheckClinicLocked
        '
        Me.CheckClinicLocked.BackColor = System.Drawing.Color.Transparent
        Me.CheckClinicLocked.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckClinicLocked.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckClinicLocked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckClinicLocked.Location = New System.Drawing.Point(16, 59)
        Me.CheckClinicLocked.Name = "CheckClinicLocked"
        Me.CheckClinicLocked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckClinicLocked.Size = New System.Drawing.Size(112, 16)
        Me.CheckClinicLocked.TabIndex = 3
        Me.CheckClinicLocked.Text = "Låst stamklinik"
        Me.CheckClinicLocked.UseVisualStyleBackColor = False
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.ComboBoxJournalSearch)
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Controls.Add(Me.ButtonJournalSearch)
        Me.TabPage6.Controls.Add(Me.TextBoxJournalSearch)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.ComboBoxOrtoStatus)
        Me.TabPage6.Controls.Add(Me.LabelOrtoStatus)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(511, 97)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "&Journal"
        Me.TabPage6.Visible = False
        '
        'ComboBoxJournalSearch
        '
        Me.ComboBoxJournalSearch.BackColor = System.Drawing.Color.White
        Me.ComboBoxJournalSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxJournalSearch.Enabled = False
        Me.ComboBoxJournalSearch.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxJournalSearch.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxJournalSearch.Location = New System.Drawing.Point(104, 69)
        Me.ComboBoxJournalSearch.MaxDropDownItems = 25
        Me.ComboBoxJournalSearch.Name = "ComboBoxJournalSearch"
        Me.ComboBoxJournalSearch.Size = New System.Drawing.Size(224, 21)
        Me.ComboBoxJournalSearch.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Enabled = False
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(48, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Status"
        '
        'ButtonJournalSearch
        '
        Me.ButtonJournalSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonJournalSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonJournalSearch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonJournalSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonJournalSearch.Location = New System.Drawing.Point(438, 39)
        Me.ButtonJournalSearch.Name = "ButtonJournalSearch"
        Me.ButtonJournalSearch.Size = New System.Drawing.Size(56, 20)
        Me.ButtonJournalSearch.TabIndex = 12
        Me.ButtonJournalSearch.Text = "&Begreb"
        Me.ButtonJournalSearch.UseVisualStyleBackColor = False
        '
        'TextBoxJournalSearch
        '
        Me.TextBoxJournalSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxJournalSearch.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxJournalSearch.ForeColor = System.Drawing.Color.Black
        Me.TextBoxJournalSearch.Location = New System.Drawing.Point(104, 40)
        Me.TextBoxJournalSearch.MaxLength = 11
        Me.TextBoxJournalSearch.Name = "TextBoxJournalSearch"
        Me.TextBoxJournalSearch.ReadOnly = True
        Me.TextBoxJournalSearch.Size = New System.Drawing.Size(326, 20)
        Me.TextBoxJournalSearch.TabIndex = 11
        Me.TextBoxJournalSearch.Text = "Ikke valgt"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Enabled = False
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(8, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Journalbegreb"
        '
        'ComboBoxOrtoStatus
        '
        Me.ComboBoxOrtoStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxOrtoStatus.BackColor = System.Drawing.Color.White
        Me.ComboBoxOrtoStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOrtoStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxOrtoStatus.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxOrtoStatus.Location = New System.Drawing.Point(104, 6)
        Me.ComboBoxOrtoStatus.MaxDropDownItems = 25
        Me.ComboBoxOrtoStatus.Name = "ComboBoxOrtoStatus"
        Me.ComboBoxOrtoStatus.Size = New System.Drawing.Size(390, 21)
        Me.ComboBoxOrtoStatus.TabIndex = 8
        '
        'LabelOrtoStatus
        '
        Me.LabelOrtoStatus.AutoSize = True
        Me.LabelOrtoStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelOrtoStatus.Enabled = False
        Me.LabelOrtoStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelOrtoStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelOrtoStatus.Location = New System.Drawing.Point(12, 7)
        Me.LabelOrtoStatus.Name = "LabelOrtoStatus"
        Me.LabelOrtoStatus.Size = New System.Drawing.Size(70, 13)
        Me.LabelOrtoStatus.TabIndex = 9
        Me.LabelOrtoStatus.Text = "Orto status"
        '
        'ComboBoxPatientStatus
        '
        Me.ComboBoxPatientStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxPatientStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPatientStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxPatientStatus.Location = New System.Drawing.Point(106, 97)
        Me.ComboBoxPatientStatus.MaxDropDownItems = 25
        Me.ComboBoxPatientStatus.Name = "ComboBoxPatientStatus"
        Me.ComboBoxPatientStatus.Size = New System.Drawing.Size(254, 21)
        Me.ComboBoxPatientStatus.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(2, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Patient status"
        '
        'TextPatientLastName
        '
        Me.TextPatientLastName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientLastName.BackColor = System.Drawing.Color.White
        Me.TextPatientLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientLastName.ForeColor = System.Drawing.Color.Black
        Me.TextPatientLastName.Location = New System.Drawing.Point(106, 73)
        Me.TextPatientLastName.Name = "TextPatientLastName"
        Me.TextPatientLastName.Size = New System.Drawing.Size(413, 20)
        Me.TextPatientLastName.TabIndex = 5
        '
        'LabelLastName
        '
        Me.LabelLastName.AutoSize = True
        Me.LabelLastName.BackColor = System.Drawing.Color.Transparent
        Me.LabelLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelLastName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelLastName.Location = New System.Drawing.Point(2, 76)
        Me.LabelLastName.Name = "LabelLastName"
        Me.LabelLastName.Size = New System.Drawing.Size(105, 13)
        Me.LabelLastName.TabIndex = 4
        Me.LabelLastName.Text = "Patient efternavn"
        '
        'ButtonNewSearch
        '
        Me.ButtonNewSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNewSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNewSearch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNewSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNewSearch.Location = New System.Drawing.Point(428, 98)
        Me.ButtonNewSearch.Name = "ButtonNewSearch"
        Me.ButtonNewSearch.Size = New System.Drawing.Size(91, 20)
        Me.ButtonNewSearch.TabIndex = 9
        Me.ButtonNewSearch.Text = "N&y søgning"
        Me.ButtonNewSearch.UseVisualStyleBackColor = False
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSearch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSearch.Location = New System.Drawing.Point(368, 98)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(56, 20)
        Me.ButtonSearch.TabIndex = 8
        Me.ButtonSearch.Text = "&Søg"
        Me.ButtonSearch.UseVisualStyleBackColor = False
        '
        'TextPatientCPR
        '
        Me.TextPatientCPR.BackColor = System.Drawing.Color.White
        Me.TextPatientCPR.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientCPR.ForeColor = System.Drawing.Color.Black
        Me.TextPatientCPR.Location = New System.Drawing.Point(106, 23)
        Me.TextPatientCPR.MaxLength = 11
        Me.TextPatientCPR.Name = "TextPatientCPR"
        Me.TextPatientCPR.Size = New System.Drawing.Size(80, 20)
        Me.TextPatientCPR.TabIndex = 1
        '
        'TextPatientName
        '
        Me.TextPatientName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextPatientName.BackColor = System.Drawing.Color.White
        Me.TextPatientName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextPatientName.ForeColor = System.Drawing.Color.Black
        Me.TextPatientName.Location = New System.Drawing.Point(106, 47)
        Me.TextPatientName.Name = "TextPatientName"
        Me.TextPatientName.Size = New System.Drawing.Size(413, 20)
        Me.TextPatientName.TabIndex = 3
        '
        'LabelPatientCpr
        '
        Me.LabelPatientCpr.AutoSize = True
        Me.LabelPatientCpr.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientCpr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatientCpr.Location = New System.Drawing.Point(2, 26)
        Me.LabelPatientCpr.Name = "LabelPatientCpr"
        Me.LabelPatientCpr.Size = New System.Drawing.Size(92, 13)
        Me.LabelPatientCpr.TabIndex = 0
        Me.LabelPatientCpr.Text = "Patient &CPR nr."
        '
        'LabelPatientName
        '
        Me.LabelPatientName.AutoSize = True
        Me.LabelPatientName.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatientName.Location = New System.Drawing.Point(2, 50)
        Me.LabelPatientName.Name = "LabelPatientName"
        Me.LabelPatientName.Size = New System.Drawing.Size(94, 13)
        Me.LabelPatientName.TabIndex = 2
        Me.LabelPatientName.Text = "Patient forn&avn"
        '
        'ctrlFindPatients
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PanelMain)
        Me.Name = "ctrlFindPatients"
        Me.Size = New System.Drawing.Size(527, 660)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelButtons.ResumeLayout(False)
        Me.GroupBoxSearchContext.ResumeLayout(False)
        Me.GroupSearchParam.ResumeLayout(False)
        Me.GroupSearchParam.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageBasis.ResumeLayout(False)
        Me.TabPageBasis.PerformLayout()
        Me.TabPageDentist.ResumeLayout(False)
        Me.TabPageDentist.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPageAddress.ResumeLayout(False)
        Me.TabPageAddress.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
