<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormContractInvoiceLines
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents ButtonImportInvoiceLines As PrireRel.Controls.Button
    Friend WithEvents InvoiceLineControl As PrireRel.CybeTor.Modules.Economy.Controls.InvoiceLineControl
    Friend WithEvents PanelLines As System.Windows.Forms.Panel
    Friend WithEvents PanelInvoiceLineButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonOK As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.InvoiceLineControl = New PrireRel.CybeTor.Modules.Economy.Controls.InvoiceLineControl()
        Me.PanelLines = New System.Windows.Forms.Panel()
        Me.PanelInvoiceLineButtons = New System.Windows.Forms.Panel()
        Me.ButtonImportInvoiceLines = New PrireRel.Controls.Button()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.ButtonOK = New PrireRel.Controls.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelLines.SuspendLayout()
        Me.PanelInvoiceLineButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'InvoiceLineControl
        '
        Me.InvoiceLineControl.Disable = False
        Me.InvoiceLineControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InvoiceLineControl.HasBeenEdited = False
        Me.InvoiceLineControl.HeaderInfo = Nothing
        Me.InvoiceLineControl.Invoice = Nothing
        Me.InvoiceLineControl.Location = New System.Drawing.Point(0, 0)
        Me.InvoiceLineControl.Name = "InvoiceLineControl"
        Me.InvoiceLineControl.Patient = Nothing
        Me.InvoiceLineControl.Size = New System.Drawing.Size(874, 521)
        Me.InvoiceLineControl.TabIndex = 0
        '
        'PanelLines
        '
        Me.PanelLines.Controls.Add(Me.InvoiceLineControl)
        Me.PanelLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLines.Location = New System.Drawing.Point(10, 10)
        Me.PanelLines.Name = "PanelLines"
        Me.PanelLines.Size = New System.Drawing.Size(874, 521)
        Me.PanelLines.TabIndex = 2
        '
        'PanelInvoiceLineButtons
        '
        Me.PanelInvoiceLineButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.PanelInvoiceLineButtons.Controls.Add(Me.ButtonImportInvoiceLines)
        Me.PanelInvoiceLineButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelInvoiceLineButtons.Controls.Add(Me.ButtonOK)
        Me.PanelInvoiceLineButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelInvoiceLineButtons.Location = New System.Drawing.Point(10, 531)
        Me.PanelInvoiceLineButtons.Name = "PanelInvoiceLineButtons"
        Me.PanelInvoiceLineButtons.Size = New System.Drawing.Size(874, 40)
        Me.PanelInvoiceLineButtons.TabIndex = 1
        '
        'ButtonImportInvoiceLines
        '
        Me.ButtonImportInvoiceLines.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonImportInvoiceLines.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonImportInvoiceLines.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonImportInvoiceLines.Location = New System.Drawing.Point(7, 8)
        Me.ButtonImportInvoiceLines.Name = "ButtonImportInvoiceLines"
        Me.ButtonImportInvoiceLines.Size = New System.Drawing.Size(108, 20)
        Me.ButtonImportInvoiceLines.TabIndex = 102
        Me.ButtonImportInvoiceLines.Text = "&Importér linjer..."
        Me.ToolTip.SetToolTip(Me.ButtonImportInvoiceLines, "Klik for at gemme fakturaen")
        Me.ButtonImportInvoiceLines.UseVisualStyleBackColor = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(774, 8)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 20)
        Me.ButtonCancel.TabIndex = 101
        Me.ButtonCancel.Text = "&Annuller"
        Me.ToolTip.SetToolTip(Me.ButtonCancel, "Klik for at annullere indtastningerne")
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.Location = New System.Drawing.Point(678, 8)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(88, 20)
        Me.ButtonOK.TabIndex = 100
        Me.ButtonOK.Text = "&Gem"
        Me.ToolTip.SetToolTip(Me.ButtonOK, "Klik for at gemme fakturaen")
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'FormContractInvoiceLines
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(894, 581)
        Me.Controls.Add(Me.PanelLines)
        Me.Controls.Add(Me.PanelInvoiceLineButtons)
        Me.MinimumSize = New System.Drawing.Size(910, 490)
        Me.Name = "FormContractInvoiceLines"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fakturalinier"
        Me.PanelLines.ResumeLayout(False)
        Me.PanelInvoiceLineButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
