<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExternalVendorForm
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ListViewExternals As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As PrireRel.Controls.Button
    Friend WithEvents Button2 As PrireRel.Controls.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListViewExternals = New PrireRel.Controls.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button2 = New PrireRel.Controls.Button()
        Me.Button1 = New PrireRel.Controls.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListViewExternals
        '
        Me.ListViewExternals.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader1, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader5, Me.ColumnHeader2})
        Me.ListViewExternals.DataList = Nothing
        Me.ListViewExternals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewExternals.ListViewFormat = Nothing
        Me.ListViewExternals.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewExternals.FullRowSelect = True
        Me.ListViewExternals.Location = New System.Drawing.Point(0, 0)
        Me.ListViewExternals.MultiSelect = False
        Me.ListViewExternals.Name = "ListViewExternals"
        Me.ListViewExternals.Size = New System.Drawing.Size(720, 413)
        Me.ListViewExternals.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewExternals.TabIndex = 1
        Me.ListViewExternals.UseColoredList = False
        Me.ListViewExternals.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Eksternt ID"
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Navn"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Adresse"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Postnr"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "By"
        Me.ColumnHeader7.Width = 78
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "CVR nummer"
        Me.ColumnHeader5.Width = 119
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Ydernummer"
        Me.ColumnHeader2.Width = 121
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 413)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 40)
        Me.Panel1.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button2.Location = New System.Drawing.Point(584, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 20)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Luk"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button1.Location = New System.Drawing.Point(16, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Tilføj til klinikliste"
        '
        'ExternalVendorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 453)
        Me.Controls.Add(Me.ListViewExternals)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "ExternalVendorForm"
        Me.Text = "Eksterne leverandører"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
