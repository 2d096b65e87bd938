<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsScanner
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxScanner = New PrireRel.Controls.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxScannerId = New PrireRel.Controls.TextBox()
        Me.ButtonFontSel = New PrireRel.Controls.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxDPI = New PrireRel.Controls.ComboBox()
        Me.CheckBoxShowPreview = New PrireRel.Controls.CheckBox()
        Me.GroupBoxScanner.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxScanner
        '
        Me.GroupBoxScanner.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxScanner.Controls.Add(Me.CheckBoxShowPreview)
        Me.GroupBoxScanner.Controls.Add(Me.ComboBoxDPI)
        Me.GroupBoxScanner.Controls.Add(Me.Label3)
        Me.GroupBoxScanner.Controls.Add(Me.ButtonFontSel)
        Me.GroupBoxScanner.Controls.Add(Me.TextBoxScannerId)
        Me.GroupBoxScanner.Controls.Add(Me.Label2)
        Me.GroupBoxScanner.Controls.Add(Me.Label1)
        Me.GroupBoxScanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxScanner.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxScanner.Name = "GroupBoxScanner"
        Me.GroupBoxScanner.Size = New System.Drawing.Size(450, 152)
        Me.GroupBoxScanner.TabIndex = 9
        Me.GroupBoxScanner.TabStop = False
        Me.GroupBoxScanner.Text = "Scanner"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Se preview før scan"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Scanner"
        '
        'TextBoxScannerId
        '
        Me.TextBoxScannerId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxScannerId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxScannerId.Location = New System.Drawing.Point(127, 39)
        Me.TextBoxScannerId.Name = "TextBoxScannerId"
        Me.TextBoxScannerId.Size = New System.Drawing.Size(131, 20)
        Me.TextBoxScannerId.TabIndex = 5
        '
        'ButtonFontSel
        '
        Me.ButtonFontSel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonFontSel.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonFontSel.Location = New System.Drawing.Point(273, 38)
        Me.ButtonFontSel.Name = "ButtonFontSel"
        Me.ButtonFontSel.Size = New System.Drawing.Size(85, 20)
        Me.ButtonFontSel.TabIndex = 6
        Me.ButtonFontSel.Text = "Vælg"
        Me.ButtonFontSel.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 24)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "DPI til scanning"
        '
        'ComboBoxDPI
        '
        Me.ComboBoxDPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDPI.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDPI.Items.AddRange(New Object() {"150", "300", "600", "1200"})
        Me.ComboBoxDPI.Location = New System.Drawing.Point(127, 107)
        Me.ComboBoxDPI.Name = "ComboBoxDPI"
        Me.ComboBoxDPI.Size = New System.Drawing.Size(131, 21)
        Me.ComboBoxDPI.TabIndex = 8
        '
        'CheckBoxShowPreview
        '
        Me.CheckBoxShowPreview.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowPreview.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowPreview.Location = New System.Drawing.Point(127, 74)
        Me.CheckBoxShowPreview.Name = "CheckBoxShowPreview"
        Me.CheckBoxShowPreview.Size = New System.Drawing.Size(168, 16)
        Me.CheckBoxShowPreview.TabIndex = 9
        Me.CheckBoxShowPreview.UseVisualStyleBackColor = False
        '
        'ControlSettingsScanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBoxScanner)
        Me.Name = "ControlSettingsScanner"
        Me.Size = New System.Drawing.Size(450, 368)
        Me.GroupBoxScanner.ResumeLayout(False)
        Me.GroupBoxScanner.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxScanner As PrireRel.Controls.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxScannerId As PrireRel.Controls.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonFontSel As PrireRel.Controls.Button
    Friend WithEvents ComboBoxDPI As PrireRel.Controls.ComboBox
    Friend WithEvents CheckBoxShowPreview As PrireRel.Controls.CheckBox
End Class
