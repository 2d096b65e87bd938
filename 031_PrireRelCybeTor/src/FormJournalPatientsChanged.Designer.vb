<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormJournalPatientsChanged
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents LabelFindPatient As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBox2 As PrireRel.Controls.GroupBox
    Friend WithEvents Button2 As PrireRel.Controls.Button
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents ButtonSearch As PrireRel.Controls.Button
    Friend WithEvents CLV As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateTimePickerFindJournalsFrom As PrireRel.Controls.DateTimePicker

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel()
        Me.LabelFindPatient = New System.Windows.Forms.Label()
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBox2 = New PrireRel.Controls.GroupBox()
        Me.CLV = New PrireRel.Controls.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.DateTimePickerFindJournalsFrom = New PrireRel.Controls.DateTimePicker()
        Me.Button2 = New PrireRel.Controls.Button()
        Me.ButtonSearch = New PrireRel.Controls.Button()
        Me.GroupBoxPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 32)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(664, 16)
        Me.PanelSplitBelowTItle.TabIndex = 61
        '
        'LabelFindPatient
        '
        Me.LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelFindPatient.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFindPatient.ForeColor = System.Drawing.Color.White
        Me.LabelFindPatient.Location = New System.Drawing.Point(0, 16)
        Me.LabelFindPatient.Name = "LabelFindPatient"
        Me.LabelFindPatient.Size = New System.Drawing.Size(664, 16)
        Me.LabelFindPatient.TabIndex = 60
        Me.LabelFindPatient.Text = "    FIND PATIENTER HVIS JOURNALER DU RETTEDE"
        Me.LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox2)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox1)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(0, 48)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(664, 437)
        Me.GroupBoxPanel1.TabIndex = 62
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.CLV)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(1, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(662, 385)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "&Patienter"
        '
        'CLV
        '
        Me.CLV.AllowColumnToggling = True
        Me.CLV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.CLV.ConfigName = "TodaysJournalChanges"
        Me.CLV.DataList = Nothing
        Me.CLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CLV.ListViewFormat = Nothing
        Me.CLV.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CLV.FullRowSelect = True
        Me.CLV.GridLines = True
        Me.CLV.Location = New System.Drawing.Point(4, 19)
        Me.CLV.Name = "CLV"
        Me.CLV.Size = New System.Drawing.Size(654, 360)
        Me.CLV.StatusMessageHandler = Nothing
        Me.CLV.TabIndex = 0
        Me.CLV.UseColoredList = False
        Me.CLV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "CPR"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Fornavn"
        Me.ColumnHeader2.Width = 250
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Efternavn"
        Me.ColumnHeader3.Width = 300
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerFindJournalsFrom)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.ButtonSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(662, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Søge&kriterier"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(16, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Find journaler fra den"
        '
        'DateTimePickerFindJournalsFrom
        '
        Me.DateTimePickerFindJournalsFrom.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerFindJournalsFrom.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerFindJournalsFrom.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerFindJournalsFrom.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerFindJournalsFrom.Location = New System.Drawing.Point(146, 24)
        Me.DateTimePickerFindJournalsFrom.Name = "DateTimePickerFindJournalsFrom"
        Me.DateTimePickerFindJournalsFrom.Size = New System.Drawing.Size(160, 20)
        Me.DateTimePickerFindJournalsFrom.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat
        Me.DateTimePickerFindJournalsFrom.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button2.Location = New System.Drawing.Point(568, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 20)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Luk"
        '
        'ButtonSearch
        '
        Me.ButtonSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSearch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSearch.Location = New System.Drawing.Point(472, 24)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(88, 20)
        Me.ButtonSearch.TabIndex = 0
        Me.ButtonSearch.Text = "&Søg"
        '
        'FormJournalPatientsChanged
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(664, 485)
        Me.Controls.Add(Me.GroupBoxPanel1)
        Me.Controls.Add(Me.PanelSplitBelowTItle)
        Me.Controls.Add(Me.LabelFindPatient)
        Me.DockPadding.Top = 16
        Me.Name = "FormJournalPatientsChanged"
        Me.Text = "Journaloversigt"
        Me.GroupBoxPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
