Partial Class FormPatient
    Inherits FormMainBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        RemoveHandler ControlPatientCAVE1.CAVEChanged, AddressOf HandlesCAVEChanged

        If (ortoStatusRefreshHandlerAdded) Then
            removeOrtoStatusRefreshHandler()
        End If

        removeToothCardHandlers()

        StopCaveBlinker()
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabMain As PrireRel.Controls.TabControl
    Friend WithEvents ComboPatientPrivateDentist As PrireRel.Controls.ComboBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxTreatmentContract As PrireRel.Controls.CheckBox
    Friend WithEvents TabPageEconomy As System.Windows.Forms.TabPage
    Friend WithEvents ControlPatientRecordInvoice As PrireRel.CybeTor.ControlPatientRecordInvoice
    Friend WithEvents TabPageRecord As System.Windows.Forms.TabPage
    Friend WithEvents ControlPatientRecord As PrireRel.CybeTor.ControlPatientRecord
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabPageJournal As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCAVE As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CLV As PrireRel.Controls.ListView
    Friend WithEvents ControlPatientCAVE1 As PrireRel.CybeTor.Patient.UI.ControlPatientCAVE
    Friend WithEvents PanelJournalContinuationFull As PrireRel.Controls.Panel
    Friend WithEvents SplitContainer1 As PrireRel.Controls.SplitContainer
    Friend WithEvents PanelJournalToothCard As PrireRel.Controls.Panel
    Friend WithEvents LabelJournalContinuation As System.Windows.Forms.Label
    Friend WithEvents PanelJournalContinuation As PrireRel.Controls.Panel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPatient))
        Me.TabMain = New PrireRel.Controls.TabControl()
        Me.TabPageCAVE = New System.Windows.Forms.TabPage()
        Me.ControlPatientCAVE1 = New PrireRel.CybeTor.Patient.UI.ControlPatientCAVE()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabPageRecord = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ControlPatientRecord = New PrireRel.CybeTor.ControlPatientRecord()
        Me.TabPageEconomy = New System.Windows.Forms.TabPage()
        Me.ControlPatientRecordInvoice = New PrireRel.CybeTor.ControlPatientRecordInvoice()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabPageJournal = New System.Windows.Forms.TabPage()
        Me.PanelJournalContinuationFull = New PrireRel.Controls.Panel()
        Me.SplitContainer1 = New PrireRel.Controls.SplitContainer()
        Me.PanelJournalToothCard = New PrireRel.Controls.Panel()
        Me.LabelJournalContinuation = New System.Windows.Forms.Label()
        Me.PanelJournalContinuation = New PrireRel.Controls.Panel()
        Me.CLV = New PrireRel.Controls.ListView()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabMain.SuspendLayout()
        Me.TabPageCAVE.SuspendLayout()
        Me.TabPageRecord.SuspendLayout()
        Me.TabPageEconomy.SuspendLayout()
        Me.TabPageJournal.SuspendLayout()
        Me.PanelJournalContinuationFull.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabMain
        '
        Me.TabMain.AllowCloseTabs = False
        Me.TabMain.AllowTabReordering = False
        Me.TabMain.Controls.Add(Me.TabPageCAVE)
        Me.TabMain.Controls.Add(Me.TabPageRecord)
        Me.TabMain.Controls.Add(Me.TabPageEconomy)
        Me.TabMain.Controls.Add(Me.TabPageJournal)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.ItemSize = New System.Drawing.Size(150, 21)
        Me.TabMain.Location = New System.Drawing.Point(0, 4)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.Padding = New System.Drawing.Point(20, 3)
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(992, 385)
        Me.TabMain.SwitchPageViaKeyboard = True
        Me.TabMain.TabIndex = 26
        '
        'TabPageCAVE
        '
        Me.TabPageCAVE.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageCAVE.Controls.Add(Me.ControlPatientCAVE1)
        Me.TabPageCAVE.Controls.Add(Me.Panel3)
        Me.TabPageCAVE.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCAVE.Name = "TabPageCAVE"
        Me.TabPageCAVE.Size = New System.Drawing.Size(984, 356)
        Me.TabPageCAVE.TabIndex = 3
        Me.TabPageCAVE.Text = "CAVE"
        '
        'ControlPatientCAVE1
        '
        Me.ControlPatientCAVE1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientCAVE1.HasCave = False
        Me.ControlPatientCAVE1.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientCAVE1.Name = "ControlPatientCAVE1"
        Me.ControlPatientCAVE1.Size = New System.Drawing.Size(984, 340)
        Me.ControlPatientCAVE1.TabIndex = 52
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(984, 16)
        Me.Panel3.TabIndex = 51
        '
        'TabPageRecord
        '
        Me.TabPageRecord.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageRecord.Controls.Add(Me.Panel1)
        Me.TabPageRecord.Controls.Add(Me.ControlPatientRecord)
        Me.TabPageRecord.Location = New System.Drawing.Point(4, 25)
        Me.TabPageRecord.Name = "TabPageRecord"
        Me.TabPageRecord.Size = New System.Drawing.Size(984, 356)
        Me.TabPageRecord.TabIndex = 1
        Me.TabPageRecord.Text = "S&tamkort"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 16)
        Me.Panel1.TabIndex = 50
        '
        'ControlPatientRecord
        '
        Me.ControlPatientRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecord.Location = New System.Drawing.Point(0, 0)
        Me.ControlPatientRecord.Name = "ControlPatientRecord"
        Me.ControlPatientRecord.Size = New System.Drawing.Size(984, 356)
        Me.ControlPatientRecord.TabIndex = 0
        '
        'TabPageEconomy
        '
        Me.TabPageEconomy.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageEconomy.Controls.Add(Me.ControlPatientRecordInvoice)
        Me.TabPageEconomy.Controls.Add(Me.Panel2)
        Me.TabPageEconomy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageEconomy.Location = New System.Drawing.Point(4, 25)
        Me.TabPageEconomy.Name = "TabPageEconomy"
        Me.TabPageEconomy.Size = New System.Drawing.Size(984, 356)
        Me.TabPageEconomy.TabIndex = 0
        Me.TabPageEconomy.Text = "F&ritvalg"
        '
        'ControlPatientRecordInvoice
        '
        Me.ControlPatientRecordInvoice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPatientRecordInvoice.Location = New System.Drawing.Point(0, 16)
        Me.ControlPatientRecordInvoice.Name = "ControlPatientRecordInvoice"
        Me.ControlPatientRecordInvoice.Size = New System.Drawing.Size(984, 340)
        Me.ControlPatientRecordInvoice.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 16)
        Me.Panel2.TabIndex = 50
        '
        'TabPageJournal
        '
        Me.TabPageJournal.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageJournal.Controls.Add(Me.PanelJournalContinuationFull)
        Me.TabPageJournal.Location = New System.Drawing.Point(4, 25)
        Me.TabPageJournal.Name = "TabPageJournal"
        Me.TabPageJournal.Size = New System.Drawing.Size(984, 356)
        Me.TabPageJournal.TabIndex = 2
        Me.TabPageJournal.Text = "&Journal"
        '
        'PanelJournalContinuationFull
        '
        Me.PanelJournalContinuationFull.Controls.Add(Me.SplitContainer1)
        Me.PanelJournalContinuationFull.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelJournalContinuationFull.Location = New System.Drawing.Point(0, 0)
        Me.PanelJournalContinuationFull.Name = "PanelJournalContinuationFull"
        Me.PanelJournalContinuationFull.Size = New System.Drawing.Size(984, 356)
        Me.PanelJournalContinuationFull.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.ConfigName = "ctrlJournalKontinuationSplitContainer"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelJournalToothCard)
        Me.SplitContainer1.Panel1MinSize = 110
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelJournalContinuation)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelJournalContinuation)
        Me.SplitContainer1.Size = New System.Drawing.Size(984, 356)
        Me.SplitContainer1.SplitterDistance = 159
        Me.SplitContainer1.TabIndex = 0
        '
        'PanelJournalToothCard
        '
        Me.PanelJournalToothCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelJournalToothCard.Location = New System.Drawing.Point(0, 0)
        Me.PanelJournalToothCard.Name = "PanelJournalToothCard"
        Me.PanelJournalToothCard.Size = New System.Drawing.Size(984, 159)
        Me.PanelJournalToothCard.TabIndex = 43
        '
        'LabelJournalContinuation
        '
        Me.LabelJournalContinuation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelJournalContinuation.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelJournalContinuation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelJournalContinuation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelJournalContinuation.ForeColor = System.Drawing.Color.White
        Me.LabelJournalContinuation.Location = New System.Drawing.Point(0, 0)
        Me.LabelJournalContinuation.Name = "LabelJournalContinuation"
        Me.LabelJournalContinuation.Size = New System.Drawing.Size(984, 16)
        Me.LabelJournalContinuation.TabIndex = 47
        Me.LabelJournalContinuation.Text = "KONTINUATION"
        Me.LabelJournalContinuation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelJournalContinuation
        '
        Me.PanelJournalContinuation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelJournalContinuation.Location = New System.Drawing.Point(0, 16)
        Me.PanelJournalContinuation.Name = "PanelJournalContinuation"
        Me.PanelJournalContinuation.Size = New System.Drawing.Size(984, 188)
        Me.PanelJournalContinuation.TabIndex = 46
        '
        'CLV
        '
        Me.CLV.AllowColumnReorder = True
        Me.CLV.AllowColumnSort = True
        Me.CLV.AllowColumnToggling = False
        Me.CLV.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CLV.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CLV.CheckChangeOnDoubleClick = True
        Me.CLV.CheckedDataObjects = CType(resources.GetObject("CLV.CheckedDataObjects"), System.Collections.ArrayList)
        Me.CLV.ConfigName = ""
        Me.CLV.DataList = Nothing
        Me.CLV.DefaultSortedColumnIndex = 0
        Me.CLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CLV.EnableSearch = False
        Me.CLV.FitToPage = False
        Me.CLV.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CLV.FullRowSelect = True
        Me.CLV.GridLines = True
        Me.CLV.ListViewFormat = Nothing
        Me.CLV.Location = New System.Drawing.Point(0, 32)
        Me.CLV.Name = "CLV"
        Me.CLV.SelectedDataObject = Nothing
        Me.CLV.SelectedDataObjects = CType(resources.GetObject("CLV.SelectedDataObjects"), System.Collections.ArrayList)
        Me.CLV.Size = New System.Drawing.Size(984, 470)
        Me.CLV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.CLV.StatusMessageHandler = Nothing
        Me.CLV.TabIndex = 52
        Me.CLV.Title = ""
        Me.CLV.UseColoredList = False
        Me.CLV.UseCompatibleStateImageBehavior = False
        Me.CLV.View = System.Windows.Forms.View.Details
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'FormPatient
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(992, 389)
        Me.Controls.Add(Me.TabMain)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(620, 428)
        Me.Name = "FormPatient"
        Me.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Text = resources.GetString("$this.Text")
        Me.TabMain.ResumeLayout(False)
        Me.TabPageCAVE.ResumeLayout(False)
        Me.TabPageRecord.ResumeLayout(False)
        Me.TabPageEconomy.ResumeLayout(False)
        Me.TabPageJournal.ResumeLayout(False)
        Me.PanelJournalContinuationFull.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
