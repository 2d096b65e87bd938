Partial Class FormFindPatients
    Inherits FormMainBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (InstitutionList IsNot Nothing) Then
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents c As PrireRel.CybeTor.Patient.UI.ctrlFindPatients
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFindPatients))
        Me.c = New PrireRel.CybeTor.Patient.UI.ctrlFindPatients()
        Me.SuspendLayout()
        '
        'c
        '
        Me.c.BackColor = System.Drawing.Color.White
        Me.c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c.Location = New System.Drawing.Point(0, 0)
        Me.c.Mode = CybeTor.Patient.UI.ctrlFindPatients.Modes.[Normal]
        Me.c.Name = "c"
        Me.c.Size = New System.Drawing.Size(424, 544)
        Me.c.TabIndex = 0
        '
        'FormFindPatients
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(424, 544)
        Me.Controls.Add(Me.c)
        Me.Name = "FormFindPatients"
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
