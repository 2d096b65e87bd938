<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormQueryPrintOrMerge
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

    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonOK As PrireRel.Controls.Button
    Friend WithEvents RadioButtonMerge As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonExportToXMLFile As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDigitalPost As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrint As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.ButtonOK = New PrireRel.Controls.Button()
        Me.RadioButtonMerge = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrint = New System.Windows.Forms.RadioButton()
        Me.RadioButtonExportToXMLFile = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDigitalPost = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(112, 80)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 20)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "A&nnuller"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(16, 80)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(88, 20)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "&Ok"
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'RadioButtonMerge
        '
        Me.RadioButtonMerge.Checked = True
        Me.RadioButtonMerge.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButtonMerge.Location = New System.Drawing.Point(24, 32)
        Me.RadioButtonMerge.Name = "RadioButtonMerge"
        Me.RadioButtonMerge.Size = New System.Drawing.Size(43, 24)
        Me.RadioButtonMerge.TabIndex = 0
        Me.RadioButtonMerge.TabStop = True
        Me.RadioButtonMerge.Text = "Flet"
        '
        'RadioButtonPrint
        '
        Me.RadioButtonPrint.Location = New System.Drawing.Point(191, 32)
        Me.RadioButtonPrint.Name = "RadioButtonPrint"
        Me.RadioButtonPrint.Size = New System.Drawing.Size(67, 24)
        Me.RadioButtonPrint.TabIndex = 2
        Me.RadioButtonPrint.Text = "Udskrift"
        '
        'RadioButtonExportToXMLFile
        '
        Me.RadioButtonExportToXMLFile.Location = New System.Drawing.Point(264, 32)
        Me.RadioButtonExportToXMLFile.Name = "RadioButtonExportToXMLFile"
        Me.RadioButtonExportToXMLFile.Size = New System.Drawing.Size(56, 24)
        Me.RadioButtonExportToXMLFile.TabIndex = 3
        Me.RadioButtonExportToXMLFile.Text = "XML"
        '
        'RadioButtonDigitalPost
        '
        Me.RadioButtonDigitalPost.Location = New System.Drawing.Point(73, 32)
        Me.RadioButtonDigitalPost.Name = "RadioButtonDigitalPost"
        Me.RadioButtonDigitalPost.Size = New System.Drawing.Size(149, 24)
        Me.RadioButtonDigitalPost.TabIndex = 1
        Me.RadioButtonDigitalPost.Text = "Flet til Digital Post"
        '
        'FormQueryPrintOrMerge
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(353, 111)
        Me.Controls.Add(Me.RadioButtonExportToXMLFile)
        Me.Controls.Add(Me.RadioButtonPrint)
        Me.Controls.Add(Me.RadioButtonDigitalPost)
        Me.Controls.Add(Me.RadioButtonMerge)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(369, 149)
        Me.Name = "FormQueryPrintOrMerge"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vælg udskrift"
        Me.ResumeLayout(False)

    End Sub

End Class
