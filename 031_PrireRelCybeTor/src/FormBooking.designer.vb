Option Strict Off
Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBooking
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TabPageDay As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCalendar As System.Windows.Forms.TabPage
    Friend WithEvents TabPageView As System.Windows.Forms.TabPage
    Friend WithEvents ContextMenuTabConfig As System.Windows.Forms.ContextMenu
    Friend WithEvents ControlBookingList1 As ControlBookingList
    Friend WithEvents ControlBookingList2 As ControlBookingList
    Friend WithEvents TabControlBooking As PrireRel.Controls.TabControl
    Friend WithEvents ControlCalendar1 As ControlCalendar
    Friend WithEvents ControlCalendarBooking1 As ControlCalendarBooking

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormBooking))
        Me.TabPageDay = New System.Windows.Forms.TabPage
        Me.ControlBookingList1 = New ControlBookingList
        Me.ContextMenuTabConfig = New System.Windows.Forms.ContextMenu
        Me.TabPageCalendar = New System.Windows.Forms.TabPage
        Me.ControlCalendarBooking1 = New ControlCalendarBooking
        Me.TabControlBooking = New PrireRel.Controls.TabControl
        Me.TabPageView = New System.Windows.Forms.TabPage
        Me.ControlBookingList2 = New ControlBookingList
        Me.TabPageDay.SuspendLayout()
        Me.TabPageCalendar.SuspendLayout()
        Me.TabControlBooking.SuspendLayout()
        Me.TabPageView.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPageDay
        '
        Me.TabPageDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageDay.Controls.Add(Me.ControlBookingList1)
        Me.TabPageDay.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDay.Name = "TabPageDay"
        Me.TabPageDay.Size = New System.Drawing.Size(734, 452)
        Me.TabPageDay.TabIndex = 0
        Me.TabPageDay.Text = "Da&gsseddel"
        '
        'ControlBookingList1
        '
        Me.ControlBookingList1.BackgroundImage = CType(resources.GetObject("ControlBookingList1.BackgroundImage"), System.Drawing.Image)
        Me.ControlBookingList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlBookingList1.Location = New System.Drawing.Point(0, 0)
        Me.ControlBookingList1.Name = "ControlBookingList1"
        Me.ControlBookingList1.Size = New System.Drawing.Size(734, 452)
        Me.ControlBookingList1.TabIndex = 0
        '
        'TabPageCalendar
        '
        Me.TabPageCalendar.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageCalendar.Controls.Add(Me.ControlCalendarBooking1)
        Me.TabPageCalendar.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCalendar.Name = "TabPageCalendar"
        Me.TabPageCalendar.Size = New System.Drawing.Size(724, 441)
        Me.TabPageCalendar.TabIndex = 1
        Me.TabPageCalendar.Text = "Kale&nder"
        '
        'ControlCalendarBooking1
        '
        Me.ControlCalendarBooking1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlCalendarBooking1.Location = New System.Drawing.Point(0, 0)
        Me.ControlCalendarBooking1.Name = "ControlCalendarBooking1"
        Me.ControlCalendarBooking1.Size = New System.Drawing.Size(724, 441)
        Me.ControlCalendarBooking1.TabIndex = 0
        '
        'TabControlBooking
        '
        Me.TabControlBooking.Controls.Add(Me.TabPageDay)
        Me.TabControlBooking.Controls.Add(Me.TabPageView)
        Me.TabControlBooking.Controls.Add(Me.TabPageCalendar)
        Me.TabControlBooking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlBooking.ItemSize = New System.Drawing.Size(66, 21)
        Me.TabControlBooking.Location = New System.Drawing.Point(0, 4)
        Me.TabControlBooking.Name = "TabControlBooking"
        Me.TabControlBooking.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlBooking.SelectedIndex = 0
        Me.TabControlBooking.Size = New System.Drawing.Size(742, 481)
        Me.TabControlBooking.TabIndex = 19
        Me.TabControlBooking.TabStop = False
        '
        'TabPageView
        '
        Me.TabPageView.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPageView.Controls.Add(Me.ControlBookingList2)
        Me.TabPageView.Location = New System.Drawing.Point(4, 25)
        Me.TabPageView.Name = "TabPageView"
        Me.TabPageView.Size = New System.Drawing.Size(724, 441)
        Me.TabPageView.TabIndex = 3
        Me.TabPageView.Text = "O&versigt"
        '
        'ControlBookingList2
        '
        Me.ControlBookingList2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlBookingList2.Location = New System.Drawing.Point(0, 0)
        Me.ControlBookingList2.Name = "ControlBookingList2"
        Me.ControlBookingList2.Size = New System.Drawing.Size(724, 441)
        Me.ControlBookingList2.TabIndex = 0
        '
        'FormBooking
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.ContextMenu = Me.ContextMenuTabConfig
        Me.Controls.Add(Me.TabControlBooking)
        Me.DockPadding.Top = 4
        Me.KeyPreview = True
        Me.Name = "FormBooking"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aftalebog"
        Me.Controls.SetChildIndex(Me.TabControlBooking, 0)
        Me.TabPageDay.ResumeLayout(False)
        Me.TabPageCalendar.ResumeLayout(False)
        Me.TabControlBooking.ResumeLayout(False)
        Me.TabPageView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
