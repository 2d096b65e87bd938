Imports PrireRel.CybeTor.Patient.DL

''' <summary>
''' Rules of the multi-booking window, the booking calendar and the reception mode.
''' </summary>
<TestFixture>
Public Class BookingAndReceptionTests

    <Test>
    Public Sub MultiBookingCreateButtonStaysOnItsPage()
        Using form As New FormMultiBooking(New List(Of PatientObject), Nothing)
            form.Show()
            Dim page As Control = form.Controls.Find("TabPageWithoutAvailabilityCheck", True)(0)
            Dim create As Control = form.Controls.Find("ButtonOKWithoutAvailabilityCheck", True)(0)
            Assert.LessOrEqual(create.Right, page.ClientSize.Width)
        End Using
    End Sub

End Class
