' Sorts bookings by how the patient should be told, hands every booking to the notification
' manager for scheduling, prints those marked for a letter, and records each told patient as a
' completed notification before launching a UI process with all notification records. The instance
' entry points wrap a single booking or forward a sequence to the shared SendNotifications, which
' drives PrintBookings and CreateAndShowNotifications in that order. PrintBookings groups bookings
' by the print template that a keyword maps to each booking status. FindPatient opens a patient
' search dialog and returns the chosen patient.
Imports PrireRel.CybeTor.UI.Framework
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Patient.UI
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.General
Imports PrireRel.CybeTor.Users.UI
Imports PrireRel.CybeTor.Data
Imports BookingObject = PrireRel.CybeTor.Booking.DL.BookingObject

Public Class BookingHelperVB
    Implements Framework.IBookingHelperVB

    ''' <summary>
    ''' Together with the CPR minimum below, this decides whether FindPatient's dialog searches as
    ''' soon as it opens.
    ''' </summary>
    Private Const MIN_CHARS_IN_NAME_BEFORE_SEARCH As Integer = 3
    Private Const MIN_CHARS_IN_CPR_BEFORE_SEARCH As Integer = 6

    Public Sub SendNotifications(Booking As BookingObject) Implements IBookingHelperVB.SendNotifications
        ' A one-element list makes this resolve to the shared sequence overload, so single and
        ' multiple bookings follow the same path.
        SendNotifications(New List(Of BookingObject) From {Booking})
    End Sub

    Public Sub SendMultipleNotifications(Bookings As IEnumerable(Of BookingObject))
        SendNotifications(Bookings)
    End Sub

    ''' <summary>
    ''' Explicit interface member for the sequence form; it forwards through
    ''' SendMultipleNotifications to the shared SendNotifications.
    ''' </summary>
    Private Sub IBookingHelperVB_SendNotifications(Bookings As IEnumerable(Of BookingObject)) Implements IBookingHelperVB.SendNotifications
        Me.SendMultipleNotifications(Bookings)
    End Sub

    Public Shared Sub SendNotifications(Bookings As IEnumerable(Of BookingObject))
        ' Check notification method
        ' if prints, verbals and combination should be printed
        ' everything should be verbal altered 
        Dim bookingsToBePrinted As New List(Of BookingObject)
        Dim bookingsVerbalMessage As New List(Of BookingObject)
        For Each booking As BookingObject In Bookings
            ' NotificationMedia acts as a bit field: bit 2 sends a letter, 0 means verbal, and no
            ' value is treated as verbal. A value such as 1 goes to neither list, e.g. 1 And 2 = 0
            ' but 1 <> 0, while 3 And 2 = 2 goes to printing.
            If booking.NotificationMedia.HasValue Then
                If (booking.NotificationMedia.Value And 2) <> 0 Then 'Send letter
                    bookingsToBePrinted.Add(booking)
                ElseIf booking.NotificationMedia.Value = 0 Then 'Send verbal
                    bookingsVerbalMessage.Add(booking)
                End If
            Else 'Else nothing selected - or old format - send verbal
                bookingsVerbalMessage.Add(booking)
            End If
        Next
        ' Send the info on for UIP for scheduling
        Dim scheduleNotifications As List(Of BookingNotificationObject) = CType(DataManagerFactory.BookingNotificationDataManager, BookingNotificationManager).ScheduleNotifications(Bookings)
        If scheduleNotifications Is Nothing Then
            scheduleNotifications = New List(Of BookingNotificationObject)
        End If

        If bookingsToBePrinted.Count > 0 Then
            PrintBookings(bookingsToBePrinted, True)
        End If

        ' Printed bookings are added to the verbal list so that they also get a notification
        ' record, typed as a letter in CreateAndShowNotifications.
        bookingsVerbalMessage.AddRange(bookingsToBePrinted)
        CreateAndShowNotifications(bookingsVerbalMessage, scheduleNotifications)
    End Sub

    ''' <summary>
    ''' Public entry point for callers that have no scheduled notifications; it starts from an empty
    ''' list.
    ''' </summary>
    Public Shared Sub CreateAndShowNotifications(VerbalMessage As IEnumerable(Of BookingObject))
        Dim scheduleNotifications As New List(Of BookingNotificationObject)
        CreateAndShowNotifications(VerbalMessage, scheduleNotifications)
    End Sub

    Private Shared Sub CreateAndShowNotifications(VerbalMessage As IEnumerable(Of BookingObject), ScheduleNotifications As List(Of BookingNotificationObject))
        For Each booking As BookingObject In VerbalMessage
            ' Bookings without a patient are skipped, because the record's EntityId needs the
            ' patient id.
            If booking.PatientId.HasValue Then
                Dim notification As New BookingNotificationObject
                notification.BookingId = booking.BookingId
                notification.BookingStatus = booking.Status
                If booking.NotificationMedia.HasValue Then
                    If (booking.NotificationMedia.Value And 2) <> 0 Then 'Send letter
                        notification.BookingNotificationType = 1
                        notification.Message = "Besked udsendt pr brev"
                    Else 'Send verbal
                        notification.BookingNotificationType = 0
                        notification.Message = "Besked givet mundtligt"
                    End If
                Else 'Old way to send message - backward compatibility
                    notification.BookingNotificationType = 0
                    notification.Message = "Besked givet mundtligt"
                End If
                notification.CreatedBy = PrireRel.Framework.Statics.TMCUser.UserId
                ' Each record is stored as already done: all times are now and no retries are
                ' left.
                notification.Status = 1 'the verbal message or letter has already been given/"sent"
                notification.FromAddress = String.Empty
                notification.ToAddress = booking.PatientName
                notification.CreatedDateTime = DateTime.Now
                notification.IgnoreAfter = DateTime.Now
                notification.ScheduleDateTime = DateTime.Now
                notification.CompletedDateTime = DateTime.Now
                notification.EntityId = booking.PatientId.Value
                notification.RetriesLeft = 0

                ' The created record returned by the manager is added, not the local object, so
                ' the UI process receives what was saved.
                Dim saved As BookingNotificationObject = CType(CType(DataManagerFactory.BookingNotificationDataManager, BookingNotificationManager).Create(notification), BookingNotificationObject)
                ScheduleNotifications.Add(saved)
            End If
        Next

        ' The scheduled and newly created records are passed together as one array to the UI
        ' process "M214".
        Dim args As New FunctionArguments
        args.Add("bookingNotificationObjects", ScheduleNotifications.ToArray)
        Dim l As New LaunchFunctionEventAgrs("M214", args)
        Framework.Statics.UIPLinker.LaunchUIP(l)
    End Sub

    Public Shared Sub PrintBookings(Bookings As ArrayList, AsCards As Boolean)
        ' Convert to new bookings
        Dim bookingList As New List(Of BookingObject)
        ' Converts each element of the untyped list to the typed booking so the list overload can
        ' do the grouping.
        For Each i As General.BookingObject In Bookings
            bookingList.Add(CType(i, BookingObject))
        Next
        PrintBookings(bookingList, AsCards)

    End Sub
    Public Shared Sub PrintBookings(Bookings As List(Of BookingObject), AsCards As Boolean)

        Dim t_List As New ArrayList
        Dim t_HashTable As Hashtable
        Dim t_Keyword As General.Keyword
        Dim t_UseOSPrinterPreview As Boolean
        Dim t_ItemValue As String
        Dim t_Booking As BookingObject
        Dim t_PrintManager As PrintManager
        Dim t_BookingPrintGenerator As BookingDataPrintGenerator

        ' An empty list returns before the keyword and printer are set up.
        If Bookings.Count = 0 Then Return

        t_HashTable = New Hashtable()
        ' Cards and lists use different keywords for mapping a status to its template name.
        If AsCards Then
            t_Keyword = CType(Data.DataManagerFactory.KeywordDataManager, General.KeywordManager).GetKeyword("bookingPrintingTemplateCard")
        Else
            t_Keyword = CType(Data.DataManagerFactory.KeywordDataManager, General.KeywordManager).GetKeyword("bookingPrintingTemplateList")
        End If

        For Each t_Booking In Bookings
            With t_Keyword
                ' Looks up the template by the status text and falls back to the "Default" item; a
                ' booking with neither is not printed. Example: statuses 1, 1, 2 where "1" maps to
                ' A and "2" is absent with Default B give groups A with two bookings and B with
                ' one, so PrintData runs twice.
                t_ItemValue = .GetItemValue(t_Booking.Status.ToString())

                If t_ItemValue = "" Then
                    t_ItemValue = t_Keyword.GetItemValue("Default")
                End If

                If t_ItemValue <> "" Then
                    If t_HashTable.ContainsKey(t_ItemValue) Then
                        t_List = DirectCast(t_HashTable.Item(t_ItemValue), ArrayList)
                        t_List.Add(t_Booking)
                    Else
                        t_List = New ArrayList()
                        t_List.Add(t_Booking)
                        t_HashTable.Add(t_ItemValue, t_List)
                    End If
                End If


            End With
        Next


        ' Whether the OS printer preview is used depends on a separate configuration setting for
        ' cards and for lists.
        If AsCards Then
            t_UseOSPrinterPreview = Statics.LORVAFENConfiguration.PrinterPreviewCards
        Else
            t_UseOSPrinterPreview = Statics.LORVAFENConfiguration.PrinterPreviewLists
        End If
        t_PrintManager = New PrintManager()

        t_BookingPrintGenerator = New BookingDataPrintGenerator()

        ' Hashtable key order is not insertion order, so groups can print in any order; one
        ' PrintManager and one generator serve every group.
        For Each t_ItemValue In t_HashTable.Keys
            t_PrintManager.PrintData(DirectCast(t_HashTable.Item(t_ItemValue), ArrayList), t_BookingPrintGenerator, t_ItemValue, AsCards, t_UseOSPrinterPreview)
        Next

    End Sub

    Public Function FindPatient(Name As String, Cpr As String, owner As IWin32Window) As PatientObject
        Dim searchOnOpen As Boolean

        ' The search starts on open unless both inputs are short, e.g. name "Jo" (2 chars) with
        ' CPR "12345" (5) does not search, but name "Jon" does.
        If Name.Length < MIN_CHARS_IN_NAME_BEFORE_SEARCH And Cpr.Length < MIN_CHARS_IN_CPR_BEFORE_SEARCH Then
            searchOnOpen = False
        Else
            searchOnOpen = True
        End If

        Using frmFind As New FormFindPatients(PrireRel.CybeTor.Patient.UI.ctrlFindPatients.Modes.SelectSingleAndClose, Name, Cpr, searchOnOpen)
            frmFind.ShowDialog(owner)
            ' Any result other than OK, such as closing the dialog, returns Nothing.
            If frmFind.DialogResult = Windows.Forms.DialogResult.OK Then
                Return frmFind.SelectedPatientObject
            Else
                Return Nothing
            End If
        End Using

    End Function

End Class
