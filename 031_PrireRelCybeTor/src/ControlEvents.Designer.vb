Partial Class ControlEvents
    Inherits System.Windows.Forms.UserControl

    '#################################################################################################################
    '### Object declarations and codegeneration
    '#################################################################################################################

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Tools.TerminateThread(ClinicEventsUpdateThread)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBarPatientEvents As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButtonEventClinics As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonShowEvents As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonUpdateEvents As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPrintEvents As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupEvents As PrireRel.Controls.GroupBox
    Friend WithEvents ListEvents As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelEventTotalCountDsp As PrireRel.Controls.Label
    Friend WithEvents LabelEventTotalCount As PrireRel.Controls.Label
    Friend WithEvents TextEventClinic As PrireRel.Controls.TextBox
    Friend WithEvents TreeViewPatientEvents As System.Windows.Forms.TreeView
    Friend WithEvents ImageListPatientEvents As System.Windows.Forms.ImageList
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ControlEvents))
        Me.ToolBarPatientEvents = New System.Windows.Forms.ToolBar()
        Me.ToolBarButtonEventClinics = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonShowEvents = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonUpdateEvents = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonStop = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPrintEvents = New System.Windows.Forms.ToolBarButton()
        Me.ImageListPatientEvents = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupEvents = New PrireRel.Controls.GroupBox()
        Me.TreeViewPatientEvents = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelEventTotalCountDsp = New PrireRel.Controls.Label()
        Me.LabelEventTotalCount = New PrireRel.Controls.Label()
        Me.ListEvents = New System.Windows.Forms.ListView()
        Me.TextEventClinic = New PrireRel.Controls.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupEvents.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBarPatientEvents
        '
        Me.ToolBarPatientEvents.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBarPatientEvents.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonEventClinics, Me.ToolBarButtonShowEvents, Me.ToolBarButtonUpdateEvents, Me.ToolBarButtonStop, Me.ToolBarButtonPrintEvents})
        Me.ToolBarPatientEvents.ButtonSize = New System.Drawing.Size(55, 36)
        Me.ToolBarPatientEvents.Divider = False
        Me.ToolBarPatientEvents.DropDownArrows = True
        Me.ToolBarPatientEvents.ImageList = Me.ImageListPatientEvents
        Me.ToolBarPatientEvents.Location = New System.Drawing.Point(0, 0)
        Me.ToolBarPatientEvents.Name = "ToolBarPatientEvents"
        Me.ToolBarPatientEvents.ShowToolTips = True
        Me.ToolBarPatientEvents.Size = New System.Drawing.Size(864, 40)
        Me.ToolBarPatientEvents.TabIndex = 45
        '
        'ToolBarButtonEventClinics
        '
        Me.ToolBarButtonEventClinics.ImageIndex = 2
        Me.ToolBarButtonEventClinics.Text = "Klinikker"
        Me.ToolBarButtonEventClinics.ToolTipText = "Vælg hvilke klinikker, hændelseslisten skal inkludere"
        '
        'ToolBarButtonShowEvents
        '
        Me.ToolBarButtonShowEvents.Enabled = False
        Me.ToolBarButtonShowEvents.ImageIndex = 0
        Me.ToolBarButtonShowEvents.Text = "Vis valgte"
        Me.ToolBarButtonShowEvents.ToolTipText = "Viser listen over hændelser, for valgte type og klinik"
        '
        'ToolBarButtonUpdateEvents
        '
        Me.ToolBarButtonUpdateEvents.ImageIndex = 1
        Me.ToolBarButtonUpdateEvents.Text = "Opdater"
        Me.ToolBarButtonUpdateEvents.ToolTipText = "Opdaterer listen over hændelser"
        '
        'ToolBarButtonStop
        '
        Me.ToolBarButtonStop.Enabled = False
        Me.ToolBarButtonStop.ImageIndex = 0
        Me.ToolBarButtonStop.Text = "Stop"
        Me.ToolBarButtonStop.ToolTipText = "Stop aktuelle hændelses søgning"
        '
        'ToolBarButtonPrintEvents
        '
        Me.ToolBarButtonPrintEvents.ImageIndex = 0
        Me.ToolBarButtonPrintEvents.Text = "Udskriv"
        Me.ToolBarButtonPrintEvents.ToolTipText = "Udskriver alle hændelser for de valgte klinikker"
        '
        'ImageListPatientEvents
        '
        Me.ImageListPatientEvents.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListPatientEvents.ImageStream = CType(resources.GetObject("ImageListPatientEvents.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListPatientEvents.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(864, 16)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "    FIND HÆNDELSER"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupEvents
        '
        Me.GroupEvents.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupEvents.Controls.Add(Me.TreeViewPatientEvents)
        Me.GroupEvents.Controls.Add(Me.Panel2)
        Me.GroupEvents.Controls.Add(Me.TextEventClinic)
        Me.GroupEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupEvents.Location = New System.Drawing.Point(0, 40)
        Me.GroupEvents.Name = "GroupEvents"
        Me.GroupEvents.Size = New System.Drawing.Size(864, 504)
        Me.GroupEvents.TabIndex = 61
        Me.GroupEvents.TabStop = False
        Me.GroupEvents.Text = "Hændelser"
        '
        'TreeViewPatientEvents
        '
        Me.TreeViewPatientEvents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewPatientEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewPatientEvents.ImageIndex = -1
        Me.TreeViewPatientEvents.Location = New System.Drawing.Point(4, 39)
        Me.TreeViewPatientEvents.Name = "TreeViewPatientEvents"
        Me.TreeViewPatientEvents.SelectedImageIndex = -1
        Me.TreeViewPatientEvents.Size = New System.Drawing.Size(856, 435)
        Me.TreeViewPatientEvents.TabIndex = 38
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel2.Controls.Add(Me.LabelEventTotalCountDsp)
        Me.Panel2.Controls.Add(Me.LabelEventTotalCount)
        Me.Panel2.Controls.Add(Me.ListEvents)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(4, 474)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(856, 24)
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
        Me.LabelEventTotalCountDsp.Size = New System.Drawing.Size(80, 24)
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
        Me.LabelEventTotalCount.Text = "Hændelser ialt:"
        Me.LabelEventTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListEvents
        '
        Me.ListEvents.Location = New System.Drawing.Point(456, 16)
        Me.ListEvents.Name = "ListEvents"
        Me.ListEvents.Size = New System.Drawing.Size(144, 72)
        Me.ListEvents.TabIndex = 44
        Me.ListEvents.View = System.Windows.Forms.View.List
        Me.ListEvents.Visible = False
        '
        'TextEventClinic
        '
        Me.TextEventClinic.BackColor = System.Drawing.Color.White
        Me.TextEventClinic.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextEventClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextEventClinic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextEventClinic.Location = New System.Drawing.Point(4, 19)
        Me.TextEventClinic.Name = "TextEventClinic"
        Me.TextEventClinic.ReadOnly = True
        Me.TextEventClinic.Size = New System.Drawing.Size(856, 20)
        Me.TextEventClinic.TabIndex = 10
        Me.TextEventClinic.Text = ""
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.GroupEvents)
        Me.Panel3.Controls.Add(Me.ToolBarPatientEvents)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(864, 544)
        Me.Panel3.TabIndex = 64
        '
        'ControlEvents
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label3)
        Me.Name = "ControlEvents"
        Me.Size = New System.Drawing.Size(864, 560)
        Me.GroupEvents.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
