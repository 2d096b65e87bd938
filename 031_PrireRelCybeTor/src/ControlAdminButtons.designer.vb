<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlAdminButtons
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
        Me.ButtonDelete = New PrireRel.Controls.Button
        Me.ButtonSave = New PrireRel.Controls.Button
        Me.ButtonGet = New PrireRel.Controls.Button
        Me.ButtonCheckData = New PrireRel.Controls.Button
        Me.SuspendLayout()
        '
        'ButtonDelete
        '
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDelete.Location = New System.Drawing.Point(152, 8)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(136, 24)
        Me.ButtonDelete.TabIndex = 1
        Me.ButtonDelete.Text = "&Slet markerede linier"
        '
        'ButtonSave
        '
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.Location = New System.Drawing.Point(8, 8)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(136, 24)
        Me.ButtonSave.TabIndex = 0
        Me.ButtonSave.Text = "&Gem markerede linier"
        '
        'ButtonGet
        '
        Me.ButtonGet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGet.Location = New System.Drawing.Point(296, 8)
        Me.ButtonGet.Name = "ButtonGet"
        Me.ButtonGet.Size = New System.Drawing.Size(120, 24)
        Me.ButtonGet.TabIndex = 2
        Me.ButtonGet.Text = "H&ent data fra server"
        '
        'ButtonCheckData
        '
        Me.ButtonCheckData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCheckData.Location = New System.Drawing.Point(424, 8)
        Me.ButtonCheckData.Name = "ButtonCheckData"
        Me.ButtonCheckData.Size = New System.Drawing.Size(120, 24)
        Me.ButtonCheckData.TabIndex = 3
        Me.ButtonCheckData.Text = "Check data"
        Me.ButtonCheckData.Visible = False
        '
        'ControlAdminButtons
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.ButtonCheckData)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonGet)
        Me.Name = "ControlAdminButtons"
        Me.Size = New System.Drawing.Size(640, 40)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonDelete As PrireRel.Controls.Button
    Friend WithEvents ButtonSave As PrireRel.Controls.Button
    Friend WithEvents ButtonGet As PrireRel.Controls.Button
    Friend WithEvents ButtonCheckData As PrireRel.Controls.Button

End Class
