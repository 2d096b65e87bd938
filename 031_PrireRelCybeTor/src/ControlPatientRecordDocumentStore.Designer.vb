Partial Class ControlPatientRecordDocumentStore
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer


    Friend WithEvents LabelTitleLeft As System.Windows.Forms.Label
    Friend WithEvents ListView1 As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeaderName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderDescriptrion As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderCreated As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderCreatedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderStatusChanged As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderStatusChangedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuDocumentStore As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCreate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemApprove As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHide As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemRecover As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBoxShowDeletedFiles As PrireRel.Controls.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelTitleLeft = New System.Windows.Forms.Label()
        Me.ListView1 = New PrireRel.Controls.ListView()
        Me.ColumnHeaderName = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderType = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderDescriptrion = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderCreated = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderCreatedBy = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderStatus = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderStatusChanged = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderStatusChangedBy = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuDocumentStore = New System.Windows.Forms.ContextMenu()
        Me.MenuItemOpen = New System.Windows.Forms.MenuItem()
        Me.MenuItemCreate = New System.Windows.Forms.MenuItem()
        Me.MenuItemEdit = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItemApprove = New System.Windows.Forms.MenuItem()
        Me.MenuItemHide = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItemDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItemRecover = New System.Windows.Forms.MenuItem()
        Me.CheckBoxShowDeletedFiles = New PrireRel.Controls.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelTitleLeft
        '
        Me.LabelTitleLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelTitleLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitleLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelTitleLeft.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTitleLeft.ForeColor = System.Drawing.Color.White
        Me.LabelTitleLeft.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitleLeft.Name = "LabelTitleLeft"
        Me.LabelTitleLeft.Size = New System.Drawing.Size(896, 16)
        Me.LabelTitleLeft.TabIndex = 55
        Me.LabelTitleLeft.Text = "DOKUMENTER"
        Me.LabelTitleLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.AllowColumnToggling = True
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderName, Me.ColumnHeaderType, Me.ColumnHeaderDescriptrion, Me.ColumnHeaderCreated, Me.ColumnHeaderCreatedBy, Me.ColumnHeaderStatus, Me.ColumnHeaderStatusChanged, Me.ColumnHeaderStatusChangedBy})
        Me.ListView1.ConfigName = ""
        Me.ListView1.ContextMenu = Me.ContextMenuDocumentStore
        Me.ListView1.DataList = Nothing
        Me.ListView1.ListViewFormat = Nothing
        Me.ListView1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 16)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(896, 152)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.StatusMessageHandler = Nothing
        Me.ListView1.TabIndex = 56
        Me.ListView1.UseColoredList = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderName
        '
        Me.ColumnHeaderName.Text = "Dokument navn"
        Me.ColumnHeaderName.Width = 177
        '
        'ColumnHeaderType
        '
        Me.ColumnHeaderType.Text = "Dokument type"
        Me.ColumnHeaderType.Width = 118
        '
        'ColumnHeaderDescriptrion
        '
        Me.ColumnHeaderDescriptrion.Text = "Beskrivelse"
        Me.ColumnHeaderDescriptrion.Width = 116
        '
        'ColumnHeaderCreated
        '
        Me.ColumnHeaderCreated.Text = "Oprettet"
        Me.ColumnHeaderCreated.Width = 90
        '
        'ColumnHeaderCreatedBy
        '
        Me.ColumnHeaderCreatedBy.Text = "Oprettet af"
        Me.ColumnHeaderCreatedBy.Width = 100
        '
        'ColumnHeaderStatus
        '
        Me.ColumnHeaderStatus.Text = "Status"
        Me.ColumnHeaderStatus.Width = 76
        '
        'ColumnHeaderStatusChanged
        '
        Me.ColumnHeaderStatusChanged.Text = "Status ændret"
        Me.ColumnHeaderStatusChanged.Width = 115
        '
        'ColumnHeaderStatusChangedBy
        '
        Me.ColumnHeaderStatusChangedBy.Text = "Status ændret af"
        Me.ColumnHeaderStatusChangedBy.Width = 103
        '
        'ContextMenuDocumentStore
        '
        Me.ContextMenuDocumentStore.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemOpen, Me.MenuItemCreate, Me.MenuItemEdit, Me.MenuItem2, Me.MenuItemApprove, Me.MenuItemHide, Me.MenuItem5, Me.MenuItemDelete, Me.MenuItemRecover})
        '
        'MenuItemOpen
        '
        Me.MenuItemOpen.Index = 0
        Me.MenuItemOpen.Text = "Åbn"
        '
        'MenuItemCreate
        '
        Me.MenuItemCreate.Index = 1
        Me.MenuItemCreate.Shortcut = System.Windows.Forms.Shortcut.Ins
        Me.MenuItemCreate.ShowShortcut = False
        Me.MenuItemCreate.Text = "Opret"
        '
        'MenuItemEdit
        '
        Me.MenuItemEdit.Index = 2
        Me.MenuItemEdit.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.MenuItemEdit.ShowShortcut = False
        Me.MenuItemEdit.Text = "Rediger info"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'MenuItemApprove
        '
        Me.MenuItemApprove.Index = 4
        Me.MenuItemApprove.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.MenuItemApprove.ShowShortcut = False
        Me.MenuItemApprove.Text = "Godkend"
        '
        'MenuItemHide
        '
        Me.MenuItemHide.Index = 5
        Me.MenuItemHide.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.MenuItemHide.ShowShortcut = False
        Me.MenuItemHide.Text = "Beskyt"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Text = "-"
        '
        'MenuItemDelete
        '
        Me.MenuItemDelete.Index = 7
        Me.MenuItemDelete.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.MenuItemDelete.ShowShortcut = False
        Me.MenuItemDelete.Text = "Slet"
        '
        'MenuItemRecover
        '
        Me.MenuItemRecover.Index = 8
        Me.MenuItemRecover.Shortcut = System.Windows.Forms.Shortcut.CtrlIns
        Me.MenuItemRecover.ShowShortcut = False
        Me.MenuItemRecover.Text = "Gendan"
        '
        'CheckBoxShowDeletedFiles
        '
        Me.CheckBoxShowDeletedFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxShowDeletedFiles.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowDeletedFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowDeletedFiles.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowDeletedFiles.Location = New System.Drawing.Point(736, 168)
        Me.CheckBoxShowDeletedFiles.Name = "CheckBoxShowDeletedFiles"
        Me.CheckBoxShowDeletedFiles.Size = New System.Drawing.Size(160, 18)
        Me.CheckBoxShowDeletedFiles.TabIndex = 58
        Me.CheckBoxShowDeletedFiles.Text = "Vis slettede dokumenter"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(88, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(776, 32)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "NOT IN USE: DOCUMENTSTORE UIP IS USED!"
        Me.Label1.Visible = False
        '
        'ControlPatientRecordDocumentStore
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBoxShowDeletedFiles)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.LabelTitleLeft)
        Me.Name = "ControlPatientRecordDocumentStore"
        Me.Size = New System.Drawing.Size(896, 192)
        Me.ResumeLayout(False)

    End Sub
End Class
