<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientMiniSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            RemoveHandler TextBoxCpr.TextChanged, AddressOf TextBoxCpr_TextChanged
            RemoveHandler TextBoxCpr.KeyDown, AddressOf TextBoxCpr_KeyDown
            RemoveHandler TextBoxPatientName.KeyDown, AddressOf TextBoxCpr_KeyDown
            RemoveHandler ButtonSearch.Click, AddressOf ButtonSearch_Click
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ButtonSearch As PrireRel.Controls.Button
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents TextBoxPatientName As PrireRel.Controls.TextBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents TextBoxCpr As PrireRel.Controls.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonSearch = New PrireRel.Controls.Button
        Me.Label1 = New PrireRel.Controls.Label
        Me.TextBoxPatientName = New PrireRel.Controls.TextBox
        Me.Label2 = New PrireRel.Controls.Label
        Me.TextBoxCpr = New PrireRel.Controls.TextBox
        Me.SuspendLayout()
        '
        'ButtonSearch
        '
        Me.ButtonSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSearch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSearch.Location = New System.Drawing.Point(360, 5)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(40, 20)
        Me.ButtonSearch.TabIndex = 14
        Me.ButtonSearch.Text = "S&øg"
        Me.ButtonSearch.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(142, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Navn"
        '
        'TextBoxPatientName
        '
        Me.TextBoxPatientName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxPatientName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxPatientName.Location = New System.Drawing.Point(180, 5)
        Me.TextBoxPatientName.Name = "TextBoxPatientName"
        Me.TextBoxPatientName.Size = New System.Drawing.Size(176, 20)
        Me.TextBoxPatientName.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(4, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Cpr"
        '
        'TextBoxCpr
        '
        Me.TextBoxCpr.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxCpr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxCpr.Location = New System.Drawing.Point(35, 5)
        Me.TextBoxCpr.Name = "TextBoxCpr"
        Me.TextBoxCpr.Size = New System.Drawing.Size(96, 20)
        Me.TextBoxCpr.TabIndex = 10
        '
        'ControlPatientMiniSearch
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.ButtonSearch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxPatientName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxCpr)
        Me.Name = "ControlPatientMiniSearch"
        Me.Size = New System.Drawing.Size(416, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
