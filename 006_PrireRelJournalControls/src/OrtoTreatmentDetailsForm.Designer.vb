<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrtoTreatmentDetailsForm
    Inherits PrireRel.CybeTor.Controls.FormSuper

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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As PrireRel.Controls.Button
    Friend WithEvents Button3 As PrireRel.Controls.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelStatusDate As System.Windows.Forms.Label
    Friend WithEvents ListViewMaterials As PrireRel.Controls.ListView
    Friend WithEvents ButtonAddMaterial As PrireRel.Controls.Button
    Friend WithEvents DateTimePickerExpectedStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerExpectedEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTreatment As ParserInput
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTreatmentName As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxMaterials As PrireRel.Controls.TextBox
    Friend WithEvents ButtonCrt As PrireRel.Controls.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelStatusDate = New System.Windows.Forms.Label()
        Me.ListViewMaterials = New PrireRel.Controls.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonAddMaterial = New PrireRel.Controls.Button()
        Me.Button2 = New PrireRel.Controls.Button()
        Me.Button3 = New PrireRel.Controls.Button()
        Me.DateTimePickerExpectedStart = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePickerExpectedEnd = New System.Windows.Forms.DateTimePicker()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxTreatment = New PrireRel.Journal.Controls.ParserInput()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTreatmentName = New PrireRel.Controls.TextBox()
        Me.TextBoxMaterials = New PrireRel.Controls.TextBox()
        Me.ButtonCrt = New PrireRel.Controls.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Behandling"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(328, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Sidst rettet:"
        '
        'LabelStatusDate
        '
        Me.LabelStatusDate.Location = New System.Drawing.Point(392, 16)
        Me.LabelStatusDate.Name = "LabelStatusDate"
        Me.LabelStatusDate.Size = New System.Drawing.Size(152, 23)
        Me.LabelStatusDate.TabIndex = 3
        '
        'ListViewMaterials
        '
        Me.ListViewMaterials.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewMaterials.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewMaterials.Location = New System.Drawing.Point(16, 128)
        Me.ListViewMaterials.Name = "ListViewMaterials"
        Me.ListViewMaterials.Size = New System.Drawing.Size(520, 97)
        Me.ListViewMaterials.TabIndex = 4
        Me.ListViewMaterials.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Materiale"
        Me.ColumnHeader1.Width = 416
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Dokumenteret "
        Me.ColumnHeader2.Width = 107
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Materialer"
        '
        'ButtonAddMaterial
        '
        Me.ButtonAddMaterial.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAddMaterial.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAddMaterial.Location = New System.Drawing.Point(416, 232)
        Me.ButtonAddMaterial.Name = "ButtonAddMaterial"
        Me.ButtonAddMaterial.Size = New System.Drawing.Size(120, 20)
        Me.ButtonAddMaterial.TabIndex = 7
        Me.ButtonAddMaterial.Text = "Tilføj materiale"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button2.Location = New System.Drawing.Point(472, 400)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 20)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Annuller"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button3.Location = New System.Drawing.Point(392, 400)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 20)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Ok"
        '
        'DateTimePickerExpectedStart
        '
        Me.DateTimePickerExpectedStart.Location = New System.Drawing.Point(112, 72)
        Me.DateTimePickerExpectedStart.Name = "DateTimePickerExpectedStart"
        Me.DateTimePickerExpectedStart.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePickerExpectedStart.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Forventet start"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(312, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 23)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Forventes afsluttet"
        '
        'DateTimePickerExpectedEnd
        '
        Me.DateTimePickerExpectedEnd.Location = New System.Drawing.Point(424, 72)
        Me.DateTimePickerExpectedEnd.Name = "DateTimePickerExpectedEnd"
        Me.DateTimePickerExpectedEnd.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePickerExpectedEnd.TabIndex = 13
        '
        'LabelStatus
        '
        Me.LabelStatus.Location = New System.Drawing.Point(392, 104)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(152, 23)
        Me.LabelStatus.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(328, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Status:"
        '
        'TextBoxTreatment
        '
        Me.TextBoxTreatment.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBoxTreatment.DebugMode = False
        Me.TextBoxTreatment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxTreatment.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxTreatment.Name = "TextBoxTreatment"
        Me.TextBoxTreatment.Size = New System.Drawing.Size(446, 78)
        Me.TextBoxTreatment.SyntaxHighlighting = True
        Me.TextBoxTreatment.TabIndex = 17
        Me.TextBoxTreatment.UncolorizedChanges = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBoxTreatment)
        Me.Panel1.Location = New System.Drawing.Point(16, 312)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(448, 80)
        Me.Panel1.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 288)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 23)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Opret behandlingsplan"
        '
        'TextBoxTreatmentName
        '
        Me.TextBoxTreatmentName.Location = New System.Drawing.Point(16, 40)
        Me.TextBoxTreatmentName.Name = "TextBoxTreatmentName"
        Me.TextBoxTreatmentName.Size = New System.Drawing.Size(336, 20)
        Me.TextBoxTreatmentName.TabIndex = 21
        Me.TextBoxTreatmentName.Text = ""
        '
        'TextBoxMaterials
        '
        Me.TextBoxMaterials.Location = New System.Drawing.Point(16, 232)
        Me.TextBoxMaterials.Name = "TextBoxMaterials"
        Me.TextBoxMaterials.Size = New System.Drawing.Size(392, 20)
        Me.TextBoxMaterials.TabIndex = 22
        Me.TextBoxMaterials.Text = ""
        '
        'ButtonCrt
        '
        Me.ButtonCrt.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCrt.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCrt.Location = New System.Drawing.Point(472, 312)
        Me.ButtonCrt.Name = "ButtonCrt"
        Me.ButtonCrt.Size = New System.Drawing.Size(72, 20)
        Me.ButtonCrt.TabIndex = 23
        Me.ButtonCrt.Text = "Opret"
        '
        'OrtoTreatmentDetailsForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 429)
        Me.Controls.Add(Me.ButtonCrt)
        Me.Controls.Add(Me.TextBoxMaterials)
        Me.Controls.Add(Me.TextBoxTreatmentName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DateTimePickerExpectedEnd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DateTimePickerExpectedStart)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ButtonAddMaterial)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ListViewMaterials)
        Me.Controls.Add(Me.LabelStatusDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "OrtoTreatmentDetailsForm"
        Me.Text = "Tilføj behandling"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
