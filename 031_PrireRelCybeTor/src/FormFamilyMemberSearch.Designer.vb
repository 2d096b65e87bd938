<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFamilyMemberSearch
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents ListPatient As PrireRel.Controls.ListView
    Friend WithEvents GroupSearchParam As PrireRel.Controls.GroupBox
    Friend WithEvents TextPatientLastName As PrireRel.Controls.TextBox
    Friend WithEvents LabelLastName As PrireRel.Controls.Label
    Friend WithEvents TextPatientCPR As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientName As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientName As PrireRel.Controls.Label
    Friend WithEvents ColumnFirstName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnLastName As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelRelationId As PrireRel.Controls.Label
    Friend WithEvents ColumnID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonClose As PrireRel.Controls.Button
    Friend WithEvents ButtonSearch As PrireRel.Controls.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.ListPatient = New PrireRel.Controls.ListView
        Me.GroupSearchParam = New PrireRel.Controls.GroupBox
        Me.TextPatientLastName = New PrireRel.Controls.TextBox
        Me.LabelLastName = New PrireRel.Controls.Label
        Me.TextPatientCPR = New PrireRel.Controls.TextBox
        Me.TextPatientName = New PrireRel.Controls.TextBox
        Me.LabelRelationId = New PrireRel.Controls.Label
        Me.LabelPatientName = New PrireRel.Controls.Label
        Me.ColumnID = New System.Windows.Forms.ColumnHeader
        Me.ColumnFirstName = New System.Windows.Forms.ColumnHeader
        Me.ColumnLastName = New System.Windows.Forms.ColumnHeader
        Me.ButtonClose = New PrireRel.Controls.Button
        Me.ButtonSearch = New PrireRel.Controls.Button
        Me.PanelMain.SuspendLayout()
        Me.GroupSearchParam.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.SystemColors.Window
        Me.PanelMain.Controls.Add(Me.ListPatient)
        Me.PanelMain.Controls.Add(Me.GroupSearchParam)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(440, 382)
        Me.PanelMain.TabIndex = 64
        '
        'ListPatient
        '
        Me.ListPatient.AllowColumnReorder = True
        Me.ListPatient.BackColor = System.Drawing.Color.White
        Me.ListPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListPatient.CheckBoxes = True
        Me.ListPatient.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnID, Me.ColumnFirstName, Me.ColumnLastName})
        Me.ListPatient.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListPatient.ForeColor = System.Drawing.Color.Black
        Me.ListPatient.FullRowSelect = True
        Me.ListPatient.GridLines = True
        Me.ListPatient.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ListPatient.Location = New System.Drawing.Point(8, 176)
        Me.ListPatient.Name = "ListPatient"
        Me.ListPatient.Size = New System.Drawing.Size(424, 192)
        Me.ListPatient.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListPatient.TabIndex = 5
        Me.ListPatient.View = System.Windows.Forms.View.Details
        '
        'GroupSearchParam
        '
        Me.GroupSearchParam.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupSearchParam.Controls.Add(Me.TextPatientLastName)
        Me.GroupSearchParam.Controls.Add(Me.LabelLastName)
        Me.GroupSearchParam.Controls.Add(Me.TextPatientCPR)
        Me.GroupSearchParam.Controls.Add(Me.TextPatientName)
        Me.GroupSearchParam.Controls.Add(Me.LabelRelationId)
        Me.GroupSearchParam.Controls.Add(Me.LabelPatientName)
        Me.GroupSearchParam.Controls.Add(Me.ButtonClose)
        Me.GroupSearchParam.Controls.Add(Me.ButtonSearch)
        Me.GroupSearchParam.Location = New System.Drawing.Point(8, 10)
        Me.GroupSearchParam.Name = "GroupSearchParam"
        Me.GroupSearchParam.Size = New System.Drawing.Size(424, 150)
        Me.GroupSearchParam.TabIndex = 3
        Me.GroupSearchParam.TabStop = False
        Me.GroupSearchParam.Text = "Søgekriterier"
        '
        'TextPatientLastName
        '
        Me.TextPatientLastName.BackColor = System.Drawing.Color.White
        Me.TextPatientLastName.ForeColor = System.Drawing.Color.Black
        Me.TextPatientLastName.Location = New System.Drawing.Point(120, 88)
        Me.TextPatientLastName.Name = "TextPatientLastName"
        Me.TextPatientLastName.Size = New System.Drawing.Size(152, 21)
        Me.TextPatientLastName.TabIndex = 5
        Me.TextPatientLastName.Text = ""
        '
        'LabelLastName
        '
        Me.LabelLastName.AutoSize = True
        Me.LabelLastName.BackColor = System.Drawing.Color.Transparent
        Me.LabelLastName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelLastName.Location = New System.Drawing.Point(16, 88)
        Me.LabelLastName.Name = "LabelLastName"
        Me.LabelLastName.Size = New System.Drawing.Size(57, 16)
        Me.LabelLastName.TabIndex = 4
        Me.LabelLastName.Text = "Efternavn"
        '
        'TextPatientCPR
        '
        Me.TextPatientCPR.BackColor = System.Drawing.Color.White
        Me.TextPatientCPR.ForeColor = System.Drawing.Color.Black
        Me.TextPatientCPR.Location = New System.Drawing.Point(120, 40)
        Me.TextPatientCPR.Name = "TextPatientCPR"
        Me.TextPatientCPR.Size = New System.Drawing.Size(152, 21)
        Me.TextPatientCPR.TabIndex = 1
        Me.TextPatientCPR.Text = ""
        '
        'TextPatientName
        '
        Me.TextPatientName.BackColor = System.Drawing.Color.White
        Me.TextPatientName.ForeColor = System.Drawing.Color.Black
        Me.TextPatientName.Location = New System.Drawing.Point(120, 64)
        Me.TextPatientName.Name = "TextPatientName"
        Me.TextPatientName.Size = New System.Drawing.Size(152, 21)
        Me.TextPatientName.TabIndex = 3
        Me.TextPatientName.Text = ""
        '
        'LabelRelationId
        '
        Me.LabelRelationId.AutoSize = True
        Me.LabelRelationId.BackColor = System.Drawing.Color.Transparent
        Me.LabelRelationId.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelRelationId.Location = New System.Drawing.Point(16, 40)
        Me.LabelRelationId.Name = "LabelRelationId"
        Me.LabelRelationId.Size = New System.Drawing.Size(61, 16)
        Me.LabelRelationId.TabIndex = 0
        Me.LabelRelationId.Text = "CPR.Nr/ID"
        '
        'LabelPatientName
        '
        Me.LabelPatientName.AutoSize = True
        Me.LabelPatientName.BackColor = System.Drawing.Color.Transparent
        Me.LabelPatientName.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelPatientName.Location = New System.Drawing.Point(16, 64)
        Me.LabelPatientName.Name = "LabelPatientName"
        Me.LabelPatientName.Size = New System.Drawing.Size(49, 16)
        Me.LabelPatientName.TabIndex = 2
        Me.LabelPatientName.Text = "Fornavn"
        '
        'ColumnID
        '
        Me.ColumnID.Text = "CPR/ID"
        Me.ColumnID.Width = 100
        '
        'ColumnFirstName
        '
        Me.ColumnFirstName.Text = "Fornavn"
        Me.ColumnFirstName.Width = 125
        '
        'ColumnLastName
        '
        Me.ColumnLastName.Text = "Efternavn"
        Me.ColumnLastName.Width = 180
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Location = New System.Drawing.Point(352, 120)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(64, 20)
        Me.ButtonClose.TabIndex = 11
        Me.ButtonClose.Text = "&Annuller"
        '
        'ButtonSearch
        '
        Me.ButtonSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSearch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSearch.Location = New System.Drawing.Point(288, 120)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(56, 20)
        Me.ButtonSearch.TabIndex = 10
        Me.ButtonSearch.Text = "&Søg"
        '
        'FormFamilyMemberSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(440, 382)
        Me.Controls.Add(Me.PanelMain)
        Me.Name = "FormFamilyMemberSearch"
        Me.Text = "Find relationer"
        Me.PanelMain.ResumeLayout(False)
        Me.GroupSearchParam.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
