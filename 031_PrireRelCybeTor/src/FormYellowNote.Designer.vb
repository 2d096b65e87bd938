Partial Class FormYellowNote
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ButtonSave As PrireRel.Controls.Button
    Friend WithEvents TextYellowNote As PrireRel.Controls.TextBox
    Friend WithEvents ButtonClose As PrireRel.Controls.Button
    Friend WithEvents LabelRemainingChars As PrireRel.Controls.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonSave = New PrireRel.Controls.Button
        Me.TextYellowNote = New PrireRel.Controls.TextBox
        Me.ButtonClose = New PrireRel.Controls.Button
        Me.LabelRemainingChars = New PrireRel.Controls.Label
        Me.SuspendLayout()
        '
        'ButtonSave
        '
        Me.ButtonSave.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.Location = New System.Drawing.Point(288, 224)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(56, 20)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.Text = "&Ok"
        '
        'TextYellowNote
        '
        Me.TextYellowNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextYellowNote.Location = New System.Drawing.Point(6, 9)
        Me.TextYellowNote.Multiline = True
        Me.TextYellowNote.Name = "TextYellowNote"
        Me.TextYellowNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextYellowNote.Size = New System.Drawing.Size(418, 207)
        Me.TextYellowNote.TabIndex = 0
        Me.TextYellowNote.Text = ""
        Me.TextYellowNote.MaxLength = 255
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(352, 224)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(64, 20)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "&Annuller"
        '
        'LabelRemainingChars
        '
        Me.LabelRemainingChars.Size = New System.Drawing.Size(400, 20)
        Me.LabelRemainingChars.Location = New System.Drawing.Point(6, 226)
        Me.LabelRemainingChars.Name = "LabelRemainingChars"
        Me.LabelRemainingChars.Text = "255/255"
        Me.LabelRemainingChars.Visible = True
        '
        'FormYellowNote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(434, 255)
        Me.Controls.Add(Me.TextYellowNote)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.LabelRemainingChars)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormYellowNote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormYellowNote"
        Me.ResumeLayout(False)

    End Sub

End Class
