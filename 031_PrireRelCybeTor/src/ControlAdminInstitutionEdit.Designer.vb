<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlAdminInstitutionEdit
    Inherits PrireRel.CybeTor.Admin.UI.EditableDataObjectControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As PrireRel.Controls.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxId As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxShortName As PrireRel.Controls.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSortOrder As PrireRel.Controls.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxName = New PrireRel.Controls.TextBox
        Me.TextBoxId = New PrireRel.Controls.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBoxShortName = New PrireRel.Controls.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxSortOrder = New PrireRel.Controls.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Navn"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(128, 32)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxName.TabIndex = 7
        Me.TextBoxName.Text = ""
        '
        'TextBoxId
        '
        Me.TextBoxId.Location = New System.Drawing.Point(128, 5)
        Me.TextBoxId.Name = "TextBoxId"
        Me.TextBoxId.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxId.TabIndex = 9
        Me.TextBoxId.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(296, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "(ofte skolekoden)"
        '
        'TextBoxShortName
        '
        Me.TextBoxShortName.Location = New System.Drawing.Point(128, 57)
        Me.TextBoxShortName.Name = "TextBoxShortName"
        Me.TextBoxShortName.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxShortName.TabIndex = 12
        Me.TextBoxShortName.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Kort navn"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(296, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 24)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "(bruges i aftalebogen)"
        '
        'TextBoxSortOrder
        '
        Me.TextBoxSortOrder.Location = New System.Drawing.Point(168, 83)
        Me.TextBoxSortOrder.Name = "TextBoxSortOrder"
        Me.TextBoxSortOrder.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxSortOrder.TabIndex = 15
        Me.TextBoxSortOrder.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 24)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Sorteringsrækkefølge"
        '
        'ControlAdminInstitutionEdit
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.TextBoxSortOrder)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxShortName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxId)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.Label2)
        Me.Name = "ControlAdminInstitutionEdit"
        Me.Size = New System.Drawing.Size(448, 384)
        Me.ResumeLayout(False)

    End Sub

End Class
