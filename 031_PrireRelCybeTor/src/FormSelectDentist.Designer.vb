<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectDentist
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents Label1 As PrireRel.Controls.Label
    Private WithEvents ButtonCancel As PrireRel.Controls.Button
    Private WithEvents ButtonOK As PrireRel.Controls.Button
    Private WithEvents ComboxDecider As PrireRel.Controls.ComboBox
    Private WithEvents GroupBoxSelectedDecider As PrireRel.Controls.GroupBox
    Private WithEvents CheckBoxShowClinicRelatedDentists As PrireRel.Controls.CheckBox
    Private WithEvents CheckBoxShowAllDentists As PrireRel.Controls.CheckBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormSelectDentist))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxSelectedDecider = New PrireRel.Controls.GroupBox()
        Me.CheckBoxShowAllDentists = New PrireRel.Controls.CheckBox()
        Me.CheckBoxShowClinicRelatedDentists = New PrireRel.Controls.CheckBox()
        Me.ComboxDecider = New PrireRel.Controls.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.ButtonOK = New PrireRel.Controls.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxSelectedDecider.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.GroupBoxSelectedDecider)
        Me.Panel1.Location = New System.Drawing.Point(0, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 119)
        Me.Panel1.TabIndex = 1
        '
        'GroupBoxSelectedDecider
        '
        Me.GroupBoxSelectedDecider.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxSelectedDecider.Controls.Add(Me.CheckBoxShowAllDentists)
        Me.GroupBoxSelectedDecider.Controls.Add(Me.CheckBoxShowClinicRelatedDentists)
        Me.GroupBoxSelectedDecider.Controls.Add(Me.ComboxDecider)
        Me.GroupBoxSelectedDecider.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxSelectedDecider.Name = "GroupBoxSelectedDecider"
        Me.GroupBoxSelectedDecider.Size = New System.Drawing.Size(280, 104)
        Me.GroupBoxSelectedDecider.TabIndex = 0
        Me.GroupBoxSelectedDecider.TabStop = False
        Me.GroupBoxSelectedDecider.Text = "Behandler"
        '
        'CheckBoxShowAllDentists
        '
        Me.CheckBoxShowAllDentists.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowAllDentists.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowAllDentists.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowAllDentists.Location = New System.Drawing.Point(16, 40)
        Me.CheckBoxShowAllDentists.Name = "CheckBoxShowAllDentists"
        Me.CheckBoxShowAllDentists.Size = New System.Drawing.Size(256, 24)
        Me.CheckBoxShowAllDentists.TabIndex = 1
        Me.CheckBoxShowAllDentists.Text = "Vis alle behandlere"
        '
        'CheckBoxShowClinicRelatedDentists
        '
        Me.CheckBoxShowClinicRelatedDentists.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowClinicRelatedDentists.Checked = True
        Me.CheckBoxShowClinicRelatedDentists.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxShowClinicRelatedDentists.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowClinicRelatedDentists.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowClinicRelatedDentists.Location = New System.Drawing.Point(16, 20)
        Me.CheckBoxShowClinicRelatedDentists.Name = "CheckBoxShowClinicRelatedDentists"
        Me.CheckBoxShowClinicRelatedDentists.Size = New System.Drawing.Size(256, 24)
        Me.CheckBoxShowClinicRelatedDentists.TabIndex = 0
        Me.CheckBoxShowClinicRelatedDentists.Text = "Vis behandlere på valgt stamklinik"
        '
        'ComboxDecider
        '
        Me.ComboxDecider.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboxDecider.Location = New System.Drawing.Point(8, 72)
        Me.ComboxDecider.Name = "ComboxDecider"
        Me.ComboxDecider.Size = New System.Drawing.Size(264, 21)
        Me.ComboxDecider.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ButtonCancel)
        Me.Panel4.Controls.Add(Me.ButtonOK)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 132)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(292, 43)
        Me.Panel4.TabIndex = 2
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
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(292, 17)
        Me.Panel5.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Udvælgelse af Behandler"
        '
        'FormSelectDentist
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(292, 175)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSelectDentist"
        Me.ShowInTaskbar = False
        Me.Text = "Behandler"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBoxSelectedDecider.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
