Namespace Modules.Economy.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlInvoiceButtons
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

    Friend WithEvents ButtonPrintInvoice As PrireRel.Controls.Button
    Friend WithEvents ButtonShowInvoice As PrireRel.Controls.Button
    Friend WithEvents ButtonNewInvoice As PrireRel.Controls.Button
    Friend WithEvents ButtonSendToFinancialSystem As PrireRel.Controls.Button
    Friend WithEvents ButtonRemoveInvoice As PrireRel.Controls.Button
    Friend WithEvents ButtonNewSpecialTreatmentInvoice As PrireRel.Controls.Button


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonPrintInvoice = New PrireRel.Controls.Button()
        Me.ButtonShowInvoice = New PrireRel.Controls.Button()
        Me.ButtonNewInvoice = New PrireRel.Controls.Button()
        Me.ButtonSendToFinancialSystem = New PrireRel.Controls.Button()
        Me.ButtonRemoveInvoice = New PrireRel.Controls.Button()
        Me.ButtonEmergencyTreatment = New PrireRel.Controls.Button()
        Me.ButtonNewSpecialTreatmentInvoice = New PrireRel.Controls.Button()
        Me.SuspendLayout()
        '
        'ButtonPrintInvoice
        '
        Me.ButtonPrintInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonPrintInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonPrintInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrintInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrintInvoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonPrintInvoice.Location = New System.Drawing.Point(248, 8)
        Me.ButtonPrintInvoice.Name = "ButtonPrintInvoice"
        Me.ButtonPrintInvoice.Size = New System.Drawing.Size(120, 20)
        Me.ButtonPrintInvoice.TabIndex = 10
        Me.ButtonPrintInvoice.Text = "&Udskriv"
        Me.ButtonPrintInvoice.UseVisualStyleBackColor = False
        '
        'ButtonShowInvoice
        '
        Me.ButtonShowInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonShowInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonShowInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonShowInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonShowInvoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonShowInvoice.Location = New System.Drawing.Point(88, 8)
        Me.ButtonShowInvoice.Name = "ButtonShowInvoice"
        Me.ButtonShowInvoice.Size = New System.Drawing.Size(72, 20)
        Me.ButtonShowInvoice.TabIndex = 8
        Me.ButtonShowInvoice.Text = "V&is"
        Me.ButtonShowInvoice.UseVisualStyleBackColor = False
        '
        'ButtonNewInvoice
        '
        Me.ButtonNewInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNewInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNewInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNewInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNewInvoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonNewInvoice.Location = New System.Drawing.Point(8, 8)
        Me.ButtonNewInvoice.Name = "ButtonNewInvoice"
        Me.ButtonNewInvoice.Size = New System.Drawing.Size(72, 20)
        Me.ButtonNewInvoice.TabIndex = 7
        Me.ButtonNewInvoice.Text = "&Opret"
        Me.ButtonNewInvoice.UseVisualStyleBackColor = False
        '
        'ButtonSendToFinancialSystem
        '
        Me.ButtonSendToFinancialSystem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSendToFinancialSystem.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSendToFinancialSystem.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSendToFinancialSystem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSendToFinancialSystem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSendToFinancialSystem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSendToFinancialSystem.Location = New System.Drawing.Point(772, 8)
        Me.ButtonSendToFinancialSystem.Name = "ButtonSendToFinancialSystem"
        Me.ButtonSendToFinancialSystem.Size = New System.Drawing.Size(176, 20)
        Me.ButtonSendToFinancialSystem.TabIndex = 12
        Me.ButtonSendToFinancialSystem.Text = "Afsend til økonomis&ystem"
        Me.ButtonSendToFinancialSystem.UseVisualStyleBackColor = False
        '
        'ButtonRemoveInvoice
        '
        Me.ButtonRemoveInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonRemoveInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonRemoveInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRemoveInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRemoveInvoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonRemoveInvoice.Location = New System.Drawing.Point(168, 8)
        Me.ButtonRemoveInvoice.Name = "ButtonRemoveInvoice"
        Me.ButtonRemoveInvoice.Size = New System.Drawing.Size(72, 20)
        Me.ButtonRemoveInvoice.TabIndex = 9
        Me.ButtonRemoveInvoice.Text = "S&let"
        Me.ButtonRemoveInvoice.UseVisualStyleBackColor = False
        '
        'ButtonEmergencyTreatment
        '
        Me.ButtonEmergencyTreatment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEmergencyTreatment.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonEmergencyTreatment.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonEmergencyTreatment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEmergencyTreatment.Location = New System.Drawing.Point(636, 8)
        Me.ButtonEmergencyTreatment.Name = "ButtonEmergencyTreatment"
        Me.ButtonEmergencyTreatment.Size = New System.Drawing.Size(136, 20)
        Me.ButtonEmergencyTreatment.TabIndex = 5
        Me.ButtonEmergencyTreatment.Text = "Ny nød&behandling"
        Me.ButtonEmergencyTreatment.UseVisualStyleBackColor = False
        '
        'ButtonNewSpecialTreatmentInvoice
        '
        Me.ButtonNewSpecialTreatmentInvoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNewSpecialTreatmentInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNewSpecialTreatmentInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNewSpecialTreatmentInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNewSpecialTreatmentInvoice.Location = New System.Drawing.Point(477, 8)
        Me.ButtonNewSpecialTreatmentInvoice.Name = "ButtonNewSpecialTreatmentInvoice"
        Me.ButtonNewSpecialTreatmentInvoice.Size = New System.Drawing.Size(153, 20)
        Me.ButtonNewSpecialTreatmentInvoice.TabIndex = 13
        Me.ButtonNewSpecialTreatmentInvoice.Text = "Opret specialtandpleje"
        Me.ButtonNewSpecialTreatmentInvoice.UseVisualStyleBackColor = False
        '
        'ControlInvoiceButtons
        '
        Me.Controls.Add(Me.ButtonNewSpecialTreatmentInvoice)
        Me.Controls.Add(Me.ButtonEmergencyTreatment)
        Me.Controls.Add(Me.ButtonNewInvoice)
        Me.Controls.Add(Me.ButtonShowInvoice)
        Me.Controls.Add(Me.ButtonRemoveInvoice)
        Me.Controls.Add(Me.ButtonPrintInvoice)
        Me.Controls.Add(Me.ButtonSendToFinancialSystem)
        Me.Name = "ControlInvoiceButtons"
        Me.Size = New System.Drawing.Size(956, 40)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonEmergencyTreatment As PrireRel.Controls.Button

End Class
End Namespace
