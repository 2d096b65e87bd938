<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientRecordEvents
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ColumnHeaderDateCreated As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ListView1 As PrireRel.Controls.ListView
    Friend WithEvents ColumnState As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderEventType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnUserName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnDateUpdated As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderClinic As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnArchived As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBarPatientEvents As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarPatientEventsButtonShow As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemPatientEventsShowAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPatientEventsShowNew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPatientEventsShowArchived As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarPatientEventsButtonArchive As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarPatientEventsButtonUnArchive As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenuPatientEventsButtonShow As System.Windows.Forms.ContextMenu
    Friend WithEvents ImageListToolBarPatientRelation As System.Windows.Forms.ImageList
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlPatientRecordEvents))
        Me.ListView1 = New PrireRel.Controls.ListView
        Me.ColumnState = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderEventType = New System.Windows.Forms.ColumnHeader
        Me.ColumnUserName = New System.Windows.Forms.ColumnHeader
        Me.ColumnDateUpdated = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderClinic = New System.Windows.Forms.ColumnHeader
        Me.ColumnArchived = New System.Windows.Forms.ColumnHeader
        Me.ToolBarPatientEvents = New System.Windows.Forms.ToolBar
        Me.ToolBarPatientEventsButtonShow = New System.Windows.Forms.ToolBarButton
        Me.ContextMenuPatientEventsButtonShow = New System.Windows.Forms.ContextMenu
        Me.MenuItemPatientEventsShowAll = New System.Windows.Forms.MenuItem
        Me.MenuItemPatientEventsShowNew = New System.Windows.Forms.MenuItem
        Me.MenuItemPatientEventsShowArchived = New System.Windows.Forms.MenuItem
        Me.ToolBarPatientEventsButtonArchive = New System.Windows.Forms.ToolBarButton
        Me.ToolBarPatientEventsButtonUnArchive = New System.Windows.Forms.ToolBarButton
        Me.ImageListToolBarPatientRelation = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.ColumnHeaderDateCreated = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.AllowColumnToggling = False
        Me.ListView1.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListView1.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.CheckChangeOnDoubleClick = True
        Me.ListView1.CheckedDataObjects = CType(resources.GetObject("ListView1.CheckedDataObjects"), System.Collections.ArrayList)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnState, Me.ColumnHeaderEventType, Me.ColumnUserName, Me.ColumnDateUpdated, Me.ColumnHeaderDateCreated, Me.ColumnHeaderClinic, Me.ColumnArchived})
        Me.ListView1.ConfigName = ""
        Me.ListView1.DataList = Nothing
        Me.ListView1.DefaultSortedColumnIndex = 0
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.EnableSearch = False
        Me.ListView1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.LabelEdit = True
        Me.ListView1.ListViewFormat = Nothing
        Me.ListView1.Location = New System.Drawing.Point(0, 44)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.SelectedDataObject = Nothing
        Me.ListView1.SelectedDataObjects = CType(resources.GetObject("ListView1.SelectedDataObjects"), System.Collections.ArrayList)
        Me.ListView1.Size = New System.Drawing.Size(918, 196)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.StatusMessageHandler = Nothing
        Me.ListView1.TabIndex = 18
        Me.ListView1.UseColoredList = False
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnState
        '
        Me.ColumnState.Text = "Status"
        Me.ColumnState.Width = 200
        '
        'ColumnHeaderEventType
        '
        Me.ColumnHeaderEventType.Text = "Type"
        Me.ColumnHeaderEventType.Width = 132
        '
        'ColumnUserName
        '
        Me.ColumnUserName.Text = "Opdateret af"
        Me.ColumnUserName.Width = 140
        '
        'ColumnDateUpdated
        '
        Me.ColumnDateUpdated.DisplayIndex = 4
        Me.ColumnDateUpdated.Text = "Ændret"
        Me.ColumnDateUpdated.Width = 144
        '
        'ColumnHeaderClinic
        '
        Me.ColumnHeaderClinic.Text = "Klinik"
        Me.ColumnHeaderClinic.Width = 100
        '
        'ColumnArchived
        '
        Me.ColumnArchived.Text = "Afviklet"
        Me.ColumnArchived.Width = 50
        '
        'ToolBarPatientEvents
        '
        Me.ToolBarPatientEvents.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBarPatientEvents.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarPatientEventsButtonShow, Me.ToolBarPatientEventsButtonArchive, Me.ToolBarPatientEventsButtonUnArchive})
        Me.ToolBarPatientEvents.ButtonSize = New System.Drawing.Size(80, 20)
        Me.ToolBarPatientEvents.DropDownArrows = True
        Me.ToolBarPatientEvents.ImageList = Me.ImageListToolBarPatientRelation
        Me.ToolBarPatientEvents.Location = New System.Drawing.Point(0, 16)
        Me.ToolBarPatientEvents.Name = "ToolBarPatientEvents"
        Me.ToolBarPatientEvents.ShowToolTips = True
        Me.ToolBarPatientEvents.Size = New System.Drawing.Size(918, 28)
        Me.ToolBarPatientEvents.TabIndex = 19
        Me.ToolBarPatientEvents.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarPatientEventsButtonShow
        '
        Me.ToolBarPatientEventsButtonShow.DropDownMenu = Me.ContextMenuPatientEventsButtonShow
        Me.ToolBarPatientEventsButtonShow.ImageIndex = 3
        Me.ToolBarPatientEventsButtonShow.Name = "ToolBarPatientEventsButtonShow"
        Me.ToolBarPatientEventsButtonShow.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarPatientEventsButtonShow.Text = "Vis alle"
        Me.ToolBarPatientEventsButtonShow.ToolTipText = "Vis"
        '
        'ContextMenuPatientEventsButtonShow
        '
        Me.ContextMenuPatientEventsButtonShow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemPatientEventsShowAll, Me.MenuItemPatientEventsShowNew, Me.MenuItemPatientEventsShowArchived})
        '
        'MenuItemPatientEventsShowAll
        '
        Me.MenuItemPatientEventsShowAll.Checked = True
        Me.MenuItemPatientEventsShowAll.Index = 0
        Me.MenuItemPatientEventsShowAll.Text = "Alle"
        '
        'MenuItemPatientEventsShowNew
        '
        Me.MenuItemPatientEventsShowNew.Index = 1
        Me.MenuItemPatientEventsShowNew.Text = "Nye"
        '
        'MenuItemPatientEventsShowArchived
        '
        Me.MenuItemPatientEventsShowArchived.Index = 2
        Me.MenuItemPatientEventsShowArchived.Text = "Afviklede"
        '
        'ToolBarPatientEventsButtonArchive
        '
        Me.ToolBarPatientEventsButtonArchive.ImageIndex = 1
        Me.ToolBarPatientEventsButtonArchive.Name = "ToolBarPatientEventsButtonArchive"
        Me.ToolBarPatientEventsButtonArchive.Text = "Afvikl"
        Me.ToolBarPatientEventsButtonArchive.ToolTipText = "Afvikl valgte hændelser"
        '
        'ToolBarPatientEventsButtonUnArchive
        '
        Me.ToolBarPatientEventsButtonUnArchive.ImageIndex = 1
        Me.ToolBarPatientEventsButtonUnArchive.Name = "ToolBarPatientEventsButtonUnArchive"
        Me.ToolBarPatientEventsButtonUnArchive.Text = "Genindsæt"
        Me.ToolBarPatientEventsButtonUnArchive.ToolTipText = "Genindsæt valgte hændelser"
        '
        'ImageListToolBarPatientRelation
        '
        Me.ImageListToolBarPatientRelation.ImageStream = CType(resources.GetObject("ImageListToolBarPatientRelation.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListToolBarPatientRelation.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListToolBarPatientRelation.Images.SetKeyName(0, "")
        Me.ImageListToolBarPatientRelation.Images.SetKeyName(1, "")
        Me.ImageListToolBarPatientRelation.Images.SetKeyName(2, "")
        Me.ImageListToolBarPatientRelation.Images.SetKeyName(3, "")
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTitle.ForeColor = System.Drawing.Color.White
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(918, 16)
        Me.LabelTitle.TabIndex = 20
        Me.LabelTitle.Text = "HÆNDELSER"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ColumnHeaderDateCreated
        '
        Me.ColumnHeaderDateCreated.DisplayIndex = 3
        Me.ColumnHeaderDateCreated.Text = "Oprettet"
        Me.ColumnHeaderDateCreated.Width = 149
        '
        'ControlPatientRecordEvents
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.ToolBarPatientEvents)
        Me.Controls.Add(Me.LabelTitle)
        Me.Name = "ControlPatientRecordEvents"
        Me.Size = New System.Drawing.Size(918, 240)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
