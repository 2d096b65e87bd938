' Pastes cut or copied calendar bookings into new times, chairs and dentists, as a specialization
' of CalendarClipboard. ModifyObjectsForPaste is the main entry point. It first runs PreValidate
' for confirmation prompts, then acts on each key in the paste request: a minute offset, a simple
' back-to-back schedule, an advanced server-driven slot search, a normal date paste through
' PasteNormal, or ordinary field values that are passed back to the caller. The advanced search
' groups bookings by duration, asks the booking data manager for free slots and uses
' CheckTSOOverLap to drop slots already taken within a group. In that path it creates or updates
' the bookings itself. PostPaste runs afterwards and reports any bookings that carry warnings.
Option Explicit On

Imports PrireRel.General
Imports PrireRel.Data.Exceptions
Imports PrireRel.CybeTor.Main
Imports System.Math
Imports PrireRel.CybeTor.Booking.DL
Imports BookingObject = PrireRel.CybeTor.Booking.DL.BookingObject
Imports log4net

Public Class BookingClipboard
    Inherits CalendarClipboard

    ''' <summary>
    ''' Logger for the debug trace of the paste-special procedures. It is created once per instance
    ''' in the constructor.
    ''' </summary>
    Private ReadOnly log As ILog
    Public Sub New()
        MyBase.New()
        ' The logger name comes from the declaring type found by reflection, so every instance
        ' logs under this class's name.
        log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    End Sub

    ''' <summary>
    ''' Gives the base clipboard one key field name, "bookingId", for identifying bookings.
    ''' </summary>
    Protected Overrides Function KeyFields() As ArrayList
        Dim a As New ArrayList
        a.Add("bookingId")
        Return a
    End Function

    ''' <summary>
    ''' Runs after a paste. In Copy mode the bookings the server created are reported as modified.
    ''' Then one message box lists the start and end of every affected booking that has a non-empty
    ''' Warnings text.
    ''' </summary>
    Protected Overrides Sub PostPaste()
        ' ACopyOfTheCreatedObjects holds the objects returned by the server's Create calls. It is
        ' only reported when at least one copy was created.
        If Mode = Modes.Copy AndAlso Me.ACopyOfTheCreatedObjects.Count > 0 Then
            ControlBookingBase.PostBookingsModifed(Me.ACopyOfTheCreatedObjects, True)
        End If
        Dim showWarningMessage As Boolean = False

        ' In Copy mode the warnings checked are those of the newly created copies, because the
        ' clipboard's own Objects are the untouched originals. In Cut mode Objects are the moved
        ' bookings themselves.
        Dim list As ArrayList
        If Mode = Modes.Copy Then
            list = ACopyOfTheCreatedObjects
        Else
            list = Objects
        End If

        ' The header text is always built, but the box appears only if at least one booking sets
        ' showWarningMessage, so an empty or warning-free list shows nothing.
        Dim msg As String
        msg += "Bemærk at følgende aftale(r) har advarsler"
        msg += ControlChars.NewLine
        msg += ControlChars.NewLine

        ' Each booking with warnings adds one "start - end" line. With two such bookings the
        ' message is the header, a blank line and two time-range lines.
        For Each o As BookingObject In list
            If o.Warnings <> "" Then
                showWarningMessage = True
                msg += o.StartTime & " - " & o.EndTime
                msg += ControlChars.NewLine
            End If
        Next

        ' A single message box is shown for all warned bookings, not one per booking.
        If showWarningMessage = True Then
            MsgBox(msg, MsgBoxStyle.OkOnly, "Aftale advarsel information")
        End If

    End Sub

    '
    '--------------------
    '
    ' Helper method
    '
    Private Function PreValidate() As Boolean

        'FORCE FEATURE- MOVE
        If Me.Mode = Clipboard.Modes.Cut Then
            ' Confirmation checks for a Cut. The first booking with Status 400 or above triggers
            ' one Yes/No prompt: No aborts the paste, and Yes leaves the loop so the user is asked
            ' at most once. The wording is singular when ElementCount is 1. Copy mode skips this
            ' check entirely.
            For Each o As BookingObject In Objects
                If o.Status >= 400 Then
                    Dim message As String
                    If ElementCount = 1 Then
                        message = "Aftalen er meddelt patienten. Ønsker du stadig at flytte?"
                    Else
                        message = "Der er aftaler i gruppen der er meddelt. Ønsker du stadig at flytte?"
                    End If
                    If MessageBox.Show(message, "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                        Return False 'ABORT
                    Else
                        Exit For
                    End If
                End If
            Next
        End If

        'You are not a LORVAFENAdmin, and are trying to move/copy more than 30 booking at a time!
        '...this is not a hack, but it will prevent users from making hugemistakes, such as moving/copying 500+ bookings.
        '...this warning will prevent users from causing the system to halt unexpectedly
        If Me.Mode = Clipboard.Modes.Cut AndAlso Not PrireRel.Framework.Statics.TMCUser.Roles.Contains("LORVAFENAdmin") AndAlso Me.ElementCount > 30 Then
            ' Second gate, also only for Cut: a user without the LORVAFENAdmin role who moves more
            ' than 30 bookings must confirm. Exactly 30 passes without a prompt.
            If MessageBox.Show("Du flytter over 30 aftaler på een gang. Ønsker du at fortsætte?", "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Return False
            End If
        End If

        ' Reached when no prompt was declined, including every Copy.
        Return True

    End Function

    ''' <summary>
    ''' Turns the paste request into changes on the clipboard bookings. Special keys are applied
    ''' here, and any other key/value pair is copied into the returned table. Returning Nothing
    ''' means the operation was aborted: a declined prompt, an invalid move or a clinic with no
    ''' chairs. NewValues is only read, although it is passed ByRef.
    ''' </summary>
    Protected Overrides Function ModifyObjectsForPaste(ByRef NewValues As Hashtable) As Hashtable

        ' Collects the plain field values, such as primaryDentistId, status and unknown keys, that
        ' are left for the caller to apply.
        Dim res As New Hashtable

        ' The prompts run before any key is examined, so declining leaves every booking unchanged.
        If PreValidate() = False Then
            Return Nothing
        End If

        ' Keys are visited in Hashtable order, which is not the order the caller added them in.
        ' Each case must therefore work without relying on another key having been handled first.
        For Each Key As String In NewValues.Keys


            Select Case Key
                Case SpecialParams_MinuteOffset

                    'Validate move (only when moving)
                    If ValidateMoveUpDown() = False Then
                        Return Nothing
                    End If

                    ' Shifts every booking by the same number of minutes, after ValidateMoveUpDown
                    ' has approved the move. With offset 60, a 09:00–09:30 booking with meeting
                    ' time 08:50 becomes 10:00–10:30 with meeting time 09:50. A booking with no
                    ' meeting time keeps none.
                    Dim offset As Integer = CInt(NewValues(SpecialParams_MinuteOffset))
                    For Each o As BookingObject In Objects

                        Dim date1 As Date = o.StartTime
                        date1 = date1.AddMinutes(offset)
                        o.StartTime = date1

                        date1 = o.EndTime
                        date1 = date1.AddMinutes(offset)
                        o.EndTime = date1

                        ' MeetingTime is nullable, so it is only shifted when it has a value.
                        Dim dateTime1 As Nullable(Of DateTime) = o.MeetingTime
                        If dateTime1.HasValue Then
                            date1 = dateTime1.Value
                            date1 = date1.AddMinutes(offset)
                            o.MeetingTime = New Nullable(Of DateTime)(date1)
                        End If
                    Next


                Case SpecialParams_PasteSpecialSimple
                    'This paste-special scheduler calculates insertion times, so that multiple bookings can be inserted
                    'one after the other, in no particular order. This is usefull when moving several bookings, to a
                    'a relatively tight schedule.

                    log.Debug("-------- THIS IS THE PASTE-SPECIAL SIMPLE PROCEDURE ---------------")
                    log.Debug("starttime request = " & NewValues(SpecialParams_PasteSpecialSimpleStartTime))

                    ' Offset is the running total of minutes used by the bookings already placed.
                    ' Each booking starts where the previous one ended.
                    Dim Offset As Integer = 0
                    ' startTime is read from the first booking but is not used by the calculation
                    ' below.
                    Dim startTime As Date = CDate(Objects.Item(0).StartTime)

                    'These variables are used to calculate the times inthe loop.
                    Dim myStartTime As DateTime
                    Dim myEndTime As DateTime
                    Dim myDurationTimeSpan As TimeSpan
                    Dim myDurationMinutes As Integer
                    Dim myNewStartTime As DateTime

                    ' Bookings are laid out in their order in Objects, and each keeps its own
                    ' duration. With a requested start of 10:00 and bookings of 30 and 45 minutes,
                    ' the first becomes 10:00–10:30 (Offset 0) and the second 10:30–11:15 (Offset
                    ' 30). Only start and end change: the chair, dentist and meeting time stay as
                    ' they were.
                    For Each b As BookingObject In Objects

                        'Determine the length of this booking
                        myStartTime = b.StartTime
                        myEndTime = b.EndTime
                        myDurationTimeSpan = myEndTime.Subtract(myStartTime)
                        myDurationMinutes = CInt(myDurationTimeSpan.TotalMinutes)

                        'Determine the temporary start time
                        myNewStartTime = CType(NewValues(SpecialParams_PasteSpecialSimpleStartTime), Date)

                        'Set the new time for the booking
                        b.StartTime = (myNewStartTime.AddMinutes(Offset))
                        ' The end is computed from the requested start plus duration plus Offset,
                        ' so it stays consistent with the start set just above.
                        b.EndTime = myNewStartTime.AddMinutes(myDurationMinutes + Offset)

                        'Prepare the Offset to the next booking
                        Offset += myDurationMinutes

                    Next

                Case SpecialParams_PasteSpecialAdvanced

                    'In the advanced schedule algorithm we do the folowing
                    ' 1) We find the requested days free on the specified dentist(s) (user selected dentists).
                    ' 2) We split all bookings into groups based on duration
                    ' ex. group1=all 60 minut bookings
                    '     group2=all 30 minut bookings
                    '     group3=all 15 minut bookings
                    ' find all potential free day/time slots based on the bookings length
                    ' 3) We start to schedule the bigest bookings first.
                    ' 4) On to the next group of smaller bookings
                    ' This algorithm guarantee that we always look for the biggest block of free time at any given time.

                    log.Debug("-------- THIS IS THE PASTE-SPECIAL ADVANCED PROCEDURE ---------------")
                    ' This flag tells the base clipboard that this method performs the server
                    ' Create/Update calls itself for the advanced paste.
                    Me.ModifyObjectsForPasteHandlesUpdate = True

                    'GET THE USER REQUIREMENTS FROM THE NewValues
                    Dim NewClinicID As String = CStr(NewValues(SpecialParams_PasteSpecialClinicId))
                    ' These values are read by their dedicated keys, no matter which key reached
                    ' this case. They must all be present in NewValues for an advanced paste.
                    ' Their own keys are ignored further down.
                    Dim NewStartDate As Date = CType(NewValues(SpecialParams_PasteSpecialStartDate), Date)
                    Dim NewDentistIdArray As ArrayList = CType(NewValues(SpecialParams_PasteSpecialDentistIdArray), ArrayList)
                    Dim NewStartHour As Integer = CInt(NewValues(SpecialParams_PasteSpecialStartHour))
                    Dim NewEndHour As Integer = CInt(NewValues(SpecialParams_PasteSpecialEndHour))
                    ' -1 means "keep each booking's status". It is replaced only when the request
                    ' carries SpecialParams_Status.
                    Dim NewStatus As Integer = -1

                    'Check if user want to do something about the Status
                    If NewValues.Contains(SpecialParams_Status) Then
                        ' Applied later to each booking that gets a slot, before it is sent to the
                        ' server.
                        NewStatus = CInt(NewValues(SpecialParams_Status))
                    End If

                    log.Debug("The user has the following requirements : ")
                    log.Debug("Use only these dentist(s) : ")

                    For Each s As String In NewDentistIdArray
                        log.Debug("id=" & s & ", name=" & Data.DataManagerFactory.DentistDataManager.GetNameById(s))
                    Next

                    log.Debug("clinic id = " & NewClinicID & " (" & Data.DataManagerFactory.ClinicDataManager.GetNameById(NewClinicID) & ")")
                    log.Debug("startdate = " & CStr(NewStartDate.Date))
                    log.Debug("start hour = " & CStr(NewStartHour))
                    log.Debug("end hour = " & CStr(NewEndHour))

                    'check if the users wants to paste bookings before today.
                    'from user requirement doc  12.03
                    If NewStartDate.CompareTo(Date.Today) < 0 Then


                        ' Only a start date on an earlier day triggers the prompt, because a time
                        ' later today compares as not before Date.Today. The singular or plural
                        ' wording uses the count of Main.LORVAFENBookingClipboard. Any answer
                        ' other than Yes aborts the paste.
                        Dim message As String
                        If Main.LORVAFENBookingClipboard.ElementCount = 1 Then
                            message = "Aftalen vil blive placeret i fortiden, ønsker du at fortsætte?"
                        Else
                            message = "Aftalerne vil blive placeret i fortiden, ønsker du at fortsætte?"
                        End If

                        If MessageBox.Show(message, "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
                            'Abort
                            Return Nothing
                        End If

                    End If


                    'Now get an overview, of what we are working with
                    log.Debug("")     'empty line
                    log.Debug("Clipboard contains the following bookings:")

                    ' These locals are reused below when grouping the bookings by duration.
                    Dim myStartTime As DateTime
                    Dim myEndTime As DateTime
                    Dim myDurationTimeSpan As TimeSpan
                    For Each b As BookingObject In Objects
                        'Determine the length of this booking
                        myStartTime = b.StartTime
                        myEndTime = b.EndTime
                        log.Debug(b.StartTime & " - " & b.EndTime & " - total min = " & myEndTime.Subtract(myStartTime).TotalMinutes)
                    Next

                    'And get the Clinic
                    'Because we are doing a move to a clinic, we can't beligf that the orignal time was right

                    Dim ChairList As ArrayList = Data.DataManagerFactory.ChairDataManager.GetChairsOnClinicId(NewClinicID)

                    ' ChairList holds the chairs of the target clinic. It is both logged and used
                    ' as the filter for the dentists' chairs.
                    log.Debug("")     'empty line
                    log.Debug("Chairs on this clinic (clinicid=" & NewClinicID & ")")
                    For Each chair As ChairObject In ChairList
                        log.Debug("Id=" & chair.ChairId & " - Name=" & chair.Name)
                    Next

                    'You defined a clinic, which hasn't any chairs in your DB, Abort the operation
                    If ChairList.Count = 0 Then
                        ' Without chairs no slot search is possible, so the paste is aborted
                        ' before any booking changes.
                        log.Debug("Halting, no chairs on clinic!")
                        MsgBox("Kan ikke indsætte specielt fordi der ikke er nogen stole på klinikken.", MsgBoxStyle.Exclamation, "Problem")
                        Return Nothing
                    End If


                    'Purpose of this Code : We want to generate a chair matix based on free-hour and dentist.
                    'When we iterate dentist free hour matrix, we skip chairs that do not have an offical relation to this
                    'specific clinic.


                    log.Debug("Generating chairid array, we'll use it later to filter timeslotobjects of chairs not on the selected clinic....")

                    'Generate an array, wiht the chairIDs that are allowed!
                    Dim ChairIDArray As New Collections.Generic.List(Of String)
                    ' Chair ids are compared as strings everywhere in this procedure, both here
                    ' and when the matrix is filtered.
                    For Each t As PrireRel.General.ChairObject In ChairList
                        ChairIDArray.Add(t.ChairId.ToString)
                    Next

                    'Prepare the ChairMatrix, which will hold a collection of (DentistID, ChairObjects)
                    Dim ChairMatrix As New Hashtable

                    'Define Main search start/end date
                    Dim MatrixSearchStartDate As Date = NewStartDate
                    ' The search window is NewStartDate plus 1.5 × 30 = 45 days. Both the
                    ' chair-matrix lookup and the per-dentist slot searches start from
                    ' NewStartDate.
                    Dim MatrixSearchEndDate As Date = NewStartDate.AddDays(1.5 * 30)

                    'Perfom MatrixSearch 
                    log.Debug("")     'empty line
                    log.Debug("Performing matrix search from " & CStr(NewStartDate.Date) & " to " & CStr(MatrixSearchEndDate.Date) & " (6 weeks)")

                    ' Builds ChairMatrix: dentist id string → distinct chair id strings. Each
                    ' chair comes from that dentist's matrix in the window and must belong to the
                    ' target clinic. For example, if the server returns slots on chairs 5, 5 and 9
                    ' and only 5 belongs to the clinic, the list is ["5"].
                    For Each DentistIdString As String In NewDentistIdArray
                        'Do Database Search
                        Dim CM1() As PrireRel.General.TimeSlotObject = Data.DataManagerFactory.BookingDataManager.GetChairMatrixForDentistId(CInt(DentistIdString), MatrixSearchStartDate, MatrixSearchEndDate)
                        ' CM2 is added to ChairMatrix even when it stays empty. A dentist with no
                        ' usable chair is therefore present as a key but produces no slot searches
                        ' later.
                        Dim CM2 As New Collections.Generic.List(Of String)

                        'Check for results
                        If Not CM1 Is Nothing AndAlso CM1.Length <> 0 Then
                            'Process Chair Matrix
                            For Each chair As TimeSlotObject In CM1
                                ' Slots on chairs outside the clinic are dropped and only logged.
                                If ChairIDArray.Contains(chair.ChairId.ToString) Then
                                    If Not CM2.Contains(chair.ChairId.ToString) Then
                                        CM2.Add(chair.ChairId.ToString)
                                    End If
                                Else
                                    'HMMMM! skipping...
                                    log.Debug("HMMMM! skipping chair with id=" & CStr(chair.ChairId) & ", the chair is not on this clinic! (" & NewClinicID & ")")
                                End If
                            Next chair

                        End If

                        'Always add, the matrix CM2, even if empty
                        ChairMatrix.Add(DentistIdString, CM2)

                    Next

                    '
                    'Print out the Matric
                    '
                    log.Debug("Matrix returned the following dentists and chair connections")

                    ' Debug listing of the matrix only. It changes nothing.
                    For Each DentistIdString2 As String In ChairMatrix.Keys
                        log.Debug("dentist id=" & DentistIdString2 & " (" & Data.DataManagerFactory.DentistDataManager.GetNameById(DentistIdString2) & ") - is on the following chairs : ")

                        If CType(ChairMatrix(DentistIdString2), Collections.Generic.List(Of String)).Count = 0 Then
                            log.Debug("none")
                        Else
                            For Each ChairIDString As String In ChairMatrix(DentistIdString2)
                                log.Debug(ChairIDString & ",")
                            Next
                        End If

                        log.Debug("")     'empty line
                    Next

                    'Use the matrix data to extract Timeslots in a loop

                    ' We have decided to split up the bookings into groups based on the duration
                    ' This algorithm will first look månde sure that the biggest booking is placed first
                    ' ALL bookings in each group have the same length

                    log.Debug("")
                    log.Debug("Grouping the bookings by duration")

                    ' Maps whole-minute duration → ArrayList of the bookings with that duration.
                    ' Bookings of 60, 30, 60 and 15 minutes give {60: two bookings, 30: one, 15:
                    ' one}.
                    Dim BookingsByLengthGroup As New Hashtable

                    Dim myDurationTime As Integer

                    ' Duration is end minus start, rounded to whole minutes by CInt.
                    For Each booking As BookingObject In Objects

                        myStartTime = booking.StartTime
                        myEndTime = booking.EndTime
                        myDurationTimeSpan = myEndTime.Subtract(myStartTime)
                        myDurationTime = CInt(myDurationTimeSpan.TotalMinutes)

                        'Check if chairgroup/arraylist has already been created and add/create content
                        If BookingsByLengthGroup.Contains(myDurationTime) Then
                            ' The existing list is changed in place. Assigning it back stores the
                            ' same reference again.
                            Dim X As ArrayList = CType(BookingsByLengthGroup(myDurationTime), ArrayList)
                            X.Add(booking)
                            BookingsByLengthGroup(myDurationTime) = X
                        Else
                            Dim X As New ArrayList
                            X.Add(booking)
                            BookingsByLengthGroup.Add(myDurationTime, X)
                        End If
                    Next

                    'Now order the object by height (duration) into the arraylist
                    Dim sortedBylengthList As New ArrayList(BookingsByLengthGroup.Keys)

                    'Sort all int values
                    log.Debug("Sorting the keys, biggest first")

                    ' Sort puts the keys in ascending order and Reverse makes them descending. The
                    ' keys {15, 30, 60} are visited as 60, 30, 15, so the longest bookings claim
                    ' slots first.
                    sortedBylengthList.Sort()
                    sortedBylengthList.Reverse()

                    'As promised, make a small report
                    log.Debug("Here is the content, sorted and ready for use!")

                    'Print content
                    For Each d As Integer In sortedBylengthList
                        log.Debug("Group with duration = " & CStr(d) & " contains the following bookings:")
                        For Each o As BookingObject In BookingsByLengthGroup(d)
                            myStartTime = o.StartTime
                            myEndTime = o.EndTime
                            log.Debug(o.StartTime & " - " & o.EndTime & " - total min = " & myEndTime.Subtract(myStartTime).TotalMinutes)
                        Next

                    Next

                    'Use the prepared lists...
                    log.Debug("By starting with the biggest duration, let the server find us some free timeslots!!")

                    ' CurrentCount and TotalCount feed the "n of total" status text. The count
                    ' advances only for bookings that were given a slot.
                    Dim CurrentCount As Integer = 1
                    Dim TotalCount As Integer = Objects.Count

                    ' Each duration group is handled independently. Slots found for one group are
                    ' never reused by the next, which runs its own server searches.
                    For Each DurationLength As Integer In sortedBylengthList

                        log.Debug("")
                        log.Debug("Searching for some timeslots for the group with duration " & CStr(DurationLength))

                        'Create this iterations ArrayList
                        Dim TempTS As New ArrayList

                        '
                        ' Iterate through any available dentist
                        '
                        For Each TimeSlotDentistId As String In ChairMatrix.Keys

                            ' One slot search runs for every dentist/chair pair in ChairMatrix,
                            ' and the results of all pairs are pooled in TempTS for this group.
                            For Each TimeSlotChairId As String In ChairMatrix(TimeSlotDentistId)

                                '
                                ' do search
                                '

                                Dim tsc As New TimeSlotCriteria

                                tsc.DentistId = CInt(TimeSlotDentistId)
                                tsc.ChairId = CInt(TimeSlotChairId)
                                tsc.StartTime = NewStartDate
                                tsc.Length = DurationLength
                                ' Count asks the server for as many slots per dentist/chair pair
                                ' as the group has bookings.
                                tsc.Count = CType(BookingsByLengthGroup(DurationLength), ArrayList).Count

                                ' HourMask sets bit i for each hour i from NewStartHour up to but
                                ' excluding NewEndHour. For hours 8 to 16 it is 2^8 + … + 2^15 =
                                ' 65280. If NewEndHour is not above NewStartHour the mask is 0.
                                Dim tmpHourMask As Integer = 0
                                For i As Integer = NewStartHour To NewEndHour - 1
                                    tmpHourMask += CType(2 ^ i, Integer)
                                Next
                                tsc.HourMask = tmpHourMask

                                log.Debug("- TSC Search params -")
                                log.Debug("Dentist    : " & CStr(tsc.DentistId) & " (" & Data.DataManagerFactory.DentistDataManager.GetNameById(CStr(tsc.DentistId)) & ")")
                                log.Debug("Chair      :" & CStr(tsc.ChairId) & " (" & Data.DataManagerFactory.ChairDataManager.GetNameById(CStr(tsc.ChairId)) & ")")
                                log.Debug("Starttime  :" & CStr(tsc.StartTime))
                                log.Debug("Length     :" & CStr(tsc.Length))
                                log.Debug("Count      :" & CStr(tsc.Count))
                                log.Debug("DayMask    :-")
                                log.Debug("WeekMask   :-")
                                log.Debug("HourMask   :" & CStr(tsc.HourMask))


                                'Do Database Search
                                Dim TSO() As TimeSlotObject = Data.DataManagerFactory.BookingDataManager.FindAvailableTime(tsc)

                                ' The result array is used directly, both for its Length and in
                                ' AddRange.
                                log.Debug("Sub result timeslot count=" & CStr(TSO.Length))
                                For Each X1 As TimeSlotObject In TSO
                                    log.Debug("TSO=" & Data.DataManagerFactory.DentistDataManager.GetNameById(CStr(X1.DentistId)) & _
                                        ", " & Data.DataManagerFactory.ChairDataManager.GetNameById(CStr(X1.ChairId)) & _
                                        ", " & CStr(X1.StartTime) & _
                                        ", " & CStr(X1.Length))
                                Next
                                ' Slots from all pairs are merged before sorting, so the order
                                ' among them comes only from TimeSlotSorter.
                                TempTS.AddRange(TSO)

                                log.Debug("")   'empty line

                            Next 'chair

                        Next    'dentist

                        log.Debug("")
                        log.Debug("Total timeslot result count for this group = " & CStr(TempTS.Count))
                        log.Debug("sorting the total timeslots by chairname and time")

                        ' After sorting, the group takes slots from the front of TempTS, so the
                        ' sorter decides which slot each booking receives.
                        TempTS.Sort(New TimeSlotSorter)

                        log.Debug("Here they are:")
                        For Each X1 As TimeSlotObject In TempTS

                            log.Debug("TSO=" & Data.DataManagerFactory.DentistDataManager.GetNameById(CStr(X1.DentistId)) & _
                                ", " & Data.DataManagerFactory.ChairDataManager.GetNameById(CStr(X1.ChairId)) & _
                                ", " & CStr(X1.StartTime) & _
                                ", " & CStr(X1.Length))

                        Next

                        log.Debug("")

                        '
                        ' if enought times were found update the booking(s)
                        '
                        If TempTS.Count >= CType(BookingsByLengthGroup(DurationLength), ArrayList).Count Then

                            ' The group is scheduled only when the pooled slots are at least as
                            ' many as its bookings. Each booking takes the first remaining slot,
                            ' and that slot plus every slot clashing with it is removed.
                            For Each oldbooking1 As BookingObject In CType(BookingsByLengthGroup(DurationLength), ArrayList)
                                ' Removing clashing slots can use up the pool before the group is
                                ' done. The remaining bookings of the group are then left
                                ' unchanged.
                                If TempTS.Count = 0 Then
                                    log.Debug("No remaining timeslots for this group")
                                    Exit For
                                End If
                                ' TempTS(0) is the first slot in sorted order.
                                Dim timeslot As TimeSlotObject = CType(TempTS(0), TimeSlotObject)
                                ' IndexOf returns the same reference held in the group list, so
                                ' the booking is changed in place inside Objects.
                                Dim updatedbooking As BookingObject = CType(Objects(Objects.IndexOf(oldbooking1)), BookingObject)
                                updatedbooking.StartTime = timeslot.StartTime
                                updatedbooking.EndTime = timeslot.StartTime.AddMinutes(timeslot.Length)

                                ' The booking is reassigned to exactly one chair and one dentist
                                ' from the slot. Any other dentists are cleared.
                                Dim newChairIdList As New List(Of Integer)
                                newChairIdList.Add(timeslot.ChairId)
                                updatedbooking.ChairIds = newChairIdList
                                updatedbooking.PrimaryDentistId = timeslot.DentistId
                                updatedbooking.OtherDentistIds = New List(Of Integer)

                                log.Debug("")   'empty line
                                log.Debug("Moving the following booking:")
                                If updatedbooking.PatientId IsNot Nothing Then
                                    log.Debug("PatientId=" & updatedbooking.PatientId.ToString)
                                Else
                                    log.Debug("PatientId= isNull")
                                End If
                                log.Debug("StartTime=" & CStr(updatedbooking.StartTime))
                                log.Debug("EndTime=" & CStr(updatedbooking.EndTime))
                                log.Debug("Dentist=" & Data.DataManagerFactory.DentistDataManager.GetNameById(CStr(updatedbooking.PrimaryDentistId)))
                                log.Debug("Chair=" & Data.DataManagerFactory.ChairDataManager.GetNameById(updatedbooking.ChairIds.Item(0).ToString))

                                log.Debug("TimeSlotObject used =" & Data.DataManagerFactory.DentistDataManager.GetNameById(CStr(timeslot.DentistId)) & _
                                    ", " & Data.DataManagerFactory.ChairDataManager.GetNameById(CStr(timeslot.ChairId)) & _
                                    ", " & CStr(timeslot.StartTime) & _
                                    ", " & CStr(timeslot.Length))

                                'Remove used timeslot
                                log.Debug("Remaining TimeSlotObject count before use : " & CStr(TempTS.Count))
                                ' The slot is removed before the overlap scan, so it is not
                                ' compared with itself.
                                TempTS.RemoveAt(0)

                                'START OVERLAP CHECKING    ---------------------------------------------------
                                'At the end of the schedule cycle, make sure the dentist/chair is still available
                                log.Debug("Checking for overlap...")
                                ' The scan runs backwards so that removing an element does not
                                ' shift the positions still to be visited. Slots that clash with
                                ' the one just used, by the same chair or the same dentist at an
                                ' overlapping time on that day, are discarded. Two bookings of a
                                ' group therefore never share a chair or a dentist at the same
                                ' time.
                                For i As Integer = TempTS.Count - 1 To 0 Step -1
                                    Dim myTSO As TimeSlotObject = CType(TempTS(i), TimeSlotObject)
                                    If CheckTSOOverLap(timeslot, myTSO) Then
                                        log.Debug("Removing overlapping TimeSlotObject =" & Data.DataManagerFactory.DentistDataManager.GetNameById(CStr(myTSO.DentistId)) & _
                                      ", " & Data.DataManagerFactory.ChairDataManager.GetNameById(CStr(myTSO.ChairId)) & _
                                      ", " & CStr(myTSO.StartTime) & _
                                      ", " & CStr(myTSO.Length))
                                        ' Remove takes the slot object itself, whose position is i
                                        ' in this backward scan.
                                        TempTS.Remove(myTSO)
                                    End If
                                Next i
                                log.Debug("Remaining TimeSlotObject count after use : " & CStr(TempTS.Count))
                                'END OVERLAP CHECKING   ------------------------------------------------------


                                'Set new status on booking
                                If NewStatus <> -1 Then
                                    ' This happens for every booking placed in the group, in both
                                    ' Cut and Copy modes.
                                    updatedbooking.Status = NewStatus
                                End If


                                'Update this particular booking!
                                If Mode = Clipboard.Modes.Cut Then

                                    ' In Cut mode the booking is updated on the server with its
                                    ' new time, chair and dentist.
                                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("Flytter " & Me.GetSingleElementText & " " & CStr(CurrentCount) & " af " & CStr(TotalCount), False)

                                    log.Debug("Updating booking on the server...")

                                    ' When Update returns Nothing the booking is dropped from the
                                    ' clipboard.
                                    If GetDataManager().Update(updatedbooking) Is Nothing Then
                                        ' Objects and OldValues are removed at the same index to
                                        ' keep the two lists aligned.
                                        Dim myIndex4 As Integer = Objects.IndexOf(updatedbooking)
                                        Objects.RemoveAt(myIndex4)
                                        OldValues.RemoveAt(myIndex4)
                                    End If

                                Else

                                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("Kopiere " & Me.GetSingleElementText & " " & CStr(CurrentCount) & " af " & CStr(TotalCount), False)

                                    log.Debug("Creating booking on the server...")

                                    ' In Copy mode a new booking is created from the changed
                                    ' clipboard object. The object the server returns is what
                                    ' PostPaste later reports and checks for warnings.
                                    Dim ReturnObjectFromServer As Object = GetDataManager().Create(updatedbooking)
                                    If ReturnObjectFromServer Is Nothing Then

                                        ' A failed Create drops the booking from Objects only.
                                        ' OldValues is not touched in this branch.
                                        Dim myIndex4 As Integer = Objects.IndexOf(updatedbooking)
                                        Objects.RemoveAt(myIndex4)

                                    Else
                                        ' Successful copies are collected for PostPaste.
                                        Me.ACopyOfTheCreatedObjects.Add(ReturnObjectFromServer)
                                    End If

                                End If
                                'Increase Current count
                                CurrentCount += 1

                            Next

                        Else

                            ' A group with fewer slots than bookings is skipped as a whole, and
                            ' one message names its duration. The wording depends on Cut or Copy
                            ' and on whether the group holds one booking or several. The remaining
                            ' groups are still processed.
                            If Mode = Clipboard.Modes.Cut Then
                                If CType(BookingsByLengthGroup(DurationLength), ArrayList).Count = 1 Then
                                    MsgBox("Der opstod et problem med flytningen af aftalen med længden " & CStr(DurationLength) & ".", MsgBoxStyle.Information, "Indsæt speciel information")
                                Else
                                    MsgBox("Der opstod et problem med flytningen af aftalerne med længden " & CStr(DurationLength) & ".", MsgBoxStyle.Information, "Indsæt speciel information")
                                End If
                            Else
                                If CType(BookingsByLengthGroup(DurationLength), ArrayList).Count = 1 Then
                                    MsgBox("Der opstod et problem med kopieringen af aftalen med længden " & CStr(DurationLength) & ".", MsgBoxStyle.Information, "Indsæt speciel information")
                                Else
                                    MsgBox("Der opstod et problem med kopieringen af aftalerne med længden " & CStr(DurationLength) & ".", MsgBoxStyle.Information, "Indsæt speciel information")
                                End If
                            End If

                        End If

                    Next

                ' Moves the bookings to the day and time of day in NewDate. PasteNormal returns
                ' False only when the past-date prompt is declined.
                Case SpecialParams_PasteNormalNewDateAndTime
                    Dim NewDate As Date = CDate(NewValues(Key))
                    If Not Me.PasteNormal(NewDate, True) Then
                        'Operation Aborted
                        Return Nothing
                    End If

                    '
                    'StartDate
                    '
                Case SpecialParams_PasteNormalNewDate
                    ' Moves the bookings to the day in NewDate but keeps each booking's time of
                    ' day.
                    Dim NewDate As Date = CDate(NewValues(Key))
                    If Not Me.PasteNormal(NewDate, False) Then
                        'Operation Aborted
                        Return Nothing
                    End If

                ' When the primary dentist changes, the current primary is removed from
                ' OtherDentistIds so it is not listed twice. The new primary dentist itself is set
                ' by the caller from the returned table.
                Case "primaryDentistId"
                    'also change the typed dentist

                    For Each o As BookingObject In Objects
                        ' A booking is skipped when it has no other dentists or when the new value
                        ' matches its current primary, compared as strings.
                        If Not o.OtherDentistIds Is Nothing AndAlso o.OtherDentistIds.Count <> 0 AndAlso _
                        NewValues.Item(Key).ToString <> o.PrimaryDentistId.ToString Then
                            ' Contains is checked first, so Remove only runs when there is an
                            ' entry to remove.
                            If o.OtherDentistIds.Contains(o.PrimaryDentistId) Then
                                o.OtherDentistIds.Remove(o.PrimaryDentistId)
                            End If
                        End If
                    Next

                    ' The key is still passed back so the new primary dentist id is applied.
                    res.Add(Key, NewValues.Item(Key))

                Case "status"

                    ' A status value of 400 also stamps every booking as patient-notified with the
                    ' current local time as text and the channel "Brev". Other values only pass
                    ' through.
                    If CInt(NewValues(Key)) = 400 Then
                        For Each o As BookingObject In Objects
                            o.PatientNotified = Now.ToString
                            o.PatientNotifiedVia = "Brev"
                        Next
                    End If

                    res.Add(Key, NewValues.Item(Key))

                ' These keys only carry parameters that the paste-special cases read directly from
                ' NewValues, so they are neither applied here nor returned.
                Case SpecialParams_PasteSpecialSimpleStartTime, SpecialParams_PasteSpecialClinicId, SpecialParams_PasteSpecialStartDate, _
                    SpecialParams_PasteSpecialDentistIdArray, SpecialParams_PasteSpecialStartHour, SpecialParams_PasteSpecialEndHour, SpecialParams_Status
                    'These values are only used by the paste-special procedures

                Case Else

                    ' Any key not recognised here is passed back unchanged for the caller to
                    ' apply.
                    res.Add(Key, NewValues.Item(Key))

            End Select
        Next Key

        ' The table is empty when the request held only special keys.
        Return res

    End Function

    ''' <summary>
    ''' Singular noun for one booking, used in the status messages such as the one during an
    ''' advanced paste.
    ''' </summary>
    Public Overrides ReadOnly Property GetSingleElementText() As Object
        Get
            Return "aftale"
        End Get
    End Property

    ''' <summary>
    ''' Plural noun for several bookings.
    ''' </summary>
    Public Overrides ReadOnly Property GetMultipleElementsText() As Object
        Get
            Return "aftaler"
        End Get
    End Property

    ''' <summary>
    ''' The booking data manager receives the Update and Create calls in the advanced paste.
    ''' </summary>
    Protected Overrides Function GetDataManager() As PrireRel.Data.DataManager
        Return Data.DataManagerFactory.BookingDataManager
    End Function

    ''' <summary>
    ''' Sum of the clipboard bookings' durations in whole minutes, each rounded separately by CInt.
    ''' Bookings of 30 and 45 minutes give 75.
    ''' </summary>
    Public ReadOnly Property TotalTime() As Integer
        Get
            ' An unset list counts as 0 minutes. An empty list also gives 0.
            If Objects Is Nothing Then Return 0
            Dim time As Integer
            For Each bk As BookingObject In Objects
                Dim stime As DateTime = bk.StartTime
                Dim etime As DateTime = bk.EndTime
                Dim timespan As TimeSpan = etime.Subtract(stime)
                time += CInt(timespan.TotalMinutes)
            Next
            Return time
        End Get
    End Property

    ''' <summary>
    ''' Returns True when two slots fall on the same calendar day, share a chair or a dentist, and
    ''' overlap in time. Slots that only touch, where one ends exactly when the other starts, do not
    ''' overlap.
    ''' </summary>
    Private Function CheckTSOOverLap(ByVal TSO1 As TimeSlotObject, ByVal TSO2 As TimeSlotObject) As Boolean
        ' Slots on different days never clash, whatever their chair or dentist.
        If TSO1.StartTime.Date.Equals(TSO2.StartTime.Date) = False Then
            Return False
        End If

        ' The slots must share the chair or the dentist. With different chairs and different
        ' dentists both can be used at once.
        If TSO1.ChairId <> TSO2.ChairId And TSO1.DentistId <> TSO2.DentistId Then
            Return False
        End If

        ' Each end time is start plus Length minutes.
        Dim TSO1_Start As DateTime = TSO1.StartTime
        Dim TSO1_Slutstart As DateTime = TSO1_Start.AddMinutes(TSO1.Length)
        Dim TSO2_Start As DateTime = TSO2.StartTime
        Dim TSO2_Slutstart As DateTime = TSO2_Start.AddMinutes(TSO2.Length)

        'Gives :   True if startdates are equal but the new booking is a short one and the first is a long one and vice versa
        If TSO1_Start >= TSO2_Slutstart Then
            ' TSO1 starting at or after TSO2's end means no overlap. For example, TSO2 09:00 for
            ' 30 minutes and TSO1 at 09:30 do not overlap.
            Return False
        End If

        'Handles: True if one startdate and slutdato is before the other startdate (some negative number) -> ie not overlap, abort checking now
        If TSO1_Start < TSO2_Start And TSO1_Slutstart <= TSO2_Start Then
            ' TSO1 lying wholly before TSO2 means no overlap. For example, TSO1 09:00 for 30
            ' minutes ends at 09:30 and TSO2 starts at 09:30. In every other case the intervals
            ' intersect: TSO1 09:00 for 30 minutes and TSO2 at 09:15 overlap.
            Return False
        End If

        'at this point, true, because the dates have to overlap
        Return True

    End Function


    ''' <summary>
    ''' Shifts every booking by the whole-day distance from the first booking's date to NewDate's
    ''' date. When useTime is set, every booking also moves by the minute difference between
    ''' NewDate's time of day and the first booking's. The bookings therefore keep their spacing
    ''' relative to the first booking. Returns False only when the past-date prompt is declined.
    ''' </summary>
    Private Function PasteNormal(ByVal NewDate As Date, ByVal useTime As Boolean) As Boolean

        ' Only a NewDate on an earlier day than today prompts. Any answer other than Yes aborts.
        If NewDate.CompareTo(Date.Today) < 0 Then

            Dim message As String
            If Main.LORVAFENBookingClipboard.ElementCount = 1 Then
                message = "Aftalen vil blive placeret i fortiden, ønsker du at fortsætte?"
            Else
                message = "Aftalerne vil blive placeret i fortiden, ønsker du at fortsætte?"
            End If

            If MessageBox.Show(message, "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
                Return False
            End If

        End If

        ' Objects(0) is the reference booking, so the list must not be empty here.
        Dim startTime As Date = CDate(Objects.Item(0).StartTime)
        Dim dayDiff As TimeSpan = NewDate.Subtract( _
                New DateTime(startTime.Year, startTime.Month, startTime.Day, _
                    NewDate.Hour, NewDate.Minute, NewDate.Second))

        ' Both sides of the subtraction use NewDate's time of day, so only the dates differ. A
        ' first booking at 09:00 and a NewDate at 13:30 two days later give Offset 2.
        Dim Offset As Integer = CInt(dayDiff.TotalDays)

        'Figure out the new hour offset
        Dim timediff As TimeSpan
        ' Stays 0 when useTime is False, so the time of day is kept. Otherwise it becomes the
        ' time-of-day difference on NewDate's day. In the example above, 13:30 minus 09:00 gives
        ' 270, and a 09:00–09:30 booking lands two days later at 13:30–14:00.
        Dim minuteDiff As Object = 0
        If useTime Then
            timediff = NewDate.Subtract( _
            New DateTime(NewDate.Year, NewDate.Month, NewDate.Day, _
                startTime.Hour, startTime.Minute, startTime.Second))
            minuteDiff = timediff.TotalMinutes
        End If

        ' Start and end are shifted by the same days and minutes, then adjusted for weekends
        ' separately.
        For Each b As BookingObject In Objects

            startTime = b.StartTime
            startTime = startTime.AddDays(Offset)

            startTime = startTime.AddMinutes(CDbl(minuteDiff))
            ' A time landing on a hidden Saturday moves one day forward. If that day is a hidden
            ' Sunday, the next check moves it once more, to Monday.
            If startTime.DayOfWeek = DayOfWeek.Saturday AndAlso Not Statics.LORVAFENConfiguration.ShowSaturday Then
                startTime = startTime.AddDays(1)
            End If
            If startTime.DayOfWeek = DayOfWeek.Sunday AndAlso Not Statics.LORVAFENConfiguration.ShowSunday Then
                startTime = startTime.AddDays(1)
            End If
            b.StartTime = startTime

            ' The end time gets the same day, minute and weekend adjustments as the start.
            startTime = b.EndTime
            startTime = startTime.AddDays(Offset)

            startTime = startTime.AddMinutes(CDbl(minuteDiff))
            If startTime.DayOfWeek = DayOfWeek.Saturday AndAlso Not Statics.LORVAFENConfiguration.ShowSaturday Then
                startTime = startTime.AddDays(1)
            End If
            If startTime.DayOfWeek = DayOfWeek.Sunday AndAlso Not Statics.LORVAFENConfiguration.ShowSunday Then
                startTime = startTime.AddDays(1)
            End If
            b.EndTime = startTime

        Next
        ' Reaching this point means every booking in Objects was shifted.
        Return True

    End Function
End Class
