<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsBookingList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBox7 As PrireRel.Controls.GroupBox
    Friend WithEvents TextBoxAutomaticRefreshInterval As PrireRel.Controls.TextBox
    Friend WithEvents Label6 As PrireRel.Controls.Label
    Friend WithEvents Label7 As PrireRel.Controls.Label
    Friend WithEvents CheckBoxAutomaticRefresh As PrireRel.Controls.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox7 = New PrireRel.Controls.GroupBox()
        Me.ComboBoxOverviewRange = New PrireRel.Controls.ComboBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.TextBoxAutomaticRefreshInterval = New PrireRel.Controls.TextBox()
        Me.Label6 = New PrireRel.Controls.Label()
        Me.Label7 = New PrireRel.Controls.Label()
        Me.CheckBoxAutomaticRefresh = New PrireRel.Controls.CheckBox()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox7.Controls.Add(Me.ComboBoxOverviewRange)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.TextBoxAutomaticRefreshInterval)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.CheckBoxAutomaticRefresh)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(424, 128)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Linieoversigt"
        '
        'ComboBoxOverviewRange
        '
        Me.ComboBoxOverviewRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOverviewRange.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxOverviewRange.Items.AddRange(New Object() {"1 uge frem", "1 måned frem", "3 måneder frem", "6 måneder frem"})
        Me.ComboBoxOverviewRange.Location = New System.Drawing.Point(16, 96)
        Me.ComboBoxOverviewRange.Name = "ComboBoxOverviewRange"
        Me.ComboBoxOverviewRange.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxOverviewRange.TabIndex = 5
        Me.ComboBoxOverviewRange.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(17, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "I ""oversigt"", vis fra dags dato og ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'TextBoxAutomaticRefreshInterval
        '
        Me.TextBoxAutomaticRefreshInterval.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxAutomaticRefreshInterval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxAutomaticRefreshInterval.Location = New System.Drawing.Point(160, 48)
        Me.TextBoxAutomaticRefreshInterval.MaxLength = 2
        Me.TextBoxAutomaticRefreshInterval.Name = "TextBoxAutomaticRefreshInterval"
        Me.TextBoxAutomaticRefreshInterval.Size = New System.Drawing.Size(24, 20)
        Me.TextBoxAutomaticRefreshInterval.TabIndex = 4
        Me.TextBoxAutomaticRefreshInterval.Text = "5"
        Me.TextBoxAutomaticRefreshInterval.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(192, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "minut"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(16, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 23)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Opdater fra server hver"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Visible = False
        '
        'CheckBoxAutomaticRefresh
        '
        Me.CheckBoxAutomaticRefresh.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAutomaticRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutomaticRefresh.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAutomaticRefresh.Location = New System.Drawing.Point(16, 24)
        Me.CheckBoxAutomaticRefresh.Name = "CheckBoxAutomaticRefresh"
        Me.CheckBoxAutomaticRefresh.Size = New System.Drawing.Size(304, 24)
        Me.CheckBoxAutomaticRefresh.TabIndex = 0
        Me.CheckBoxAutomaticRefresh.Text = "Benyt automatisk opdatering"
        Me.CheckBoxAutomaticRefresh.UseVisualStyleBackColor = False
        Me.CheckBoxAutomaticRefresh.Visible = False
        '
        'ControlSettingsBookingList
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox7)
        Me.Name = "ControlSettingsBookingList"
        Me.Size = New System.Drawing.Size(424, 408)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxOverviewRange As PrireRel.Controls.ComboBox

End Class
