Partial Class FormPatientEvents
    Inherits PrireRel.CybeTor.FormMainBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents CLV As PrireRel.Controls.ListView
    Friend WithEvents ColumnCPR As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnState As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnUserName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnText As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonDelete As PrireRel.Controls.Button
    Friend WithEvents ButtonClose As PrireRel.Controls.Button
    Friend WithEvents ToolTipStatus As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonSetStatus As PrireRel.Controls.Button
    Friend WithEvents ButtonOpenPatient As PrireRel.Controls.Button
    Friend WithEvents CheckBoxSelectAll As PrireRel.Controls.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ComboBoxEventType As PrireRel.Controls.ComboBox
    Friend WithEvents GroupBoxShowEventTypes As PrireRel.Controls.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonPrintSelection As PrireRel.Controls.Button
    Friend WithEvents ButtonAddAdmJournalNote As PrireRel.Controls.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPatientEvents))
        Me.CLV = New PrireRel.Controls.ListView
        Me.ColumnState = New System.Windows.Forms.ColumnHeader
        Me.ColumnCPR = New System.Windows.Forms.ColumnHeader
        Me.ColumnName = New System.Windows.Forms.ColumnHeader
        Me.ColumnUserName = New System.Windows.Forms.ColumnHeader
        Me.ColumnDate = New System.Windows.Forms.ColumnHeader
        Me.ColumnText = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.ButtonDelete = New PrireRel.Controls.Button
        Me.ButtonClose = New PrireRel.Controls.Button
        Me.ToolTipStatus = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonSetStatus = New PrireRel.Controls.Button
        Me.ButtonOpenPatient = New PrireRel.Controls.Button
        Me.ButtonUpdateEvents = New PrireRel.Controls.Button
        Me.ButtonMergePatients = New PrireRel.Controls.Button
        Me.ButtonPrintSelection = New PrireRel.Controls.Button
        Me.ButtonAddAdmJournalNote = New PrireRel.Controls.Button
        Me.CheckBoxSelectAll = New PrireRel.Controls.CheckBox
        Me.ComboBoxEventType = New PrireRel.Controls.ComboBox
        Me.GroupBoxShowEventTypes = New PrireRel.Controls.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBoxShowEventTypes.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CLV
        '
        Me.CLV.AllowColumnSort = True
        Me.CLV.AllowColumnToggling = False
        Me.CLV.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CLV.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CLV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CLV.CheckChangeOnDoubleClick = True
        Me.CLV.CheckedDataObjects = CType(resources.GetObject("CLV.CheckedDataObjects"), System.Collections.ArrayList)
        Me.CLV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnState, Me.ColumnCPR, Me.ColumnName, Me.ColumnUserName, Me.ColumnDate, Me.ColumnText})
        Me.CLV.ConfigName = ""
        Me.CLV.ContextMenu = Me.ContextMenu1
        Me.CLV.DataList = Nothing
        Me.CLV.DefaultSortedColumnIndex = 0
        Me.CLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CLV.EnableSearch = False
        Me.CLV.FitToPage = False
        Me.CLV.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CLV.ForeColor = System.Drawing.Color.Black
        Me.CLV.FullRowSelect = True
        Me.CLV.GridLines = True
        Me.CLV.HideSelection = False
        Me.CLV.ListViewFormat = Nothing
        Me.CLV.Location = New System.Drawing.Point(0, 96)
        Me.CLV.Name = "CLV"
        Me.CLV.SelectedDataObject = Nothing
        Me.CLV.SelectedDataObjects = CType(resources.GetObject("CLV.SelectedDataObjects"), System.Collections.ArrayList)
        Me.CLV.Size = New System.Drawing.Size(864, 369)
        Me.CLV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.CLV.StatusMessageHandler = Nothing
        Me.CLV.TabIndex = 3
        Me.CLV.Title = ""
        Me.CLV.UseColoredList = False
        Me.CLV.UseCompatibleStateImageBehavior = False
        Me.CLV.View = System.Windows.Forms.View.Details
        '
        'ColumnState
        '
        Me.ColumnState.Text = "Status"
        Me.ColumnState.Width = 200
        '
        'ColumnCPR
        '
        Me.ColumnCPR.Text = "CPR nr."
        Me.ColumnCPR.Width = 100
        '
        'ColumnName
        '
        Me.ColumnName.Text = "Patient navn"
        Me.ColumnName.Width = 140
        '
        'ColumnUserName
        '
        Me.ColumnUserName.Text = "Opdateret af"
        Me.ColumnUserName.Width = 140
        '
        'ColumnDate
        '
        Me.ColumnDate.Text = "Dato"
        Me.ColumnDate.Width = 151
        '
        'ColumnText
        '
        Me.ColumnText.Text = "Text"
        Me.ColumnText.Width = 130
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = -1
        Me.MenuItem11.Text = "Udskriv liste"
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDelete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDelete.Location = New System.Drawing.Point(696, 8)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(80, 20)
        Me.ButtonDelete.TabIndex = 9
        Me.ButtonDelete.Text = "Afv&ikl"
        Me.ToolTipStatus.SetToolTip(Me.ButtonDelete, "Fjern markede hændelser, da de er behandlet.")
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Location = New System.Drawing.Point(783, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(72, 20)
        Me.ButtonClose.TabIndex = 10
        Me.ButtonClose.Text = "L&uk"
        Me.ToolTipStatus.SetToolTip(Me.ButtonClose, "Luk hændelseslisten.")
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonSetStatus
        '
        Me.ButtonSetStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSetStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetStatus.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSetStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSetStatus.Location = New System.Drawing.Point(584, 8)
        Me.ButtonSetStatus.Name = "ButtonSetStatus"
        Me.ButtonSetStatus.Size = New System.Drawing.Size(104, 20)
        Me.ButtonSetStatus.TabIndex = 8
        Me.ButtonSetStatus.Text = "Sæt s&tatus"
        Me.ToolTipStatus.SetToolTip(Me.ButtonSetStatus, "Sæt status for markede hændelse(r).")
        Me.ButtonSetStatus.UseVisualStyleBackColor = False
        '
        'ButtonOpenPatient
        '
        Me.ButtonOpenPatient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpenPatient.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOpenPatient.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonOpenPatient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOpenPatient.Location = New System.Drawing.Point(462, 8)
        Me.ButtonOpenPatient.Name = "ButtonOpenPatient"
        Me.ButtonOpenPatient.Size = New System.Drawing.Size(104, 20)
        Me.ButtonOpenPatient.TabIndex = 6
        Me.ButtonOpenPatient.Text = "&Åbn Patient"
        Me.ToolTipStatus.SetToolTip(Me.ButtonOpenPatient, "Åbn patient for markede hændelse(r).")
        Me.ButtonOpenPatient.UseVisualStyleBackColor = False
        '
        'ButtonUpdateEvents
        '
        Me.ButtonUpdateEvents.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonUpdateEvents.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonUpdateEvents.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUpdateEvents.Location = New System.Drawing.Point(192, 24)
        Me.ButtonUpdateEvents.Name = "ButtonUpdateEvents"
        Me.ButtonUpdateEvents.Size = New System.Drawing.Size(104, 20)
        Me.ButtonUpdateEvents.TabIndex = 2
        Me.ButtonUpdateEvents.Text = "O&pdater"
        Me.ToolTipStatus.SetToolTip(Me.ButtonUpdateEvents, "Opdaterer listen af hændelser, baseret på valgte type")
        Me.ButtonUpdateEvents.UseVisualStyleBackColor = False
        '
        'ButtonMergePatients
        '
        Me.ButtonMergePatients.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMergePatients.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonMergePatients.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonMergePatients.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMergePatients.Location = New System.Drawing.Point(352, 8)
        Me.ButtonMergePatients.Name = "ButtonMergePatients"
        Me.ButtonMergePatients.Size = New System.Drawing.Size(104, 20)
        Me.ButtonMergePatients.TabIndex = 5
        Me.ButtonMergePatients.Text = "&Flet"
        Me.ToolTipStatus.SetToolTip(Me.ButtonMergePatients, "Flet markede hændelse(r).")
        Me.ButtonMergePatients.UseVisualStyleBackColor = False
        '
        'ButtonPrintSelection
        '
        Me.ButtonPrintSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonPrintSelection.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonPrintSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrintSelection.Location = New System.Drawing.Point(312, 24)
        Me.ButtonPrintSelection.Name = "ButtonPrintSelection"
        Me.ButtonPrintSelection.Size = New System.Drawing.Size(104, 20)
        Me.ButtonPrintSelection.TabIndex = 3
        Me.ButtonPrintSelection.Text = "Ud&skriv"
        Me.ToolTipStatus.SetToolTip(Me.ButtonPrintSelection, "Udskriv rapport med markerede patienter")
        Me.ButtonPrintSelection.UseVisualStyleBackColor = False
        '
        'ButtonAddAdmJournalNote
        '
        Me.ButtonAddAdmJournalNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddAdmJournalNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAddAdmJournalNote.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAddAdmJournalNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddAdmJournalNote.Location = New System.Drawing.Point(238, 8)
        Me.ButtonAddAdmJournalNote.Name = "ButtonAddAdmJournalNote"
        Me.ButtonAddAdmJournalNote.Size = New System.Drawing.Size(104, 20)
        Me.ButtonAddAdmJournalNote.TabIndex = 11
        Me.ButtonAddAdmJournalNote.Text = "&Journal notat"
        Me.ToolTipStatus.SetToolTip(Me.ButtonAddAdmJournalNote, "Flet markede hændelse(r).")
        Me.ButtonAddAdmJournalNote.UseVisualStyleBackColor = False
        '
        'CheckBoxSelectAll
        '
        Me.CheckBoxSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSelectAll.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSelectAll.Location = New System.Drawing.Point(8, 11)
        Me.CheckBoxSelectAll.Name = "CheckBoxSelectAll"
        Me.CheckBoxSelectAll.Size = New System.Drawing.Size(96, 16)
        Me.CheckBoxSelectAll.TabIndex = 4
        Me.CheckBoxSelectAll.Text = "V&ælg alle"
        Me.CheckBoxSelectAll.UseVisualStyleBackColor = False
        '
        'ComboBoxEventType
        '
        Me.ComboBoxEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEventType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxEventType.Location = New System.Drawing.Point(8, 24)
        Me.ComboBoxEventType.MaxDropDownItems = 25
        Me.ComboBoxEventType.Name = "ComboBoxEventType"
        Me.ComboBoxEventType.Size = New System.Drawing.Size(176, 21)
        Me.ComboBoxEventType.TabIndex = 1
        '
        'GroupBoxShowEventTypes
        '
        Me.GroupBoxShowEventTypes.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxShowEventTypes.Controls.Add(Me.ButtonPrintSelection)
        Me.GroupBoxShowEventTypes.Controls.Add(Me.ComboBoxEventType)
        Me.GroupBoxShowEventTypes.Controls.Add(Me.ButtonUpdateEvents)
        Me.GroupBoxShowEventTypes.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxShowEventTypes.Location = New System.Drawing.Point(0, 48)
        Me.GroupBoxShowEventTypes.Name = "GroupBoxShowEventTypes"
        Me.GroupBoxShowEventTypes.Size = New System.Drawing.Size(864, 48)
        Me.GroupBoxShowEventTypes.TabIndex = 1
        Me.GroupBoxShowEventTypes.TabStop = False
        Me.GroupBoxShowEventTypes.Text = "Vis hændelsestype"
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Location = New System.Drawing.Point(0, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(864, 12)
        Me.Label19.TabIndex = 56
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(0, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(864, 16)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "    HÆNDELSER"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonAddAdmJournalNote)
        Me.Panel1.Controls.Add(Me.ButtonMergePatients)
        Me.Panel1.Controls.Add(Me.ButtonSetStatus)
        Me.Panel1.Controls.Add(Me.ButtonOpenPatient)
        Me.Panel1.Controls.Add(Me.CheckBoxSelectAll)
        Me.Panel1.Controls.Add(Me.ButtonDelete)
        Me.Panel1.Controls.Add(Me.ButtonClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 465)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(864, 32)
        Me.Panel1.TabIndex = 57
        '
        'FormPatientEvents
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(864, 497)
        Me.Controls.Add(Me.CLV)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBoxShowEventTypes)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.MinimumSize = New System.Drawing.Size(760, 536)
        Me.Name = "FormPatientEvents"
        Me.Padding = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.Text = resources.GetString("$this.Text")
        Me.GroupBoxShowEventTypes.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonUpdateEvents As PrireRel.Controls.Button
    Friend WithEvents ButtonMergePatients As PrireRel.Controls.Button
End Class
