Partial Class ControlCalendarBooking
    Inherits ControlCalendar

    Private Sub InitializeComponent()
        '
        'ControlCalendarBooking
        '
        Me.Name = "ControlCalendarBooking"

    End Sub

End Class
