Partial Class ControlAdminDataManager
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ControlAdminButtons As PrireRel.CybeTor.ControlAdminButtons
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid = New System.Windows.Forms.DataGrid
        Me.ControlAdminButtons = New PrireRel.CybeTor.ControlAdminButtons
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid
        '
        Me.DataGrid.DataMember = ""
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(776, 416)
        Me.DataGrid.TabIndex = 6
        '
        'ControlAdminButtons
        '
        Me.ControlAdminButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ControlAdminButtons.Location = New System.Drawing.Point(0, 416)
        Me.ControlAdminButtons.Name = "ControlAdminButtons"
        Me.ControlAdminButtons.Size = New System.Drawing.Size(776, 40)
        Me.ControlAdminButtons.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid, Me.ControlAdminButtons})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 456)
        Me.Panel1.TabIndex = 9
        '
        'ControlAdminDataManager
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1})
        Me.Name = "ControlAdminDataManager"
        Me.Size = New System.Drawing.Size(776, 456)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
