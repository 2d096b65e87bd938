Imports PrireRel.Calendar
Imports PrireRel.CybeTor.Booking.UI
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Patient.DL

''' <summary>
''' Rules of the multi-booking window, the booking window, the booking calendar, the availability editor, the day list
''' and the booking clipboard (against the application-server stand-in) and the reception mode.
''' </summary>
<TestFixture>
Public Class BookingAndReceptionTests

    <Test>
    Public Sub MultiBookingCreateButtonStaysOnItsPage()
        ' The form is built with an empty patient list. Show lays out the controls, so Right and
        ' ClientSize hold real sizes.
        Using form As New FormMultiBooking(New List(Of PatientObject), Nothing)
            form.Show()
            ' Find with True also searches nested containers. Indexing with (0) throws if the name
            ' is missing, which fails the test.
            Dim page As Control = form.Controls.Find("TabPageWithoutAvailabilityCheck", True)(0)
            Dim create As Control = form.Controls.Find("ButtonOKWithoutAvailabilityCheck", True)(0)
            ' The button's right edge must not pass the page's client width, or part of it is cut
            ' off.
            Assert.LessOrEqual(create.Right, page.ClientSize.Width)
        End Using
    End Sub

    <Test>
    Public Sub ASavedAvailabilityReopensAndSavesNewHours()
        LoginTests.LogInAsAdmin()
        ' The times sit on 1 January 1970 because only the clock time counts. Period 3 is every
        ' week, and the record is valid for today only.
        Dim saved As AvailabilityObject = DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {
            .DentistId = 1, .ChairId = 1, .StartTime = #1/1/1970 8:00#, .EndTime = #1/1/1970 12:00#,
            .ValidFrom = Date.Today, .ValidTo = Date.Today, .DayOfWeek = 0, .AllocationType = 1, .Period = 3})

        ' As the availability calendar opens a saved availability on a double-click, in a running client.
        Main.IsRunning = True
        ' IsRunning is set only while the form is open and is cleared before the assertion.
        Using form As New FormAvailabilityOpen(saved, Nothing, Nothing, Nothing)
            form.Show()
            ' The window title carries the name of the logged-in user.
            Assert.AreEqual("Tilgængelighed for Administrator", form.Text)
            ' The end time moves from 12:00 to 11:00, with the date part left at 1970 as in the
            ' stored value.
            CType(form.Controls.Find("DateTimePickerEndTime", True)(0), DateTimePicker).Value = #1/1/1970 11:00#
            CType(form.Controls.Find("ButtonOk", True)(0), PrireRel.Controls.Button).PerformClick()
        End Using
        Main.IsRunning = False

        ' The record is read again through a new AvailabilityManager, so the check is made against
        ' what was saved, not against the form's object.
        Assert.AreEqual(11, CType(New AvailabilityManager().GetObjectByID(saved.UniqueKey), AvailabilityObject).EndTime.Hour)
    End Sub

    <Test>
    Public Sub AnAvailabilityGivenItsDaysInReverseKeepsBothWholeDays()
        LoginTests.LogInAsAdmin()
        Dim saved As AvailabilityObject = DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {
            .DentistId = 1, .ChairId = 1, .StartTime = #1/1/1970 8:00#, .EndTime = #1/1/1970 12:00#,
            .ValidFrom = Date.Today, .ValidTo = Date.Today, .DayOfWeek = 0, .AllocationType = 1, .Period = 3})

        Main.IsRunning = True
        Using form As New FormAvailabilityOpen(saved, Nothing, Nothing, Nothing)
            form.Show()
            ' The From date is set after the To date: today+5 against today+2.
            CType(form.Controls.Find("DateTimePickerValidFrom", True)(0), DateTimePicker).Value = Date.Today.AddDays(5)
            CType(form.Controls.Find("DateTimePickerValidTo", True)(0), DateTimePicker).Value = Date.Today.AddDays(2)
            CType(form.Controls.Find("ButtonOk", True)(0), PrireRel.Controls.Button).PerformClick()
        End Using
        Main.IsRunning = False

        Dim reread As AvailabilityObject = New AvailabilityManager().GetObjectByID(saved.UniqueKey)
        ' On save the dates are swapped, so the earlier day becomes ValidFrom.
        Assert.AreEqual(Date.Today.AddDays(2), reread.ValidFrom)
        ' ValidTo is stretched to 23:59:59 of the later day so that day stays whole. With today as
        ' the 10th, the saved span runs from the 12th at 00:00 to the 15th at 23:59:59.
        Assert.AreEqual(Date.Today.AddDays(5).Add(New TimeSpan(23, 59, 59)), reread.ValidTo)
    End Sub

    <Test>
    Public Sub AnAvailabilityEditedInTheAdminListKeepsItsChair()
        LoginTests.LogInAsAdmin()
        ' A new chair gets a unique name from a GUID in "N" format, 32 hex digits without hyphens,
        ' so repeated runs do not collide.
        Dim chair As PrireRel.General.ChairObject = DataManagerFactory.ChairDataManager.Create(New PrireRel.General.ChairObject With {.ClinicId = 1, .Name = "zz Stol " & Guid.NewGuid().ToString("N"), .IsActive = True})
        Dim element As AvailabilityObject = DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {
            .DentistId = 1, .ChairId = chair.ChairId, .StartTime = #1/1/1970 8:00#, .EndTime = #1/1/1970 12:00#,
            .ValidFrom = Date.Today, .ValidTo = Date.Today, .DayOfWeek = 0, .AllocationType = 1, .Period = 3})

        Using form As New FormAdminAvailability(element)
            form.Show()
            ' OK is pressed with nothing changed.
            CType(form.Controls.Find("ButtonOK", True)(0), Button).PerformClick()
            ' After OK, the form's Element must still point to the new chair rather than to some
            ' default one.
            Assert.AreEqual(chair.ChairId, form.Element.ChairId)
        End Using
    End Sub

    <Test>
    Public Sub ACancelledBookingLeavesItsTimeFree()
        LoginTests.LogInAsAdmin()
        ' A chair of its own keeps other tests' bookings and availabilities off the slot being
        ' searched.
        Dim chair As PrireRel.General.ChairObject = DataManagerFactory.ChairDataManager.Create(New PrireRel.General.ChairObject With {.ClinicId = 1, .Name = "Stol " & Guid.NewGuid().ToString("N"), .IsActive = True})
        Dim day As Date = Date.Today.AddDays(7)
        ' The only availability is a single half hour, 10:30 to 11:00 (10.5 hours after midnight),
        ' one week ahead.
        DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {.DentistId = 1, .ChairId = chair.ChairId, .StartTime = day.AddHours(10.5), .EndTime = day.AddHours(11), .ValidFrom = day, .ValidTo = day})

        ' Booked as the multi-booking window does, then cancelled as the day list's F8 does.
        Dim cancelled As Booking.DL.BookingObject = DataManagerFactory.BookingDataManager.Create(New Booking.DL.BookingObject With {
            .ChairIds = New List(Of Integer) From {chair.ChairId}, .PrimaryDentistId = 1, .StartTime = day.AddHours(10.5), .EndTime = day.AddHours(11), .Status = 300})
        ' The booking is created with status 300, then moved to the patient-cancelled status and
        ' saved.
        cancelled.SetItem("status", Booking.DL.BookingObject.STATUS_PATIENT_CANCELLED)
        DataManagerFactory.BookingDataManager.Update(cancelled)

        ' The search asks for one free 30-minute slot for that chair and dentist, starting from
        ' the day.
        Dim found() As PrireRel.General.TimeSlotObject = DataManagerFactory.BookingDataManager.FindAvailableTime(New PrireRel.General.TimeSlotCriteria With {.ChairId = chair.ChairId, .DentistId = 1, .Count = 1, .Length = 30, .StartTime = day})
        ' The only possible slot is 10:30, so finding it there shows the cancelled booking no
        ' longer takes up the time.
        Assert.AreEqual(day.AddHours(10.5), found(0).StartTime)
    End Sub

    <Test>
    Public Sub ABookingOfAPatientIsAnsweredWithThatPatient()
        LoginTests.LogInAsAdmin()
        Dim patient As PatientObject = DataManagerFactory.PatientDataManager.Create(New PatientObject With {.Cpr = "0303154236", .FirstName = "Karl", .LastName = "Tand"})

        ' Booked as the multi-booking window does; the child-health client's Aktiviteter open the booking's entity by its type.
        Dim booking As Booking.DL.BookingObject = DataManagerFactory.BookingDataManager.Create(New Booking.DL.BookingObject With {
            .PatientId = patient.PatientId, .PrimaryDentistId = 1, .StartTime = Date.Today.AddHours(8), .EndTime = Date.Today.AddHours(9), .Status = 300})
        ' A booking with a PatientId reports Patient as its entity type.
        Assert.AreEqual(PrireRel.Interfaces.EntityType.Patient, booking.EntityType)
        ' The patient name is built as first name, a space, then last name.
        Assert.AreEqual("Karl Tand", booking.PatientName)
    End Sub

    <Test>
    Public Sub ABookingSavedInTheBookingWindowHasItsChairAsDistrict()
        LoginTests.LogInAsAdmin()
        Dim m212 As New ManageBookingUIP()
        ' startFunction builds the booking window's MainControl; the combo boxes are read from it
        ' afterwards.
        m212.startFunction(New FunctionArguments())
        ' SelectedValue is given as strings here; "1" is the chair that the district check
        ' expects.
        CType(m212.MainControl.Controls.Find("ComboBoxBookingType", True)(0), ComboBox).SelectedValue = "600000002"
        CType(m212.MainControl.Controls.Find("ComboBoxChair", True)(0), ComboBox).SelectedValue = "1"

        ' The question whether to book without a CPR number is closed (not answered No) from its own loop.
        Dim closer As New Timer With {.Interval = 100}
        ' The warning titled "Advarsel" is a modal question that would block SaveBooking. A
        ' WinForms Timer ticks on the UI thread through the dialog's own message loop and closes
        ' it from there.
        AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Advarsel").ToList().ForEach(Sub(f) f.Close())
        closer.Start()
        ' SaveBooking(False) returns True when the booking was saved.
        Assert.IsTrue(m212.SaveBooking(False))
        closer.Stop()

        ' The district that the child-health client's activity list reads.
        Assert.AreEqual("1", m212._BDO.GetItem("primaryDistrictId"))
    End Sub

    <Test>
    Public Sub CancelClosesTheBookingWindowsListOfFreeTimes()
        LoginTests.LogInAsAdmin()
        Dim day As Date = Date.Today.AddDays(1)
        ' An availability of 8 to 9 tomorrow gives the search at least one free time to list.
        DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {.DentistId = 1, .ChairId = 1, .StartTime = day.AddHours(8), .EndTime = day.AddHours(9), .ValidFrom = day, .ValidTo = day})

        Dim m212 As New ManageBookingUIP()
        m212.startFunction(New FunctionArguments())
        Using window As New Form()
            ' MainControl is put into a shown form, as it is in the client, so its buttons are
            ' visible when clicked.
            window.Controls.Add(m212.MainControl)
            window.Show()
            ' Flere ledige lists the free times in a window of their own, not shown with ShowDialog.
            CType(m212.MainControl.Controls.Find("ButtonFindMoreTimeSlots", True)(0), PrireRel.Controls.Button).PerformClick()
            ' Single throws unless exactly one list dialog is open, so this also checks that the
            ' click opened one window.
            Dim times As Form = Application.OpenForms.OfType(Of PrireRel.CybeTor.Controls.FormGenericListDialog)().Single()
            CType(times.Controls.Find("buttonCancel", True)(0), PrireRel.Controls.Button).PerformClick()
            ' The list is shown modelessly, and a modeless form that is closed is disposed, so
            ' IsDisposed shows that Cancel closed it.
            Assert.IsTrue(times.IsDisposed)
        End Using
    End Sub

    <Test>
    Public Sub TypingInTheDayListKeepsOnlyTheMatchingRows()
        LoginTests.LogInAsAdmin()
        Main.IsRunning = True
        Using window As New Form(), day As New ControlBookingList()
            window.Controls.Add(day)
            window.Show()
            ' CL is a non-public property, so it is read through reflection.
            Dim list As ListView = day.GetType().GetProperty("CL", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(day)
            ' Rows loaded from the data are cleared so that only the three known rows are
            ' filtered.
            list.Items.Clear()
            For Each name As String In {"Anna Berg", "Peter Krog", "Mette Holm"}
                ' Each row's Tag is a booking that holds only the patient name the filter can look
                ' at.
                list.Items.Add(New ListViewItem(name) With {.Tag = New Booking.DL.BookingObject With {.PatientName = name}})
            Next

            ' "m", typed on the list as the day list's key handler takes it.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(day, New Object() {New KeyEventArgs(Keys.M)})
            ' Only the third name contains an "m", so it alone must remain.
            Assert.AreEqual({"Mette Holm"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        End Using
        Main.IsRunning = False
    End Sub

    <Test>
    Public Sub APastedCopyOfABookingIsANewBooking()
        LoginTests.LogInAsAdmin()
        Dim day As Date = Date.Today.AddDays(7)
        Dim original As Booking.DL.BookingObject = DataManagerFactory.BookingDataManager.Create(New Booking.DL.BookingObject With {
            .PatientId = 1, .ChairIds = New List(Of Integer) From {1}, .PrimaryDentistId = 1, .StartTime = day.AddHours(10.5), .EndTime = day.AddHours(11), .Status = 300})

        ' Ctrl+C, then Ctrl+V on the next day, as the day list does.
        Dim clipboard As New BookingClipboard()
        ' Copy mode keeps the original in place, unlike Cut.
        clipboard.Add(PrireRel.CybeTor.Clipboard.Modes.Copy, New ArrayList From {original})
        ' Paste gets the new date through the parameter table and returns the pasted bookings; the
        ' first one is the copy.
        Dim copy As Booking.DL.BookingObject = clipboard.Paste(New Hashtable From {{CalendarClipboard.SpecialParams_PasteNormalNewDate, day.AddDays(1)}})(0)

        ' A different BookingId shows the paste made a new record instead of moving the original.
        Assert.AreNotEqual(original.BookingId, copy.BookingId)
    End Sub

    <Test>
    Public Sub ABookingWithoutMeetingTimeMovesByMinutes()
        LoginTests.LogInAsAdmin()
        Dim day As Date = Date.Today.AddDays(7)
        Dim booking As Booking.DL.BookingObject = DataManagerFactory.BookingDataManager.Create(New Booking.DL.BookingObject With {
            .PatientId = 1, .ChairIds = New List(Of Integer) From {1}, .PrimaryDentistId = 1, .StartTime = day.AddHours(10), .EndTime = day.AddHours(10.5), .Status = 300})

        ' Alt+Down in the booking calendar: a cut pasted with a minute offset, the move answered Yes.
        Dim answer As New Timer With {.Interval = 100}
        ' The move question "Advarsel" is answered by clicking its "Yes" button from the timer
        ' while Paste waits.
        AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Advarsel").SelectMany(Function(f) f.Controls.OfType(Of Button)()).Where(Function(b) b.Text = "Yes").ToList().ForEach(Sub(b) b.PerformClick())
        Dim clipboard As New BookingClipboard()
        clipboard.Add(PrireRel.CybeTor.Clipboard.Modes.Cut, New ArrayList From {booking})
        answer.Start()
        ' A minute offset of 30 moves the start from 10:00 to 10:30.
        clipboard.Paste(New Hashtable From {{CalendarClipboard.SpecialParams_MinuteOffset, 30}})
        answer.Stop()

        ' The stored booking is read back, so the check is on the saved start time.
        Assert.AreEqual(day.AddHours(10.5), CType(DataManagerFactory.BookingDataManager.GetObjectByID(booking.UniqueKey), Booking.DL.BookingObject).StartTime)
    End Sub

    <Test>
    Public Sub NeutralizingADayOfAnAvailabilityKeepsTheRestOfItsPeriod()
        LoginTests.LogInAsAdmin()
        ' (DayOfWeek + 6) Mod 7 counts days since Monday, with Monday 0 and Sunday 6, and 7 minus
        ' that lands on the next Monday, one to seven days ahead. A Wednesday (3) gives 9 Mod 7 =
        ' 2, then 7 - 2 = 5 days on.
        Dim monday As Date = Date.Today.AddDays(7 - (Date.Today.DayOfWeek + 6) Mod 7)
        Dim original As AvailabilityObject = DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {
            .DentistId = 1, .ChairId = 1, .StartTime = #1/1/1970 8:00#, .EndTime = #1/1/1970 12:00#,
            .ValidFrom = monday, .ValidTo = monday.AddDays(7), .DayOfWeek = 0, .AllocationType = 1, .Period = 3})

        ' Slet on the availability's slot on its first day in the Tilgængelighed window, answered No (neutralize).
        Main.IsRunning = True
        ' A fresh clipboard, with an UndoManager over the availability data manager, is put on
        ' Main before the window opens.
        Main.LORVAFENAvailabilityClipboard = New AvailabilityClipboard With {.UndoManager = New UndoManager(DataManagerFactory.AvailabilityDataManager)}
        Dim answer As New Timer With {.Interval = 100}
        ' "No" in the "Sletning" question chooses to neutralize instead of deleting.
        AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Sletning").SelectMany(Function(f) f.Controls.OfType(Of Button)()).Where(Function(b) b.Text = "No").ToList().ForEach(Sub(b) b.PerformClick())
        Using window As New FormAdminAvailabilityEdit()
            window.Show()
            Dim view As ControlCalendarViewAvailabilityAdmin = window.Controls.Find("ControlCalendarView", True)(0)
            view.GotoDate(monday)
            ' Each column's focused slot is set to the slot of the original record; a column
            ' without that slot gets Nothing.
            view.ColumnsArrayList().ForEach(Sub(column) column.FocusedSlot = column._Slots.Find(Function(slot) slot.Data.UniqueKey = original.UniqueKey))
            answer.Start()
            view.DeleteItems()
            answer.Stop()
        End Using
        Main.IsRunning = False

        ' ValidTo must still be the second Monday, so neutralizing the first day did not cut off
        ' the rest of the period.
        Assert.AreEqual(monday.AddDays(7), CType(New AvailabilityManager().GetObjectByID(original.UniqueKey), AvailabilityObject).ValidTo.Date)
    End Sub

    <Test>
    Public Sub NeutralizingSeveralSlotsIsUndoneOnceAndBringsBackTheRemovedOut()
        LoginTests.LogInAsAdmin()
        ' Adding 35 days puts this test five weeks after the previous one's Monday, so the two do
        ' not share slots.
        Dim monday As Date = Date.Today.AddDays(7 - (Date.Today.DayOfWeek + 6) Mod 7 + 35)
        ' Three availabilities (type 1) and one "Ude" (type 3) on the same Monday.
        Dim made As New List(Of AvailabilityObject)
        ' Each pair gives the start hour and the allocation type; every record lasts one hour.
        For Each hourAndType As Integer() In {({8, 1}), ({9, 1}), ({10, 1}), ({13, 3})}
            made.Add(DataManagerFactory.AvailabilityDataManager.Create(New AvailabilityObject With {
                .DentistId = 1, .ChairId = 1, .StartTime = New Date(1970, 1, 1, hourAndType(0), 0, 0), .EndTime = New Date(1970, 1, 1, hourAndType(0) + 1, 0, 0),
                .ValidFrom = monday, .ValidTo = monday.AddDays(7), .DayOfWeek = 0, .AllocationType = hourAndType(1), .Period = 3}))
        Next

        ' All four selected in the Tilgængelighed window, Slet answered No (neutralize), then Ctrl+Z answered Yes until
        ' nothing is left to undo.
        Main.IsRunning = True
        Main.LORVAFENAvailabilityClipboard = New AvailabilityClipboard With {.UndoManager = New UndoManager(DataManagerFactory.AvailabilityDataManager)}
        Dim undoQuestions As Integer = 0
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                ' The matching boxes are copied into a list first, because clicking a button
                ' closes its form and changes OpenForms during the loop.
                For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Sletning" OrElse f.Text = "Fortryd").ToList()
                    If box.Text = "Fortryd" Then undoQuestions += 1
                    ' "Sletning" is answered No (neutralize) and "Fortryd" is answered Yes (undo).
                    box.Controls.OfType(Of Button)().First(Function(b) b.Text = If(box.Text = "Sletning", "No", "Yes")).PerformClick()
                Next
            End Sub
        Using window As New FormAdminAvailabilityEdit()
            window.Show()
            Dim view As ControlCalendarViewAvailabilityAdmin = window.Controls.Find("ControlCalendarView", True)(0)
            view.GotoDate(monday)
            ' Every slot that belongs to one of the four records made is selected.
            view.ColumnsArrayList().ForEach(Sub(column) column._Slots.FindAll(Function(slot) made.Exists(Function(a) a.UniqueKey = slot.Data.UniqueKey)).ForEach(Sub(slot) slot.Selected = True))
            answer.Start()
            view.DeleteItems()
            ' Undo is called until it returns False. The cap of five stops the loop if it never
            ' does.
            For undo As Integer = 1 To 5
                If Not Main.LORVAFENAvailabilityClipboard.UndoManager.Undo() Then Exit For
            Next
            answer.Stop()
        End Using
        Main.IsRunning = False

        ' One question for the three one-day records made, one for the "Ude" removed, which is back.
        Assert.AreEqual(2, undoQuestions)
        ' made(3) is the 13:00 "Ude", which must exist again after the undo.
        Assert.IsNotNull(New AvailabilityManager().GetObjectByID(made(3).UniqueKey))
    End Sub

    <Test>
    Public Sub ABookingLastChangedByAUserWhoIsNoDentistIsListedInThePatientsBookings()
        LoginTests.LogInAsAdmin()
        Main.IsRunning = True
        Using window As New Form(), bookings As New ControlBookingList()
            window.Controls.Add(bookings)
            window.Show()
            ' The single-patient view shows the bookings of one patient over a date span.
            bookings.ViewMode = ControlBookingList.ViewModeOptions.SinglePatientDateSpan
            Dim list As PrireRel.Controls.ListView = bookings.GetType().GetProperty("CL", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(bookings)

            ' A booking of the patient's Bookinger tab, last changed by user 999, who is in no dentist list.
            Dim booking As Booking.DL.BookingObject = DataManagerFactory.BookingDataManager.Create(New Booking.DL.BookingObject With {
                .PatientId = 1, .PrimaryDentistId = 1, .StartTime = Date.Today.AddHours(8), .EndTime = Date.Today.AddHours(9), .Status = 300,
                .LastModifiedDateTime = Date.Today.AddHours(7), .LastModifiedByUserId = 999})
            ' Populate gets the booking directly, including its last change by user 999.
            list.Populate({booking})

            ' The row is still listed even though that user is in no dentist list.
            Assert.AreEqual(1, list.Items.Count)
        End Using
        Main.IsRunning = False
    End Sub

End Class
