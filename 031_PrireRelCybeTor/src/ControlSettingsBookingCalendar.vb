''' <summary>
''' Settings page of the booking calendar: the hours of the working day and the calendar font
''' (Booking/WorkingDayStartHour, WorkingDayEndHour, CalendarFont and CalendarFontSize in the
''' client configuration).
''' </summary>
Public Class ControlSettingsBookingCalendar
    Inherits System.Windows.Forms.UserControl
    Implements ISettingsControl

    ''' <summary>
    ''' Each up-down sits right of its label, and InitializeComponent sets its range: start hour
    ''' 0–23, end hour 0–24, font size 1–72.
    ''' </summary>
    Friend WithEvents LabelWorkDayStartHour As System.Windows.Forms.Label
    Friend WithEvents NumericWorkDayStartHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelWorkDayEndHour As System.Windows.Forms.Label
    Friend WithEvents NumericWorkDayEndHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelCalendarFont As System.Windows.Forms.Label
    Friend WithEvents TextBoxCalendarFont As System.Windows.Forms.TextBox
    Friend WithEvents LabelCalendarFontSize As System.Windows.Forms.Label
    Friend WithEvents NumericCalendarFontSize As System.Windows.Forms.NumericUpDown

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.LabelWorkDayStartHour = New System.Windows.Forms.Label()
        Me.NumericWorkDayStartHour = New System.Windows.Forms.NumericUpDown()
        Me.LabelWorkDayEndHour = New System.Windows.Forms.Label()
        Me.NumericWorkDayEndHour = New System.Windows.Forms.NumericUpDown()
        Me.LabelCalendarFont = New System.Windows.Forms.Label()
        Me.TextBoxCalendarFont = New System.Windows.Forms.TextBox()
        Me.LabelCalendarFontSize = New System.Windows.Forms.Label()
        Me.NumericCalendarFontSize = New System.Windows.Forms.NumericUpDown()
        Me.SuspendLayout()
        Me.LabelWorkDayStartHour.Location = New System.Drawing.Point(16, 20)
        Me.LabelWorkDayStartHour.Size = New System.Drawing.Size(200, 20)
        Me.LabelWorkDayStartHour.Text = "Arbejdsdagen starter kl.:"
        Me.NumericWorkDayStartHour.Location = New System.Drawing.Point(220, 18)
        Me.NumericWorkDayStartHour.Maximum = 23
        Me.NumericWorkDayStartHour.Size = New System.Drawing.Size(60, 20)
        Me.LabelWorkDayEndHour.Location = New System.Drawing.Point(16, 50)
        Me.LabelWorkDayEndHour.Size = New System.Drawing.Size(200, 20)
        Me.LabelWorkDayEndHour.Text = "Arbejdsdagen slutter kl.:"
        Me.NumericWorkDayEndHour.Location = New System.Drawing.Point(220, 48)
        Me.NumericWorkDayEndHour.Maximum = 24
        Me.NumericWorkDayEndHour.Size = New System.Drawing.Size(60, 20)
        Me.LabelCalendarFont.Location = New System.Drawing.Point(16, 80)
        Me.LabelCalendarFont.Size = New System.Drawing.Size(200, 20)
        Me.LabelCalendarFont.Text = "Skrifttype i kalenderen:"
        Me.TextBoxCalendarFont.Location = New System.Drawing.Point(220, 78)
        Me.TextBoxCalendarFont.Size = New System.Drawing.Size(140, 20)
        Me.LabelCalendarFontSize.Location = New System.Drawing.Point(16, 110)
        Me.LabelCalendarFontSize.Size = New System.Drawing.Size(200, 20)
        Me.LabelCalendarFontSize.Text = "Skriftstørrelse i kalenderen:"
        Me.NumericCalendarFontSize.Location = New System.Drawing.Point(220, 108)
        Me.NumericCalendarFontSize.Minimum = 1
        Me.NumericCalendarFontSize.Maximum = 72
        Me.NumericCalendarFontSize.Size = New System.Drawing.Size(60, 20)
        Me.Controls.Add(Me.LabelWorkDayStartHour)
        Me.Controls.Add(Me.NumericWorkDayStartHour)
        Me.Controls.Add(Me.LabelWorkDayEndHour)
        Me.Controls.Add(Me.NumericWorkDayEndHour)
        Me.Controls.Add(Me.LabelCalendarFont)
        Me.Controls.Add(Me.TextBoxCalendarFont)
        Me.Controls.Add(Me.LabelCalendarFontSize)
        Me.Controls.Add(Me.NumericCalendarFontSize)
        Me.Name = "ControlSettingsBookingCalendar"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.ResumeLayout(False)
    End Sub

    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Kalender"
        End Get
    End Property

    ''' <summary>
    ''' Setting a NumericUpDown's Value outside its Minimum and Maximum throws
    ''' ArgumentOutOfRangeException, so a stored start hour above 23, an end hour above 24 or a font
    ''' size outside 1 to 72 stops the load at that control.
    ''' </summary>
    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        NumericWorkDayStartHour.Value = Statics.LORVAFENConfiguration.WorkDayStartHour
        NumericWorkDayEndHour.Value = Statics.LORVAFENConfiguration.WorkDayEndHour
        TextBoxCalendarFont.Text = Statics.LORVAFENConfiguration.CalendarFont
        NumericCalendarFontSize.Value = Statics.LORVAFENConfiguration.CalendarFontSize
    End Sub

    ''' <summary>
    ''' The only limits on what is saved are the ranges set in InitializeComponent.
    ''' </summary>
    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        Statics.LORVAFENConfiguration.WorkDayStartHour = CInt(NumericWorkDayStartHour.Value)
        Statics.LORVAFENConfiguration.WorkDayEndHour = CInt(NumericWorkDayEndHour.Value)
        Statics.LORVAFENConfiguration.CalendarFont = TextBoxCalendarFont.Text
        Statics.LORVAFENConfiguration.CalendarFontSize = CInt(NumericCalendarFontSize.Value)
    End Sub
End Class
