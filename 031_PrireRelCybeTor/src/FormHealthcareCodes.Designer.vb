<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHealthcareCodes
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColumnHeaderCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderGroupId As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSpecial As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonOK As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ListViewHealthcareCodes As PrireRel.Controls.ListView
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PanelListview As System.Windows.Forms.Panel
    Friend WithEvents TabPageContract As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAll As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControl As PrireRel.Controls.TabControl
    Friend WithEvents ListViewHealthcareCodesAll As PrireRel.Controls.ListView

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ListViewHealthcareCodes = New PrireRel.Controls.ListView
        Me.ColumnHeaderCode = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderDescription = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderGroupId = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderSpecial = New System.Windows.Forms.ColumnHeader
        Me.ButtonOK = New PrireRel.Controls.Button
        Me.ButtonCancel = New PrireRel.Controls.Button
        Me.PanelButtons = New System.Windows.Forms.Panel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelListview = New System.Windows.Forms.Panel
        Me.TabControl = New PrireRel.Controls.TabControl
        Me.TabPageContract = New System.Windows.Forms.TabPage
        Me.TabPageAll = New System.Windows.Forms.TabPage
        Me.ListViewHealthcareCodesAll = New PrireRel.Controls.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.PanelButtons.SuspendLayout()
        Me.PanelListview.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPageContract.SuspendLayout()
        Me.TabPageAll.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListViewHealthcareCodes
        '
        Me.ListViewHealthcareCodes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderCode, Me.ColumnHeaderDescription, Me.ColumnHeaderGroupId, Me.ColumnHeaderSpecial})
        Me.ListViewHealthcareCodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewHealthcareCodes.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewHealthcareCodes.FullRowSelect = True
        Me.ListViewHealthcareCodes.Location = New System.Drawing.Point(0, 0)
        Me.ListViewHealthcareCodes.MultiSelect = False
        Me.ListViewHealthcareCodes.Name = "ListViewHealthcareCodes"
        Me.ListViewHealthcareCodes.Size = New System.Drawing.Size(540, 317)
        Me.ListViewHealthcareCodes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewHealthcareCodes.TabIndex = 1
        Me.ListViewHealthcareCodes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderCode
        '
        Me.ColumnHeaderCode.Text = "Kode"
        '
        'ColumnHeaderDescription
        '
        Me.ColumnHeaderDescription.Text = "Beskrivelse"
        Me.ColumnHeaderDescription.Width = 340
        '
        'ColumnHeaderGroupId
        '
        Me.ColumnHeaderGroupId.Text = "Gruppe"
        '
        'ColumnHeaderSpecial
        '
        Me.ColumnHeaderSpecial.Text = "Speciel"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.Location = New System.Drawing.Point(400, 9)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 20)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "&OK"
        Me.ToolTip.SetToolTip(Me.ButtonOK, "Klik for at vælge sygesikringskode")
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(480, 9)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(64, 20)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Luk"
        Me.ToolTip.SetToolTip(Me.ButtonCancel, "Klik for at lukke dialogen")
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.ButtonOK)
        Me.PanelButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Location = New System.Drawing.Point(10, 367)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(548, 43)
        Me.PanelButtons.TabIndex = 1
        '
        'PanelListview
        '
        Me.PanelListview.Controls.Add(Me.TabControl)
        Me.PanelListview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelListview.Location = New System.Drawing.Point(10, 21)
        Me.PanelListview.Name = "PanelListview"
        Me.PanelListview.Size = New System.Drawing.Size(548, 346)
        Me.PanelListview.TabIndex = 0
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPageContract)
        Me.TabControl.Controls.Add(Me.TabPageAll)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(548, 346)
        Me.TabControl.TabIndex = 0
        '
        'TabPageContract
        '
        Me.TabPageContract.Controls.Add(Me.ListViewHealthcareCodes)
        Me.TabPageContract.Location = New System.Drawing.Point(4, 25)
        Me.TabPageContract.Name = "TabPageContract"
        Me.TabPageContract.Size = New System.Drawing.Size(540, 317)
        Me.TabPageContract.TabIndex = 0
        Me.TabPageContract.Text = "Kontrakt"
        '
        'TabPageAll
        '
        Me.TabPageAll.Controls.Add(Me.ListViewHealthcareCodesAll)
        Me.TabPageAll.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAll.Name = "TabPageAll"
        Me.TabPageAll.Size = New System.Drawing.Size(540, 317)
        Me.TabPageAll.TabIndex = 1
        Me.TabPageAll.Text = "Alle"
        '
        'ListViewHealthcareCodesAll
        '
        Me.ListViewHealthcareCodesAll.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewHealthcareCodesAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewHealthcareCodesAll.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewHealthcareCodesAll.FullRowSelect = True
        Me.ListViewHealthcareCodesAll.Location = New System.Drawing.Point(0, 0)
        Me.ListViewHealthcareCodesAll.MultiSelect = False
        Me.ListViewHealthcareCodesAll.Name = "ListViewHealthcareCodesAll"
        Me.ListViewHealthcareCodesAll.Size = New System.Drawing.Size(540, 317)
        Me.ListViewHealthcareCodesAll.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewHealthcareCodesAll.TabIndex = 2
        Me.ListViewHealthcareCodesAll.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Kode"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Beskrivelse"
        Me.ColumnHeader2.Width = 340
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Gruppe"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Speciel"
        '
        'FormHealthcareCodes
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(568, 410)
        Me.Controls.Add(Me.PanelListview)
        Me.Controls.Add(Me.PanelButtons)
        Me.DockPadding.Left = 10
        Me.DockPadding.Right = 10
        Me.DockPadding.Top = 21
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHealthcareCodes"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Afregningskoder"
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelListview.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.TabPageContract.ResumeLayout(False)
        Me.TabPageAll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
