Partial Class FormMailMerge
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LabelHeader As PrireRel.Controls.Label
    Friend WithEvents ButtonMerge As PrireRel.Controls.Button
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ComboTemplet As PrireRel.Controls.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBoxMerge As PrireRel.Controls.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelHeader = New PrireRel.Controls.Label()
        Me.ButtonMerge = New PrireRel.Controls.Button()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.ComboTemplet = New PrireRel.Controls.ComboBox()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider()
        Me.GroupBoxMerge = New PrireRel.Controls.GroupBox()
        Me.GroupBoxMerge.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelHeader
        '
        Me.LabelHeader.AutoSize = True
        Me.LabelHeader.BackColor = System.Drawing.Color.Transparent
        Me.LabelHeader.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelHeader.Location = New System.Drawing.Point(24, 56)
        Me.LabelHeader.Name = "LabelHeader"
        Me.LabelHeader.Size = New System.Drawing.Size(297, 16)
        Me.LabelHeader.TabIndex = 11
        Me.LabelHeader.Text = "Vælg skabelon som ønskes anvendt og tryk på 'Flet'."
        '
        'ButtonMerge
        '
        Me.ButtonMerge.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonMerge.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonMerge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMerge.Location = New System.Drawing.Point(160, 96)
        Me.ButtonMerge.Name = "ButtonMerge"
        Me.ButtonMerge.Size = New System.Drawing.Size(72, 20)
        Me.ButtonMerge.TabIndex = 2
        Me.ButtonMerge.Text = "F&let"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(240, 96)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 20)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "&Annuller"
        '
        'ComboTemplet
        '
        Me.ComboTemplet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTemplet.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboTemplet.Location = New System.Drawing.Point(24, 24)
        Me.ComboTemplet.Name = "ComboTemplet"
        Me.ComboTemplet.Size = New System.Drawing.Size(264, 21)
        Me.ComboTemplet.TabIndex = 1
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        Me.ErrorProvider.DataMember = ""
        '
        'GroupBoxMerge
        '
        Me.GroupBoxMerge.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxMerge.Controls.Add(Me.ComboTemplet)
        Me.GroupBoxMerge.Controls.Add(Me.LabelHeader)
        Me.GroupBoxMerge.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxMerge.Name = "GroupBoxMerge"
        Me.GroupBoxMerge.Size = New System.Drawing.Size(312, 80)
        Me.GroupBoxMerge.TabIndex = 0
        Me.GroupBoxMerge.TabStop = False
        Me.GroupBoxMerge.Text = "Brevflet skabelon"
        '
        'FormMailMerge
        '
        Me.AcceptButton = Me.ButtonMerge
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(330, 127)
        Me.Controls.Add(Me.GroupBoxMerge)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonMerge)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMailMerge"
        Me.Text = "FormMailMerge"
        Me.GroupBoxMerge.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
