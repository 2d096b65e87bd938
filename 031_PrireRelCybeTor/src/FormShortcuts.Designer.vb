<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormShortcuts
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

    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents GroupBoxMenu As PrireRel.Controls.GroupBox
    Friend WithEvents TextBoxMenu As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxPatient As PrireRel.Controls.TextBox
    Friend WithEvents GroupBoxPatient As PrireRel.Controls.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBoxPatient = New PrireRel.Controls.TextBox()
        Me.ButtonOk = New PrireRel.Controls.Button()
        Me.GroupBoxMenu = New PrireRel.Controls.GroupBox()
        Me.TextBoxMenu = New PrireRel.Controls.TextBox()
        Me.GroupBoxPatient = New PrireRel.Controls.GroupBox()
        Me.GroupBoxMenu.SuspendLayout()
        Me.GroupBoxPatient.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxPatient
        '
        Me.TextBoxPatient.BackColor = System.Drawing.Color.White
        Me.TextBoxPatient.Location = New System.Drawing.Point(8, 24)
        Me.TextBoxPatient.Multiline = True
        Me.TextBoxPatient.Name = "TextBoxPatient"
        Me.TextBoxPatient.ReadOnly = True
        Me.TextBoxPatient.Size = New System.Drawing.Size(352, 96)
        Me.TextBoxPatient.TabIndex = 0
        Me.TextBoxPatient.Text = "Behandlings status" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Personlige oplysninger" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+2 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Tilhør" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Patient status" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+4 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Familie/kontakt relationer" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+5 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Historik" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+6 "
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(160, 296)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(56, 20)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "&OK"
        '
        'GroupBoxMenu
        '
        Me.GroupBoxMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxMenu.Controls.Add(Me.TextBoxMenu)
        Me.GroupBoxMenu.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxMenu.Name = "GroupBoxMenu"
        Me.GroupBoxMenu.Size = New System.Drawing.Size(368, 144)
        Me.GroupBoxMenu.TabIndex = 2
        Me.GroupBoxMenu.TabStop = False
        Me.GroupBoxMenu.Text = "Menu genvejstaster"
        '
        'TextBoxMenu
        '
        Me.TextBoxMenu.BackColor = System.Drawing.Color.White
        Me.TextBoxMenu.Location = New System.Drawing.Point(8, 32)
        Me.TextBoxMenu.Multiline = True
        Me.TextBoxMenu.Name = "TextBoxMenu"
        Me.TextBoxMenu.ReadOnly = True
        Me.TextBoxMenu.Size = New System.Drawing.Size(352, 104)
        Me.TextBoxMenu.TabIndex = 1
        Me.TextBoxMenu.Text = "Ny Patient" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl-N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Find patient" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "F3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Gem" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+S " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Udskriv/Print" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Ctrl+P " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Hjælp" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "F1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Log af" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "F12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Afslut" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "Alt-F4"
        '
        'GroupBoxPatient
        '
        Me.GroupBoxPatient.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatient.Controls.Add(Me.TextBoxPatient)
        Me.GroupBoxPatient.Location = New System.Drawing.Point(8, 160)
        Me.GroupBoxPatient.Name = "GroupBoxPatient"
        Me.GroupBoxPatient.Size = New System.Drawing.Size(368, 128)
        Me.GroupBoxPatient.TabIndex = 3
        Me.GroupBoxPatient.TabStop = False
        Me.GroupBoxPatient.Text = "Stamkort genvejstaster"
        '
        'FormShortcuts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(384, 333)
        Me.Controls.Add(Me.GroupBoxPatient)
        Me.Controls.Add(Me.GroupBoxMenu)
        Me.Controls.Add(Me.ButtonOk)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormShortcuts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Genvejstaster"
        Me.GroupBoxMenu.ResumeLayout(False)
        Me.GroupBoxPatient.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
