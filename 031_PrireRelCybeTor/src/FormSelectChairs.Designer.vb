<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectChairs
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents ListBoxChairs As System.Windows.Forms.ListBox
    Friend WithEvents ButtonRemove As PrireRel.Controls.Button
    Friend WithEvents ButtonAdd As PrireRel.Controls.Button
    Friend WithEvents ListBoxChairsSelected As System.Windows.Forms.ListBox
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonOK As PrireRel.Controls.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormSelectChairs))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ListBoxChairs = New System.Windows.Forms.ListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonRemove = New PrireRel.Controls.Button
        Me.ButtonAdd = New PrireRel.Controls.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ListBoxChairsSelected = New System.Windows.Forms.ListBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ButtonCancel = New PrireRel.Controls.Button
        Me.ButtonOK = New PrireRel.Controls.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label2 = New PrireRel.Controls.Label
        Me.Label1 = New PrireRel.Controls.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ListBoxChairs)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 234)
        Me.Panel1.TabIndex = 0
        '
        'ListBoxChairs
        '
        Me.ListBoxChairs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxChairs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxChairs.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxChairs.Name = "ListBoxChairs"
        Me.ListBoxChairs.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBoxChairs.Size = New System.Drawing.Size(120, 223)
        Me.ListBoxChairs.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonRemove)
        Me.Panel2.Controls.Add(Me.ButtonAdd)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(120, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(44, 234)
        Me.Panel2.TabIndex = 1
        '
        'ButtonRemove
        '
        Me.ButtonRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonRemove.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRemove.Location = New System.Drawing.Point(3, 29)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(40, 20)
        Me.ButtonRemove.TabIndex = 1
        Me.ButtonRemove.Text = "<-"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAdd.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdd.Location = New System.Drawing.Point(3, 2)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(40, 20)
        Me.ButtonAdd.TabIndex = 0
        Me.ButtonAdd.Text = "->"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ListBoxChairsSelected)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(164, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(128, 234)
        Me.Panel3.TabIndex = 2
        '
        'ListBoxChairsSelected
        '
        Me.ListBoxChairsSelected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxChairsSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxChairsSelected.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxChairsSelected.Name = "ListBoxChairsSelected"
        Me.ListBoxChairsSelected.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBoxChairsSelected.Size = New System.Drawing.Size(128, 223)
        Me.ListBoxChairsSelected.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ButtonCancel)
        Me.Panel4.Controls.Add(Me.ButtonOK)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 251)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(292, 43)
        Me.Panel4.TabIndex = 3
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(208, 9)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 20)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Annuller"
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.Location = New System.Drawing.Point(136, 9)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(64, 20)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "Ok"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(292, 17)
        Me.Panel5.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(168, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Valgte stole"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stole på klinik"
        '
        'FormSelectChairs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(292, 294)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectChairs"
        Me.ShowInTaskbar = False
        Me.Text = "Yderligere tilknyttede stole"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
