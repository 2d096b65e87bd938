<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFindKlassID
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnSearchKlassID As PrireRel.Controls.Button
    Friend WithEvents txtSearchKlassID As PrireRel.Controls.TextBox
    Friend WithEvents grpShowKlassType As PrireRel.Controls.GroupBox
    Friend WithEvents chkShowKlassIntervention As System.Windows.Forms.CheckBox
    Friend WithEvents lsvKlassSearchResults As PrireRel.Controls.ListView
    Friend WithEvents btnCancel As PrireRel.Controls.Button
    Friend WithEvents clhKlassBegreb As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnReturnKlassID As PrireRel.Controls.Button
    Friend WithEvents grpFieldsToSearch As PrireRel.Controls.GroupBox
    Friend WithEvents chkKlassNoegleord As System.Windows.Forms.CheckBox
    Friend WithEvents chkKlassSynonym As System.Windows.Forms.CheckBox
    Friend WithEvents chkKlassForklaring As System.Windows.Forms.CheckBox
    Friend WithEvents chkKlassBegreb As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowKlassMateriale As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowKlassDiagnose As System.Windows.Forms.CheckBox
    Friend WithEvents lblKlassNoegleord As PrireRel.Controls.Label
    Friend WithEvents lblKlassSynonym As PrireRel.Controls.Label
    Friend WithEvents lblKlassForklaring As PrireRel.Controls.Label
    Friend WithEvents clhKlassKlassType As System.Windows.Forms.ColumnHeader
    Friend WithEvents PanelSplitBelowTItle As System.Windows.Forms.Panel
    Friend WithEvents LabelFindPatient As System.Windows.Forms.Label
    Friend WithEvents lblKlassKlassID As PrireRel.Controls.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSearchKlassID = New PrireRel.Controls.Button()
        Me.txtSearchKlassID = New PrireRel.Controls.TextBox()
        Me.grpShowKlassType = New PrireRel.Controls.GroupBox()
        Me.chkShowKlassMateriale = New System.Windows.Forms.CheckBox()
        Me.chkShowKlassDiagnose = New System.Windows.Forms.CheckBox()
        Me.chkShowKlassIntervention = New System.Windows.Forms.CheckBox()
        Me.lsvKlassSearchResults = New PrireRel.Controls.ListView()
        Me.clhKlassBegreb = New System.Windows.Forms.ColumnHeader()
        Me.clhKlassKlassType = New System.Windows.Forms.ColumnHeader()
        Me.grpFieldsToSearch = New PrireRel.Controls.GroupBox()
        Me.lblKlassNoegleord = New PrireRel.Controls.Label()
        Me.chkKlassNoegleord = New System.Windows.Forms.CheckBox()
        Me.chkKlassSynonym = New System.Windows.Forms.CheckBox()
        Me.chkKlassForklaring = New System.Windows.Forms.CheckBox()
        Me.chkKlassBegreb = New System.Windows.Forms.CheckBox()
        Me.lblKlassSynonym = New PrireRel.Controls.Label()
        Me.lblKlassForklaring = New PrireRel.Controls.Label()
        Me.lblKlassKlassID = New PrireRel.Controls.Label()
        Me.btnCancel = New PrireRel.Controls.Button()
        Me.btnReturnKlassID = New PrireRel.Controls.Button()
        Me.PanelSplitBelowTItle = New System.Windows.Forms.Panel()
        Me.LabelFindPatient = New System.Windows.Forms.Label()
        Me.grpShowKlassType.SuspendLayout()
        Me.grpFieldsToSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSearchKlassID
        '
        Me.btnSearchKlassID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchKlassID.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.btnSearchKlassID.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSearchKlassID.Location = New System.Drawing.Point(562, 56)
        Me.btnSearchKlassID.Name = "btnSearchKlassID"
        Me.btnSearchKlassID.Size = New System.Drawing.Size(80, 20)
        Me.btnSearchKlassID.TabIndex = 1
        Me.btnSearchKlassID.Text = "&Søg"
        '
        'txtSearchKlassID
        '
        Me.txtSearchKlassID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchKlassID.Location = New System.Drawing.Point(16, 56)
        Me.txtSearchKlassID.Name = "txtSearchKlassID"
        Me.txtSearchKlassID.Size = New System.Drawing.Size(530, 20)
        Me.txtSearchKlassID.TabIndex = 0
        Me.txtSearchKlassID.Text = ""
        '
        'grpShowKlassType
        '
        Me.grpShowKlassType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpShowKlassType.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.grpShowKlassType.Controls.Add(Me.chkShowKlassMateriale)
        Me.grpShowKlassType.Controls.Add(Me.chkShowKlassDiagnose)
        Me.grpShowKlassType.Controls.Add(Me.chkShowKlassIntervention)
        Me.grpShowKlassType.Location = New System.Drawing.Point(562, 88)
        Me.grpShowKlassType.Name = "grpShowKlassType"
        Me.grpShowKlassType.Size = New System.Drawing.Size(224, 131)
        Me.grpShowKlassType.TabIndex = 3
        Me.grpShowKlassType.TabStop = False
        Me.grpShowKlassType.Text = "Filtrér efter type"
        '
        'chkShowKlassMateriale
        '
        Me.chkShowKlassMateriale.Checked = True
        Me.chkShowKlassMateriale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowKlassMateriale.Location = New System.Drawing.Point(16, 72)
        Me.chkShowKlassMateriale.Name = "chkShowKlassMateriale"
        Me.chkShowKlassMateriale.Size = New System.Drawing.Size(176, 24)
        Me.chkShowKlassMateriale.TabIndex = 2
        Me.chkShowKlassMateriale.Text = "Vis &Materialer"
        '
        'chkShowKlassDiagnose
        '
        Me.chkShowKlassDiagnose.Checked = True
        Me.chkShowKlassDiagnose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowKlassDiagnose.Location = New System.Drawing.Point(16, 48)
        Me.chkShowKlassDiagnose.Name = "chkShowKlassDiagnose"
        Me.chkShowKlassDiagnose.Size = New System.Drawing.Size(176, 24)
        Me.chkShowKlassDiagnose.TabIndex = 1
        Me.chkShowKlassDiagnose.Text = "Vis &Diagnoser"
        '
        'chkShowKlassIntervention
        '
        Me.chkShowKlassIntervention.Checked = True
        Me.chkShowKlassIntervention.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowKlassIntervention.Location = New System.Drawing.Point(16, 24)
        Me.chkShowKlassIntervention.Name = "chkShowKlassIntervention"
        Me.chkShowKlassIntervention.Size = New System.Drawing.Size(176, 24)
        Me.chkShowKlassIntervention.TabIndex = 0
        Me.chkShowKlassIntervention.Text = "Vis &Interventioner"
        '
        'lsvKlassSearchResults
        '
        Me.lsvKlassSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvKlassSearchResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhKlassBegreb, Me.clhKlassKlassType})
        Me.lsvKlassSearchResults.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lsvKlassSearchResults.HideSelection = False
        Me.lsvKlassSearchResults.Location = New System.Drawing.Point(16, 96)
        Me.lsvKlassSearchResults.Name = "lsvKlassSearchResults"
        Me.lsvKlassSearchResults.Size = New System.Drawing.Size(530, 442)
        Me.lsvKlassSearchResults.TabIndex = 2
        Me.lsvKlassSearchResults.View = System.Windows.Forms.View.Details
        '
        'clhKlassBegreb
        '
        Me.clhKlassBegreb.Text = "Begreb"
        Me.clhKlassBegreb.Width = 420
        '
        'clhKlassKlassType
        '
        Me.clhKlassKlassType.Text = "Type"
        Me.clhKlassKlassType.Width = 90
        '
        'grpFieldsToSearch
        '
        Me.grpFieldsToSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFieldsToSearch.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.grpFieldsToSearch.Controls.Add(Me.lblKlassNoegleord)
        Me.grpFieldsToSearch.Controls.Add(Me.chkKlassNoegleord)
        Me.grpFieldsToSearch.Controls.Add(Me.chkKlassSynonym)
        Me.grpFieldsToSearch.Controls.Add(Me.chkKlassForklaring)
        Me.grpFieldsToSearch.Controls.Add(Me.chkKlassBegreb)
        Me.grpFieldsToSearch.Controls.Add(Me.lblKlassSynonym)
        Me.grpFieldsToSearch.Controls.Add(Me.lblKlassForklaring)
        Me.grpFieldsToSearch.Controls.Add(Me.lblKlassKlassID)
        Me.grpFieldsToSearch.Location = New System.Drawing.Point(562, 184)
        Me.grpFieldsToSearch.Name = "grpFieldsToSearch"
        Me.grpFieldsToSearch.Size = New System.Drawing.Size(224, 354)
        Me.grpFieldsToSearch.TabIndex = 4
        Me.grpFieldsToSearch.TabStop = False
        Me.grpFieldsToSearch.Text = "Søg i:"
        '
        'lblKlassNoegleord
        '
        Me.lblKlassNoegleord.BackColor = System.Drawing.Color.White
        Me.lblKlassNoegleord.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lblKlassNoegleord.Location = New System.Drawing.Point(16, 72)
        Me.lblKlassNoegleord.Name = "lblKlassNoegleord"
        Me.lblKlassNoegleord.Size = New System.Drawing.Size(200, 23)
        Me.lblKlassNoegleord.TabIndex = 4
        '
        'chkKlassNoegleord
        '
        Me.chkKlassNoegleord.Checked = True
        Me.chkKlassNoegleord.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKlassNoegleord.Location = New System.Drawing.Point(16, 48)
        Me.chkKlassNoegleord.Name = "chkKlassNoegleord"
        Me.chkKlassNoegleord.Size = New System.Drawing.Size(176, 24)
        Me.chkKlassNoegleord.TabIndex = 1
        Me.chkKlassNoegleord.Text = "&Nøgleord"
        '
        'chkKlassSynonym
        '
        Me.chkKlassSynonym.Checked = True
        Me.chkKlassSynonym.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKlassSynonym.Location = New System.Drawing.Point(16, 96)
        Me.chkKlassSynonym.Name = "chkKlassSynonym"
        Me.chkKlassSynonym.Size = New System.Drawing.Size(176, 24)
        Me.chkKlassSynonym.TabIndex = 2
        Me.chkKlassSynonym.Text = "S&ynonymer"
        '
        'chkKlassForklaring
        '
        Me.chkKlassForklaring.Checked = True
        Me.chkKlassForklaring.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKlassForklaring.Location = New System.Drawing.Point(16, 144)
        Me.chkKlassForklaring.Name = "chkKlassForklaring"
        Me.chkKlassForklaring.Size = New System.Drawing.Size(176, 24)
        Me.chkKlassForklaring.TabIndex = 3
        Me.chkKlassForklaring.Text = "&Forklaringer"
        '
        'chkKlassBegreb
        '
        Me.chkKlassBegreb.Checked = True
        Me.chkKlassBegreb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKlassBegreb.Location = New System.Drawing.Point(16, 24)
        Me.chkKlassBegreb.Name = "chkKlassBegreb"
        Me.chkKlassBegreb.Size = New System.Drawing.Size(120, 24)
        Me.chkKlassBegreb.TabIndex = 0
        Me.chkKlassBegreb.Text = "&Begreber"
        '
        'lblKlassSynonym
        '
        Me.lblKlassSynonym.BackColor = System.Drawing.Color.White
        Me.lblKlassSynonym.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lblKlassSynonym.Location = New System.Drawing.Point(16, 120)
        Me.lblKlassSynonym.Name = "lblKlassSynonym"
        Me.lblKlassSynonym.Size = New System.Drawing.Size(200, 23)
        Me.lblKlassSynonym.TabIndex = 4
        '
        'lblKlassForklaring
        '
        Me.lblKlassForklaring.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKlassForklaring.BackColor = System.Drawing.Color.White
        Me.lblKlassForklaring.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lblKlassForklaring.Location = New System.Drawing.Point(16, 168)
        Me.lblKlassForklaring.Name = "lblKlassForklaring"
        Me.lblKlassForklaring.Size = New System.Drawing.Size(200, 178)
        Me.lblKlassForklaring.TabIndex = 4
        '
        'lblKlassKlassID
        '
        Me.lblKlassKlassID.BackColor = System.Drawing.Color.White
        Me.lblKlassKlassID.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lblKlassKlassID.Location = New System.Drawing.Point(136, 24)
        Me.lblKlassKlassID.Name = "lblKlassKlassID"
        Me.lblKlassKlassID.Size = New System.Drawing.Size(80, 24)
        Me.lblKlassKlassID.TabIndex = 4
        Me.lblKlassKlassID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(706, 546)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 20)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Annuller"
        '
        'btnReturnKlassID
        '
        Me.btnReturnKlassID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReturnKlassID.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.btnReturnKlassID.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnReturnKlassID.Location = New System.Drawing.Point(562, 546)
        Me.btnReturnKlassID.Name = "btnReturnKlassID"
        Me.btnReturnKlassID.Size = New System.Drawing.Size(136, 20)
        Me.btnReturnKlassID.TabIndex = 5
        Me.btnReturnKlassID.Text = "&Vælg og returnér"
        '
        'PanelSplitBelowTItle
        '
        Me.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White
        Me.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitBelowTItle.Location = New System.Drawing.Point(0, 32)
        Me.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle"
        Me.PanelSplitBelowTItle.Size = New System.Drawing.Size(794, 16)
        Me.PanelSplitBelowTItle.TabIndex = 61
        '
        'LabelFindPatient
        '
        Me.LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(55, 188, 254)
        Me.LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelFindPatient.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFindPatient.ForeColor = System.Drawing.Color.White
        Me.LabelFindPatient.Location = New System.Drawing.Point(0, 16)
        Me.LabelFindPatient.Name = "LabelFindPatient"
        Me.LabelFindPatient.Size = New System.Drawing.Size(794, 16)
        Me.LabelFindPatient.TabIndex = 60
        Me.LabelFindPatient.Text = "    FIND BEGREB"
        Me.LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormFindKlassID
        '
        Me.AcceptButton = Me.btnReturnKlassID
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(794, 575)
        Me.Controls.Add(Me.PanelSplitBelowTItle)
        Me.Controls.Add(Me.LabelFindPatient)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpFieldsToSearch)
        Me.Controls.Add(Me.lsvKlassSearchResults)
        Me.Controls.Add(Me.grpShowKlassType)
        Me.Controls.Add(Me.txtSearchKlassID)
        Me.Controls.Add(Me.btnSearchKlassID)
        Me.Controls.Add(Me.btnReturnKlassID)
        Me.DockPadding.Top = 16
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormFindKlassID"
        Me.Text = "Find Klass ID"
        Me.grpShowKlassType.ResumeLayout(False)
        Me.grpFieldsToSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
