<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMultiPatientsInvoiceLines
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents InvoiceLineControl1 As PrireRel.CybeTor.Modules.Economy.Controls.InvoiceLineControl
    Friend WithEvents Button1 As PrireRel.Controls.Button
    Friend WithEvents ButtonFindPatient As PrireRel.Controls.Button
    Friend WithEvents TextBoxCpr As PrireRel.Controls.TextBox
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents LabelPatientNavn As PrireRel.Controls.Label
    Friend WithEvents TextBoxPatientName As PrireRel.Controls.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.Button2 = New PrireRel.Controls.Button()
        Me.Button1 = New PrireRel.Controls.Button()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.TextBoxCpr = New PrireRel.Controls.TextBox()
        Me.ButtonFindPatient = New PrireRel.Controls.Button()
        Me.TextBoxPatientName = New PrireRel.Controls.TextBox()
        Me.LabelPatientNavn = New PrireRel.Controls.Label()
        Me.InvoiceLineControl1 = New PrireRel.CybeTor.Modules.Economy.Controls.InvoiceLineControl()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBoxCpr)
        Me.GroupBox1.Controls.Add(Me.ButtonFindPatient)
        Me.GroupBox1.Controls.Add(Me.TextBoxPatientName)
        Me.GroupBox1.Controls.Add(Me.LabelPatientNavn)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(10, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(876, 52)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Patient"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button2.Location = New System.Drawing.Point(752, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 20)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "&Luk"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button1.Location = New System.Drawing.Point(632, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 20)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "&Gem"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "CPR"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxCpr
        '
        Me.TextBoxCpr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxCpr.Location = New System.Drawing.Point(64, 24)
        Me.TextBoxCpr.MaxLength = 11
        Me.TextBoxCpr.Name = "TextBoxCpr"
        Me.TextBoxCpr.Size = New System.Drawing.Size(128, 20)
        Me.TextBoxCpr.TabIndex = 0
        '
        'ButtonFindPatient
        '
        Me.ButtonFindPatient.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonFindPatient.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonFindPatient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFindPatient.Location = New System.Drawing.Point(432, 24)
        Me.ButtonFindPatient.Name = "ButtonFindPatient"
        Me.ButtonFindPatient.Size = New System.Drawing.Size(40, 20)
        Me.ButtonFindPatient.TabIndex = 2
        Me.ButtonFindPatient.TabStop = False
        Me.ButtonFindPatient.Text = "&Find"
        Me.ButtonFindPatient.UseVisualStyleBackColor = False
        '
        'TextBoxPatientName
        '
        Me.TextBoxPatientName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPatientName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxPatientName.Location = New System.Drawing.Point(248, 24)
        Me.TextBoxPatientName.MaxLength = 10
        Me.TextBoxPatientName.Name = "TextBoxPatientName"
        Me.TextBoxPatientName.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxPatientName.TabIndex = 1
        '
        'LabelPatientNavn
        '
        Me.LabelPatientNavn.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientNavn.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientNavn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelPatientNavn.Location = New System.Drawing.Point(200, 24)
        Me.LabelPatientNavn.Name = "LabelPatientNavn"
        Me.LabelPatientNavn.Size = New System.Drawing.Size(40, 17)
        Me.LabelPatientNavn.TabIndex = 19
        Me.LabelPatientNavn.Text = " Navn"
        Me.LabelPatientNavn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'InvoiceLineControl1
        '
        Me.InvoiceLineControl1.Disable = False
        Me.InvoiceLineControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InvoiceLineControl1.Enabled = False
        Me.InvoiceLineControl1.HasBeenEdited = False
        Me.InvoiceLineControl1.HeaderInfo = Nothing
        Me.InvoiceLineControl1.Invoice = Nothing
        Me.InvoiceLineControl1.Location = New System.Drawing.Point(10, 72)
        Me.InvoiceLineControl1.Name = "InvoiceLineControl1"
        Me.InvoiceLineControl1.Patient = Nothing
        Me.InvoiceLineControl1.Size = New System.Drawing.Size(876, 477)
        Me.InvoiceLineControl1.TabIndex = 1
        '
        'FormMultiPatientsInvoiceLines
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(896, 549)
        Me.Controls.Add(Me.InvoiceLineControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "FormMultiPatientsInvoiceLines"
        Me.Padding = New System.Windows.Forms.Padding(10, 20, 10, 0)
        Me.Text = "Fritvalg -  v1.0.0.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As PrireRel.Controls.Button
End Class
