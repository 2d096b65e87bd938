Namespace Modules.Economy.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceLineControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents DataGridInvoiceLines As InvoiceDataGrid
    Friend WithEvents InvoiceLineGroupBox As PrireRel.Controls.GroupBox
    Friend WithEvents InvoiceHeaderControl As InvoiceHeaderControl
    Friend WithEvents PanelInvoiceLines As System.Windows.Forms.Panel
    Friend WithEvents PanelTotals As System.Windows.Forms.Panel
    Friend WithEvents LabelTotalValue As PrireRel.Controls.Label
    Friend WithEvents LabelTotal As PrireRel.Controls.Label
    Friend WithEvents PanelDataGrid As System.Windows.Forms.Panel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelPatTotal As PrireRel.Controls.Label
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents LabelCountyTotal As PrireRel.Controls.Label
    Friend WithEvents LabelPatientTotal As PrireRel.Controls.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.InvoiceLineGroupBox = New PrireRel.Controls.GroupBox
        Me.PanelDataGrid = New System.Windows.Forms.Panel
        Me.DataGridInvoiceLines = New InvoiceDataGrid
        Me.PanelTotals = New System.Windows.Forms.Panel
        Me.LabelPatientTotal = New PrireRel.Controls.Label
        Me.LabelCountyTotal = New PrireRel.Controls.Label
        Me.Label1 = New PrireRel.Controls.Label
        Me.LabelPatTotal = New PrireRel.Controls.Label
        Me.LabelTotal = New PrireRel.Controls.Label
        Me.LabelTotalValue = New PrireRel.Controls.Label
        Me.InvoiceHeaderControl = New InvoiceHeaderControl
        Me.PanelInvoiceLines = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.InvoiceLineGroupBox.SuspendLayout()
        Me.PanelDataGrid.SuspendLayout()
        CType(Me.DataGridInvoiceLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTotals.SuspendLayout()
        Me.PanelInvoiceLines.SuspendLayout()
        Me.SuspendLayout()
        '
        'InvoiceLineGroupBox
        '
        Me.InvoiceLineGroupBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.InvoiceLineGroupBox.Controls.Add(Me.PanelDataGrid)
        Me.InvoiceLineGroupBox.Controls.Add(Me.PanelTotals)
        Me.InvoiceLineGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InvoiceLineGroupBox.Location = New System.Drawing.Point(0, 264)
        Me.InvoiceLineGroupBox.Name = "InvoiceLineGroupBox"
        Me.InvoiceLineGroupBox.Size = New System.Drawing.Size(880, 224)
        Me.InvoiceLineGroupBox.TabIndex = 1
        Me.InvoiceLineGroupBox.TabStop = False
        Me.InvoiceLineGroupBox.Text = "&Fakturalinier"
        '
        'PanelDataGrid
        '
        Me.PanelDataGrid.Controls.Add(Me.DataGridInvoiceLines)
        Me.PanelDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDataGrid.Location = New System.Drawing.Point(4, 19)
        Me.PanelDataGrid.Name = "PanelDataGrid"
        Me.PanelDataGrid.Size = New System.Drawing.Size(872, 143)
        Me.PanelDataGrid.TabIndex = 3
        '
        'DataGridInvoiceLines
        '
        Me.DataGridInvoiceLines.AlternatingBackColor = System.Drawing.Color.White
        Me.DataGridInvoiceLines.BackColor = System.Drawing.Color.White
        Me.DataGridInvoiceLines.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DataGridInvoiceLines.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridInvoiceLines.CaptionBackColor = System.Drawing.Color.Silver
        Me.DataGridInvoiceLines.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.DataGridInvoiceLines.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridInvoiceLines.CaptionVisible = False
        Me.DataGridInvoiceLines.Contract = Nothing
        Me.DataGridInvoiceLines.DataMember = ""
        Me.DataGridInvoiceLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridInvoiceLines.FlatMode = True
        Me.DataGridInvoiceLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.DataGridInvoiceLines.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.DataGridInvoiceLines.GridLineColor = System.Drawing.Color.DarkGray
        Me.DataGridInvoiceLines.HasBeenEdited = False
        Me.DataGridInvoiceLines.HeaderBackColor = System.Drawing.Color.DarkGreen
        Me.DataGridInvoiceLines.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.DataGridInvoiceLines.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridInvoiceLines.HealthcareDataList = Nothing
        Me.DataGridInvoiceLines.LinkColor = System.Drawing.Color.DarkGreen
        Me.DataGridInvoiceLines.Location = New System.Drawing.Point(0, 0)
        Me.DataGridInvoiceLines.Name = "DataGridInvoiceLines"
        Me.DataGridInvoiceLines.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridInvoiceLines.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridInvoiceLines.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        Me.DataGridInvoiceLines.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridInvoiceLines.Size = New System.Drawing.Size(872, 143)
        Me.DataGridInvoiceLines.TabIndex = 0
        '
        'PanelTotals
        '
        Me.PanelTotals.Controls.Add(Me.LabelPatientTotal)
        Me.PanelTotals.Controls.Add(Me.LabelCountyTotal)
        Me.PanelTotals.Controls.Add(Me.Label1)
        Me.PanelTotals.Controls.Add(Me.LabelPatTotal)
        Me.PanelTotals.Controls.Add(Me.LabelTotal)
        Me.PanelTotals.Controls.Add(Me.LabelTotalValue)
        Me.PanelTotals.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelTotals.Location = New System.Drawing.Point(4, 162)
        Me.PanelTotals.Name = "PanelTotals"
        Me.PanelTotals.Size = New System.Drawing.Size(872, 56)
        Me.PanelTotals.TabIndex = 2
        '
        'LabelPatientTotal
        '
        Me.LabelPatientTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPatientTotal.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientTotal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatientTotal.Location = New System.Drawing.Point(792, 22)
        Me.LabelPatientTotal.Name = "LabelPatientTotal"
        Me.LabelPatientTotal.Size = New System.Drawing.Size(72, 16)
        Me.LabelPatientTotal.TabIndex = 6
        Me.LabelPatientTotal.Text = "0,00"
        Me.LabelPatientTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCountyTotal
        '
        Me.LabelCountyTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCountyTotal.BackColor = System.Drawing.Color.Transparent
        Me.LabelCountyTotal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelCountyTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelCountyTotal.Location = New System.Drawing.Point(792, 8)
        Me.LabelCountyTotal.Name = "LabelCountyTotal"
        Me.LabelCountyTotal.Size = New System.Drawing.Size(72, 16)
        Me.LabelCountyTotal.TabIndex = 5
        Me.LabelCountyTotal.Text = "0,00"
        Me.LabelCountyTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(662, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Kommuneandel total"
        '
        'LabelPatTotal
        '
        Me.LabelPatTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPatTotal.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatTotal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatTotal.Location = New System.Drawing.Point(677, 22)
        Me.LabelPatTotal.Name = "LabelPatTotal"
        Me.LabelPatTotal.Size = New System.Drawing.Size(112, 16)
        Me.LabelPatTotal.TabIndex = 3
        Me.LabelPatTotal.Text = "Patient andel total"
        '
        'LabelTotal
        '
        Me.LabelTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTotal.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotal.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelTotal.Location = New System.Drawing.Point(720, 37)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(64, 16)
        Me.LabelTotal.TabIndex = 1
        Me.LabelTotal.Text = "Grandtotal"
        '
        'LabelTotalValue
        '
        Me.LabelTotalValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTotalValue.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalValue.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelTotalValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelTotalValue.Location = New System.Drawing.Point(792, 37)
        Me.LabelTotalValue.Name = "LabelTotalValue"
        Me.LabelTotalValue.Size = New System.Drawing.Size(72, 16)
        Me.LabelTotalValue.TabIndex = 0
        Me.LabelTotalValue.Text = "0,00"
        Me.LabelTotalValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'InvoiceHeaderControl
        '
        Me.InvoiceHeaderControl.Account = ""
        Me.InvoiceHeaderControl.BackColor = System.Drawing.Color.White
        Me.InvoiceHeaderControl.BillingDate = New Date(2004, 4, 6, 16, 36, 37, 828)
        Me.InvoiceHeaderControl.Clinic = Nothing
        Me.InvoiceHeaderControl.CountyTotalPrice = 0
        Me.InvoiceHeaderControl.Description = ""
        Me.InvoiceHeaderControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.InvoiceHeaderControl.EditMode = InvoiceHeaderControl.EditModeType.MODE_EDIT_ALL
        Me.InvoiceHeaderControl.Emergency = False
        Me.InvoiceHeaderControl.ExternalInvoiceId = ""
        Me.InvoiceHeaderControl.HasBeenEdited = True
        Me.InvoiceHeaderControl.HeaderInfo = Nothing
        Me.InvoiceHeaderControl.Invoice = Nothing
        Me.InvoiceHeaderControl.Location = New System.Drawing.Point(0, 0)
        Me.InvoiceHeaderControl.Name = "InvoiceHeaderControl"
        Me.InvoiceHeaderControl.Patient = Nothing
        Me.InvoiceHeaderControl.PatientNextTreatmentDate = New Date(2004, 4, 13, 16, 12, 25, 781)
        Me.InvoiceHeaderControl.PatientTotalPrice = 0
        Me.InvoiceHeaderControl.PaymentDate = New Date(2005, 2, 15, 13, 8, 52, 496)
        Me.InvoiceHeaderControl.PaymentId = ""
        Me.InvoiceHeaderControl.RowCount = 0
        Me.InvoiceHeaderControl.SavePatientOnSet = False
        Me.InvoiceHeaderControl.Size = New System.Drawing.Size(880, 248)
        Me.InvoiceHeaderControl.SpecialDates = Nothing
        Me.InvoiceHeaderControl.SpecialServices = ""
        Me.InvoiceHeaderControl.TabIndex = 0
        Me.InvoiceHeaderControl.TotalPrice = 0
        Me.InvoiceHeaderControl.TreatmentDate = New Date(2004, 4, 6, 16, 36, 37, 843)
        Me.InvoiceHeaderControl.WarningCount = 0
        '
        'PanelInvoiceLines
        '
        Me.PanelInvoiceLines.BackColor = System.Drawing.Color.White
        Me.PanelInvoiceLines.Controls.Add(Me.InvoiceLineGroupBox)
        Me.PanelInvoiceLines.Controls.Add(Me.Label11)
        Me.PanelInvoiceLines.Controls.Add(Me.InvoiceHeaderControl)
        Me.PanelInvoiceLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelInvoiceLines.Location = New System.Drawing.Point(0, 0)
        Me.PanelInvoiceLines.Name = "PanelInvoiceLines"
        Me.PanelInvoiceLines.Size = New System.Drawing.Size(880, 488)
        Me.PanelInvoiceLines.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(0, 248)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(880, 16)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "    PATIENTENS FAKTURA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InvoiceLineControl
        '
        Me.Controls.Add(Me.PanelInvoiceLines)
        Me.Name = "InvoiceLineControl"
        Me.Size = New System.Drawing.Size(880, 488)
        Me.InvoiceLineGroupBox.ResumeLayout(False)
        Me.PanelDataGrid.ResumeLayout(False)
        CType(Me.DataGridInvoiceLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTotals.ResumeLayout(False)
        Me.PanelInvoiceLines.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
