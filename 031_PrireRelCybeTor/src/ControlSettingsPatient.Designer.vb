<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsPatient
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBoxPatientSearch As PrireRel.Controls.GroupBox
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxStatus As PrireRel.Controls.ComboBox
    Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents TextBoxShowOnlyBookingsFrom As PrireRel.Controls.TextBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents TextBoxShowOnlyBookingsTo As PrireRel.Controls.TextBox
    Friend WithEvents Label3 As PrireRel.Controls.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxPatientSearch = New PrireRel.Controls.GroupBox()
        Me.Label4 = New PrireRel.Controls.Label()
        Me.ComboBoxStatus = New PrireRel.Controls.ComboBox()
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.TextBoxShowOnlyBookingsTo = New PrireRel.Controls.TextBox()
        Me.Label2 = New PrireRel.Controls.Label()
        Me.TextBoxShowOnlyBookingsFrom = New PrireRel.Controls.TextBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.GroupBoxPatientSearch.SuspendLayout
        Me.GroupBoxPanel1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'GroupBoxPatientSearch
        '
        Me.GroupBoxPatientSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(253,Byte),Integer))
        Me.GroupBoxPatientSearch.Controls.Add(Me.Label4)
        Me.GroupBoxPatientSearch.Controls.Add(Me.ComboBoxStatus)
        Me.GroupBoxPatientSearch.Location = New System.Drawing.Point(1, 0)
        Me.GroupBoxPatientSearch.Name = "GroupBoxPatientSearch"
        Me.GroupBoxPatientSearch.Size = New System.Drawing.Size(422, 96)
        Me.GroupBoxPatientSearch.TabIndex = 6
        Me.GroupBoxPatientSearch.TabStop = false
        Me.GroupBoxPatientSearch.Text = "Søgning"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer))
        Me.Label4.Location = New System.Drawing.Point(16, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Søg default på patientstatus:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxStatus
        '
        Me.ComboBoxStatus.Font = New System.Drawing.Font("Verdana", 8!)
        Me.ComboBoxStatus.Location = New System.Drawing.Point(208, 32)
        Me.ComboBoxStatus.Name = "ComboBoxStatus"
        Me.ComboBoxStatus.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxStatus.TabIndex = 0
        Me.ComboBoxStatus.Text = "ComboBox1"
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox1)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxPatientSearch)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 7!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(424, 408)
        Me.GroupBoxPanel1.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(253,Byte),Integer))
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBoxShowOnlyBookingsTo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxShowOnlyBookingsFrom)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 76)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(422, 148)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Stamkort"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer))
        Me.Label3.Location = New System.Drawing.Point(308, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "mdr efter."
        '
        'TextBoxShowOnlyBookingsTo
        '
        Me.TextBoxShowOnlyBookingsTo.AutoSize = false
        Me.TextBoxShowOnlyBookingsTo.Font = New System.Drawing.Font("Verdana", 8!)
        Me.TextBoxShowOnlyBookingsTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.TextBoxShowOnlyBookingsTo.Location = New System.Drawing.Point(279, 31)
        Me.TextBoxShowOnlyBookingsTo.Name = "TextBoxShowOnlyBookingsTo"
        Me.TextBoxShowOnlyBookingsTo.Size = New System.Drawing.Size(27, 16)
        Me.TextBoxShowOnlyBookingsTo.TabIndex = 3
        Me.TextBoxShowOnlyBookingsTo.Text = "18"
        Me.TextBoxShowOnlyBookingsTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer))
        Me.Label2.Location = New System.Drawing.Point(164, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "mdr før, og frem til"
        '
        'TextBoxShowOnlyBookingsFrom
        '
        Me.TextBoxShowOnlyBookingsFrom.AutoSize = false
        Me.TextBoxShowOnlyBookingsFrom.Font = New System.Drawing.Font("Verdana", 8!)
        Me.TextBoxShowOnlyBookingsFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.TextBoxShowOnlyBookingsFrom.Location = New System.Drawing.Point(136, 31)
        Me.TextBoxShowOnlyBookingsFrom.Name = "TextBoxShowOnlyBookingsFrom"
        Me.TextBoxShowOnlyBookingsFrom.Size = New System.Drawing.Size(23, 16)
        Me.TextBoxShowOnlyBookingsFrom.TabIndex = 1
        Me.TextBoxShowOnlyBookingsFrom.Text = "6"
        Me.TextBoxShowOnlyBookingsFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(85,Byte),Integer))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Vis kun aftaler fra"
        '
        'ControlSettingsPatient
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBoxPanel1)
        Me.Name = "ControlSettingsPatient"
        Me.Size = New System.Drawing.Size(424, 408)
        Me.GroupBoxPatientSearch.ResumeLayout(false)
        Me.GroupBoxPanel1.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
