''' <summary>
''' Calendar control for administering availability, built on ControlCalendar, whose
''' LimitDentistToUser override always returns True. When Main.IsRunning is false the constructor
''' returns early and leaves the control empty. Otherwise it creates a
''' ControlCalendarViewAvailabilityAdmin that fills PanelView, uses the normal filter, a whole-day
''' span and all-day zoom, and then calls InitGui.
''' </summary>
Public Class ControlCalendarAvailabilityAdmin
    Inherits ControlCalendar

    Public Overrides Function LimitDentistToUser() As Boolean
        Return True
    End Function

    Public Sub New()
        If Not Main.IsRunning Then Return
        Me.CalendarView = New ControlCalendarViewAvailabilityAdmin
        Me.PanelView.Controls.Add(Me.CalendarView)
        Me.CalendarView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Normal
        Me.CalendarView.Location = New System.Drawing.Point(0, 0)
        Me.CalendarView.ParentControl = Nothing
        Me.CalendarView.Name = "ControlCalendarView"
        Me.CalendarView.Scroll = False
        Me.CalendarView.SelectedColumn = Nothing
        Me.CalendarView.Size = New System.Drawing.Size(1024, 624)
        Me.CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.DayAll
        Me.CalendarView.TabIndex = 0
        Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AllDay
        InitGui()
    End Sub

End Class
