Partial Class ControlPatientRecordRelations
    Inherits System.Windows.Forms.UserControl

    'UserControl hovedformular tilsidesætter metoden slet (Dispose) for at rydde op i komponentlisten.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            Dim lEntityRelationList = entityRalations
            If lEntityRelationList IsNot Nothing Then
                RemoveHandler lEntityRelationList.DataListChanged, AddressOf DataListUpdated
            End If

            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Krævet af Windows Form-designeren
    Private components As System.ComponentModel.IContainer

    'BEMÆRK: Det følgende prosedure kræves af Windows Form-designeren
    'Det kan modificeres
    'ved brug af Windows Form-designeren.  
    'Brug ikke kodeeditoren til at modificere den.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlPatientRecordRelations))
        Me.ListPatientRelation = New PrireRel.Controls.ListView
        Me.ColumnHeaderGroupBooking = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderCPR = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationType = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationFirstName = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationLastName = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationPhoneNumber = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationWorkPhoneNumber = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationMobilePhoneNumber = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationStreetAddress = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderAddressProtection = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationZip = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationCity = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationNotificationRecipient = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationNemSMS = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderRelationDigitalPost = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderCustody = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderStatus = New System.Windows.Forms.ColumnHeader
        Me.ToolBarPatientRelations = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonCreateRelation = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonEditRelation = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonRemoveRelation = New System.Windows.Forms.ToolBarButton
        Me.ImageListToolBarPatientRelation = New System.Windows.Forms.ImageList(Me.components)
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ListPatientRelation
        '
        Me.ListPatientRelation.AllowColumnReorder = True
        Me.ListPatientRelation.AllowColumnSort = True
        Me.ListPatientRelation.AllowColumnToggling = False
        Me.ListPatientRelation.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListPatientRelation.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListPatientRelation.CheckChangeOnDoubleClick = False
        Me.ListPatientRelation.CheckedDataObjects = CType(resources.GetObject("ListPatientRelation.CheckedDataObjects"), System.Collections.ArrayList)
        Me.ListPatientRelation.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderGroupBooking, Me.ColumnHeaderCPR, Me.ColumnHeaderRelationType, Me.ColumnHeaderRelationFirstName, Me.ColumnHeaderRelationLastName, Me.ColumnHeaderRelationPhoneNumber, Me.ColumnHeaderRelationWorkPhoneNumber, Me.ColumnHeaderRelationMobilePhoneNumber, Me.ColumnHeaderRelationStreetAddress, Me.ColumnHeaderAddressProtection, Me.ColumnHeaderRelationZip, Me.ColumnHeaderRelationCity, Me.ColumnHeaderRelationNotificationRecipient, Me.ColumnHeaderRelationNemSMS, Me.ColumnHeaderRelationDigitalPost, Me.ColumnHeaderCustody, Me.ColumnHeaderStatus})
        Me.ListPatientRelation.ConfigName = "ListPatientRelation"
        Me.ListPatientRelation.DataList = Nothing
        Me.ListPatientRelation.DefaultSortedColumnIndex = 0
        Me.ListPatientRelation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListPatientRelation.EnableSearch = False
        Me.ListPatientRelation.FitToPage = False
        Me.ListPatientRelation.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListPatientRelation.FullRowSelect = True
        Me.ListPatientRelation.GridLines = True
        Me.ListPatientRelation.HideSelection = False
        Me.ListPatientRelation.LabelEdit = True
        Me.ListPatientRelation.ListViewFormat = Nothing
        Me.ListPatientRelation.Location = New System.Drawing.Point(0, 44)
        Me.ListPatientRelation.MultiSelect = False
        Me.ListPatientRelation.Name = "ListPatientRelation"
        Me.ListPatientRelation.SelectedDataObject = Nothing
        Me.ListPatientRelation.SelectedDataObjects = CType(resources.GetObject("ListPatientRelation.SelectedDataObjects"), System.Collections.ArrayList)
        Me.ListPatientRelation.Size = New System.Drawing.Size(832, 356)
        Me.ListPatientRelation.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListPatientRelation.StatusMessageHandler = Nothing
        Me.ListPatientRelation.TabIndex = 17
        Me.ListPatientRelation.Title = ""
        Me.ListPatientRelation.UseColoredList = False
        Me.ListPatientRelation.UseCompatibleStateImageBehavior = False
        Me.ListPatientRelation.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderGroupBooking
        '
        Me.ColumnHeaderGroupBooking.Text = "Indkaldes sammen"
        Me.ColumnHeaderGroupBooking.Width = 119
        '
        'ColumnHeaderCPR
        '
        Me.ColumnHeaderCPR.Text = "CPR / ID"
        Me.ColumnHeaderCPR.Width = 75
        '
        'ColumnHeaderRelationType
        '
        Me.ColumnHeaderRelationType.Text = "Type"
        Me.ColumnHeaderRelationType.Width = 70
        '
        'ColumnHeaderRelationFirstName
        '
        Me.ColumnHeaderRelationFirstName.Text = "Fornavn"
        Me.ColumnHeaderRelationFirstName.Width = 200
        '
        'ColumnHeaderRelationLastName
        '
        Me.ColumnHeaderRelationLastName.Text = "Efternavn"
        Me.ColumnHeaderRelationLastName.Width = 200
        '
        'ColumnHeaderRelationPhoneNumber
        '
        Me.ColumnHeaderRelationPhoneNumber.Text = "Telefon"
        Me.ColumnHeaderRelationPhoneNumber.Width = 100
        '
        'ColumnHeaderRelationWorkPhoneNumber
        '
        Me.ColumnHeaderRelationWorkPhoneNumber.Text = "Arbejds telefon"
        Me.ColumnHeaderRelationWorkPhoneNumber.Width = 100
        '
        'ColumnHeaderRelationMobilePhoneNumber
        '
        Me.ColumnHeaderRelationMobilePhoneNumber.DisplayIndex = 11
        Me.ColumnHeaderRelationMobilePhoneNumber.Text = "Mobil"
        Me.ColumnHeaderRelationMobilePhoneNumber.Width = 100
        '
        'ColumnHeaderRelationStreetAddress
        '
        Me.ColumnHeaderRelationStreetAddress.DisplayIndex = 7
        Me.ColumnHeaderRelationStreetAddress.Text = "Adresse"
        Me.ColumnHeaderRelationStreetAddress.Width = 200
        '
        'ColumnHeaderAddressProtection
        '
        Me.ColumnHeaderAddressProtection.DisplayIndex = 8
        Me.ColumnHeaderAddressProtection.Text = "Adr. Besk."
        Me.ColumnHeaderAddressProtection.Width = 50
        '
        'ColumnHeaderRelationZip
        '
        Me.ColumnHeaderRelationZip.DisplayIndex = 9
        Me.ColumnHeaderRelationZip.Text = "Postnr."
        '
        'ColumnHeaderRelationCity
        '
        Me.ColumnHeaderRelationCity.DisplayIndex = 10
        Me.ColumnHeaderRelationCity.Text = "By"
        Me.ColumnHeaderRelationCity.Width = 100
        '
        'ColumnHeaderRelationNotificationRecipient
        '
        Me.ColumnHeaderRelationNotificationRecipient.DisplayIndex = 14
        Me.ColumnHeaderRelationNotificationRecipient.Text = "På modtagerliste"
        Me.ColumnHeaderRelationNotificationRecipient.Width = 100
        '
        'ColumnHeaderRelationNemSMS
        '
        Me.ColumnHeaderRelationNemSMS.DisplayIndex = 12
        Me.ColumnHeaderRelationNemSMS.Text = "NemSMS"
        '
        'ColumnHeaderRelationDigitalPost
        '
        Me.ColumnHeaderRelationDigitalPost.DisplayIndex = 13
        Me.ColumnHeaderRelationDigitalPost.Text = "Dig. Post"
        '
        'ColumnHeaderCustody
        '
        Me.ColumnHeaderCustody.Text = "Forældremyndighed"
        Me.ColumnHeaderCustody.Width = 120
        '
        'ColumnHeaderStatus
        '
        Me.ColumnHeaderStatus.Text = "Status"
        Me.ColumnHeaderStatus.Width = 120
        '
        'ToolBarPatientRelations
        '
        Me.ToolBarPatientRelations.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBarPatientRelations.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonCreateRelation, Me.ToolBarButtonEditRelation, Me.ToolBarButtonRemoveRelation})
        Me.ToolBarPatientRelations.ButtonSize = New System.Drawing.Size(65, 20)
        Me.ToolBarPatientRelations.DropDownArrows = True
        Me.ToolBarPatientRelations.ImageList = Me.ImageListToolBarPatientRelation
        Me.ToolBarPatientRelations.Location = New System.Drawing.Point(0, 16)
        Me.ToolBarPatientRelations.Name = "ToolBarPatientRelations"
        Me.ToolBarPatientRelations.ShowToolTips = True
        Me.ToolBarPatientRelations.Size = New System.Drawing.Size(832, 28)
        Me.ToolBarPatientRelations.TabIndex = 18
        Me.ToolBarPatientRelations.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButtonCreateRelation
        '
        Me.ToolBarButtonCreateRelation.ImageIndex = 1
        Me.ToolBarButtonCreateRelation.Name = "ToolBarButtonCreateRelation"
        Me.ToolBarButtonCreateRelation.Text = "Opret"
        Me.ToolBarButtonCreateRelation.ToolTipText = "Opret en ny kontakt relation"
        '
        'ToolBarButtonEditRelation
        '
        Me.ToolBarButtonEditRelation.ImageIndex = 1
        Me.ToolBarButtonEditRelation.Name = "ToolBarButtonEditRelation"
        Me.ToolBarButtonEditRelation.Text = "Rediger"
        Me.ToolBarButtonEditRelation.ToolTipText = "Rediger valgte kontakt relation"
        '
        'ToolBarButtonRemoveRelation
        '
        Me.ToolBarButtonRemoveRelation.ImageIndex = 2
        Me.ToolBarButtonRemoveRelation.Name = "ToolBarButtonRemoveRelation"
        Me.ToolBarButtonRemoveRelation.Text = "Slet"
        Me.ToolBarButtonRemoveRelation.ToolTipText = "Slet kontakt"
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
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(832, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "RELATIONER"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ControlPatientRecordRelations
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ListPatientRelation)
        Me.Controls.Add(Me.ToolBarPatientRelations)
        Me.Controls.Add(Me.Label9)
        Me.Name = "ControlPatientRecordRelations"
        Me.Size = New System.Drawing.Size(832, 400)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ColumnHeaderCustody As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderGroupBooking As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListPatientRelation As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeaderCPR As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationFirstName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationLastName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationPhoneNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationWorkPhoneNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationStreetAddress As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderAddressProtection As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationZip As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationCity As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationMobilePhoneNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationNemSMS As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationDigitalPost As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRelationNotificationRecipient As ColumnHeader
    Friend WithEvents ToolBarPatientRelations As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButtonCreateRelation As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonEditRelation As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonRemoveRelation As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ImageListToolBarPatientRelation As System.Windows.Forms.ImageList
End Class
