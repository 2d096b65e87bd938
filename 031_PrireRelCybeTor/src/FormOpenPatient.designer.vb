<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOpenPatient
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelPatientId As PrireRel.Controls.Label
    Friend WithEvents TextBoxCpr As PrireRel.Controls.TextBox
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents Label1 As PrireRel.Controls.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelPatientId = New PrireRel.Controls.Label()
        Me.TextBoxCpr = New PrireRel.Controls.TextBox()
        Me.ButtonOk = New PrireRel.Controls.Button()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.SuspendLayout()
        '
        'LabelPatientId
        '
        Me.LabelPatientId.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientId.Location = New System.Drawing.Point(8, 34)
        Me.LabelPatientId.Name = "LabelPatientId"
        Me.LabelPatientId.Size = New System.Drawing.Size(48, 16)
        Me.LabelPatientId.TabIndex = 0
        Me.LabelPatientId.Text = "CPR nr."
        '
        'TextBoxCpr
        '
        Me.TextBoxCpr.Location = New System.Drawing.Point(56, 32)
        Me.TextBoxCpr.MaxLength = 11
        Me.TextBoxCpr.Name = "TextBoxCpr"
        Me.TextBoxCpr.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxCpr.TabIndex = 1
        Me.TextBoxCpr.Text = ""
        '
        'ButtonOk
        '
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Enabled = False
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(48, 64)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(80, 20)
        Me.ButtonOk.TabIndex = 2
        Me.ButtonOk.Text = "Å&bn"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(136, 64)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 20)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "&Annuller"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Angiv et unikt CPR nr. og tryk Åbn."
        '
        'FormOpenPatient
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(226, 95)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.TextBoxCpr)
        Me.Controls.Add(Me.LabelPatientId)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOpenPatient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Åbn Patient"
        Me.ResumeLayout(False)

    End Sub

End Class
