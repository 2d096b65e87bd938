Namespace Modules.Economy.Controls

    Partial Class InvoiceControl

        'Note: Don't forget to add an Dispose procedure to release unmanaged resources.
        Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)


            If disposing Then


                If Not (components Is Nothing) Then

                    components.Dispose()

                End If

            End If

            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        Friend WithEvents ListViewInvoices As PrireRel.CybeTor.Modules.Economy.Controls.ContractInvoiceListView

        Friend WithEvents ColumnHeaderExternalInvoiceId As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderReportDate As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderBillingDate As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderPrice As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderSpecialTreatment As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderEmergencyTreatment As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderSendToFinancialSystem As System.Windows.Forms.ColumnHeader
        Friend WithEvents InvoiceHeaderControl As PrireRel.CybeTor.Modules.Economy.Controls.InvoiceHeaderControl
        Friend WithEvents PanelInvoiceList As System.Windows.Forms.Panel
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents ColumnHeaderTreatmentDate As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderPatientName As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeaderClinic As System.Windows.Forms.ColumnHeader
        Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
        Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
        Friend WithEvents ColumnHeaderTransactionStatus As System.Windows.Forms.ColumnHeader

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceControl))
            Me.ListViewInvoices = New PrireRel.CybeTor.Modules.Economy.Controls.ContractInvoiceListView()
            Me.ColumnHeaderPatientName = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderBillingDate = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderTreatmentDate = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderExternalInvoiceId = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderReportDate = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderPrice = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderSpecialTreatment = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderEmergencyTreatment = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderSendToFinancialSystem = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderTransactionStatus = New System.Windows.Forms.ColumnHeader()
            Me.ColumnHeaderClinic = New System.Windows.Forms.ColumnHeader()
            Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
            Me.MenuItem1 = New System.Windows.Forms.MenuItem()
            Me.InvoiceHeaderControl = New PrireRel.CybeTor.Modules.Economy.Controls.InvoiceHeaderControl()
            Me.PanelInvoiceList = New System.Windows.Forms.Panel()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.PanelInvoiceList.SuspendLayout()
            Me.SuspendLayout()
            '
            'ListViewInvoices
            '
            Me.ListViewInvoices.AllowColumnReorder = True
            Me.ListViewInvoices.AllowColumnSort = True
            Me.ListViewInvoices.AllowColumnToggling = True
            Me.ListViewInvoices.AltColor1 = System.Drawing.Color.FromArgb(255, 255, 255)
            Me.ListViewInvoices.AltColor2 = System.Drawing.Color.FromArgb(240, 240, 255)
            Me.ListViewInvoices.CheckChangeOnDoubleClick = True
            Me.ListViewInvoices.CheckedDataObjects = CType(resources.GetObject("ListViewInvoices.CheckedDataObjects"), System.Collections.ArrayList)
            Me.ListViewInvoices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderPatientName, Me.ColumnHeaderBillingDate, Me.ColumnHeaderTreatmentDate, Me.ColumnHeaderExternalInvoiceId, Me.ColumnHeaderReportDate, Me.ColumnHeaderPrice, Me.ColumnHeaderSpecialTreatment, Me.ColumnHeaderEmergencyTreatment, Me.ColumnHeaderSendToFinancialSystem, Me.ColumnHeaderTransactionStatus, Me.ColumnHeaderClinic})
            Me.ListViewInvoices.ConfigName = ""
            Me.ListViewInvoices.ContextMenu = Me.ContextMenu1
            Me.ListViewInvoices.DataList = Nothing
            Me.ListViewInvoices.DefaultSortedColumnIndex = 0
            Me.ListViewInvoices.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ListViewInvoices.EnableSearch = False
            Me.ListViewInvoices.FitToPage = False
            Me.ListViewInvoices.Font = New System.Drawing.Font("Verdana", 8.0!)
            Me.ListViewInvoices.FullRowSelect = True
            Me.ListViewInvoices.GridLines = True
            Me.ListViewInvoices.HideSelection = False
            Me.ListViewInvoices.ImeMode = System.Windows.Forms.ImeMode.NoControl
            Me.ListViewInvoices.ListViewFormat = Nothing
            Me.ListViewInvoices.Location = New System.Drawing.Point(0, 20)
            Me.ListViewInvoices.Name = "ListViewInvoices"
            Me.ListViewInvoices.SelectedDataObject = Nothing
            Me.ListViewInvoices.SelectedDataObjects = CType(resources.GetObject("ListViewInvoices.SelectedDataObjects"), System.Collections.ArrayList)
            Me.ListViewInvoices.Size = New System.Drawing.Size(880, 180)
            Me.ListViewInvoices.Sorting = System.Windows.Forms.SortOrder.Descending
            Me.ListViewInvoices.StatusMessageHandler = Nothing
            Me.ListViewInvoices.TabIndex = 0
            Me.ListViewInvoices.Title = ""
            Me.ListViewInvoices.UseColoredList = False
            Me.ListViewInvoices.UseCompatibleStateImageBehavior = False
            Me.ListViewInvoices.View = System.Windows.Forms.View.Details
            '
            'ColumnHeaderPatientName
            '
            Me.ColumnHeaderPatientName.Text = "Patient"
            '
            'ColumnHeaderBillingDate
            '
            Me.ColumnHeaderBillingDate.Text = "Behandlingsstart"
            Me.ColumnHeaderBillingDate.Width = 100
            '
            'ColumnHeaderTreatmentDate
            '
            Me.ColumnHeaderTreatmentDate.Text = "Behandlingsslut"
            Me.ColumnHeaderTreatmentDate.Width = 100
            '
            'ColumnHeaderExternalInvoiceId
            '
            Me.ColumnHeaderExternalInvoiceId.Text = "Eksternt nr."
            Me.ColumnHeaderExternalInvoiceId.Width = 99
            '
            'ColumnHeaderReportDate
            '
            Me.ColumnHeaderReportDate.Text = "Indberet. dato"
            Me.ColumnHeaderReportDate.Width = 100
            '
            'ColumnHeaderPrice
            '
            Me.ColumnHeaderPrice.Text = "Beløb"
            Me.ColumnHeaderPrice.Width = 100
            '
            'ColumnHeaderSpecialTreatment
            '
            Me.ColumnHeaderSpecialTreatment.Text = "Special beh."
            Me.ColumnHeaderSpecialTreatment.Width = 100
            '
            'ColumnHeaderEmergencyTreatment
            '
            Me.ColumnHeaderEmergencyTreatment.Text = "Nødbeh."
            '
            'ColumnHeaderSendToFinancialSystem
            '
            Me.ColumnHeaderSendToFinancialSystem.Text = "Afsendt til Øko"
            Me.ColumnHeaderSendToFinancialSystem.Width = 100
            '
            'ColumnHeaderTransactionStatus
            '
            Me.ColumnHeaderTransactionStatus.DisplayIndex = 10
            Me.ColumnHeaderTransactionStatus.Text = "Afs. Status"
            Me.ColumnHeaderTransactionStatus.Width = 100
            '
            'ColumnHeaderClinic
            '
            Me.ColumnHeaderClinic.DisplayIndex = 9
            Me.ColumnHeaderClinic.Text = "Klinik"
            Me.ColumnHeaderClinic.Width = 100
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
            'InvoiceHeaderControl
            '
            Me.InvoiceHeaderControl.Account = ""
            Me.InvoiceHeaderControl.BackColor = System.Drawing.Color.White
            Me.InvoiceHeaderControl.BillingDate = New Date(2003, 11, 14, 6, 15, 31, 847)
            Me.InvoiceHeaderControl.Clinic = Nothing
            Me.InvoiceHeaderControl.CountyTotalPrice = 0.0R
            Me.InvoiceHeaderControl.Description = ""
            Me.InvoiceHeaderControl.Dock = System.Windows.Forms.DockStyle.Top
            Me.InvoiceHeaderControl.EditMode = PrireRel.CybeTor.Modules.Economy.Controls.InvoiceHeaderControl.EditModeType.MODE_READONLY
            Me.InvoiceHeaderControl.Emergency = False
            Me.InvoiceHeaderControl.ExternalInvoiceId = ""
            Me.InvoiceHeaderControl.HasBeenEdited = True
            Me.InvoiceHeaderControl.HeaderInfo = Nothing
            Me.InvoiceHeaderControl.Invoice = Nothing
            Me.InvoiceHeaderControl.Location = New System.Drawing.Point(0, 0)
            Me.InvoiceHeaderControl.Name = "InvoiceHeaderControl"
            Me.InvoiceHeaderControl.Patient = Nothing
            Me.InvoiceHeaderControl.PatientNextTreatmentDate = New Date(2004, 4, 13, 16, 22, 49, 703)
            Me.InvoiceHeaderControl.PatientTotalPrice = 0.0R
            Me.InvoiceHeaderControl.PaymentDate = New Date(2005, 2, 15, 13, 8, 39, 77)
            Me.InvoiceHeaderControl.PaymentId = ""
            Me.InvoiceHeaderControl.RowCount = 0
            Me.InvoiceHeaderControl.SavePatientOnSet = False
            Me.InvoiceHeaderControl.Size = New System.Drawing.Size(880, 248)
            Me.InvoiceHeaderControl.SpecialDates = Nothing
            Me.InvoiceHeaderControl.SpecialServices = ""
            Me.InvoiceHeaderControl.TabIndex = 0
            Me.InvoiceHeaderControl.TotalPrice = 0.0R
            Me.InvoiceHeaderControl.TreatmentDate = New Date(2004, 4, 6, 16, 39, 4, 109)
            Me.InvoiceHeaderControl.WarningCount = 0
            '
            'PanelInvoiceList
            '
            Me.PanelInvoiceList.BackColor = System.Drawing.Color.White
            Me.PanelInvoiceList.Controls.Add(Me.ListViewInvoices)
            Me.PanelInvoiceList.Dock = System.Windows.Forms.DockStyle.Fill
            Me.PanelInvoiceList.Location = New System.Drawing.Point(0, 264)
            Me.PanelInvoiceList.Name = "PanelInvoiceList"
            Me.PanelInvoiceList.Padding = New System.Windows.Forms.Padding(0, 20, 0, 0)
            Me.PanelInvoiceList.Size = New System.Drawing.Size(880, 200)
            Me.PanelInvoiceList.TabIndex = 7
            '
            'Label11
            '
            Me.Label11.BackColor = System.Drawing.Color.FromArgb(55, 188, 254)
            Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
            Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label11.ForeColor = System.Drawing.Color.White
            Me.Label11.Location = New System.Drawing.Point(0, 248)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(880, 16)
            Me.Label11.TabIndex = 48
            Me.Label11.Text = "    PATIENTENS FAKTURA"
            Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'InvoiceControl
            '
            Me.Controls.Add(Me.PanelInvoiceList)
            Me.Controls.Add(Me.Label11)
            Me.Controls.Add(Me.InvoiceHeaderControl)
            Me.Name = "InvoiceControl"
            Me.Size = New System.Drawing.Size(880, 464)
            Me.PanelInvoiceList.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
