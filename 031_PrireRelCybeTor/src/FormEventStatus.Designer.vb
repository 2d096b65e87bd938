Partial Class FormEventStatus
	Inherits System.Windows.Forms.Form

	#Region " Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    Friend WithEvents ButtonOK As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents LabelStatus As PrireRel.Controls.Label
    Friend WithEvents CheckBoxDelete As PrireRel.Controls.CheckBox
    Friend WithEvents ComboBoxNewStatus As PrireRel.Controls.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonOK = New PrireRel.Controls.Button
        Me.ButtonCancel = New PrireRel.Controls.Button
        Me.LabelStatus = New PrireRel.Controls.Label
        Me.CheckBoxDelete = New PrireRel.Controls.CheckBox
        Me.ComboBoxNewStatus = New PrireRel.Controls.ComboBox
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.Location = New System.Drawing.Point(232, 64)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 20)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "&OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(312, 64)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 20)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Annuller"
        '
        'LabelStatus
        '
        Me.LabelStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelStatus.Location = New System.Drawing.Point(8, 8)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(240, 16)
        Me.LabelStatus.TabIndex = 0
        Me.LabelStatus.Text = "Angiv status for markerede hændelse(r)."
        '
        'CheckBoxDelete
        '
        Me.CheckBoxDelete.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDelete.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxDelete.Location = New System.Drawing.Point(48, 64)
        Me.CheckBoxDelete.Name = "CheckBoxDelete"
        Me.CheckBoxDelete.Size = New System.Drawing.Size(176, 24)
        Me.CheckBoxDelete.TabIndex = 2
        Me.CheckBoxDelete.Text = "Afvikl &hændelse(r)"
        '
        'ComboBoxNewStatus
        '
        Me.ComboBoxNewStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxNewStatus.Location = New System.Drawing.Point(8, 32)
        Me.ComboBoxNewStatus.Name = "ComboBoxNewStatus"
        Me.ComboBoxNewStatus.Size = New System.Drawing.Size(368, 21)
        Me.ComboBoxNewStatus.TabIndex = 5
        '
        'FormEventStatus
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(392, 93)
        Me.Controls.Add(Me.ComboBoxNewStatus)
        Me.Controls.Add(Me.CheckBoxDelete)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEventStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sæt status for hændelse(r)"
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
