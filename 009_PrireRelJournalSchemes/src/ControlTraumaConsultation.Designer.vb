Partial Class ControlTraumaConsultation
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Grid1 As PrireRel.Controls.Grid
    Friend WithEvents ButtonClose As PrireRel.Controls.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelDecidedByHdr As PrireRel.Controls.Label
    Friend WithEvents LabelDocumentedByHdr As PrireRel.Controls.Label
    Friend WithEvents LabelDateHdr As PrireRel.Controls.Label
    Friend WithEvents LabelDate As System.Windows.Forms.Label
    Friend WithEvents LabelDocumentedBy As PrireRel.Controls.Label
    Friend WithEvents LabelDecidedBy As PrireRel.Controls.Label

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            _DataProvider = Nothing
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Grid1 = New PrireRel.Controls.Grid
        Me.ButtonClose = New PrireRel.Controls.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelDecidedByHdr = New PrireRel.Controls.Label
        Me.LabelDocumentedByHdr = New PrireRel.Controls.Label
        Me.LabelDateHdr = New PrireRel.Controls.Label
        Me.LabelDate = New System.Windows.Forms.Label
        Me.LabelDocumentedBy = New PrireRel.Controls.Label
        Me.LabelDecidedBy = New PrireRel.Controls.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Location = New System.Drawing.Point(0, 40)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(838, 206)
        Me.Grid1.TabIndex = 0
        Me.Grid1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonClose.Location = New System.Drawing.Point(804, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(24, 20)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "X"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Grid1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(840, 248)
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelDecidedBy)
        Me.Panel2.Controls.Add(Me.LabelDocumentedBy)
        Me.Panel2.Controls.Add(Me.LabelDate)
        Me.Panel2.Controls.Add(Me.LabelDecidedByHdr)
        Me.Panel2.Controls.Add(Me.LabelDocumentedByHdr)
        Me.Panel2.Controls.Add(Me.LabelDateHdr)
        Me.Panel2.Controls.Add(Me.ButtonClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(838, 40)
        Me.Panel2.TabIndex = 2
        '
        'LabelDecidedByHdr
        '
        Me.LabelDecidedByHdr.BackColor = System.Drawing.Color.Transparent
        Me.LabelDecidedByHdr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDecidedByHdr.Location = New System.Drawing.Point(456, 8)
        Me.LabelDecidedByHdr.Name = "LabelDecidedByHdr"
        Me.LabelDecidedByHdr.Size = New System.Drawing.Size(80, 24)
        Me.LabelDecidedByHdr.TabIndex = 4
        Me.LabelDecidedByHdr.Text = "Besluttet af:"
        '
        'LabelDocumentedByHdr
        '
        Me.LabelDocumentedByHdr.BackColor = System.Drawing.Color.Transparent
        Me.LabelDocumentedByHdr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDocumentedByHdr.Location = New System.Drawing.Point(208, 8)
        Me.LabelDocumentedByHdr.Name = "LabelDocumentedByHdr"
        Me.LabelDocumentedByHdr.Size = New System.Drawing.Size(104, 24)
        Me.LabelDocumentedByHdr.TabIndex = 3
        Me.LabelDocumentedByHdr.Text = "Dokumenteret af:"
        '
        'LabelDateHdr
        '
        Me.LabelDateHdr.BackColor = System.Drawing.Color.Transparent
        Me.LabelDateHdr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDateHdr.Location = New System.Drawing.Point(8, 8)
        Me.LabelDateHdr.Name = "LabelDateHdr"
        Me.LabelDateHdr.Size = New System.Drawing.Size(40, 24)
        Me.LabelDateHdr.TabIndex = 2
        Me.LabelDateHdr.Text = "Dato:"
        '
        'LabelDate
        '
        Me.LabelDate.Location = New System.Drawing.Point(48, 8)
        Me.LabelDate.Name = "LabelDate"
        Me.LabelDate.Size = New System.Drawing.Size(144, 23)
        Me.LabelDate.TabIndex = 5
        '
        'LabelDocumentedBy
        '
        Me.LabelDocumentedBy.BackColor = System.Drawing.Color.Transparent
        Me.LabelDocumentedBy.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDocumentedBy.Location = New System.Drawing.Point(312, 8)
        Me.LabelDocumentedBy.Name = "LabelDocumentedBy"
        Me.LabelDocumentedBy.Size = New System.Drawing.Size(136, 24)
        Me.LabelDocumentedBy.TabIndex = 6
        '
        'LabelDecidedBy
        '
        Me.LabelDecidedBy.BackColor = System.Drawing.Color.Transparent
        Me.LabelDecidedBy.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDecidedBy.Location = New System.Drawing.Point(536, 8)
        Me.LabelDecidedBy.Name = "LabelDecidedBy"
        Me.LabelDecidedBy.Size = New System.Drawing.Size(152, 24)
        Me.LabelDecidedBy.TabIndex = 7
        '
        'ControlTraumaConsultation
        '
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ControlTraumaConsultation"
        Me.Size = New System.Drawing.Size(840, 248)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
