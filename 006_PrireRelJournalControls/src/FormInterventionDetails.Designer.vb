Partial Class FormInterventionDetails
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TreeViewInterventions As System.Windows.Forms.TreeView
    Friend WithEvents ButtonInvalidate As PrireRel.Controls.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonInvalidate = New PrireRel.Controls.Button()
        Me.TreeViewInterventions = New System.Windows.Forms.TreeView()
        Me.ButtonClose = New PrireRel.Controls.Button()
        Me.SuspendLayout()
        '
        'ButtonInvalidate
        '
        Me.ButtonInvalidate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonInvalidate.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonInvalidate.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonInvalidate.Location = New System.Drawing.Point(328, 224)
        Me.ButtonInvalidate.Name = "ButtonInvalidate"
        Me.ButtonInvalidate.Size = New System.Drawing.Size(96, 20)
        Me.ButtonInvalidate.TabIndex = 1
        Me.ButtonInvalidate.Text = "&Fejlindtastning"
        '
        'TreeViewInterventions
        '
        Me.TreeViewInterventions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewInterventions.ImageIndex = -1
        Me.TreeViewInterventions.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewInterventions.Name = "TreeViewInterventions"
        Me.TreeViewInterventions.SelectedImageIndex = -1
        Me.TreeViewInterventions.Size = New System.Drawing.Size(320, 272)
        Me.TreeViewInterventions.TabIndex = 2
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonClose.Location = New System.Drawing.Point(328, 248)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(96, 20)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "&Luk"
        '
        'FormInterventionDetails
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(432, 270)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.TreeViewInterventions)
        Me.Controls.Add(Me.ButtonInvalidate)
        Me.Name = "FormInterventionDetails"
        Me.Text = "Interventionsdetaljer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As PrireRel.Controls.Button
End Class
