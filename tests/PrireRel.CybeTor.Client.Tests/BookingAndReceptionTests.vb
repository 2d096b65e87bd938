Imports PrireRel.Calendar
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Patient.DL

''' <summary>
''' Rules of the multi-booking window, the booking calendar, the availability editor (against the
''' application-server stand-in) and the reception mode.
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

    <Test>
    Public Sub ASavedAvailabilityReopensAndSavesNewHours()
        Call New LoginTests().SetUpClient()
        PrireRel.Framework.Statics.TMCUser.Login("admin", "admin")
        PrireRel.CybeTor.Framework.UtilityFunctions.SetupDataManagerFactory(True)
        Dim saved As AvailabilityObject = DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {
            .DentistId = 1, .ChairId = 1, .StartTime = #1/1/1970 8:00#, .EndTime = #1/1/1970 12:00#,
            .ValidFrom = Date.Today, .ValidTo = Date.Today, .DayOfWeek = 0, .AllocationType = 1, .Period = 3})

        ' As the availability calendar opens a saved availability on a double-click, in a running client.
        Main.IsRunning = True
        Using form As New FormAvailabilityOpen(saved, Nothing, Nothing, Nothing)
            form.Show()
            Assert.AreEqual("Tilgængelighed for Administrator", form.Text)
            CType(form.Controls.Find("DateTimePickerEndTime", True)(0), DateTimePicker).Value = #1/1/1970 11:00#
            CType(form.Controls.Find("ButtonOk", True)(0), PrireRel.Controls.Button).PerformClick()
        End Using
        Main.IsRunning = False

        Assert.AreEqual(11, CType(New AvailabilityManager().GetObjectByID(saved.UniqueKey), AvailabilityObject).EndTime.Hour)
    End Sub

End Class
