Partial Public Class ControlAdminChairEdit
    Inherits Admin.UI.EditableDataObjectControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxClinic As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxX As PrireRel.Controls.ComboBox
    Friend WithEvents TextBoxName As PrireRel.Controls.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.ComboBoxClinic = New PrireRel.Controls.ComboBox()
        Me.ComboBoxX = New PrireRel.Controls.ComboBox()
        Me.TextBoxName = New PrireRel.Controls.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Klinik"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Navn"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Røntgen"
        '
        'ComboBoxClinic
        '
        Me.ComboBoxClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxClinic.Location = New System.Drawing.Point(120, 40)
        Me.ComboBoxClinic.Name = "ComboBoxClinic"
        Me.ComboBoxClinic.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxClinic.TabIndex = 3
        '
        'ComboBoxX
        '
        Me.ComboBoxX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxX.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxX.Location = New System.Drawing.Point(120, 72)
        Me.ComboBoxX.Name = "ComboBoxX"
        Me.ComboBoxX.Size = New System.Drawing.Size(168, 21)
        Me.ComboBoxX.TabIndex = 5
        '
        'TextBoxName
        '
        Me.TextBoxName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxName.Location = New System.Drawing.Point(120, 8)
        Me.TextBoxName.MaxLength = 50
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(168, 20)
        Me.TextBoxName.TabIndex = 1
        Me.TextBoxName.Text = ""
        '
        'ControlAdminChairEdit
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.ComboBoxX)
        Me.Controls.Add(Me.ComboBoxClinic)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ControlAdminChairEdit"
        Me.Size = New System.Drawing.Size(448, 384)
        Me.ResumeLayout(False)

    End Sub

End Class
