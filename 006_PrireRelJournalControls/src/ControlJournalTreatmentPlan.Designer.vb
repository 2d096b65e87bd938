<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlJournalTreatmentPlan
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxBehPlan = New PrireRel.Controls.GroupBox()
        Me.ButtonBPAfbrudt = New PrireRel.Controls.Button()
        Me.ListViewTreatmentPlan = New PrireRel.Controls.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ButtonBPStatusAfvist = New PrireRel.Controls.Button()
        Me.ButtonBPStatusPauset = New PrireRel.Controls.Button()
        Me.ButtonBPStatusIgang = New PrireRel.Controls.Button()
        Me.ButtonBPStatusPlanlagt = New PrireRel.Controls.Button()
        Me.ButtonBPStatusGennemført = New PrireRel.Controls.Button()
        Me.ButtonBPTilfoej = New PrireRel.Controls.Button()
        Me.GroupBoxBehPlan.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxBehPlan
        '
        Me.GroupBoxBehPlan.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBoxBehPlan.Controls.Add(Me.ButtonBPAfbrudt)
        Me.GroupBoxBehPlan.Controls.Add(Me.ListViewTreatmentPlan)
        Me.GroupBoxBehPlan.Controls.Add(Me.ButtonBPStatusAfvist)
        Me.GroupBoxBehPlan.Controls.Add(Me.ButtonBPStatusPauset)
        Me.GroupBoxBehPlan.Controls.Add(Me.ButtonBPStatusIgang)
        Me.GroupBoxBehPlan.Controls.Add(Me.ButtonBPStatusPlanlagt)
        Me.GroupBoxBehPlan.Controls.Add(Me.ButtonBPStatusGennemført)
        Me.GroupBoxBehPlan.Controls.Add(Me.ButtonBPTilfoej)
        Me.GroupBoxBehPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxBehPlan.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxBehPlan.Name = "GroupBoxBehPlan"
        Me.GroupBoxBehPlan.Size = New System.Drawing.Size(984, 224)
        Me.GroupBoxBehPlan.TabIndex = 5
        Me.GroupBoxBehPlan.TabStop = False
        Me.GroupBoxBehPlan.Text = "Behandlingsplan"
        '
        'ButtonBPAfbrudt
        '
        Me.ButtonBPAfbrudt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBPAfbrudt.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonBPAfbrudt.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBPAfbrudt.Location = New System.Drawing.Point(783, 200)
        Me.ButtonBPAfbrudt.Name = "ButtonBPAfbrudt"
        Me.ButtonBPAfbrudt.Size = New System.Drawing.Size(88, 20)
        Me.ButtonBPAfbrudt.TabIndex = 22
        Me.ButtonBPAfbrudt.Text = "Afbrudt"
        '
        'ListViewTreatmentPlan
        '
        Me.ListViewTreatmentPlan.AllowColumnReorder = True
        Me.ListViewTreatmentPlan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewTreatmentPlan.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListViewTreatmentPlan.ConfigName = ""
        Me.ListViewTreatmentPlan.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewTreatmentPlan.FullRowSelect = True
        Me.ListViewTreatmentPlan.GridLines = True
        Me.ListViewTreatmentPlan.Location = New System.Drawing.Point(8, 24)
        Me.ListViewTreatmentPlan.Name = "ListViewTreatmentPlan"
        Me.ListViewTreatmentPlan.Size = New System.Drawing.Size(968, 168)
        Me.ListViewTreatmentPlan.TabIndex = 16
        Me.ListViewTreatmentPlan.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Behandling"
        Me.ColumnHeader1.Width = 179
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Materialer"
        Me.ColumnHeader2.Width = 421
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Status"
        Me.ColumnHeader3.Width = 81
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Forventet start"
        Me.ColumnHeader4.Width = 94
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Forventet afsl."
        Me.ColumnHeader5.Width = 96
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Sidst redigeret"
        Me.ColumnHeader6.Width = 116
        '
        'ButtonBPStatusAfvist
        '
        Me.ButtonBPStatusAfvist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBPStatusAfvist.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonBPStatusAfvist.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBPStatusAfvist.Location = New System.Drawing.Point(383, 200)
        Me.ButtonBPStatusAfvist.Name = "ButtonBPStatusAfvist"
        Me.ButtonBPStatusAfvist.Size = New System.Drawing.Size(88, 20)
        Me.ButtonBPStatusAfvist.TabIndex = 18
        Me.ButtonBPStatusAfvist.Text = "Afvist"
        '
        'ButtonBPStatusPauset
        '
        Me.ButtonBPStatusPauset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBPStatusPauset.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonBPStatusPauset.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBPStatusPauset.Location = New System.Drawing.Point(679, 200)
        Me.ButtonBPStatusPauset.Name = "ButtonBPStatusPauset"
        Me.ButtonBPStatusPauset.Size = New System.Drawing.Size(96, 20)
        Me.ButtonBPStatusPauset.TabIndex = 21
        Me.ButtonBPStatusPauset.Text = "Pauset"
        '
        'ButtonBPStatusIgang
        '
        Me.ButtonBPStatusIgang.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBPStatusIgang.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonBPStatusIgang.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBPStatusIgang.Location = New System.Drawing.Point(583, 200)
        Me.ButtonBPStatusIgang.Name = "ButtonBPStatusIgang"
        Me.ButtonBPStatusIgang.Size = New System.Drawing.Size(88, 20)
        Me.ButtonBPStatusIgang.TabIndex = 20
        Me.ButtonBPStatusIgang.Text = "Igang"
        '
        'ButtonBPStatusPlanlagt
        '
        Me.ButtonBPStatusPlanlagt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBPStatusPlanlagt.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonBPStatusPlanlagt.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBPStatusPlanlagt.Location = New System.Drawing.Point(479, 200)
        Me.ButtonBPStatusPlanlagt.Name = "ButtonBPStatusPlanlagt"
        Me.ButtonBPStatusPlanlagt.Size = New System.Drawing.Size(96, 20)
        Me.ButtonBPStatusPlanlagt.TabIndex = 19
        Me.ButtonBPStatusPlanlagt.Text = "Bekræftet"
        '
        'ButtonBPStatusGennemført
        '
        Me.ButtonBPStatusGennemført.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBPStatusGennemført.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonBPStatusGennemført.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBPStatusGennemført.Location = New System.Drawing.Point(879, 200)
        Me.ButtonBPStatusGennemført.Name = "ButtonBPStatusGennemført"
        Me.ButtonBPStatusGennemført.Size = New System.Drawing.Size(96, 20)
        Me.ButtonBPStatusGennemført.TabIndex = 23
        Me.ButtonBPStatusGennemført.Text = "Gennemført"
        '
        'ButtonBPTilfoej
        '
        Me.ButtonBPTilfoej.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonBPTilfoej.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonBPTilfoej.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonBPTilfoej.Location = New System.Drawing.Point(15, 200)
        Me.ButtonBPTilfoej.Name = "ButtonBPTilfoej"
        Me.ButtonBPTilfoej.Size = New System.Drawing.Size(112, 20)
        Me.ButtonBPTilfoej.TabIndex = 17
        Me.ButtonBPTilfoej.Text = "Tilføj behandling"
        '
        'ControlJournalTreatmentPlan
        '
        Me.Controls.Add(Me.GroupBoxBehPlan)
        Me.Name = "ControlJournalTreatmentPlan"
        Me.Size = New System.Drawing.Size(984, 224)
        Me.GroupBoxBehPlan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxBehPlan As PrireRel.Controls.GroupBox
    Friend WithEvents ButtonBPAfbrudt As PrireRel.Controls.Button
    Friend WithEvents ListViewTreatmentPlan As PrireRel.Controls.ListView
    Friend WithEvents ButtonBPStatusAfvist As PrireRel.Controls.Button
    Friend WithEvents ButtonBPStatusPauset As PrireRel.Controls.Button
    Friend WithEvents ButtonBPStatusIgang As PrireRel.Controls.Button
    Friend WithEvents ButtonBPStatusPlanlagt As PrireRel.Controls.Button
    Friend WithEvents ButtonBPStatusGennemført As PrireRel.Controls.Button
    Friend WithEvents ButtonBPTilfoej As PrireRel.Controls.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
End Class
