' Handles pasting and moving of availability entries in the calendar by adjusting the copied
' objects' times, periods and validity ranges to a new position. ModifyObjectsForPaste consumes
' the minute-offset and "validFrom" paste values, mutates every object in Objects, and hands back
' any other keys untouched. The remaining overrides supply the key field, the Danish element
' labels and the availability data manager.
Imports System.Globalization
Imports PrireRel.General
Imports PrireRel.Calendar
Imports PrireRel.CybeTor.Modules.Treatment.Data.ListOfClinicalData
Imports PrireRel.Data

Public Class AvailabilityClipboard
    Inherits CalendarClipboard

    Protected Overrides Sub PostPaste()

    End Sub

    Protected Overrides Function KeyFields() As ArrayList
        ' Objects are identified by their indexId field alone.
        Return New ArrayList(New String() {"indexId"})
    End Function

    ''' <summary>
    ''' Returns the values this class did not apply, or Nothing when a move is rejected.
    ''' </summary>
    Protected Overrides Function ModifyObjectsForPaste(ByRef NewValues As Hashtable) As Hashtable
        Dim skippedValues As New Hashtable

        'Normal operation
        For Each key As String In NewValues.Keys
            Select Case key
                Case SpecialParams_MinuteOffset

                    ' A failed validation aborts the whole paste rather than only skipping this
                    ' key.
                    If Not ValidateMoveUpDown() Then
                        Return Nothing
                    End If

                    Dim minuteOffset As Integer = NewValues(SpecialParams_MinuteOffset)

                    For Each row As AvailabilityObject In Objects
                        'Add minutes
                        row.StartTime = row.StartTime.AddMinutes(minuteOffset)
                        row.EndTime = row.EndTime.AddMinutes(minuteOffset)
                    Next

                Case "validFrom"
                    'Only the hour and minute is updated when moving up and down, so lets 
                    'add the same value to all objects, and add corresponding value to ValidFrom + ValidTo
                    Dim clickedObject As AvailabilityObject

                    Dim validFrom As DateTime = NewValues(key)

                    ' The first object is the reference, so every row moves by that object's time
                    ' difference.
                    clickedObject = CType(Objects(0), AvailabilityObject)

                    Dim startTime As DateTime = clickedObject.StartTime

                    Dim newDate As New DateTime(startTime.Year, startTime.Month, startTime.Day, validFrom.Hour, validFrom.Minute, validFrom.Second)
                    ' Example: a reference start of 08:00 and a target of 10:30 give 150 minutes,
                    ' added to every row.
                    Dim diff As TimeSpan = newDate.Subtract(startTime) 'Time to move 

                    For Each row As AvailabilityObject In Objects
                        If row.Period <> PeriodEnum.Periodic AndAlso CType(NewValues(key), Date).Date >= row.ValidFrom.Date AndAlso CType(NewValues(key), Date).Date <= row.ValidTo.Date Then
                            ' An even week number under the four-day, Monday-start rule gives
                            ' Period1 and an odd one gives Period2.
                            If New GregorianCalendar().GetWeekOfYear(NewValues(key), System.Globalization.CalendarWeekRule.FirstFourDayWeek, System.DayOfWeek.Monday) Mod 2 = 0 Then
                                row.Period = PeriodEnum.Period1
                            Else
                                row.Period = PeriodEnum.Period2
                            End If
                        End If

                        ' A zero DayOfWeek is left alone, and other values are rebased so Sunday
                        ' becomes 1, Monday 2 and so on.
                        If row.DayOfWeek > 0 Then
                            row.DayOfWeek = validFrom.DayOfWeek() + 1
                        End If

                        'Move ValidFrom/ValidTo
                        If row.ValidFrom.Date = row.ValidTo.Date Then
                            row.ValidFrom = New DateTime(validFrom.Year, validFrom.Month, validFrom.Day, 0, 0, 0)
                            row.ValidTo = New DateTime(validFrom.Year, validFrom.Month, validFrom.Day, 23, 59, 59)

                        ElseIf Not (validFrom.Date >= row.ValidFrom AndAlso validFrom.Date <= row.ValidTo) Then

                            Dim diff_daterange As TimeSpan = row.ValidTo.Date.Subtract(row.ValidFrom.Date)

                            row.ValidFrom = New DateTime(validFrom.Year, validFrom.Month, validFrom.Day, 0, 0, 0)

                            ' The span in days is kept, so a range of 9 days moved to day D ends
                            ' on D+9 at 23:59:59.
                            Dim newValidTo As DateTime = validFrom.AddDays(diff_daterange.TotalDays)
                            row.ValidTo = New DateTime(newValidTo.Year, newValidTo.Month, newValidTo.Day, 23, 59, 59)
                       
                        End If

                        'Move StartTime
                        row.StartTime = row.StartTime.AddMinutes(diff.TotalMinutes)
                        row.EndTime = row.EndTime.AddMinutes(diff.TotalMinutes)
                    Next
                Case Else
                    ' Unhandled keys are passed back to the caller to apply.
                    skippedValues.Add(key, NewValues(key))
            End Select
        Next

        Return skippedValues
    End Function

    Public Overrides ReadOnly Property GetSingleElementText As Object
        Get
            Return "aftale"
        End Get
    End Property

    Public Overrides ReadOnly Property GetMultipleElementsText As Object
        Get
            Return "aftaler"
        End Get
    End Property

    Protected Overrides Function GetDataManager() As DataManager
        Return Data.DataManagerFactory.AvailabilityDataManager
    End Function

 
End Class
