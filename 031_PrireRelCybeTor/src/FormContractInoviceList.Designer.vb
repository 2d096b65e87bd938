<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormContractInoviceList
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ctrlInvoices As PrireRel.CybeTor.Modules.Economy.Controls.InvoiceControl
    Friend WithEvents PanelInvoiceList As System.Windows.Forms.Panel
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents LabelTitleLeft As System.Windows.Forms.Label


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ctrlInvoices = New PrireRel.CybeTor.Modules.Economy.Controls.InvoiceControl
        Me.ButtonCancel = New PrireRel.Controls.Button
        Me.ButtonOk = New PrireRel.Controls.Button
        Me.LabelTitleLeft = New System.Windows.Forms.Label
        Me.PanelInvoiceList = New System.Windows.Forms.Panel
        Me.PanelInvoiceList.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrlInvoices
        '
        Me.ctrlInvoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrlInvoices.IntervalEndFilter = New Date(CType(0, Long))
        Me.ctrlInvoices.IntervalStartFilter = New Date(CType(0, Long))
        Me.ctrlInvoices.Location = New System.Drawing.Point(0, 20)
        Me.ctrlInvoices.Mode = PrireRel.CybeTor.Modules.Economy.Controls.InvoiceControl.ModeOptions.PatientInvoiceSelection
        Me.ctrlInvoices.Name = "ctrlInvoices"
        Me.ctrlInvoices.Patient = Nothing
        Me.ctrlInvoices.Size = New System.Drawing.Size(884, 444)
        Me.ctrlInvoices.TabIndex = 0
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(690, 493)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 20)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "&Annuller"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(784, 493)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(88, 20)
        Me.ButtonOk.TabIndex = 4
        Me.ButtonOk.Text = "&Ok"
        Me.ButtonOk.UseVisualStyleBackColor = False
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
        Me.LabelTitleLeft.Size = New System.Drawing.Size(884, 17)
        Me.LabelTitleLeft.TabIndex = 0
        Me.LabelTitleLeft.Text = "    FAKTURA OVERSIGT"
        Me.LabelTitleLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelInvoiceList
        '
        Me.PanelInvoiceList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelInvoiceList.BackColor = System.Drawing.Color.White
        Me.PanelInvoiceList.Controls.Add(Me.ctrlInvoices)
        Me.PanelInvoiceList.Location = New System.Drawing.Point(0, 19)
        Me.PanelInvoiceList.Name = "PanelInvoiceList"
        Me.PanelInvoiceList.Padding = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.PanelInvoiceList.Size = New System.Drawing.Size(884, 464)
        Me.PanelInvoiceList.TabIndex = 7
        '
        'FormContractInoviceList
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(884, 521)
        Me.Controls.Add(Me.PanelInvoiceList)
        Me.Controls.Add(Me.LabelTitleLeft)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 400)
        Me.Name = "FormContractInoviceList"
        Me.Text = "Importér fakturalinjer fra faktura"
        Me.PanelInvoiceList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
