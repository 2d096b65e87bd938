''' <summary>
''' Draws a day of a booking calendar, split into columns, with translucent availability strips and
''' text for each booking. CalendarViewBookingDay.UpdateDataObjects sends each booking to the
''' columns. In the non-Normal filter modes it also creates extra chair or dentist columns for ids
''' no existing column took, then sorts the columns by title. RemoveDataObjects and CheckColumns
''' remove empty columns in those modes and keep a selected column. CheckColumns also manages a
''' joker column that holds the view when nothing else remains. Each booking column draws its base
''' content first and then its CalendarViewAvailabilitySlot strips. Each CalendarViewBookingSlot
''' caches its start time, school, booking type colour and patient name in RecalcSlotInfo for
''' display.
''' </summary>
Public Class CalendarViewAvailabilitySlot
    Private Property Column As CalendarViewColumn
    Private _MinuteOnDay As Integer
    Private _TotalMinutes As Integer

    Public _X As Integer
    Public _Y As Integer
    Public _Width As Integer
    Public _Height As Integer
    Public _TypeColor As Drawing.Color
    Public _Color As Drawing.Color
    Public _TimeSlotObject As PrireRel.General.TimeSlotObject

    Public Sub New(ByRef TSO As PrireRel.General.TimeSlotObject, ByRef Column As CalendarViewColumn)
        _TimeSlotObject = TSO
        _Column = Column

        CalcPosFromObject(TSO)
    End Sub

    Private Sub CalcPosFromObject(Obj As PrireRel.General.TimeSlotObject)
        Dim d As DateTime = Obj.GetItemDateTime("startTime").Value

        _MinuteOnDay = d.Hour * 60 + d.Minute
        _TotalMinutes = Obj.GetItem("length")
        _Color = Statics.LORVAFENConfiguration.BookingAvailabilityBackgroundColor
    End Sub

    Public Function draw(g As Graphics)
        Dim font As Drawing.Font
        Dim brush As Drawing.Brush

        _Width = 10
        Dim minimumspace As Integer = _Width * 10 / 100
        If minimumspace > 10 Then minimumspace = 10


        font = Main.LORVAFENTools.ReturnFontThatWillFitInPixel(_Column.CCV.GetGraphics(), "", "00:00", _Column.CCV.MinuteInPixels * 5, Column.Width - minimumspace)
        _Width = g.MeasureString("00:00", font).Width
        font.Dispose()
        _X = Column.X + Column.Width - _Width

        _Y = ((_MinuteOnDay - _Column.CCV._StartHour * 60) * (Column.Height * 1.0 / _Column.CCV._MinutesOnDay)) + _Column.Y

        _Height = (_Column.CCV.MinuteInPixels * _TotalMinutes) + 1

        brush = Drawing.Brushes.Black
        font = New Drawing.Font("Arial", 7)

        brush = New Drawing.SolidBrush(Drawing.Color.FromArgb(40, _Color.R, _Color.G, _Color.B))

        g.FillRectangle(brush, New Drawing.Rectangle(_X, _Y, _Width, _Height))
        brush.Dispose()
        font.Dispose()

    End Function


End Class

Public Class CalendarViewBookingColumn
    Inherits CalendarViewColumn

    ''' <summary>
    ''' Holds one strip per TimeSlotObject passed to setAvailability. The list is cleared and
    ''' rebuilt on each call.
    ''' </summary>
    Public _AvailabilitySlots As New ArrayList ' of CalendarViewAvailabilitySlot
    Private _Availability As ArrayList ' of TimeSlotObject

    Public Overrides Function IncludeItem(DataObj As PrireRel.Data.DataObject) As Boolean
        ' The cast assumes every data object offered to this column is a BookingObject.
        Dim BO As Booking.DL.BookingObject = DataObj

        'Kun bookinger der er inden for tidsintervallet skal vises.
        If BO.Status < 200 OrElse BO.Status > 699 Then
            ' Only statuses from 200 to 699 inclusive pass. For example, 199 and 700 are rejected,
            ' while 200 and 699 are kept.
            Return False
        End If

        'eller hvis kalenderen går til 19.30, men arbejdsdagen slutter 17.00, 
        'hvilke bookinger en kl 18.00 bestillingen skal så vises inden for dette tidsinterval. ?????
        If BO.StartTime.Hour >= Statics.LORVAFENConfiguration.WorkDayEndHour Then
            ' Bookings starting at or after WorkDayEndHour are hidden. With an end hour of 17, a
            ' 16:59 booking shows and a 17:00 booking does not.
            Return False
        End If

        ' Only the calendar date is compared, so the booking's time of day does not matter here.
        If (BO.StartTime.Date.Equals(_Date.Date)) = False Then
            Return False
        End If
        Dim IncludeIt As Boolean = True
        ' Normal and Dentist modes both need the column's chair in the booking's ChairIds. Chair
        ' mode needs the column's dentist among OtherDentistIds. Any other mode keeps IncludeIt
        ' True.
        Select Case CCV.FilterMode
            Case ControlCalendarView.FilterModeOptions.Normal
                If BO.ChairIds.Contains(Chair.ChairId) = False Then IncludeIt = False
            Case ControlCalendarView.FilterModeOptions.Chair
                If BO.OtherDentistIds.Contains(Dentist.DentistId) = False Then IncludeIt = False
            Case ControlCalendarView.FilterModeOptions.Dentist
                If BO.ChairIds.Contains(Chair.ChairId) = False Then IncludeIt = False
        End Select
        Return IncludeIt
    End Function

    Public Overrides Function AllocSlot(DataObj As PrireRel.Data.DataObject, CVC As CalendarViewColumn) As CalendarViewDataSlot
        ' Every data object this column accepts is wrapped in a booking slot owned by the given
        ' column.
        Return New PrireRel.CybeTor.CalendarViewBookingSlot(DataObj, CVC)
    End Function

    Public Sub New(ByRef CCV As ControlCalendarView)
        MyBase.New(CCV)
    End Sub

    Public Sub DrawAvailability()

        ' Nothing is drawn until ShowAvailability is on and both _Availability and _Slots have
        ' been set.
        If CCV.ShowAvailability = True Then
            Dim g As Graphics = _CCV.GetGraphics
            If IsNothing(_Availability) = False AndAlso IsNothing(_Slots) = False Then
                For Each SLOT As CalendarViewAvailabilitySlot In _AvailabilitySlots
                    SLOT.draw(CCV.GetGraphics)
                Next
            End If
        End If
    End Sub

    Public Overrides Sub Draw()

        ' Availability is drawn after the base draw, so the translucent strips lie over what the
        ' base class paints.
        MyBase.Draw()

        DrawAvailability()
    End Sub

    Public Sub setAvailability(AvailabilityTimeSlots As ArrayList)

        ' Passing Nothing leaves the earlier availability and strips untouched.
        If IsNothing(AvailabilityTimeSlots) = False Then
            _Availability = AvailabilityTimeSlots
            Dim ATS As PrireRel.General.TimeSlotObject
            Dim AVS As CalendarViewAvailabilitySlot
            ' Clearing first keeps repeated calls from piling up duplicate strips.
            _AvailabilitySlots.Clear()
            For Each ATS In AvailabilityTimeSlots
                ' Each strip fixes its start minute and length from the time slot at this point.
                AVS = New CalendarViewAvailabilitySlot(ATS, Me)
                _AvailabilitySlots.Add(AVS)
            Next
        End If

    End Sub
End Class

Public Class CalendarViewBookingDay
    Inherits CalendarViewDay

    ''' <summary>
    ''' The mode decides how a booking reaches columns. After all objects are handled, every column,
    ''' new ones included, recomputes its visible slots, and the list is re-sorted only if a column
    ''' was added.
    ''' </summary>
    Public Overrides Sub UpdateDataObjects(Objects As PrireRel.Data.DataObject())
        Dim BookingObj As Booking.DL.BookingObject
        Dim Column As CalendarViewColumn
        Dim columnAdded As Boolean = False
        For Each DataObj As PrireRel.Data.DataObject In Objects
            BookingObj = DataObj
            Select Case CCV.FilterMode
                Case ControlCalendarView.FilterModeOptions.Normal
                    ' in normal mode, we can just update the bookings to the column
                    For Each Column In Columns
                        ' Joker columns never receive bookings here.
                        If Column.Type <> CalendarViewColumn.Types.Joker Then
                            Column.UpdateDataObject(BookingObj)
                        End If
                    Next
                Case ControlCalendarView.FilterModeOptions.Dentist
                    ' the booking object has a list of chairs, 
                    ' which is an array of chairids, we will add the patient to all those chairs

                    Dim chairRemainList As List(Of Integer) = BookingObj.ChairIds.GetRange(0, BookingObj.ChairIds.Count)

                    For Each Column In Columns
                        If Column.Type <> CalendarViewColumn.Types.Joker Then
                            If Column.UpdateDataObject(BookingObj) Then
                                ' List.Remove drops only the first match. For example, with
                                ' ChairIds {3, 5}, a chair 3 column accepts the booking and
                                ' crosses off 3, leaving {5}, which gets a new column below.
                                chairRemainList.Remove(Column.ChairId)
                            End If
                        End If
                    Next
                    ' any remaining chairIds in the chairRemainList should result in an extra chair being added if it exists '
                    'but it has to be added at the end of all columns in the desired mode.
                    If chairRemainList.Count > 0 Then
                        For Each remainChairId As String In chairRemainList
                            ' Each leftover chair id is looked up in the parent control's chair
                            ' collection.
                            Dim chair As PrireRel.General.ChairObject = CCV.ParentControl.Chairs.GetDataObjectByKey(remainChairId)
                            If IsNothing(chair) = False Then
                                ' A new chair column is paired with the dentist currently selected
                                ' in ComboBoxDentists.
                                Column = CCV.CreateColumn(_Date, CCV.ParentControl.ComboBoxDentists.SelectedItem, chair, CalendarViewColumn.Types.Chair)
                                ' The new column is kept only if UpdateDataObject returns True for
                                ' this booking.
                                If Column.UpdateDataObject(BookingObj) Then
                                    Columns.Add(Column)
                                    columnAdded = True
                                End If
                            Else
                                ' One message box appears for each unknown chair id on each
                                ' booking.
                                MsgBox("Der var en aftale på en stol der ikke eksistere i systemet.")
                            End If
                        Next
                    End If
                Case ControlCalendarView.FilterModeOptions.Chair
                    ' Chair mode mirrors the Dentist case, using OtherDentistIds and the chair
                    ' selected in ComboBoxChairs.
                    Dim dentistRemainList As List(Of Integer) = BookingObj.OtherDentistIds.GetRange(0, BookingObj.OtherDentistIds.Count)

                    For Each Column In Columns
                        If Column.Type <> CalendarViewColumn.Types.Joker Then
                            If Column.UpdateDataObject(BookingObj) Then
                                dentistRemainList.Remove(Column.DentistId)
                            End If
                        End If
                    Next
                    ' any remaining dentistIds in the dentistRemainList should result in an extra dentist being added if it exists '
                    'but it has to be added at the end of all columns in the desired mode.
                    If dentistRemainList.Count > 0 Then
                        For Each remainDentistId As String In dentistRemainList
                            Dim dentist As PrireRel.CybeTor.Dentist.DL.DentistObject = CCV.ParentControl.Dentists.GetDataObjectByKey(remainDentistId.ToString)
                            If IsNothing(dentist) = False Then
                                Column = CCV.CreateColumn(_Date, dentist, CCV.ParentControl.ComboBoxChairs.SelectedItem, CalendarViewColumn.Types.Dentist)
                                If Column.UpdateDataObject(BookingObj) Then
                                    Columns.Add(Column)
                                    columnAdded = True
                                End If
                            Else
                                MsgBox("Der var en aftale med en behandler der ikke eksistere i systemet.")
                            End If
                        Next
                    End If
            End Select
        Next
        ' This runs once after all objects are processed, not once per booking.
        For Each Column In Columns
            Column.DetermineVisibleSlots()
        Next
        If columnAdded Then
            ' add or update column order
            Columns.Sort(AddressOf CalendarViewColumn.CompareColumnsByTitle)
        End If
    End Sub

    Public Overrides Sub RemoveDataObjects(Objects As PrireRel.Data.DataObject())
        ' remove objects that does not belong 

        Dim BookingObj As PrireRel.Data.DataObject
        Dim bookingColumn As CalendarViewBookingColumn
        ' Going backwards lets columns be removed inside the loop without skipping the next index.
        For i As Int32 = Columns.Count - 1 To 0 Step -1
            ' This assumes every column in the day is a CalendarViewBookingColumn.
            bookingColumn = Columns.Item(i)
            For Each BookingObj In Objects
                bookingColumn.RemoveDataObject(BookingObj)
            Next
            ' if the filter mode is not normal and there are no bookings in the column, we should remove it
            If (Not CCV.FilterMode = ControlCalendarView.FilterModeOptions.Normal) Then
                'remove column if no slots exists
                If bookingColumn._Slots.Count = 0 AndAlso bookingColumn._AvailabilitySlots.Count = 0 Then
                    ' If the selected column is removed, the first remaining column becomes
                    ' selected. When none remain, SelectedColumn is left as it was.
                    If bookingColumn Is CCV.SelectedColumn Then
                        Columns.Remove(bookingColumn)
                        If Columns.Count <> 0 Then
                            CCV.SelectedColumn = Columns.Item(0)
                        End If
                    Else
                        Columns.Remove(bookingColumn)
                    End If
                End If
            End If

        Next

    End Sub

    ' Log4net instance is used for logging
    Private ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Runs only in non-Normal modes, in three steps. First, empty non-joker columns are removed.
    ''' Next, the joker column goes if other columns exist. Finally, a new joker is added if no
    ''' column remains.
    ''' </summary>
    Public Sub CheckColumns()
        If Not CCV.FilterMode = ControlCalendarView.FilterModeOptions.Normal Then
            For i As Int32 = Columns.Count - 1 To 0 Step -1
                Dim bookinColumn As CalendarViewBookingColumn = Columns(i)
                ' Joker columns are skipped here and are handled separately below.
                If Not bookinColumn.Type = CalendarViewColumn.Types.Joker AndAlso bookinColumn._Slots.Count = 0 AndAlso bookinColumn._AvailabilitySlots.Count = 0 Then
                    If CCV.SelectedColumn Is bookinColumn Then
                        Columns.Remove(bookinColumn)
                        If Columns.Count <> 0 Then
                            CCV.SelectedColumn = Columns.Item(0)
                        End If
                    Else
                        Columns.Remove(bookinColumn)
                    End If
                    ' The debug line reads the removed column's Dentist and Chair names.
                    Log.Debug("### COLUMN REMOVED ### " & bookinColumn._Date & " " & bookinColumn.Dentist.Name & " " & bookinColumn.Chair.Name)
                End If
            Next

            Dim jokercolumn As CalendarViewColumn = GetJokerColumn()
            ' With a joker plus two chair columns, the joker is removed and two columns remain. A
            ' lone joker stays.
            If Not jokercolumn Is Nothing AndAlso Columns.Count <> 1 Then   'Never remove the last column, as we need one column on screen
                If jokercolumn Is CCV.SelectedColumn Then
                    Columns.Remove(jokercolumn)
                    CCV.SelectedColumn = Columns.Item(0)
                Else
                    Columns.Remove(jokercolumn)
                End If
            End If

            ' If every column was removed, a joker is created for the selected chair in Chair mode
            ' or the selected dentist in Dentist mode.
            If Not CCV.FilterMode = ControlCalendarView.FilterModeOptions.Normal AndAlso Columns.Count = 0 Then
                ' add a joker column if we the column count is zero
                Dim column As CalendarViewColumn
                Select Case CCV.FilterMode
                    Case ControlCalendarView.FilterModeOptions.Chair
                        column = CCV.CreateColumn(_Date, Nothing, CCV.ParentControl.ComboBoxChairs.SelectedItem, CalendarViewColumn.Types.Joker)
                    Case ControlCalendarView.FilterModeOptions.Dentist
                        column = CCV.CreateColumn(_Date, CCV.ParentControl.ComboBoxDentists.SelectedItem, Nothing, CalendarViewColumn.Types.Joker)
                End Select
                Columns.Add(column)
                ' The new joker is the only column, so it becomes the selected one.
                CCV.SelectedColumn = Columns(0)
            End If

        End If
    End Sub

    Public Sub New(ByRef CCV As ControlCalendarView)
        MyBase.New(CCV)
    End Sub
End Class

Public Class CalendarViewBookingSlot
    Inherits CalendarViewDataSlot

    Public Sub New(ByRef D As PrireRel.Data.DataObject, ByRef Column As CalendarViewColumn)
        MyBase.New(D, Column)
        ' Data is set again right after the base constructor, so getBooking below reads this
        ' object.
        Me.Data = D
        ' _StartTime is set here and in setBooking. WriteDetails prints this value, while the StartTime
        ' property reads the booking on each call.
        If getBooking IsNot Nothing Then
            _StartTime = getBooking.StartTime
        End If
    End Sub

    ''' <summary>
    ''' These cached fields are filled only by RecalcSlotInfo and read by Title and WriteDetails.
    ''' </summary>
    Private _PatientName As String
    Private _BookingType As String
    Private _SchoolName As String
    Private _SchoolClass As String


    Public Overrides ReadOnly Property EndTime() As DateTime
        Get
            ' EndTime and StartTime read the booking on every call, unlike the cached _StartTime.
            Dim dob As Booking.DL.BookingObject = Me.[Data]
            EndTime = dob.EndTime
            Return EndTime
        End Get
    End Property

    Public Overrides ReadOnly Property StartTime() As DateTime
        Get
            Dim dob As Booking.DL.BookingObject = Me.[Data]
            StartTime = dob.StartTime
            Return StartTime
        End Get

    End Property
    Protected Overrides ReadOnly Property ToolTipString As String
        Get
            Dim tip As String
            ' tip starts as Nothing. Concatenation treats that as empty, so with no patient name
            ' the tip is just " - " plus the booking text.
            If getBooking.PatientName IsNot Nothing Then
                tip += getBooking.PatientName
            End If

            tip += " - " & getBooking.BookingText
            Return tip
        End Get
    End Property
    Protected Overrides ReadOnly Property Title As String
        Get
            ' This returns the cached name, so it is empty until RecalcSlotInfo has run.
            Return _PatientName
        End Get
    End Property
    Protected Overrides ReadOnly Property Warnings As String
        Get
            Dim AlarmStrg As String
            Dim haveWarnings As Boolean = False
            Dim haveNotes As Boolean = False

            ' Notes made only of whitespace count as no notes.
            If getBooking.Notes IsNot Nothing AndAlso getBooking.Notes.Trim <> "" Then haveNotes = True
            If (getBooking.Warnings <> "") Then haveWarnings = True

            ' We have both notes and warnings
            If haveNotes And haveWarnings Then
                AlarmStrg = "*"
                ' We have notes, but no warnings
            ElseIf haveNotes Then
                AlarmStrg = "N "
                ' We have warnings, but no notes
            ElseIf haveWarnings Then
                AlarmStrg = "A "
            Else
                AlarmStrg = ""
            End If
            Return AlarmStrg
        End Get
    End Property

    Public Overrides Sub WriteDetails()

        Dim write As String
        ' Uses the cached _StartTime, so a change to the booking shows up only after setBooking.
        write = _StartTime.ToString("HH:mm")
        If getBooking.PatientName IsNot Nothing Then
            write += " " & getBooking.PatientName.ToString
        End If
        ' The school bracket is always written, even when class and school are both empty.
        write += " [" & _SchoolClass & " " & _SchoolName & "]"
        If getBooking.BookingText <> "" Then
            write += " (" & getBooking.BookingText & ")"
        End If

        ' If the status text cannot be looked up, the error is swallowed and the line is shown
        ' without a status.
        Try
            write += " status:" & Column.CCV.BookingStatus.GetItemText(getBooking.Status.ToString)
        Catch ex As Exception

        End Try

        ' The details go to the application status bar, not to the slot itself.
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(write, False)
    End Sub

    Public Sub setBooking(ByRef Booking As Booking.DL.BookingObject)
        Me.Data = Booking
        If getBooking IsNot Nothing Then
            _StartTime = getBooking.StartTime
        End If
        ' Recalculating right after the swap keeps the cached title, school and colour in step
        ' with the new booking.
        RecalcSlotInfo()
    End Sub

    Public Function getBooking() As Booking.DL.BookingObject
        ' The cast of Data is returned by assigning to the function name.
        getBooking = Me.[Data]
    End Function

    Public Overrides Sub RecalcSlotInfo()

        ' Base slot info is recalculated first, then the school, the booking type colour and the
        ' patient name.
        MyBase.RecalcSlotInfo()

        _BookingType = "-"
        Dim School As PrireRel.General.InstitutionObject
        Dim InstitutionId As String
        InstitutionId = ""
        Dim BO As Booking.DL.BookingObject
        BO = Me.Data
        If BO IsNot Nothing Then
            If BO.InstitutionId.HasValue Then
                InstitutionId = BO.InstitutionId.ToString
            End If
        End If
        ' An InstitutionId of "0" or empty means no school. In that case _SchoolName and
        ' _SchoolClass stay empty.
        _SchoolName = ""
        _SchoolClass = ""
        ' A school is looked up first in the parent control's institutions and then through the
        ' data manager if it is not found there.
        If Not (InstitutionId = "0" Or InstitutionId = "") Then
            School = Column.CCV.ParentControl.Institutions.GetDataObjectByKey(InstitutionId)
            If IsNothing(School) Then
                School = PrireRel.CybeTor.Data.DataManagerFactory.InstitutionDataManager.GetObjectByID(InstitutionId)
            End If

            _SchoolName = ""
            If IsNothing(School) = False Then
                If IsNothing(School.Name) = False Then
                    _SchoolName = School.Name
                End If
            End If

            ' The school class is read only when an institution id is present.
            If IsNothing(DirectCast(Me.Data, Booking.DL.BookingObject).schoolClass) = False Then
                _SchoolClass = DirectCast(Me.Data, Booking.DL.BookingObject).schoolClass.ToString()
            End If

        End If
        Dim BTO As PrireRel.General.BookingTypeObject
        Dim BookingTypeId As String
        BookingTypeId = DirectCast(Me.Data, Booking.DL.BookingObject).BookingTypeId.ToString
        ' The booking type comes from the parent control's cache if present, otherwise from the
        ' data manager.
        If Not Column.CCV.ParentControl.BookingTypes.ContainsDataObjectWithKey(BookingTypeId) Then

            BTO = PrireRel.CybeTor.Data.DataManagerFactory.BookingTypeDataManager.GetObjectByID(BookingTypeId)
        Else
            BTO = Column.CCV.ParentControl.BookingTypes.GetDataObjectByKey(BookingTypeId)
        End If

        If BTO IsNot Nothing Then
            Dim ColConv As New ColorConverter
            ' The type's Color is expected as hex digits. It is prefixed with "&H" so
            ' ColorConverter parses it as a number.
            SidebarColor = DirectCast(ColConv.ConvertFromString("&H" & BTO.Color), Drawing.Color)
            _BookingType = BTO.Description
        Else
            ' Green is the sidebar colour when no booking type is found.
            SidebarColor = Color.Green
        End If
        ' The name is shown only when PatientId has a value. Otherwise "-" is shown, even if
        ' PatientName is set.
        If getBooking.PatientId.HasValue Then
            _PatientName = getBooking.PatientName
        Else
            _PatientName = "-"
        End If

    End Sub

End Class
