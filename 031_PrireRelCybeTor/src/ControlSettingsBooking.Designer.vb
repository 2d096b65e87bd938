<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsBooking
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox9 = New PrireRel.Controls.GroupBox()
        Me.ComboBoxDefaultBookingStatus = New PrireRel.Controls.ComboBox()
        Me.CheckBoxUseDefaultBookingStatus = New PrireRel.Controls.CheckBox()
        Me.ComboBoxDefaultBookingType = New PrireRel.Controls.ComboBox()
        Me.CheckBoxUseDefaultBookingType = New PrireRel.Controls.CheckBox()
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.TextBoxWarningStatusChangeFutureOffset = New PrireRel.Controls.TextBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBoxPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox9.Controls.Add(Me.ComboBoxDefaultBookingStatus)
        Me.GroupBox9.Controls.Add(Me.CheckBoxUseDefaultBookingStatus)
        Me.GroupBox9.Controls.Add(Me.ComboBoxDefaultBookingType)
        Me.GroupBox9.Controls.Add(Me.CheckBoxUseDefaultBookingType)
        Me.GroupBox9.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(422, 184)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Ny aftale"
        '
        'ComboBoxDefaultBookingStatus
        '
        Me.ComboBoxDefaultBookingStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultBookingStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDefaultBookingStatus.Location = New System.Drawing.Point(27, 128)
        Me.ComboBoxDefaultBookingStatus.MaxDropDownItems = 25
        Me.ComboBoxDefaultBookingStatus.Name = "ComboBoxDefaultBookingStatus"
        Me.ComboBoxDefaultBookingStatus.Size = New System.Drawing.Size(208, 21)
        Me.ComboBoxDefaultBookingStatus.TabIndex = 9
        '
        'CheckBoxUseDefaultBookingStatus
        '
        Me.CheckBoxUseDefaultBookingStatus.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxUseDefaultBookingStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUseDefaultBookingStatus.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxUseDefaultBookingStatus.Location = New System.Drawing.Point(8, 104)
        Me.CheckBoxUseDefaultBookingStatus.Name = "CheckBoxUseDefaultBookingStatus"
        Me.CheckBoxUseDefaultBookingStatus.Size = New System.Drawing.Size(480, 16)
        Me.CheckBoxUseDefaultBookingStatus.TabIndex = 8
        Me.CheckBoxUseDefaultBookingStatus.Text = "Brug følgende aftalestatus som standard ved nyoprettelse af aftale"
        Me.CheckBoxUseDefaultBookingStatus.UseVisualStyleBackColor = False
        '
        'ComboBoxDefaultBookingType
        '
        Me.ComboBoxDefaultBookingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultBookingType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDefaultBookingType.Location = New System.Drawing.Point(26, 53)
        Me.ComboBoxDefaultBookingType.MaxDropDownItems = 25
        Me.ComboBoxDefaultBookingType.Name = "ComboBoxDefaultBookingType"
        Me.ComboBoxDefaultBookingType.Size = New System.Drawing.Size(208, 21)
        Me.ComboBoxDefaultBookingType.TabIndex = 7
        '
        'CheckBoxUseDefaultBookingType
        '
        Me.CheckBoxUseDefaultBookingType.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxUseDefaultBookingType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUseDefaultBookingType.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxUseDefaultBookingType.Location = New System.Drawing.Point(8, 26)
        Me.CheckBoxUseDefaultBookingType.Name = "CheckBoxUseDefaultBookingType"
        Me.CheckBoxUseDefaultBookingType.Size = New System.Drawing.Size(480, 16)
        Me.CheckBoxUseDefaultBookingType.TabIndex = 6
        Me.CheckBoxUseDefaultBookingType.Text = "Brug følgende aftaletype som standard ved nyoprettelse af aftale"
        Me.CheckBoxUseDefaultBookingType.UseVisualStyleBackColor = False
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox1)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox9)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(424, 408)
        Me.GroupBoxPanel1.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxWarningStatusChangeFutureOffset)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(1, 164)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(422, 244)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Generelt"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(132, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "min"
        '
        'TextBoxWarningStatusChangeFutureOffset
        '
        Me.TextBoxWarningStatusChangeFutureOffset.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxWarningStatusChangeFutureOffset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxWarningStatusChangeFutureOffset.Location = New System.Drawing.Point(80, 43)
        Me.TextBoxWarningStatusChangeFutureOffset.Name = "TextBoxWarningStatusChangeFutureOffset"
        Me.TextBoxWarningStatusChangeFutureOffset.Size = New System.Drawing.Size(47, 20)
        Me.TextBoxWarningStatusChangeFutureOffset.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Giv advarsel ved statusskift hvis afstand til aftale er mere end :"
        '
        'ControlSettingsBooking
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBoxPanel1)
        Me.Name = "ControlSettingsBooking"
        Me.Size = New System.Drawing.Size(424, 408)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBoxPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox9 As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxDefaultBookingStatus As PrireRel.Controls.ComboBox
    Friend WithEvents CheckBoxUseDefaultBookingStatus As PrireRel.Controls.CheckBox
    Friend WithEvents ComboBoxDefaultBookingType As PrireRel.Controls.ComboBox
    Friend WithEvents CheckBoxUseDefaultBookingType As PrireRel.Controls.CheckBox
    Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents TextBoxWarningStatusChangeFutureOffset As PrireRel.Controls.TextBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
End Class
