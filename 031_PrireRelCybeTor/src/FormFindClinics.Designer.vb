Partial Class FormFindClinics

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ListClinics As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeaderName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderAddress As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderZip As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderCity As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderPhone As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonClose As PrireRel.Controls.Button
    Friend WithEvents ButtonSearchClinics As PrireRel.Controls.Button
    Friend WithEvents GroupBoxCounty As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxCounty As PrireRel.Controls.ComboBox
    Friend WithEvents GroupBoxType As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxType As PrireRel.Controls.ComboBox
    Friend WithEvents GroupBoxOther As PrireRel.Controls.GroupBox
    Friend WithEvents CheckBoxIsOrtho As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxIsDental As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxIsPrimary As PrireRel.Controls.CheckBox
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents CheckSelectAll As PrireRel.Controls.CheckBox
    Friend WithEvents ButtonReset As PrireRel.Controls.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeaderShortName As System.Windows.Forms.ColumnHeader
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListClinics = New PrireRel.Controls.ListView
        Me.ColumnHeaderName = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderAddress = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderZip = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderCity = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderPhone = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderShortName = New System.Windows.Forms.ColumnHeader
        Me.ButtonClose = New PrireRel.Controls.Button
        Me.ButtonSearchClinics = New PrireRel.Controls.Button
        Me.GroupBoxCounty = New PrireRel.Controls.GroupBox
        Me.ComboBoxCounty = New PrireRel.Controls.ComboBox
        Me.GroupBoxType = New PrireRel.Controls.GroupBox
        Me.ComboBoxType = New PrireRel.Controls.ComboBox
        Me.GroupBoxOther = New PrireRel.Controls.GroupBox
        Me.CheckBoxIsPrimary = New PrireRel.Controls.CheckBox
        Me.CheckBoxIsOrtho = New PrireRel.Controls.CheckBox
        Me.CheckBoxIsDental = New PrireRel.Controls.CheckBox
        Me.ButtonOk = New PrireRel.Controls.Button
        Me.CheckSelectAll = New PrireRel.Controls.CheckBox
        Me.ButtonReset = New PrireRel.Controls.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBoxCounty.SuspendLayout()
        Me.GroupBoxType.SuspendLayout()
        Me.GroupBoxOther.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListClinics
        '
        Me.ListClinics.AllowColumnReorder = True
        Me.ListClinics.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListClinics.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderName, Me.ColumnHeaderAddress, Me.ColumnHeaderZip, Me.ColumnHeaderCity, Me.ColumnHeaderPhone, Me.ColumnHeaderShortName})
        Me.ListClinics.ConfigName = ""
        Me.ListClinics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListClinics.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListClinics.ForeColor = System.Drawing.Color.Black
        Me.ListClinics.FullRowSelect = True
        Me.ListClinics.GridLines = True
        Me.ListClinics.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ListClinics.Location = New System.Drawing.Point(0, 136)
        Me.ListClinics.Name = "ListClinics"
        Me.ListClinics.Size = New System.Drawing.Size(744, 105)
        Me.ListClinics.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListClinics.TabIndex = 11
        Me.ListClinics.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderName
        '
        Me.ColumnHeaderName.Text = "Navn"
        Me.ColumnHeaderName.Width = 200
        '
        'ColumnHeaderAddress
        '
        Me.ColumnHeaderAddress.Text = "Adresse"
        Me.ColumnHeaderAddress.Width = 180
        '
        'ColumnHeaderZip
        '
        Me.ColumnHeaderZip.Text = "Post nr."
        Me.ColumnHeaderZip.Width = 50
        '
        'ColumnHeaderCity
        '
        Me.ColumnHeaderCity.Text = "By"
        Me.ColumnHeaderCity.Width = 150
        '
        'ColumnHeaderPhone
        '
        Me.ColumnHeaderPhone.Text = "Tlf. nr."
        Me.ColumnHeaderPhone.Width = 100
        '
        'ColumnHeaderShortName
        '
        Me.ColumnHeaderShortName.Text = "Kort navn"
        Me.ColumnHeaderShortName.Text = "Kort navn"
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.Color.Black
        Me.ButtonClose.Location = New System.Drawing.Point(670, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(64, 20)
        Me.ButtonClose.TabIndex = 14
        Me.ButtonClose.Text = "&Annuller"
        '
        'ButtonSearchClinics
        '
        Me.ButtonSearchClinics.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSearchClinics.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSearchClinics.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSearchClinics.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSearchClinics.Location = New System.Drawing.Point(614, 64)
        Me.ButtonSearchClinics.Name = "ButtonSearchClinics"
        Me.ButtonSearchClinics.Size = New System.Drawing.Size(56, 20)
        Me.ButtonSearchClinics.TabIndex = 9
        Me.ButtonSearchClinics.Text = "&Søg"
        '
        'GroupBoxCounty
        '
        Me.GroupBoxCounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxCounty.Controls.Add(Me.ComboBoxCounty)
        Me.GroupBoxCounty.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxCounty.Name = "GroupBoxCounty"
        Me.GroupBoxCounty.Size = New System.Drawing.Size(208, 48)
        Me.GroupBoxCounty.TabIndex = 1
        Me.GroupBoxCounty.TabStop = False
        Me.GroupBoxCounty.Text = "&Kommune"
        '
        'ComboBoxCounty
        '
        Me.ComboBoxCounty.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxCounty.Location = New System.Drawing.Point(8, 23)
        Me.ComboBoxCounty.Name = "ComboBoxCounty"
        Me.ComboBoxCounty.Size = New System.Drawing.Size(192, 21)
        Me.ComboBoxCounty.TabIndex = 2
        '
        'GroupBoxType
        '
        Me.GroupBoxType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxType.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxType.Controls.Add(Me.ComboBoxType)
        Me.GroupBoxType.Location = New System.Drawing.Point(215, 8)
        Me.GroupBoxType.Name = "GroupBoxType"
        Me.GroupBoxType.Size = New System.Drawing.Size(246, 48)
        Me.GroupBoxType.TabIndex = 3
        Me.GroupBoxType.TabStop = False
        Me.GroupBoxType.Text = "&Type"
        '
        'ComboBoxType
        '
        Me.ComboBoxType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxType.Location = New System.Drawing.Point(8, 24)
        Me.ComboBoxType.Name = "ComboBoxType"
        Me.ComboBoxType.Size = New System.Drawing.Size(232, 21)
        Me.ComboBoxType.TabIndex = 4
        '
        'GroupBoxOther
        '
        Me.GroupBoxOther.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxOther.Controls.Add(Me.CheckBoxIsPrimary)
        Me.GroupBoxOther.Controls.Add(Me.CheckBoxIsOrtho)
        Me.GroupBoxOther.Controls.Add(Me.CheckBoxIsDental)
        Me.GroupBoxOther.Location = New System.Drawing.Point(460, 8)
        Me.GroupBoxOther.Name = "GroupBoxOther"
        Me.GroupBoxOther.Size = New System.Drawing.Size(282, 48)
        Me.GroupBoxOther.TabIndex = 5
        Me.GroupBoxOther.TabStop = False
        Me.GroupBoxOther.Text = "Andet"
        '
        'CheckBoxIsPrimary
        '
        Me.CheckBoxIsPrimary.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIsPrimary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIsPrimary.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIsPrimary.Location = New System.Drawing.Point(156, 22)
        Me.CheckBoxIsPrimary.Name = "CheckBoxIsPrimary"
        Me.CheckBoxIsPrimary.Size = New System.Drawing.Size(120, 24)
        Me.CheckBoxIsPrimary.TabIndex = 8
        Me.CheckBoxIsPrimary.Text = "A&dm. / Primær"
        '
        'CheckBoxIsOrtho
        '
        Me.CheckBoxIsOrtho.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIsOrtho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIsOrtho.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIsOrtho.Location = New System.Drawing.Point(8, 22)
        Me.CheckBoxIsOrtho.Name = "CheckBoxIsOrtho"
        Me.CheckBoxIsOrtho.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxIsOrtho.TabIndex = 6
        Me.CheckBoxIsOrtho.Text = "O&rto"
        '
        'CheckBoxIsDental
        '
        Me.CheckBoxIsDental.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIsDental.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIsDental.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIsDental.Location = New System.Drawing.Point(64, 22)
        Me.CheckBoxIsDental.Name = "CheckBoxIsDental"
        Me.CheckBoxIsDental.Size = New System.Drawing.Size(80, 24)
        Me.CheckBoxIsDental.TabIndex = 7
        Me.CheckBoxIsDental.Text = "Tand&pleje"
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOk.ForeColor = System.Drawing.Color.Black
        Me.ButtonOk.Location = New System.Drawing.Point(606, 8)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(56, 20)
        Me.ButtonOk.TabIndex = 13
        Me.ButtonOk.Text = "&Ok"
        '
        'CheckSelectAll
        '
        Me.CheckSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.CheckSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckSelectAll.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckSelectAll.Location = New System.Drawing.Point(14, 12)
        Me.CheckSelectAll.Name = "CheckSelectAll"
        Me.CheckSelectAll.Size = New System.Drawing.Size(72, 20)
        Me.CheckSelectAll.TabIndex = 12
        Me.CheckSelectAll.Text = "Væ&lg alle"
        Me.CheckSelectAll.Visible = False
        '
        'ButtonReset
        '
        Me.ButtonReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonReset.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonReset.Location = New System.Drawing.Point(678, 64)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(56, 20)
        Me.ButtonReset.TabIndex = 10
        Me.ButtonReset.Text = "&Nulstil"
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Location = New System.Drawing.Point(0, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(744, 12)
        Me.Label19.TabIndex = 54
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(0, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(744, 16)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "    FIND KLINIK"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBoxCounty)
        Me.Panel1.Controls.Add(Me.GroupBoxType)
        Me.Panel1.Controls.Add(Me.GroupBoxOther)
        Me.Panel1.Controls.Add(Me.ButtonReset)
        Me.Panel1.Controls.Add(Me.ButtonSearchClinics)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(744, 88)
        Me.Panel1.TabIndex = 55
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonOk)
        Me.Panel2.Controls.Add(Me.ButtonClose)
        Me.Panel2.Controls.Add(Me.CheckSelectAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 241)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(744, 32)
        Me.Panel2.TabIndex = 56
        '
        'FormFindClinics
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(744, 291)
        Me.Controls.Add(Me.ListClinics)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.DockPadding.Top = 20
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FormFindClinics"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find klinik"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.Label18, 0)
        Me.Controls.SetChildIndex(Me.Label19, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.ListClinics, 0)
        Me.GroupBoxCounty.ResumeLayout(False)
        Me.GroupBoxType.ResumeLayout(False)
        Me.GroupBoxOther.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
