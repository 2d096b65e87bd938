Partial Class FormCalendarFilter
    Inherits Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonOK As PrireRel.Controls.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemCheckAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCheckNone As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBoxChairs As PrireRel.Controls.GroupBox
    Friend WithEvents ButtonSelectDeselect As PrireRel.Controls.Button
    Friend WithEvents Panel1 As PrireRel.Controls.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.ButtonSelectDeselect = New PrireRel.Controls.Button()
    Me.ButtonCancel = New PrireRel.Controls.Button()
    Me.ButtonOK = New PrireRel.Controls.Button()
    Me.Panel1 = New PrireRel.Controls.Panel()
    Me.GroupBoxChairs = New PrireRel.Controls.GroupBox()
    Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
    Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
    Me.MenuItemCheckAll = New System.Windows.Forms.MenuItem()
    Me.MenuItemCheckNone = New System.Windows.Forms.MenuItem()
    Me.Panel4.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.GroupBoxChairs.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.White
    Me.Panel4.Controls.Add(Me.ButtonSelectDeselect)
    Me.Panel4.Controls.Add(Me.ButtonCancel)
    Me.Panel4.Controls.Add(Me.ButtonOK)
    Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel4.Location = New System.Drawing.Point(0, 335)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(307, 34)
    Me.Panel4.TabIndex = 4
    '
    'ButtonSelectDeselect
    '
    Me.ButtonSelectDeselect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonSelectDeselect.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.ButtonSelectDeselect.DialogResult = System.Windows.Forms.DialogResult.None
    Me.ButtonSelectDeselect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.ButtonSelectDeselect.Location = New System.Drawing.Point(4, 7)
    Me.ButtonSelectDeselect.Name = "ButtonSelectDeselect"
    Me.ButtonSelectDeselect.Size = New System.Drawing.Size(111, 20)
    Me.ButtonSelectDeselect.TabIndex = 2
    Me.ButtonSelectDeselect.Text = "Væl&ge ingen"
    Me.ButtonSelectDeselect.UseVisualStyleBackColor = False
    '
    'ButtonCancel
    '
    Me.ButtonCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.ButtonCancel.Location = New System.Drawing.Point(227, 7)
    Me.ButtonCancel.Name = "ButtonCancel"
    Me.ButtonCancel.Size = New System.Drawing.Size(73, 20)
    Me.ButtonCancel.TabIndex = 1
    Me.ButtonCancel.Text = "&Annuller"
    Me.ButtonCancel.UseVisualStyleBackColor = False
    '
    'ButtonOK
    '
    Me.ButtonOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.ButtonOK.Location = New System.Drawing.Point(147, 7)
    Me.ButtonOK.Name = "ButtonOK"
    Me.ButtonOK.Size = New System.Drawing.Size(73, 20)
    Me.ButtonOK.TabIndex = 0
    Me.ButtonOK.Text = "&Ok"
    Me.ButtonOK.UseVisualStyleBackColor = False
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.Transparent
    Me.Panel1.Controls.Add(Me.GroupBoxChairs)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(307, 335)
    Me.Panel1.TabIndex = 5
    '
    'GroupBoxChairs
    '
    Me.GroupBoxChairs.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
    Me.GroupBoxChairs.Controls.Add(Me.CheckedListBox1)
    Me.GroupBoxChairs.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBoxChairs.Location = New System.Drawing.Point(0, 0)
    Me.GroupBoxChairs.Name = "GroupBoxChairs"
    Me.GroupBoxChairs.Size = New System.Drawing.Size(307, 335)
    Me.GroupBoxChairs.TabIndex = 22
    Me.GroupBoxChairs.TabStop = False
    Me.GroupBoxChairs.Text = "&Stole"
    '
    'CheckedListBox1
    '
    Me.CheckedListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.CheckedListBox1.CheckOnClick = True
    Me.CheckedListBox1.ContextMenu = Me.ContextMenu1
    Me.CheckedListBox1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.CheckedListBox1.FormattingEnabled = True
    Me.CheckedListBox1.Location = New System.Drawing.Point(4, 20)
    Me.CheckedListBox1.Name = "CheckedListBox1"
    Me.CheckedListBox1.Size = New System.Drawing.Size(299, 309)
    Me.CheckedListBox1.TabIndex = 21
    '
    'ContextMenu1
    '
    Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemCheckAll, Me.MenuItemCheckNone})
    '
    'MenuItemCheckAll
    '
    Me.MenuItemCheckAll.Index = 0
    Me.MenuItemCheckAll.Text = "&Alle"
    '
    'MenuItemCheckNone
    '
    Me.MenuItemCheckNone.Index = 1
    Me.MenuItemCheckNone.Text = "&Ingen"
    '
    'FormCalendarFilter
    '
    Me.AcceptButton = Me.ButtonOK
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
    Me.CancelButton = Me.ButtonCancel
    Me.ClientSize = New System.Drawing.Size(307, 369)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.Panel4)
    Me.MinimumSize = New System.Drawing.Size(256, 408)
    Me.Name = "FormCalendarFilter"
    Me.ShowInTaskbar = False
    Me.Text = "Filter"
    Me.Panel4.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.GroupBoxChairs.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
