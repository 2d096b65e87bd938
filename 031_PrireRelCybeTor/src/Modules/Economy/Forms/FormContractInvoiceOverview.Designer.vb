Namespace Modules.Economy.Forms
Partial Class FormContractInvoiceOverview
    Inherits FormMainBase

    'Formen overskriver Dispose for at rense komponentlisten.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Krævet af Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonPrintInvoice As PrireRel.Controls.Button
    Friend WithEvents ButtonShowInvoice As PrireRel.Controls.Button
    Friend WithEvents ButtonNewInvoice As PrireRel.Controls.Button
    Friend WithEvents ButtonSendToFinancialSystem As PrireRel.Controls.Button
    Friend WithEvents ButtonRemoveInvoice As PrireRel.Controls.Button
    Friend WithEvents InvoiceControl1 As Controls.InvoiceControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePickerFromDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonUpdateView As PrireRel.Controls.Button
    Friend WithEvents ButtonNewSpecialTreatmentInvoice As PrireRel.Controls.Button
    Friend WithEvents DateTimePickerToDate As PrireRel.Controls.DateTimePicker

    'Krævet af Windows Form Designer
    'Bemærk: Følgende procedure er nødvendig for Windows Form Designer
    'Kan modificeres i Windows Form Designer.  
    'Undlad at ændre den i editoren med kodeeditoren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.InvoiceControl1 = New PrireRel.CybeTor.Modules.Economy.Controls.InvoiceControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonUpdateView = New PrireRel.Controls.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePickerToDate = New PrireRel.Controls.DateTimePicker()
        Me.DateTimePickerFromDate = New PrireRel.Controls.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonPrintInvoice = New PrireRel.Controls.Button()
        Me.ButtonShowInvoice = New PrireRel.Controls.Button()
        Me.ButtonNewInvoice = New PrireRel.Controls.Button()
        Me.ButtonSendToFinancialSystem = New PrireRel.Controls.Button()
        Me.ButtonRemoveInvoice = New PrireRel.Controls.Button()
        Me.ButtonNewSpecialTreatmentInvoice = New PrireRel.Controls.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.InvoiceControl1)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(832, 484)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fakturaoversigt"
        '
        'InvoiceControl1
        '
        Me.InvoiceControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.InvoiceControl1.IntervalEndFilter = New Date(CType(0, Long))
        Me.InvoiceControl1.IntervalStartFilter = New Date(CType(0, Long))
        Me.InvoiceControl1.Location = New System.Drawing.Point(4, 51)
        Me.InvoiceControl1.Mode = PrireRel.CybeTor.Modules.Economy.Controls.InvoiceControl.ModeOptions.Overview
        Me.InvoiceControl1.Name = "InvoiceControl1"
        Me.InvoiceControl1.Patient = Nothing
        Me.InvoiceControl1.Size = New System.Drawing.Size(824, 397)
        Me.InvoiceControl1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel2.Controls.Add(Me.ButtonUpdateView)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.DateTimePickerToDate)
        Me.Panel2.Controls.Add(Me.DateTimePickerFromDate)
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(4, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(824, 28)
        Me.Panel2.TabIndex = 4
        '
        'ButtonUpdateView
        '
        Me.ButtonUpdateView.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonUpdateView.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonUpdateView.Location = New System.Drawing.Point(344, 3)
        Me.ButtonUpdateView.Name = "ButtonUpdateView"
        Me.ButtonUpdateView.Size = New System.Drawing.Size(72, 20)
        Me.ButtonUpdateView.TabIndex = 9
        Me.ButtonUpdateView.Text = "Op&dater"
        Me.ButtonUpdateView.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(176, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "&Til"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "&Fra"
        '
        'DateTimePickerToDate
        '
        Me.DateTimePickerToDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerToDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerToDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerToDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerToDate.Location = New System.Drawing.Point(200, 3)
        Me.DateTimePickerToDate.Name = "DateTimePickerToDate"
        Me.DateTimePickerToDate.Size = New System.Drawing.Size(120, 21)
        Me.DateTimePickerToDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerToDate.TabIndex = 2
        '
        'DateTimePickerFromDate
        '
        Me.DateTimePickerFromDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerFromDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerFromDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerFromDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerFromDate.Location = New System.Drawing.Point(32, 3)
        Me.DateTimePickerFromDate.Name = "DateTimePickerFromDate"
        Me.DateTimePickerFromDate.Size = New System.Drawing.Size(120, 21)
        Me.DateTimePickerFromDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerFromDate.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ButtonNewSpecialTreatmentInvoice)
        Me.Panel1.Controls.Add(Me.ButtonPrintInvoice)
        Me.Panel1.Controls.Add(Me.ButtonShowInvoice)
        Me.Panel1.Controls.Add(Me.ButtonNewInvoice)
        Me.Panel1.Controls.Add(Me.ButtonSendToFinancialSystem)
        Me.Panel1.Controls.Add(Me.ButtonRemoveInvoice)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 444)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(832, 40)
        Me.Panel1.TabIndex = 2
        '
        'ButtonPrintInvoice
        '
        Me.ButtonPrintInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonPrintInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonPrintInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrintInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrintInvoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonPrintInvoice.Location = New System.Drawing.Point(248, 14)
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
        Me.ButtonShowInvoice.Location = New System.Drawing.Point(88, 14)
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
        Me.ButtonNewInvoice.Location = New System.Drawing.Point(8, 14)
        Me.ButtonNewInvoice.Name = "ButtonNewInvoice"
        Me.ButtonNewInvoice.Size = New System.Drawing.Size(72, 20)
        Me.ButtonNewInvoice.TabIndex = 7
        Me.ButtonNewInvoice.Text = "&Opret"
        Me.ButtonNewInvoice.UseVisualStyleBackColor = False
        '
        'ButtonSendToFinancialSystem
        '
        Me.ButtonSendToFinancialSystem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSendToFinancialSystem.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSendToFinancialSystem.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSendToFinancialSystem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSendToFinancialSystem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSendToFinancialSystem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSendToFinancialSystem.Location = New System.Drawing.Point(640, 14)
        Me.ButtonSendToFinancialSystem.Name = "ButtonSendToFinancialSystem"
        Me.ButtonSendToFinancialSystem.Size = New System.Drawing.Size(176, 20)
        Me.ButtonSendToFinancialSystem.TabIndex = 12
        Me.ButtonSendToFinancialSystem.Text = "Sendt til økonomis&ystem"
        Me.ButtonSendToFinancialSystem.UseVisualStyleBackColor = False
        '
        'ButtonRemoveInvoice
        '
        Me.ButtonRemoveInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonRemoveInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonRemoveInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRemoveInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRemoveInvoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonRemoveInvoice.Location = New System.Drawing.Point(168, 14)
        Me.ButtonRemoveInvoice.Name = "ButtonRemoveInvoice"
        Me.ButtonRemoveInvoice.Size = New System.Drawing.Size(72, 20)
        Me.ButtonRemoveInvoice.TabIndex = 9
        Me.ButtonRemoveInvoice.Text = "S&let"
        Me.ButtonRemoveInvoice.UseVisualStyleBackColor = False
        '
        'ButtonNewSpecialTreatmentInvoice
        '
        Me.ButtonNewSpecialTreatmentInvoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNewSpecialTreatmentInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNewSpecialTreatmentInvoice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNewSpecialTreatmentInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNewSpecialTreatmentInvoice.Location = New System.Drawing.Point(481, 14)
        Me.ButtonNewSpecialTreatmentInvoice.Name = "ButtonNewSpecialTreatmentInvoice"
        Me.ButtonNewSpecialTreatmentInvoice.Size = New System.Drawing.Size(153, 20)
        Me.ButtonNewSpecialTreatmentInvoice.TabIndex = 14
        Me.ButtonNewSpecialTreatmentInvoice.Text = "Opret specialtandpleje"
        Me.ButtonNewSpecialTreatmentInvoice.UseVisualStyleBackColor = False
        '
        'FormContractInvoiceOverview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(832, 505)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FormContractInvoiceOverview"
        Me.Text = "CareTaking  - / -"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
