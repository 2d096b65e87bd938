Partial Class FormJournalParserPhrasesEdit
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Friend WithEvents PIStd As ParserInput

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If PIStd IsNot Nothing Then
                Me.PanelPI.Controls.Remove(PIStd)
                PIStd.Dispose()
                PIStd = Nothing
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents LabelFindPatient As System.Windows.Forms.Label
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents PanelPI As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel()
        Me.LabelFindPatient = New System.Windows.Forms.Label()
        Me.ButtonOk = New PrireRel.Controls.Button()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.PanelPI = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 29)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(568, 15)
        Me.PanelSplitBelowTItle.TabIndex = 63
        '
        'LabelFindPatient
        '
        Me.LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelFindPatient.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFindPatient.ForeColor = System.Drawing.Color.White
        Me.LabelFindPatient.Location = New System.Drawing.Point(0, 14)
        Me.LabelFindPatient.Name = "LabelFindPatient"
        Me.LabelFindPatient.Size = New System.Drawing.Size(568, 15)
        Me.LabelFindPatient.TabIndex = 62
        Me.LabelFindPatient.Text = "    TILRET/OPRET FRASE"
        Me.LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(376, 230)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(88, 20)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "&Gem"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(472, 230)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 20)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "&Annuller"
        '
        'PanelPI
        '
        Me.PanelPI.BackColor = System.Drawing.Color.White
        Me.PanelPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPI.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelPI.Location = New System.Drawing.Point(0, 44)
        Me.PanelPI.Name = "PanelPI"
        Me.PanelPI.Size = New System.Drawing.Size(568, 170)
        Me.PanelPI.TabIndex = 0
        '
        'FormJournalParserPhrasesEdit
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(568, 257)
        Me.Controls.Add(Me.PanelPI)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.PanelSplitBelowTItle)
        Me.Controls.Add(Me.LabelFindPatient)
        Me.DockPadding.Top = 14
        Me.Name = "FormJournalParserPhrasesEdit"
        Me.Text = "Ændre frase"
        Me.ResumeLayout(False)

    End Sub

End Class
