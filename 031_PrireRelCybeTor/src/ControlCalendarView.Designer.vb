Partial Class ControlCalendarView
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not SlotFont Is Nothing Then
            SlotFont.Dispose()
            SlotFont = Nothing
        End If
        PenGrid.Dispose()
        For Each R As Rectangle In TimeLinePoints
        Next
        TimeLinePoints = Nothing
        If Not DL Is Nothing Then
            RemoveHandler DL.DataListChanged, AddressOf DataListUpdated
            DL = Nothing
        End If
        If Not Details Is Nothing Then
            Details.Dispose()
            Details = Nothing
        End If
        If disposing Then
            For Each C As CalendarViewDay In _Days
                C.Dispose()
            Next
            _Days = Nothing
            _ParentControl = Nothing
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemOpen As System.Windows.Forms.MenuItem
    Friend WithEvents PanelBody As System.Windows.Forms.Panel
    Friend WithEvents PanelHead As PrireRel.Controls.PanelWithDoubleBuffer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItemDelete = New System.Windows.Forms.MenuItem
        Me.MenuItemOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.PanelBody = New System.Windows.Forms.Panel
        Me.PanelHead = New PrireRel.Controls.PanelWithDoubleBuffer
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemDelete, Me.MenuItemOpen, Me.MenuItem3})
        '
        'MenuItemDelete
        '
        Me.MenuItemDelete.Index = 0
        Me.MenuItemDelete.Text = "Slet"
        '
        'MenuItemOpen
        '
        Me.MenuItemOpen.Index = 1
        Me.MenuItemOpen.Text = "Åbn"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6})
        Me.MenuItem3.Text = "Skift status..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "..."
        '
        'PanelBody
        '
        Me.PanelBody.AutoScroll = True
        Me.PanelBody.BackColor = System.Drawing.Color.White
        Me.PanelBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBody.Location = New System.Drawing.Point(0, 32)
        Me.PanelBody.Name = "PanelBody"
        Me.PanelBody.Size = New System.Drawing.Size(600, 280)
        Me.PanelBody.TabIndex = 1
        '
        'PanelHead
        '
        Me.PanelHead.AutoScroll = True
        Me.PanelHead.BackColor = System.Drawing.Color.White
        Me.PanelHead.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHead.Location = New System.Drawing.Point(0, 0)
        Me.PanelHead.Name = "PanelHead"
        Me.PanelHead.Size = New System.Drawing.Size(600, 32)
        Me.PanelHead.TabIndex = 2
        '
        'ControlBookingCalendarView
        '
        Me.Controls.Add(Me.PanelBody)
        Me.Controls.Add(Me.PanelHead)
        Me.Name = "ControlBookingCalendarView"
        Me.Size = New System.Drawing.Size(600, 312)
        Me.ResumeLayout(False)

    End Sub

End Class
