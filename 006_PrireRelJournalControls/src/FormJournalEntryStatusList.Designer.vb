Partial Class FormJournalEntryStatusList
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Friend WithEvents CleverListViewMain As PrireRel.Controls.ListView
    Friend WithEvents ButtonClose As PrireRel.Controls.Button
    Private Sub InitializeComponent()
        Me.CleverListViewMain = New PrireRel.Controls.ListView
        Me.ButtonClose = New PrireRel.Controls.Button
        Me.SuspendLayout()
        '
        'CleverListViewMain
        '
        Me.CleverListViewMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CleverListViewMain.DataList = Nothing
        Me.CleverListViewMain.ListViewFormat = Nothing
        Me.CleverListViewMain.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.CleverListViewMain.ForeColor = System.Drawing.Color.Black
        Me.CleverListViewMain.FullRowSelect = True
        Me.CleverListViewMain.GridLines = True
        Me.CleverListViewMain.Location = New System.Drawing.Point(0, 0)
        Me.CleverListViewMain.Name = "CleverListViewMain"
        Me.CleverListViewMain.Size = New System.Drawing.Size(610, 402)
        Me.CleverListViewMain.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.CleverListViewMain.TabIndex = 0
        Me.CleverListViewMain.UseColoredList = True
        Me.CleverListViewMain.View = System.Windows.Forms.View.Details
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(536, 408)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(72, 20)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "&Luk"
        '
        'FormJournalEntryStatusList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(610, 431)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.CleverListViewMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormJournalEntryStatusList"
        Me.Text = "Historik"
        Me.ResumeLayout(False)

    End Sub
End Class
