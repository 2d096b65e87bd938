<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSpecialInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColumnHeaderCreated As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSpecialValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSpecialText As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderInvoiceNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ColumnHeaderExternalInvoiceId As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewSpecials As System.Windows.Forms.ListView
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxListView As System.Windows.Forms.GroupBox
    Friend WithEvents PanelTopInfo As System.Windows.Forms.Panel
    Friend WithEvents PanelFill As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelConflictCount As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListViewSpecials = New System.Windows.Forms.ListView()
        Me.ColumnHeaderCreated = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderSpecialValue = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderSpecialText = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderInvoiceNo = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderExternalInvoiceId = New System.Windows.Forms.ColumnHeader()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.GroupBoxListView = New System.Windows.Forms.GroupBox()
        Me.PanelTopInfo = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelButtons = New System.Windows.Forms.Panel()
        Me.PanelFill = New System.Windows.Forms.Panel()
        Me.LabelConflictCount = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxListView.SuspendLayout()
        Me.PanelTopInfo.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListViewSpecials
        '
        Me.ListViewSpecials.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderCreated, Me.ColumnHeaderSpecialValue, Me.ColumnHeaderSpecialText, Me.ColumnHeaderInvoiceNo, Me.ColumnHeaderExternalInvoiceId})
        Me.ListViewSpecials.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewSpecials.FullRowSelect = True
        Me.ListViewSpecials.GridLines = True
        Me.ListViewSpecials.Location = New System.Drawing.Point(3, 16)
        Me.ListViewSpecials.Name = "ListViewSpecials"
        Me.ListViewSpecials.Size = New System.Drawing.Size(428, 252)
        Me.ListViewSpecials.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewSpecials.TabIndex = 0
        Me.ListViewSpecials.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderCreated
        '
        Me.ColumnHeaderCreated.Text = "Oprettet"
        Me.ColumnHeaderCreated.Width = 100
        '
        'ColumnHeaderSpecialValue
        '
        Me.ColumnHeaderSpecialValue.Text = "Værdi"
        '
        'ColumnHeaderSpecialText
        '
        Me.ColumnHeaderSpecialText.Text = "Tekst"
        '
        'ColumnHeaderInvoiceNo
        '
        Me.ColumnHeaderInvoiceNo.Text = "Internt fakturanr."
        Me.ColumnHeaderInvoiceNo.Width = 100
        '
        'ColumnHeaderExternalInvoiceId
        '
        Me.ColumnHeaderExternalInvoiceId.Text = "Externt fakturanr."
        Me.ColumnHeaderExternalInvoiceId.Width = 100
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Location = New System.Drawing.Point(360, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(64, 24)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "&Luk"
        Me.ToolTip.SetToolTip(Me.ButtonClose, "Luk denne dialog")
        '
        'GroupBoxListView
        '
        Me.GroupBoxListView.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListViewSpecials})
        Me.GroupBoxListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxListView.Name = "GroupBoxListView"
        Me.GroupBoxListView.Size = New System.Drawing.Size(434, 271)
        Me.GroupBoxListView.TabIndex = 2
        Me.GroupBoxListView.TabStop = False
        Me.GroupBoxListView.Text = "Specielle ydelser"
        '
        'PanelTopInfo
        '
        Me.PanelTopInfo.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelConflictCount, Me.Label1})
        Me.PanelTopInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTopInfo.Name = "PanelTopInfo"
        Me.PanelTopInfo.Size = New System.Drawing.Size(434, 40)
        Me.PanelTopInfo.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Der er følgende antal konflikter: "
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.ButtonClose})
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Location = New System.Drawing.Point(0, 271)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(434, 40)
        Me.PanelButtons.TabIndex = 3
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBoxListView, Me.PanelButtons})
        Me.PanelFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFill.Location = New System.Drawing.Point(0, 40)
        Me.PanelFill.Name = "PanelFill"
        Me.PanelFill.Size = New System.Drawing.Size(434, 311)
        Me.PanelFill.TabIndex = 5
        '
        'LabelConflictCount
        '
        Me.LabelConflictCount.Location = New System.Drawing.Point(184, 8)
        Me.LabelConflictCount.Name = "LabelConflictCount"
        Me.LabelConflictCount.Size = New System.Drawing.Size(48, 16)
        Me.LabelConflictCount.TabIndex = 1
        Me.LabelConflictCount.Text = "0"
        '
        'FormSpecialInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(434, 351)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill, Me.PanelTopInfo})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSpecialInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Specielle ydelser"
        Me.GroupBoxListView.ResumeLayout(False)
        Me.PanelTopInfo.ResumeLayout(False)
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
