Partial Class ControlPatientRecord
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabPatient = New PrireRel.Controls.TabControl()
        Me.TabPagePatientTreatmentstatus = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordBookings2 = New PrireRel.CybeTor.ControlPatientRecordBookings()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabPagePatientEvents = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordEvents1 = New PrireRel.CybeTor.ControlPatientRecordEvents()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TabPagePatientHistory = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordHistory1 = New PrireRel.CybeTor.ControlPatientRecordHistory()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TabPagePatientRelations = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordRelations1 = New PrireRel.CybeTor.ControlPatientRecordRelations()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TabPagePatientBelongsTo = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordBelongsTo1 = New PrireRel.CybeTor.ControlPatientRecordBelongsTo()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabPagePatientPersonalInfo = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordPersonalInfo1 = New PrireRel.CybeTor.ControlPatientRecordPersonalInfo()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabPagePatientStatus = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordStatus3 = New PrireRel.CybeTor.ControlPatientRecordStatus()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabPagePatientDocumentStore = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ControlPatientRecordDocumentStore1 = New PrireRel.CybeTor.ControlPatientRecordDocumentStore()
        Me.TabPagePatientMessages = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordGeneralInfo1 = New PrireRel.CybeTor.ControlPatientRecordGeneralInfo()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPatient.SuspendLayout()
        Me.TabPagePatientTreatmentstatus.SuspendLayout()
        Me.TabPagePatientEvents.SuspendLayout()
        Me.TabPagePatientHistory.SuspendLayout()
        Me.TabPagePatientRelations.SuspendLayout()
        Me.TabPagePatientBelongsTo.SuspendLayout()
        Me.TabPagePatientPersonalInfo.SuspendLayout()
        Me.TabPagePatientStatus.SuspendLayout()
        Me.TabPagePatientDocumentStore.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TabPagePatientMessages.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPatient
        '
        Me.TabPatient.AllowCloseTabs = False
        Me.TabPatient.AllowTabReordering = False
        Me.TabPatient.Controls.Add(Me.TabPagePatientTreatmentstatus)
        Me.TabPatient.Controls.Add(Me.TabPagePatientEvents)
        Me.TabPatient.Controls.Add(Me.TabPagePatientHistory)
        Me.TabPatient.Controls.Add(Me.TabPagePatientRelations)
        Me.TabPatient.Controls.Add(Me.TabPagePatientBelongsTo)
        Me.TabPatient.Controls.Add(Me.TabPagePatientPersonalInfo)
        Me.TabPatient.Controls.Add(Me.TabPagePatientStatus)
        Me.TabPatient.Controls.Add(Me.TabPagePatientDocumentStore)
        Me.TabPatient.Controls.Add(Me.TabPagePatientMessages)
        Me.TabPatient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPatient.HotTrack = True
        Me.TabPatient.ItemSize = New System.Drawing.Size(134, 21)
        Me.TabPatient.Location = New System.Drawing.Point(0, 0)
        Me.TabPatient.Name = "TabPatient"
        Me.TabPatient.Padding = New System.Drawing.Point(12, 3)
        Me.TabPatient.SelectedIndex = 0
        Me.TabPatient.ShowToolTips = True
        Me.TabPatient.Size = New System.Drawing.Size(950, 376)
        Me.TabPatient.SwitchPageViaKeyboard = True
        Me.TabPatient.TabIndex = 34
        '
        'TabPagePatientTreatmentstatus
        '
        Me.TabPagePatientTreatmentstatus.BackColor = System.Drawing.Color.White
        Me.TabPagePatientTreatmentstatus.Controls.Add(Me.ControlPatientRecordBookings2)
        Me.TabPagePatientTreatmentstatus.Controls.Add(Me.Panel4)
        Me.TabPagePatientTreatmentstatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPagePatientTreatmentstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPagePatientTreatmentstatus.ForeColor = System.Drawing.Color.Black
        Me.TabPagePatientTreatmentstatus.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientTreatmentstatus.Name = "TabPagePatientTreatmentstatus"
        Me.TabPagePatientTreatmentstatus.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientTreatmentstatus.TabIndex = 0
        Me.TabPagePatientTreatmentstatus.Text = "Behandlingsstatus"
        Me.TabPagePatientTreatmentstatus.ToolTipText = "Ctrl+1"
        '
        'ControlPatientRecordBookings2
        '
        Me.ControlPatientRecordBookings2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordBookings2.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordBookings2.Name = "ControlPatientRecordBookings2"
        Me.ControlPatientRecordBookings2.Size = New System.Drawing.Size(942, 331)
        Me.ControlPatientRecordBookings2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(942, 16)
        Me.Panel4.TabIndex = 52
        '
        'TabPagePatientEvents
        '
        Me.TabPagePatientEvents.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TabPagePatientEvents.Controls.Add(Me.ControlPatientRecordEvents1)
        Me.TabPagePatientEvents.Controls.Add(Me.Panel8)
        Me.TabPagePatientEvents.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientEvents.Name = "TabPagePatientEvents"
        Me.TabPagePatientEvents.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientEvents.TabIndex = 6
        Me.TabPagePatientEvents.Text = "Hændelser"
        Me.TabPagePatientEvents.ToolTipText = "Ctrl+7"
        Me.TabPagePatientEvents.Visible = False
        '
        'ControlPatientRecordEvents1
        '
        Me.ControlPatientRecordEvents1.BackColor = System.Drawing.Color.White
        Me.ControlPatientRecordEvents1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordEvents1.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordEvents1.Name = "ControlPatientRecordEvents1"
        Me.ControlPatientRecordEvents1.Size = New System.Drawing.Size(942, 331)
        Me.ControlPatientRecordEvents1.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(942, 16)
        Me.Panel8.TabIndex = 52
        '
        'TabPagePatientHistory
        '
        Me.TabPagePatientHistory.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TabPagePatientHistory.Controls.Add(Me.ControlPatientRecordHistory1)
        Me.TabPagePatientHistory.Controls.Add(Me.Panel7)
        Me.TabPagePatientHistory.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPagePatientHistory.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientHistory.Name = "TabPagePatientHistory"
        Me.TabPagePatientHistory.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientHistory.TabIndex = 5
        Me.TabPagePatientHistory.Text = "Historik"
        Me.TabPagePatientHistory.ToolTipText = "Ctrl+6"
        Me.TabPagePatientHistory.Visible = False
        '
        'ControlPatientRecordHistory1
        '
        Me.ControlPatientRecordHistory1.BackColor = System.Drawing.Color.White
        Me.ControlPatientRecordHistory1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordHistory1.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordHistory1.Name = "ControlPatientRecordHistory1"
        Me.ControlPatientRecordHistory1.Size = New System.Drawing.Size(942, 331)
        Me.ControlPatientRecordHistory1.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(942, 16)
        Me.Panel7.TabIndex = 52
        '
        'TabPagePatientRelations
        '
        Me.TabPagePatientRelations.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TabPagePatientRelations.Controls.Add(Me.ControlPatientRecordRelations1)
        Me.TabPagePatientRelations.Controls.Add(Me.Panel6)
        Me.TabPagePatientRelations.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPagePatientRelations.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientRelations.Name = "TabPagePatientRelations"
        Me.TabPagePatientRelations.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientRelations.TabIndex = 3
        Me.TabPagePatientRelations.Text = "Relationer"
        Me.TabPagePatientRelations.ToolTipText = "Ctrl+5"
        Me.TabPagePatientRelations.Visible = False
        '
        'ControlPatientRecordRelations1
        '
        Me.ControlPatientRecordRelations1.BackColor = System.Drawing.Color.White
        Me.ControlPatientRecordRelations1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordRelations1.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordRelations1.Name = "ControlPatientRecordRelations1"
        Me.ControlPatientRecordRelations1.Size = New System.Drawing.Size(942, 331)
        Me.ControlPatientRecordRelations1.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(942, 16)
        Me.Panel6.TabIndex = 52
        '
        'TabPagePatientBelongsTo
        '
        Me.TabPagePatientBelongsTo.BackColor = System.Drawing.Color.White
        Me.TabPagePatientBelongsTo.Controls.Add(Me.ControlPatientRecordBelongsTo1)
        Me.TabPagePatientBelongsTo.Controls.Add(Me.Panel5)
        Me.TabPagePatientBelongsTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPagePatientBelongsTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPagePatientBelongsTo.ForeColor = System.Drawing.Color.Black
        Me.TabPagePatientBelongsTo.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientBelongsTo.Name = "TabPagePatientBelongsTo"
        Me.TabPagePatientBelongsTo.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientBelongsTo.TabIndex = 4
        Me.TabPagePatientBelongsTo.Text = "Tilhør"
        Me.TabPagePatientBelongsTo.ToolTipText = "Ctrl+4"
        Me.TabPagePatientBelongsTo.Visible = False
        '
        'ControlPatientRecordBelongsTo1
        '
        Me.ControlPatientRecordBelongsTo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordBelongsTo1.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordBelongsTo1.Name = "ControlPatientRecordBelongsTo1"
        Me.ControlPatientRecordBelongsTo1.Size = New System.Drawing.Size(942, 331)
        Me.ControlPatientRecordBelongsTo1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(942, 16)
        Me.Panel5.TabIndex = 52
        '
        'TabPagePatientPersonalInfo
        '
        Me.TabPagePatientPersonalInfo.BackColor = System.Drawing.Color.White
        Me.TabPagePatientPersonalInfo.Controls.Add(Me.ControlPatientRecordPersonalInfo1)
        Me.TabPagePatientPersonalInfo.Controls.Add(Me.Panel2)
        Me.TabPagePatientPersonalInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPagePatientPersonalInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPagePatientPersonalInfo.ForeColor = System.Drawing.Color.Black
        Me.TabPagePatientPersonalInfo.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientPersonalInfo.Name = "TabPagePatientPersonalInfo"
        Me.TabPagePatientPersonalInfo.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientPersonalInfo.TabIndex = 2
        Me.TabPagePatientPersonalInfo.Text = "Personlige oplysninger"
        Me.TabPagePatientPersonalInfo.ToolTipText = "Ctrl+2"
        Me.TabPagePatientPersonalInfo.Visible = False
        '
        'ControlPatientRecordPersonalInfo1
        '
        Me.ControlPatientRecordPersonalInfo1.BackColor = System.Drawing.Color.White
        Me.ControlPatientRecordPersonalInfo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordPersonalInfo1.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordPersonalInfo1.Name = "ControlPatientRecordPersonalInfo1"
        Me.ControlPatientRecordPersonalInfo1.Size = New System.Drawing.Size(942, 331)
        Me.ControlPatientRecordPersonalInfo1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(942, 16)
        Me.Panel2.TabIndex = 52
        '
        'TabPagePatientStatus
        '
        Me.TabPagePatientStatus.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TabPagePatientStatus.Controls.Add(Me.ControlPatientRecordStatus3)
        Me.TabPagePatientStatus.Controls.Add(Me.Panel3)
        Me.TabPagePatientStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPagePatientStatus.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientStatus.Name = "TabPagePatientStatus"
        Me.TabPagePatientStatus.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientStatus.TabIndex = 1
        Me.TabPagePatientStatus.Text = "Patientstatus"
        Me.TabPagePatientStatus.ToolTipText = "Ctrl+3"
        Me.TabPagePatientStatus.Visible = False
        '
        'ControlPatientRecordStatus3
        '
        Me.ControlPatientRecordStatus3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordStatus3.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordStatus3.Name = "ControlPatientRecordStatus3"
        Me.ControlPatientRecordStatus3.Size = New System.Drawing.Size(942, 331)
        Me.ControlPatientRecordStatus3.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(942, 16)
        Me.Panel3.TabIndex = 52
        '
        'TabPagePatientDocumentStore
        '
        Me.TabPagePatientDocumentStore.BackColor = System.Drawing.Color.White
        Me.TabPagePatientDocumentStore.Controls.Add(Me.Panel10)
        Me.TabPagePatientDocumentStore.Controls.Add(Me.ControlPatientRecordDocumentStore1)
        Me.TabPagePatientDocumentStore.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientDocumentStore.Name = "TabPagePatientDocumentStore"
        Me.TabPagePatientDocumentStore.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientDocumentStore.TabIndex = 7
        Me.TabPagePatientDocumentStore.Text = "Dokumenter"
        Me.TabPagePatientDocumentStore.ToolTipText = "Ctrl+8"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(942, 32)
        Me.Panel10.TabIndex = 53
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(944, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "DOKUMENTER"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ControlPatientRecordDocumentStore1
        '
        Me.ControlPatientRecordDocumentStore1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ControlPatientRecordDocumentStore1.BackColor = System.Drawing.Color.White
        Me.ControlPatientRecordDocumentStore1.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordDocumentStore1.Name = "ControlPatientRecordDocumentStore1"
        Me.ControlPatientRecordDocumentStore1.Size = New System.Drawing.Size(944, 336)
        Me.ControlPatientRecordDocumentStore1.TabIndex = 0
        '
        'TabPagePatientMessages
        '
        Me.TabPagePatientMessages.Controls.Add(Me.Panel11)
        Me.TabPagePatientMessages.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePatientMessages.Name = "TabPagePatientMessages"
        Me.TabPagePatientMessages.Size = New System.Drawing.Size(942, 347)
        Me.TabPagePatientMessages.TabIndex = 8
        Me.TabPagePatientMessages.Text = "Beskeder"
        Me.TabPagePatientMessages.UseVisualStyleBackColor = True
        '
        'ControlPatientRecordGeneralInfo1
        '
        Me.ControlPatientRecordGeneralInfo1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ControlPatientRecordGeneralInfo1.Location = New System.Drawing.Point(0, 0)
        Me.ControlPatientRecordGeneralInfo1.Name = "ControlPatientRecordGeneralInfo1"
        Me.ControlPatientRecordGeneralInfo1.Size = New System.Drawing.Size(950, 248)
        Me.ControlPatientRecordGeneralInfo1.TabIndex = 35
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 248)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(950, 16)
        Me.Panel1.TabIndex = 50
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.TabPatient)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 264)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(950, 376)
        Me.Panel9.TabIndex = 51
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(942, 32)
        Me.Panel11.TabIndex = 54
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(944, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "BESKEDER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ControlPatientRecord
        '
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ControlPatientRecordGeneralInfo1)
        Me.Name = "ControlPatientRecord"
        Me.Size = New System.Drawing.Size(950, 640)
        Me.TabPatient.ResumeLayout(False)
        Me.TabPagePatientTreatmentstatus.ResumeLayout(False)
        Me.TabPagePatientEvents.ResumeLayout(False)
        Me.TabPagePatientHistory.ResumeLayout(False)
        Me.TabPagePatientRelations.ResumeLayout(False)
        Me.TabPagePatientBelongsTo.ResumeLayout(False)
        Me.TabPagePatientPersonalInfo.ResumeLayout(False)
        Me.TabPagePatientStatus.ResumeLayout(False)
        Me.TabPagePatientDocumentStore.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.TabPagePatientMessages.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabPatient As PrireRel.Controls.TabControl
    Friend WithEvents TabPagePatientTreatmentstatus As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePatientPersonalInfo As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePatientStatus As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePatientBelongsTo As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePatientRelations As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePatientHistory As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePatientEvents As System.Windows.Forms.TabPage
    Friend WithEvents ControlPatientRecordStatus1 As PrireRel.CybeTor.ControlPatientRecordStatus
    Friend WithEvents ControlPatientRecordGeneralInfo1 As PrireRel.CybeTor.ControlPatientRecordGeneralInfo
    Friend WithEvents ControlPatientRecordPersonalInfo1 As PrireRel.CybeTor.ControlPatientRecordPersonalInfo
    Friend WithEvents ControlPatientRecordBelongsTo1 As PrireRel.CybeTor.ControlPatientRecordBelongsTo
    Friend WithEvents ControlPatientRecordBookings1 As PrireRel.CybeTor.ControlPatientRecordBookings
    Friend WithEvents ControlPatientRecordRelations1 As PrireRel.CybeTor.ControlPatientRecordRelations
    Friend WithEvents ControlPatientRecordHistory1 As PrireRel.CybeTor.ControlPatientRecordHistory
    Friend WithEvents ControlPatientRecordEvents1 As PrireRel.CybeTor.ControlPatientRecordEvents
    Friend WithEvents ControlPatientRecordStatus3 As PrireRel.CybeTor.ControlPatientRecordStatus
    Friend WithEvents ControlPatientRecordBookings2 As PrireRel.CybeTor.ControlPatientRecordBookings
    Friend WithEvents ControlPatientRecordDocumentStore1 As PrireRel.CybeTor.ControlPatientRecordDocumentStore
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents TabPagePatientDocumentStore As System.Windows.Forms.TabPage
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents TabPagePatientMessages As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
