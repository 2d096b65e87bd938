<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientRecordBookings
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not cbm Is Nothing Then
            RemoveHandler cbm.CommitDone, AddressOf cbm_CommitDone
        End If
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

        If uipGuid <> Guid.Empty Then
            Dim UIP As Framework.BaseUIP = PrireRel.CybeTor.Framework.Statics.UIPLinker.getUIP(uipGuid)
            If UIP IsNot Nothing Then
                UIP.Close()
            End If
            uipGuid = Guid.Empty
        End If
        RemoveHandler JEM.DataOutOfSyncEvent, AddressOf JEM_JournalEntriesNeedSyncEvent
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelViewPort As System.Windows.Forms.Panel
    Friend WithEvents ControlBookingDay As PrireRel.CybeTor.ControlBookingList
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents LabelCaveWarning As PrireRel.Controls.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ControlBookingDay = New PrireRel.CybeTor.ControlBookingList
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.LabelCaveWarning = New PrireRel.Controls.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.PanelViewPort = New System.Windows.Forms.Panel
        Me.PanelTop.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'ControlBookingDay
        '
        Me.ControlBookingDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlBookingDay.Location = New System.Drawing.Point(0, 0)
        Me.ControlBookingDay.Name = "ControlBookingDay"
        Me.ControlBookingDay.Size = New System.Drawing.Size(896, 128)
        Me.ControlBookingDay.TabIndex = 40
        Me.ControlBookingDay.ViewMode = PrireRel.CybeTor.ControlBookingList.ViewModeOptions.NothingSelected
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
        Me.LabelTitle.Size = New System.Drawing.Size(896, 16)
        Me.LabelTitle.TabIndex = 39
        Me.LabelTitle.Text = "BEHANDLINGSSTATUS - NÆSTE INDKALD"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.LabelTitle)
        Me.PanelTop.Controls.Add(Me.ControlBookingDay)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(896, 128)
        Me.PanelTop.TabIndex = 41
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.PanelViewPort)
        Me.PanelBottom.Controls.Add(Me.LabelCaveWarning)
        Me.PanelBottom.Controls.Add(Me.Label1)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBottom.Location = New System.Drawing.Point(0, 136)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(896, 408)
        Me.PanelBottom.TabIndex = 42
        '
        'LabelCaveWarning
        '
        Me.LabelCaveWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCaveWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelCaveWarning.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelCaveWarning.ForeColor = System.Drawing.Color.Red
        Me.LabelCaveWarning.Location = New System.Drawing.Point(808, 0)
        Me.LabelCaveWarning.Name = "LabelCaveWarning"
        Me.LabelCaveWarning.Size = New System.Drawing.Size(80, 16)
        Me.LabelCaveWarning.TabIndex = 41
        Me.LabelCaveWarning.Text = "OBS: CAVE"
        Me.LabelCaveWarning.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(896, 16)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "BEHANDLINGSKRÆVENDE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 128)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(896, 8)
        Me.Splitter1.TabIndex = 43
        Me.Splitter1.TabStop = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Udskriv liste"
        '
        'PanelViewPort
        '
        Me.PanelViewPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelViewPort.Location = New System.Drawing.Point(0, 16)
        Me.PanelViewPort.Name = "PanelViewPort"
        Me.PanelViewPort.Size = New System.Drawing.Size(896, 392)
        Me.PanelViewPort.TabIndex = 42
        '
        'ControlPatientRecordBookings
        '
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "ControlPatientRecordBookings"
        Me.Size = New System.Drawing.Size(896, 544)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
