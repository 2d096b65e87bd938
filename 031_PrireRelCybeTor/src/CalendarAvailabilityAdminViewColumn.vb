' Forms one calendar column that chooses which availability records belong to its date and its
' chair or dentist, and creates admin slots for them. The column also keeps a second set of
' availability time slots, loaded through setAvailability and drawn on top of the base drawing
' when the view shows availability.
Imports PrireRel.Data
Imports PrireRel.General
Imports PrireRel.Calendar
Imports PrireRel.CybeTor.Calendar.DL
Imports PrireRel.CybeTor.Calendar
Imports PrireRel.CybeTor.TimeSlots.DL
Imports PrireRel.CybeTor.TimeSlots

Public Class CalendarAvailabilityAdminViewColumn : Inherits CalendarViewColumn


    Private _Availability() As TimeSlotObject
    ''' <summary>
    ''' Rebuilt from the time slots each time setAvailability gets a non-Nothing array.
    ''' </summary>
    Public _AvailabilitySlots As New ArrayList ' of CalendarViewAvailabilitySlot

    Public Overrides Function IncludeItem(ByVal DataObj As DataObject) As Boolean
        Dim Av As AvailabilityObject

        Av = CType(DataObj, AvailabilityObject)

        ' Only the date parts of the validity range are compared, so records valid on the column's
        ' day count for the whole day.
        If _Date < Av.ValidFrom.Date Then
            Return False
        ElseIf _Date > Av.ValidTo.Date Then
            Return False
        Else
            ' Normal and Dentist modes match on chair; Chair mode matches on dentist.
            Select Case CCV.FilterMode
                Case ControlCalendarView.FilterModeOptions.Normal
                    If Av.ChairId <> Chair.ChairId Then Return False
                Case ControlCalendarView.FilterModeOptions.Chair
                    If Av.DentistId <> CType(Me.Dentist, DentistObject).DentistId Then Return False
                Case ControlCalendarView.FilterModeOptions.Dentist
                    If Av.ChairId <> Chair.ChairId Then Return False
            End Select

            ' A DayOfWeek of 0 matches any day; otherwise .NET's Sunday=0 is shifted by one, so
            ' Monday (1) must equal 2.
            If (Av.DayOfWeek <> 0) AndAlso (_Date.DayOfWeek + 1 <> Av.DayOfWeek) Then
                ' A Period of 0 or 3 matches every week; otherwise week number mod 2 plus 1 must
                ' match, e.g. week 7 gives 2 and week 8 gives 1.
                Return False
            ElseIf ((Av.Period <> 0) AndAlso (Av.Period <> 3)) AndAlso ((New Globalization.GregorianCalendar).GetWeekOfYear(_Date, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday) Mod 2) + 1 <> Av.Period Then
                Return False

            ElseIf Av.StartTime.Hour >= Statics.LORVAFENConfiguration.WorkDayEndHour Then
                Return False

            Else
                Return True
            End If

        End If
    End Function

    Public Overrides Function AllocSlot(ByVal DObj As DataObject, ByVal CVC As CalendarViewColumn) As CalendarViewDataSlot
        Return New CalendarViewAvailabilityAdminSlot(DObj, CVC)
    End Function


    Public Sub New(ByVal CCV As ControlCalendarView)
        MyBase.New(CCV)
    End Sub

    Public Overrides Sub Draw()
        MyBase.Draw()
        DrawAvailability()
    End Sub

    Public Sub DrawAvailability()
        If CCV.ShowAvailability Then
            _CCV.GetGraphics()
            ' Availability is drawn only after setAvailability has run and the base column has
            ' slots.
            If (_Availability IsNot Nothing) AndAlso (_Slots IsNot Nothing) Then
                For Each Slot As CalendarViewAvailabilitySlot In _AvailabilitySlots
                    Dim g2 = CCV.GetGraphics()
                    Slot.draw(g2)
                Next
            End If
        End If
    End Sub

    Public Sub setAvailability(ByVal AvailabilityTimeSlots() As TimeSlotObject)
        Dim Slot As CalendarViewAvailabilitySlot

        ' Nothing leaves the earlier availability and its slots as they were.
        If AvailabilityTimeSlots Is Nothing Then Exit Sub

        _Availability = AvailabilityTimeSlots

        _AvailabilitySlots.Clear()

        For Each TS As TimeSlotObject In AvailabilityTimeSlots
            Slot = New CalendarViewAvailabilitySlot(TS, Me)
            _AvailabilitySlots.Add(Slot)
        Next
    End Sub

End Class
