<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlStatisticsFront
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListViewStatistics As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonExecute As PrireRel.Controls.Button
    Friend WithEvents ButtonRefresh As PrireRel.Controls.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListViewStatistics = New PrireRel.Controls.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ButtonExecute = New PrireRel.Controls.Button
        Me.ButtonRefresh = New PrireRel.Controls.Button
        Me.SuspendLayout()
        '
        'ListViewStatistics
        '
        Me.ListViewStatistics.AllowColumnReorder = True
        Me.ListViewStatistics.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListViewStatistics.CheckBoxes = True
        Me.ListViewStatistics.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewStatistics.ConfigName = ""
        Me.ListViewStatistics.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewStatistics.FullRowSelect = True
        Me.ListViewStatistics.GridLines = True
        Me.ListViewStatistics.Location = New System.Drawing.Point(8, 8)
        Me.ListViewStatistics.Name = "ListViewStatistics"
        Me.ListViewStatistics.Size = New System.Drawing.Size(432, 344)
        Me.ListViewStatistics.TabIndex = 0
        Me.ListViewStatistics.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Statistik"
        Me.ColumnHeader1.Width = 400
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Status"
        Me.ColumnHeader2.Width = 100
        '
        'ButtonExecute
        '
        Me.ButtonExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExecute.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonExecute.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonExecute.Location = New System.Drawing.Point(344, 360)
        Me.ButtonExecute.Name = "ButtonExecute"
        Me.ButtonExecute.Size = New System.Drawing.Size(96, 20)
        Me.ButtonExecute.TabIndex = 1
        Me.ButtonExecute.Text = "Udfør"
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonRefresh.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonRefresh.Location = New System.Drawing.Point(240, 360)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(96, 20)
        Me.ButtonRefresh.TabIndex = 2
        Me.ButtonRefresh.Text = "Genopfrisk"
        '
        'ControlStatisticsFront
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ButtonRefresh)
        Me.Controls.Add(Me.ButtonExecute)
        Me.Controls.Add(Me.ListViewStatistics)
        Me.Name = "ControlStatisticsFront"
        Me.Size = New System.Drawing.Size(448, 392)
        Me.ResumeLayout(False)

    End Sub

End Class
