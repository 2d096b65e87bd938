<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBookingWarnings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents TextBoxWarnings As PrireRel.Controls.TextBox
    Friend WithEvents ButtonFindNewTimeSlot As PrireRel.Controls.Button


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonFindNewTimeSlot = New PrireRel.Controls.Button()
        Me.ButtonChangeManual = New PrireRel.Controls.Button()
        Me.ButtonOk = New PrireRel.Controls.Button()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.TextBoxWarnings = New PrireRel.Controls.TextBox()
        Me.SuspendLayout()
        '
        'ButtonFindNewTimeSlot
        '
        Me.ButtonFindNewTimeSlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonFindNewTimeSlot.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonFindNewTimeSlot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFindNewTimeSlot.Location = New System.Drawing.Point(80, 184)
        Me.ButtonFindNewTimeSlot.Name = "ButtonFindNewTimeSlot"
        Me.ButtonFindNewTimeSlot.Size = New System.Drawing.Size(96, 20)
        Me.ButtonFindNewTimeSlot.TabIndex = 12
        Me.ButtonFindNewTimeSlot.Text = "&Find ny tid"
        '
        'ButtonChangeManual
        '
        Me.ButtonChangeManual.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonChangeManual.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonChangeManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonChangeManual.Location = New System.Drawing.Point(368, 184)
        Me.ButtonChangeManual.Name = "ButtonChangeManual"
        Me.ButtonChangeManual.Size = New System.Drawing.Size(112, 20)
        Me.ButtonChangeManual.TabIndex = 14
        Me.ButtonChangeManual.Text = "&Ret manuelt"
        '
        'ButtonOk
        '
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(184, 184)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(176, 20)
        Me.ButtonOk.TabIndex = 13
        Me.ButtonOk.Text = "G&odkend trods advarsel"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Der blev fundet advarsler:"
        '
        'TextBoxWarnings
        '
        Me.TextBoxWarnings.AutoSize = False
        Me.TextBoxWarnings.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxWarnings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxWarnings.Location = New System.Drawing.Point(8, 32)
        Me.TextBoxWarnings.MaxLength = 10
        Me.TextBoxWarnings.Multiline = True
        Me.TextBoxWarnings.Name = "TextBoxWarnings"
        Me.TextBoxWarnings.ReadOnly = True
        Me.TextBoxWarnings.Size = New System.Drawing.Size(472, 136)
        Me.TextBoxWarnings.TabIndex = 29
        Me.TextBoxWarnings.TabStop = False
        Me.TextBoxWarnings.Text = ""
        '
        'FormBookingWarnings
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(488, 213)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBoxWarnings)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonFindNewTimeSlot)
        Me.Controls.Add(Me.ButtonChangeManual)
        Me.Controls.Add(Me.ButtonOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormBookingWarnings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advarsler"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonChangeManual As PrireRel.Controls.Button

End Class
