<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormJournalParserPhrases
    Inherits PrireRel.CybeTor.Controls.FormSuper
    
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents LabelFindPatient As System.Windows.Forms.Label
    Friend WithEvents ListViewPhrases As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonNew As PrireRel.Controls.Button
    Friend WithEvents ButtonDelete As PrireRel.Controls.Button
    Friend WithEvents ButtonEdit As PrireRel.Controls.Button
    Friend WithEvents ButtonMoveUp As PrireRel.Controls.Button
    Friend WithEvents ButtonMoveDown As PrireRel.Controls.Button
    Friend WithEvents Label1 As PrireRel.Controls.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel()
        Me.LabelFindPatient = New System.Windows.Forms.Label()
        Me.ListViewPhrases = New PrireRel.Controls.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ButtonOk = New PrireRel.Controls.Button()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.ButtonNew = New PrireRel.Controls.Button()
        Me.ButtonDelete = New PrireRel.Controls.Button()
        Me.ButtonEdit = New PrireRel.Controls.Button()
        Me.ButtonMoveUp = New PrireRel.Controls.Button()
        Me.ButtonMoveDown = New PrireRel.Controls.Button()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.SuspendLayout()
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 29)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(872, 15)
        Me.PanelSplitBelowTItle.TabIndex = 1
        '
        'LabelFindPatient
        '
        Me.LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelFindPatient.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFindPatient.ForeColor = System.Drawing.Color.White
        Me.LabelFindPatient.Location = New System.Drawing.Point(0, 14)
        Me.LabelFindPatient.Name = "LabelFindPatient"
        Me.LabelFindPatient.Size = New System.Drawing.Size(872, 15)
        Me.LabelFindPatient.TabIndex = 0
        Me.LabelFindPatient.Text = "    INDSÆT FRASE"
        Me.LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListViewPhrases
        '
        Me.ListViewPhrases.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewPhrases.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListViewPhrases.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewPhrases.ForeColor = System.Drawing.Color.Black
        Me.ListViewPhrases.FullRowSelect = True
        Me.ListViewPhrases.GridLines = True
        Me.ListViewPhrases.HideSelection = False
        Me.ListViewPhrases.Location = New System.Drawing.Point(0, 44)
        Me.ListViewPhrases.MultiSelect = False
        Me.ListViewPhrases.Name = "ListViewPhrases"
        Me.ListViewPhrases.Size = New System.Drawing.Size(872, 237)
        Me.ListViewPhrases.TabIndex = 2
        Me.ListViewPhrases.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Frase"
        Me.ColumnHeader1.Width = 864
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(680, 334)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(88, 20)
        Me.ButtonOk.TabIndex = 6
        Me.ButtonOk.Text = "&Ok"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(776, 334)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 20)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "&Annuller"
        '
        'ButtonNew
        '
        Me.ButtonNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNew.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonNew.Location = New System.Drawing.Point(8, 290)
        Me.ButtonNew.Name = "ButtonNew"
        Me.ButtonNew.Size = New System.Drawing.Size(88, 20)
        Me.ButtonNew.TabIndex = 3
        Me.ButtonNew.Text = "Opret &ny"
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDelete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDelete.Location = New System.Drawing.Point(8, 312)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(88, 20)
        Me.ButtonDelete.TabIndex = 4
        Me.ButtonDelete.Text = "&Slet"
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonEdit.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonEdit.Location = New System.Drawing.Point(8, 334)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(88, 20)
        Me.ButtonEdit.TabIndex = 5
        Me.ButtonEdit.Text = "&Rediger"
        '
        'ButtonMoveUp
        '
        Me.ButtonMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonMoveUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonMoveUp.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonMoveUp.Location = New System.Drawing.Point(304, 336)
        Me.ButtonMoveUp.Name = "ButtonMoveUp"
        Me.ButtonMoveUp.Size = New System.Drawing.Size(48, 20)
        Me.ButtonMoveUp.TabIndex = 8
        Me.ButtonMoveUp.Text = "O&p"
        '
        'ButtonMoveDown
        '
        Me.ButtonMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonMoveDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonMoveDown.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonMoveDown.Location = New System.Drawing.Point(368, 336)
        Me.ButtonMoveDown.Name = "ButtonMoveDown"
        Me.ButtonMoveDown.Size = New System.Drawing.Size(48, 20)
        Me.ButtonMoveDown.TabIndex = 9
        Me.ButtonMoveDown.Text = "N&ed"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.Label1.Location = New System.Drawing.Point(304, 288)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 40)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Du kan sortere fraserne ved at klikke på ""Op""og ""Ned"" knapperne"
        '
        'FormJournalParserPhrases
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(872, 361)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonMoveDown)
        Me.Controls.Add(Me.ButtonMoveUp)
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonNew)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ListViewPhrases)
        Me.Controls.Add(Me.PanelSplitBelowTItle)
        Me.Controls.Add(Me.LabelFindPatient)
        Me.DockPadding.Top = 14
        Me.Name = "FormJournalParserPhrases"
        Me.Text = "Vælg Frase"
        Me.ResumeLayout(False)

    End Sub

End Class
