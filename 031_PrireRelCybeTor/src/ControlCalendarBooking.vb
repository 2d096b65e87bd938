' Constructs the booking calendar screen. Only when IsRunning is True does it create a
' ControlBookingCalendarView, dock it inside PanelView, set its filter, span and zoom modes, and
' then run InitializeComponent and InitGui. Otherwise none of this runs.
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.General



Public Class ControlCalendarBooking

    Public Sub New()

        MyBase.New()

        If IsRunning = True Then

            Me.CalendarView = New ControlBookingCalendarView
            Me.PanelView.Controls.Add(Me.CalendarView)
            Me.CalendarView.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Normal
            Me.CalendarView.Location = New System.Drawing.Point(0, 0)
            Me.CalendarView.ParentControl = Nothing
            Me.CalendarView.Name = "ControlCalendarView"
            Me.CalendarView.Scroll = False
            Me.CalendarView.SelectedColumn = Nothing
            ' Dock Fill makes the view follow PanelView's size, so this size is only the starting
            ' value.
            Me.CalendarView.Size = New System.Drawing.Size(1024, 624)
            Me.CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.DayAll
            Me.CalendarView.TabIndex = 0
            Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AllDay


            ' This call is required by the designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            InitGui()


        End If


    End Sub




End Class
