<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientRecordHistory
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not(components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Friend WithEvents ListAddressHistory As PrireRel.Controls.ListView
	Friend WithEvents ColumnHeaderLable As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeaderUserId As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeaderDate As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeaderValue As System.Windows.Forms.ColumnHeader
	Friend WithEvents Label5 As Label

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.ListAddressHistory = New PrireRel.Controls.ListView()
		Me.ColumnHeaderDate = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeaderLable = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeaderUserId = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeaderValue = New System.Windows.Forms.ColumnHeader()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'ListAddressHistory
		'
		Me.ListAddressHistory.AllowColumnReorder = True
		Me.ListAddressHistory.AllowColumnToggling = False
		Me.ListAddressHistory.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ListAddressHistory.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ListAddressHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderDate, Me.ColumnHeaderLable, Me.ColumnHeaderUserId, Me.ColumnHeaderValue})
		Me.ListAddressHistory.ConfigName = ""
		Me.ListAddressHistory.DataList = Nothing
		Me.ListAddressHistory.DefaultSortedColumnIndex = 0
		Me.ListAddressHistory.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ListAddressHistory.Font = New System.Drawing.Font("Verdana", 8.0!)
		Me.ListAddressHistory.FullRowSelect = True
		Me.ListAddressHistory.GridLines = True
		Me.ListAddressHistory.ListViewFormat = Nothing
		Me.ListAddressHistory.Location = New System.Drawing.Point(0, 16)
		Me.ListAddressHistory.Name = "ListAddressHistory"
		Me.ListAddressHistory.SelectedDataObject = Nothing
		Me.ListAddressHistory.Size = New System.Drawing.Size(784, 224)
		Me.ListAddressHistory.Sorting = System.Windows.Forms.SortOrder.Descending
		Me.ListAddressHistory.StatusMessageHandler = Nothing
		Me.ListAddressHistory.TabIndex = 11
		Me.ListAddressHistory.UseColoredList = False
		Me.ListAddressHistory.View = System.Windows.Forms.View.Details
		'
		'ColumnHeaderDate
		'
		Me.ColumnHeaderDate.Text = "Rettet d."
		Me.ColumnHeaderDate.Width = 150
		'
		'ColumnHeaderLable
		'
		Me.ColumnHeaderLable.Text = "Felt"
		Me.ColumnHeaderLable.Width = 150
		'
		'ColumnHeaderUserId
		'
		Me.ColumnHeaderUserId.Text = "Rettet af"
		Me.ColumnHeaderUserId.Width = 150
		'
		'ColumnHeaderValue
		'
		Me.ColumnHeaderValue.Text = "Ny værdi"
		Me.ColumnHeaderValue.Width = 295
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
		Me.Label5.ForeColor = System.Drawing.Color.White
		Me.Label5.Location = New System.Drawing.Point(0, 0)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(784, 16)
		Me.Label5.TabIndex = 13
		Me.Label5.Text = "HISTORIK"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ControlPatientRecordHistory
		'
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.ListAddressHistory)
		Me.Controls.Add(Me.Label5)
		Me.Name = "ControlPatientRecordHistory"
		Me.Size = New System.Drawing.Size(784, 240)
		Me.ResumeLayout(False)

	End Sub
End Class
