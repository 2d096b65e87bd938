' Creates one booking for each checked patient in a list, in one of two ways: it either asks the
' booking data manager for free time slots, or it places the bookings directly from a chosen start
' time. The constructor fills the patient list, the status and type combos and the clinic
' selector. Clinic change events refill the dentist and chair lists, and the booking type sets the
' default date and duration. Both OK buttons go through Book, which checks the patient selection
' and the date, then calls one of the two booking functions. Each function builds BookingObjects,
' calls Create, collects the non-null results and shows them in a list dialog. Two ValueChanged
' handlers keep the start and meeting time pickers consistent.
Imports log4net
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Dentist.DL

Public Class FormMultiBooking

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Logger for this type; in this form it is only used to record failures while applying the
    ''' configured default type and status.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Created with the form, but it is only docked and registered as a status listener when
    ''' Main.IsRunning is true.
    ''' </summary>
    Private WithEvents SBM As StatusBarMain = New StatusBarMain

    ''' <summary>
    ''' All setup after InitializeComponent is guarded by Main.IsRunning; when it is false the form
    ''' keeps only its designer state and no lists are filled.
    ''' </summary>
    Public Sub New(ByVal Patients As List(Of PatientObject), ByVal DefaultClinic As ClinicObject)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Text = "Multi aftale oprettelse"
        If Main.IsRunning Then
            Me.Controls.Add(SBM)
            SBM.Dock = DockStyle.Bottom
            Main.LORVAFENStatusMessageHandler.AddListener(SBM)

            Dim ChoosenPatients As New ArrayList

            Dim li As ListViewItem
            ' Each patient is shown with its massaged CPR and full name, keeps the PatientObject
            ' in Tag and starts checked, so by default every passed patient is booked.
            For Each Pat As PatientObject In Patients
                li = New ListViewItem(Main.LORVAFENTools.MassageCPRString(Pat.Cpr))
                li.SubItems.Add(New ListViewItem.ListViewSubItem(li, Pat.FullName))
                li.Tag = Pat
                li.Checked = True
                ListViewPatients.Items.Add(li)
            Next


            ListViewPatients.AutoSizeColumns()

            DataManagerFactory.KeywordDataManager.Populate("bookingStatus", ComboBoxStatus)

            DataManagerFactory.BookingTypeDataManager.GetDataList().Populate(ComboBoxBookingType, "Description")

            'Standardvaerdierne a la {} finder ikke altid vej igennem users settings
            Try
                If Statics.LORVAFENConfiguration.UseDefaultBookingType Then
                    ComboBoxBookingType.SelectedValue = Statics.LORVAFENConfiguration.DefaultBookingType
                End If
                If Statics.LORVAFENConfiguration.UseDefaultBookingStatus Then
                    ComboBoxStatus.SelectedValue = Statics.LORVAFENConfiguration.DefaultBookingStatus
                End If
            Catch ex As Exception
                log.Error("excpetion in multibooking", ex)
                ' continue
            End Try


            ControlClinicSelector1.Clinic = DefaultClinic
            DateTimePickerDate.Value = Now
            ' Only the hour and minute of these pickers are read later, so the 1970 date part has
            ' no effect on the bookings.
            DateTimePickerTime.Value = #01/01/1970 08:00#
            DateTimePickerMeetingTime.Value = #01/01/1970 08:00#
            DateTimePickerMeetingTime.Enabled = False

            ' Runs after the type combo is filled so the selected type can override the date just
            ' set to Now and set the duration.
            SetDefaultsFromBookingType()
        End If


    End Sub
    ''' <summary>
    ''' Books on the single dentist and chair chosen in the combos, using slots returned by
    ''' FindAvailableTime. Returns False with nothing created when validation fails or too few slots
    ''' come back. Returns True once every checked patient has been attempted, even if some Create
    ''' calls returned Nothing.
    ''' </summary>
    Private Function BookWithAvailabilityCheck() As Boolean
        Dim CreatedBookingsAL As New ArrayList

        Dim newBooking As BookingObject
        Dim li As ListViewItem
        Dim UseDate As DateTime
        Dim UseTime As DateTime
        Dim StartTime As DateTime
        Dim EndTime As DateTime

        If ComboBoxDentist.SelectedValue Is Nothing Then
            Statics.LORVAFENMessageHandler.ShowMessage("Der er ikke valgt nogen behandler", "", MessageBoxIcon.Information)
            Return False
        ElseIf ComboBoxChair.SelectedItem Is Nothing Then
            Statics.LORVAFENMessageHandler.ShowMessage("Der er ikke valgt nogen stol", "", MessageBoxIcon.Information)
            Return False
        ElseIf TextBoxDuration.Text = "0" Or TextBoxDuration.Text = "" Then
            Statics.LORVAFENMessageHandler.ShowMessage("Varighed på søgningen skal være større end 0 minutter!", "Søgning", MessageBoxIcon.Information)
            Return False
        Else
            UseDate = DateTimePickerDate.Value
            UseTime = DateTimePickerTime.Value
            ' Combines the day from the date picker with the hour and minute of the time picker,
            ' with seconds zeroed; a chosen day and 08:00 gives that day at 08:00:00.
            StartTime = New DateTime(UseDate.Year, UseDate.Month, UseDate.Day, UseTime.Hour, UseTime.Minute, 0)

            Dim slotCriteria As New PrireRel.General.TimeSlotCriteria()
            slotCriteria.ChairId = Integer.Parse(ComboBoxChair.SelectedValue.ToString())
            slotCriteria.DentistId = Integer.Parse(ComboBoxDentist.SelectedValue.ToString())

            ' With a shared start time one slot serves every patient; otherwise one distinct slot
            ' is requested per checked patient.
            If CheckBoxSameStartTime.Checked Then
                slotCriteria.Count = 1
            Else
                slotCriteria.Count = ListViewPatients.CheckedItems.Count
            End If

            ' These masks come from keyword combos filled in OnLoad, and the day mask from the
            ' weekday checkboxes.
            slotCriteria.HourMask = CType(ComboBoxHourMask.SelectedValue, Integer)
            slotCriteria.WeekMask = CType(ComboBoxWeekMask.SelectedValue, Integer)
            slotCriteria.DayMask = CalcDayMask()

            slotCriteria.Length = Integer.Parse(TextBoxDuration.Text)
            slotCriteria.StartTime = StartTime
            Dim bookingManager As BookingDataManager = DataManagerFactory.BookingDataManager
            Dim timeSlots() As PrireRel.General.TimeSlotObject = bookingManager.FindAvailableTime(slotCriteria)

            If timeSlots.Length = 0 Then
                MsgBox("Kunne ikke finde nogen ledige tider for behandler " & CType(ComboBoxDentist.SelectedItem, DentistObject).Name & " på stol " & CType(ComboBoxChair.SelectedItem, PrireRel.General.ChairObject).Name & ".")
                Return False
            ElseIf timeSlots.Length < ListViewPatients.CheckedItems.Count And Not CheckBoxSameStartTime.Checked Then
                MsgBox("Kunne ikke finde nok ledige tider for behandler " & CType(ComboBoxDentist.SelectedItem, DentistObject).Name & " på stol " & CType(ComboBoxChair.SelectedItem, PrireRel.General.ChairObject).Name & ".  (Fandt " & timeSlots.Length & " - skulle bruge " & ListViewPatients.CheckedItems.Count)
                Return False
            Else
                ' i walks the slots in the order of the checked patients; the length check above
                ' keeps it inside the array.
                Dim i As Integer = 0
                For Each li In ListViewPatients.CheckedItems
                    newBooking = New BookingObject()
                    Dim Pat As PatientObject = CType(li.Tag, PatientObject)
                    newBooking.PatientId = Pat.PatientId

                    newBooking.NotificationMedia = Pat.InductionMediaid
                    Dim thisslot As PrireRel.General.TimeSlotObject
                    If CheckBoxSameStartTime.Checked Then
                        thisslot = timeSlots(0)
                    Else
                        thisslot = timeSlots(i)
                        i = i + 1
                    End If

                    StartTime = thisslot.StartTime
                    newBooking.StartTime = StartTime
                    If DateTimePickerMeetingTime.Enabled Then
                        newBooking.MeetingTime = New Date(StartTime.Year, StartTime.Month, StartTime.Day, DateTimePickerMeetingTime.Value.Hour, DateTimePickerMeetingTime.Value.Minute, 0)
                    Else
                        newBooking.MeetingTime = StartTime
                    End If

                    ' The meeting time is clamped so it never falls after the start; a 10:15 slot
                    ' with a 10:30 meeting picker gets a 10:15 meeting time.
                    If newBooking.MeetingTime.Value > newBooking.StartTime Then
                        newBooking.MeetingTime = StartTime
                    End If

                    ' The end time comes from the slot start plus the typed duration, not from the
                    ' slot itself; 10:15 plus 30 gives 10:45.
                    EndTime = StartTime
                    EndTime = EndTime.AddMinutes(Integer.Parse(TextBoxDuration.Text))

                    newBooking.EndTime = EndTime
                    newBooking.BookingText = TextBoxText.Text

                    ' indsaet stol/stoeler:
                    Dim chairIdList As New List(Of Integer)

                    Dim thischair As PrireRel.General.ChairObject = CType(ComboBoxChair.SelectedItem, PrireRel.General.ChairObject)
                    chairIdList.Add(thischair.ChairId)
                    newBooking.ChairIds = chairIdList

                    ' indsaet behandler:
                    Dim thisdentist As DentistObject = (DirectCast(ComboBoxDentist.SelectedItem, DentistObject))
                    newBooking.PrimaryDentistId = thisdentist.DentistId
                    newBooking.Status = Integer.Parse(ComboBoxStatus.SelectedValue.ToString())
                    newBooking.BookingTypeId = Integer.Parse(ComboBoxBookingType.SelectedValue.ToString())
                    ' The counter uses created bookings plus one, so after a failed Create the
                    ' next patient shows the same number.
                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("(" & CreatedBookingsAL.Count + 1 & "/" & ListViewPatients.CheckedItems.Count & ") Opretter aftale for patient " & li.SubItems(1).Text & "...", False)
                    ' Create returns the stored object; Nothing means no booking was made, and
                    ' such patients are left out of the summary.
                    newBooking = DirectCast(bookingManager.Create(newBooking), BookingObject)
                    If Not newBooking Is Nothing Then
                        CreatedBookingsAL.Add(newBooking)
                    End If
                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
                Next li
            End If

            ShowCreatedBookings(CreatedBookingsAL)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Books without a slot search, on any checked dentists and chairs. Bookings start at the
    ''' chosen time and, unless they share a start time, follow each other back to back. Returns
    ''' True once the loop completes.
    ''' </summary>
    Private Function BookWithoutAvailabilityCheck() As Boolean
        Dim CreatedBookingsAL As New ArrayList

        If CheckedListBoxDentist.CheckedItems.Count = 0 Then
            Statics.LORVAFENMessageHandler.ShowMessage("Der er ikke valgt nogen behandler(e)", "", MessageBoxIcon.Information)
            Return False
        ElseIf CheckedListBoxChair.CheckedItems.Count = 0 Then
            Statics.LORVAFENMessageHandler.ShowMessage("Der er ikke valgt nogen stol(e)", "", MessageBoxIcon.Information)
            Return False
        ElseIf TextBoxDuration.Text = "" Then
            Statics.LORVAFENMessageHandler.ShowMessage("Varighed på søgningen skal være større end 0 minutter!", "Søgning", MessageBoxIcon.Information)
            Return False
        Else
            Dim UseDate As Date = DateTimePickerDate.Value
            Dim UseTime As Date = DateTimePickerTime.Value
            Dim StartTime As DateTime = New Date(UseDate.Year, UseDate.Month, UseDate.Day, UseTime.Hour, UseTime.Minute, 0)

            Dim newBooking As BookingObject
            Dim EndTime As Date
            For Each li As ListViewItem In ListViewPatients.CheckedItems
                newBooking = New BookingObject()
                Dim Patient As PatientObject = CType(li.Tag, PatientObject)
                newBooking.PatientId = Patient.PatientId
                newBooking.NotificationMedia = Patient.InductionMediaid
                ' Start, end, chair and other dentist values are set by field name through
                ' SetItem, while the remaining values use properties.
                newBooking.SetItem("startTime", StartTime)
                If DateTimePickerMeetingTime.Enabled Then
                    newBooking.MeetingTime = New Date(StartTime.Year, StartTime.Month, StartTime.Day, DateTimePickerMeetingTime.Value.Hour, DateTimePickerMeetingTime.Value.Minute, 0)
                Else
                    newBooking.MeetingTime = StartTime
                End If

                If newBooking.MeetingTime.Value > newBooking.StartTime Then
                    newBooking.MeetingTime = StartTime
                End If

                EndTime = StartTime
                ' CDbl accepts a fractional minute count here, unlike the Integer.Parse used in
                ' the slot path.
                EndTime = EndTime.AddMinutes(CDbl(TextBoxDuration.Text))
                newBooking.SetItem("endTime", EndTime)

                ' indsaet stol/stoeler:
                Dim chairIdList As New ArrayList

                Dim LI2 As PrireRel.General.ChairObject
                ' Every checked chair is attached to every booking in this batch.
                For Each LI2 In CheckedListBoxChair.CheckedItems
                    chairIdList.Add(LI2.ChairId)
                Next LI2

                newBooking.SetItem("chairIds", chairIdList)

                ' indsaet behandler:
                Dim thisdentist As DentistObject = (DirectCast(CheckedListBoxDentist.CheckedItems(0), DentistObject))
                newBooking.PrimaryDentistId = thisdentist.DentistId
                ' indsaet evt. alternative behandlere:
                If CheckedListBoxDentist.CheckedItems.Count > 1 Then
                    Dim ChosenDentists As New ArrayList
                    Dim alternateDentists As DentistObject
                    For Each alternateDentists In CheckedListBoxDentist.CheckedItems
                        ChosenDentists.Add(alternateDentists.DentistId)
                    Next
                    newBooking.SetItem("otherDentistIds", ChosenDentists)
                End If

                newBooking.Status = CInt(ComboBoxStatus.SelectedValue)
                newBooking.BookingTypeId = CInt(ComboBoxBookingType.SelectedValue)

                newBooking.BookingText = TextBoxText.Text
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("(" & CreatedBookingsAL.Count + 1 & "/" & ListViewPatients.CheckedItems.Count & ") Opretter aftale for patient " & li.SubItems(1).Text & "...", False)
                newBooking = DirectCast(DataManagerFactory.BookingDataManager.Create(newBooking), BookingObject)
                If Not newBooking Is Nothing Then
                    CreatedBookingsAL.Add(newBooking)
                    ' The next patient starts when this booking ends, but only after a successful
                    ' Create, so a failed patient uses no time. Example: 08:00, 20 minutes, 3
                    ' patients gives 08:00, 08:20 and 08:40.
                    If Not CheckBoxSameStartTime.Checked Then
                        StartTime = EndTime
                    End If
                End If
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
            Next li
            ShowCreatedBookings(CreatedBookingsAL)

            Return True
        End If
    End Function

    ''' <summary>
    ''' Lists each created booking with CPR, name, start as weekday and date and time, and meeting
    ''' time as HH:mm, in a modal dialog that is disposed when closed. It reads MeetingTime.Value,
    ''' which both booking paths always set.
    ''' </summary>
    Private Sub ShowCreatedBookings(ByVal CreatedBookingsAL As ArrayList)

        Dim FO As New PrireRel.CybeTor.Controls.FormGenericListDialog(True, New String() {"CPR", "Navn", "Tidspunkt", "Møde tidspunkt"})

        FO.Text = "Oprettede aftaler"
        Dim thisBooking As BookingObject
        For Each thisBooking In CreatedBookingsAL
            Dim li As New ListViewItem(New String() {thisBooking.PatientCpr, thisBooking.PatientName, Format(thisBooking.StartTime, "ddd dd/MM-yyyy HH:mm"), Format(thisBooking.MeetingTime.Value, "HH:mm")})
            li.Tag = thisBooking
            FO.AddListItem(li)
        Next

        FO.Width = 600
        FO.ShowDialog(Me)
        FO.Dispose()
    End Sub

    ''' <summary>
    ''' Each failure path sets DialogResult to None and returns without closing; a successful
    ''' booking closes the form.
    ''' </summary>
    Private Sub Book()
        If ListViewPatients.CheckedItems.Count = 0 Then
            Statics.LORVAFENMessageHandler.ShowMessage(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_NO_PATIENT_SELECTED"), vbCrLf), Statics.LORVAFENResourcePool.GetString("WTL_NO_PATIENT_SELECTED"), MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End If

        Dim BookDate As Date = DateTimePickerDate.Value.Date
        ' Only the date parts are compared, so today passes and only earlier days ask for
        ' confirmation.
        If BookDate.CompareTo(Now.Date) < 0 Then
            If MsgBox("Valgt dato ligger før dags dato. Fortsæt alligevel?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
                Me.DialogResult = Windows.Forms.DialogResult.None
                Return
            End If
        End If


        ' The without-check tab is tested first; whichever tab's Focus call returns True selects
        ' the booking path.
        If Me.TabPageWithoutAvailabilityCheck.Focus Then
            If Not BookWithoutAvailabilityCheck() Then
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            Else
                Me.Close()
            End If
        ElseIf Me.TabPageWithAvailabilityCheck.Focus Then
            If Not BookWithAvailabilityCheck() Then
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads active dentists, limited to the selected clinic when there is one. The same DataList
    ''' fills both the combo and the checked list, so both tabs offer the same dentists.
    ''' </summary>
    Private Sub InitComboBoxDentist()
        Dim filter As New DataFilterList
        Dim DL As DataList
        Dim SelectedDentist As New ArrayList


        If ControlClinicSelector1.ClinicSelected Then
            Dim dentistClinicFilter As New PrireRel.General.Dentist.DentistClinicFilter(ControlClinicSelector1.Clinic.ClinicId)
            filter.Add(dentistClinicFilter)
        End If

        filter.Add(New SingleFieldFilter("isActive", True))

        DL = DataManagerFactory.DentistDataManager.GetDataList(filter)

        PrireRel.Framework.Populator.Populate(ComboBoxDentist, DL, "Name", "DentistId")
        PrireRel.Framework.Populator.Populate(CheckedListBoxDentist, DL, "Name", "DentistId")
    End Sub

    Private Sub InitComboBoxChair()

        If ControlClinicSelector1.ClinicSelected Then
            ' The chair list is fetched twice with the same clinic filter, once for each control.
            DataManagerFactory.ChairDataManager.GetDataList(New SingleFieldFilter("clinicId", ControlClinicSelector1.Clinic.ClinicId.ToString)).Populate(CheckedListBoxChair, "Name")
            DataManagerFactory.ChairDataManager.GetDataList(New SingleFieldFilter("clinicId", ControlClinicSelector1.Clinic.ClinicId.ToString)).Populate(ComboBoxChair, "Name")
        Else
            DataManagerFactory.ChairDataManager.GetDataList().Populate(CheckedListBoxChair, "Name")
            DataManagerFactory.ChairDataManager.GetDataList().Populate(ComboBoxChair, "Name")
        End If
    End Sub

    ''' <summary>
    ''' Guarded like the constructor, so lists are only loaded while Main.IsRunning is true.
    ''' </summary>
    Private Sub Clinic_Changed(ByVal sender As Object, ByVal args As PrireRel.CybeTor.Controls.ClinicChangedEventArgs) Handles ControlClinicSelector1.ClinicChanged
        If Main.IsRunning Then
            InitComboBoxDentist()
            InitComboBoxChair()
        End If
    End Sub

    ''' <summary>
    ''' Without a type offset the date becomes tomorrow, and without a type duration it becomes 5
    ''' minutes. A type offset of 7 moves the date to a week from now; only its date part is used
    ''' when booking.
    ''' </summary>
    Private Sub SetDefaultsFromBookingType()
        Dim bookingtype As PrireRel.General.BookingTypeObject
        bookingtype = CType(ComboBoxBookingType.SelectedItem, PrireRel.General.BookingTypeObject)
        If Not bookingtype Is Nothing Then
            Dim OffsetInDays As Integer = 1
            If bookingtype.DefaultBookingOffset.HasValue Then
                OffsetInDays = bookingtype.DefaultBookingOffset.Value
            End If
            DateTimePickerDate.Value = Now.AddDays(OffsetInDays)
            If bookingtype.DefaultDuration.HasValue Then
                TextBoxDuration.Text = bookingtype.DefaultDuration.Value.ToString
            Else
                TextBoxDuration.Text = "5"
            End If
        End If

    End Sub
    Private Sub ComboBoxBookingType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxBookingType.SelectionChangeCommitted
        SetDefaultsFromBookingType()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonOKWithoutAvailabilityCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOKWithoutAvailabilityCheck.Click
        Book()
    End Sub

    Private Sub ButtonOKWithAvailabilityCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOKWithAvailabilityCheck.Click
        Book()
    End Sub

    ''' <summary>
    ''' Fills the week and hour mask combos whose selected values BookWithAvailabilityCheck casts to
    ''' Integer.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If DataManagerFactory.KeywordDataManager IsNot Nothing Then
            DataManagerFactory.KeywordDataManager.Populate("preferredEqualWeeks", Me.ComboBoxWeekMask)
            DataManagerFactory.KeywordDataManager.Populate("preferredTime", Me.ComboBoxHourMask)
        End If

    End Sub

    ''' <summary>
    ''' One bit per weekday, from Sunday as 1 to Saturday as 64; Monday, Wednesday and Friday give
    ''' 2+8+32 = 42, and no checked days give 0.
    ''' </summary>
    Private Function CalcDayMask() As Integer

        Dim ResultingDayMask As Integer = 0

        If CheckBoxSunday.Checked Then ResultingDayMask += 1
        If CheckBoxMonday.Checked Then ResultingDayMask += 2
        If CheckBoxTuesday.Checked Then ResultingDayMask += 4
        If CheckBoxWednesday.Checked Then ResultingDayMask += 8
        If CheckBoxThursday.Checked Then ResultingDayMask += 16
        If CheckBoxFriday.Checked Then ResultingDayMask += 32
        If CheckBoxSaturday.Checked Then ResultingDayMask += 64
        Return ResultingDayMask
    End Function

    Private Sub SBM_ShowUserInfo() Handles SBM.ShowUserInfo
        Main.ShowUserInfo()
    End Sub

    ''' <summary>
    ''' Both booking paths read this Enabled state to decide whether the meeting time picker is used
    ''' or the meeting time equals the start.
    ''' </summary>
    Private Sub CheckBoxUseSpecificMeetingTime_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxUseSpecificMeetingTime.CheckStateChanged
        DateTimePickerMeetingTime.Enabled = CheckBoxUseSpecificMeetingTime.Checked
    End Sub

    ''' <summary>
    ''' Keeps the meeting time at or before the start time. Setting it equal fires the other
    ''' handler, whose test is then false, so the two handlers do not loop.
    ''' </summary>
    Private Sub DateTimePickerTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerTime.ValueChanged
        If DateTimePickerTime.Value < DateTimePickerMeetingTime.Value Then
            DateTimePickerMeetingTime.Value = DateTimePickerTime.Value
        End If
    End Sub

    ''' <summary>
    ''' The mirror rule: moving the meeting time past the start pulls the start time forward to
    ''' match it.
    ''' </summary>
    Private Sub DateTimePickerMeetingTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerMeetingTime.ValueChanged
        If DateTimePickerMeetingTime.Value > DateTimePickerTime.Value Then
            DateTimePickerTime.Value = DateTimePickerMeetingTime.Value
        End If
    End Sub

End Class
