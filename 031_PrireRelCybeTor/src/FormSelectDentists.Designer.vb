<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectDentists
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelectDentists))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ListBoxDentists = New System.Windows.Forms.ListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonRemove = New PrireRel.Controls.Button
        Me.ButtonAdd = New PrireRel.Controls.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ListBoxChosenDentists = New System.Windows.Forms.ListBox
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
        Me.Panel1.Controls.Add(Me.ListBoxDentists)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 234)
        Me.Panel1.TabIndex = 0
        '
        'ListBoxDentists
        '
        Me.ListBoxDentists.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxDentists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxDentists.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxDentists.Name = "ListBoxDentists"
        Me.ListBoxDentists.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBoxDentists.Size = New System.Drawing.Size(120, 234)
        Me.ListBoxDentists.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonRemove)
        Me.Panel2.Controls.Add(Me.ButtonAdd)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(120, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(50, 234)
        Me.Panel2.TabIndex = 1
        '
        'ButtonRemove
        '
        Me.ButtonRemove.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonRemove.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRemove.Location = New System.Drawing.Point(3, 29)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(40, 20)
        Me.ButtonRemove.TabIndex = 1
        Me.ButtonRemove.Text = "<-"
        Me.ButtonRemove.UseVisualStyleBackColor = False
        '
        'ButtonAdd
        '
        Me.ButtonAdd.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonAdd.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdd.Location = New System.Drawing.Point(3, 2)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(40, 20)
        Me.ButtonAdd.TabIndex = 0
        Me.ButtonAdd.Text = "->"
        Me.ButtonAdd.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ListBoxChosenDentists)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(170, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(128, 234)
        Me.Panel3.TabIndex = 2
        '
        'ListBoxChosenDentists
        '
        Me.ListBoxChosenDentists.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxChosenDentists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxChosenDentists.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxChosenDentists.Name = "ListBoxChosenDentists"
        Me.ListBoxChosenDentists.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBoxChosenDentists.Size = New System.Drawing.Size(128, 234)
        Me.ListBoxChosenDentists.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ButtonCancel)
        Me.Panel4.Controls.Add(Me.ButtonOK)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 251)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(298, 43)
        Me.Panel4.TabIndex = 3
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(208, 9)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 20)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Annuller"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.Location = New System.Drawing.Point(136, 9)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(64, 20)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "Ok"
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(298, 17)
        Me.Panel5.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.Label2.Location = New System.Drawing.Point(168, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Valgte behandlere"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Behandlere på klinik"
        '
        'FormSelectDentists
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(298, 294)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectDentists"
        Me.ShowInTaskbar = False
        Me.Text = "Yderligere tilknyttede behandlere"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents ButtonRemove As PrireRel.Controls.Button
    Friend WithEvents ButtonAdd As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonOK As PrireRel.Controls.Button
    Friend WithEvents ListBoxDentists As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxChosenDentists As System.Windows.Forms.ListBox
End Class
