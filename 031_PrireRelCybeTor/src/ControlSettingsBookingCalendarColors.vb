''' <summary>
''' Lets the user edit the booking calendar colors, using each button's BackColor as both the
''' visible swatch and the value to keep. LoadItems copies nine colors from the shared
''' Statics.LORVAFENConfiguration onto the buttons, and clicking a button opens a color dialog to
''' change that button's own color. SaveItems writes the nine button colors back. LoadItems should
''' run before editing, or the buttons show their designer colors, and no edit reaches the
''' configuration until SaveItems is called.
''' </summary>
Public Class ControlSettingsBookingCalendarColors
    Implements ISettingsControl

    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Farver"
        End Get
    End Property

    ''' <summary>
    ''' Each configuration color maps to exactly one button. SaveItems mirrors this mapping pair for
    ''' pair, so adding a color means adding a line to both methods.
    ''' </summary>
    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        ButtonSlotHeader.BackColor = Statics.LORVAFENConfiguration.BookingSlotHeaderColor
        ButtonSlotFocused.BackColor = Statics.LORVAFENConfiguration.BookingSlotFocusColor
        ButtonSlotSelected.BackColor = Statics.LORVAFENConfiguration.BookingSlotSelectedColor
        ButtonSlotDefault.BackColor = Statics.LORVAFENConfiguration.BookingSlotBackgroundColor
        ButtonColumnToday.BackColor = Statics.LORVAFENConfiguration.BookingColumnTodayColor
        ButtonColumnSelected.BackColor = Statics.LORVAFENConfiguration.BookingColumnSelectedColor
        ButtonColumnSelectedFrame.BackColor = Statics.LORVAFENConfiguration.BookingColumnSelectedFrameColor
        ButtonColumnDefault.BackColor = Statics.LORVAFENConfiguration.BookingColumnBackgroundColor
        ButtonAvailability.BackColor = Statics.LORVAFENConfiguration.BookingAvailabilityBackgroundColor
    End Sub

    ''' <summary>
    ''' Writes back whatever the buttons currently show, whether picked in the dialog, set by the
    ''' reset button or still the values LoadItems put there.
    ''' </summary>
    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        Statics.LORVAFENConfiguration.BookingSlotHeaderColor = ButtonSlotHeader.BackColor
        Statics.LORVAFENConfiguration.BookingSlotFocusColor = ButtonSlotFocused.BackColor
        Statics.LORVAFENConfiguration.BookingSlotSelectedColor = ButtonSlotSelected.BackColor
        Statics.LORVAFENConfiguration.BookingSlotBackgroundColor = ButtonSlotDefault.BackColor
        Statics.LORVAFENConfiguration.BookingColumnTodayColor = ButtonColumnToday.BackColor
        Statics.LORVAFENConfiguration.BookingColumnSelectedColor = ButtonColumnSelected.BackColor
        Statics.LORVAFENConfiguration.BookingColumnSelectedFrameColor = ButtonColumnSelectedFrame.BackColor
        Statics.LORVAFENConfiguration.BookingColumnBackgroundColor = ButtonColumnDefault.BackColor
        Statics.LORVAFENConfiguration.BookingAvailabilityBackgroundColor = ButtonAvailability.BackColor
    End Sub

    ''' <summary>
    ''' Resets only the swatches and text boxes to fixed defaults; the configuration keeps its old
    ''' colors until SaveItems copies these across.
    ''' </summary>
    Private Sub ButtonResetToDefault_Click(sender As Object, e As EventArgs) Handles ButtonResetToDefault.Click
        Dim colorConverter As System.Drawing.ColorConverter
        colorConverter = New System.Drawing.ColorConverter

        ButtonColumnSelected.BackColor = colorConverter.ConvertFromString("&HAAAAAA")
        ButtonColumnToday.BackColor = colorConverter.ConvertFromString("&HFAFAFA")
        ButtonColumnDefault.BackColor = colorConverter.ConvertFromString("&HCCCCCC")
        ButtonColumnSelectedFrame.BackColor = colorConverter.ConvertFromString("&HFFFF00")

        ButtonSlotFocused.BackColor = colorConverter.ConvertFromString("&HFFFFFF")
        ButtonSlotSelected.BackColor = colorConverter.ConvertFromString("&HFFFF41")
        ButtonSlotDefault.BackColor = colorConverter.ConvertFromString("&HFFFFE1")
        ButtonSlotHeader.BackColor = Color.White

        ButtonAvailability.BackColor = Color.Green

        TextBoxAvailabilityAlpha.Text = "90"
        TextBoxAvailabilityWidth.Text = "10"
    End Sub

    ''' <summary>
    ''' One handler serves all nine swatch buttons, and sender tells which one was clicked, so a new
    ''' swatch only needs adding to the Handles list.
    ''' </summary>
    Private Sub Button_COLORS_Click(sender As Object, e As EventArgs) Handles ButtonSlotSelected.Click, ButtonSlotFocused.Click, ButtonSlotDefault.Click, ButtonColumnToday.Click, ButtonColumnSelected.Click, ButtonColumnSelectedFrame.Click, ButtonColumnDefault.Click, ButtonAvailability.Click, ButtonSlotHeader.Click
        Dim cButton As PrireRel.Controls.Button = sender
        ' Seeding the dialog with the current color lets the user start from the existing choice.
        ColorDialog1.Color = cButton.BackColor
        ' Only OK changes the swatch; cancelling leaves the button's color as it was.
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            cButton.BackColor = ColorDialog1.Color
        End If

    End Sub

End Class
