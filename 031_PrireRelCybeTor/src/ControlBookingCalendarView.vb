' Shows bookings in the shared calendar view and supplies the booking-specific parts the base view
' asks for: the data manager, the clipboard, the column and day types, the load filters and the
' per-day column layout. FillDaysWithColumns builds each day's columns from the current filter
' mode, and GetDataFilterList chooses which bookings are loaded into them. Context-menu items and
' paste dialogs act on the focused and selected slots, launching the booking editor, changing
' status, printing, deleting with undo, or pasting from the clipboard. Init must run before the
' menu or detail format is used, because it loads the booking-type list and the status keyword
' they read.
Option Explicit On

Imports PrireRel.Data
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.Globalization
Imports PrireRel.Json
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Calendar
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.CybeTor.Data
Imports System.Collections.Generic

''' <summary>
''' Summary description for ControlBookingCalendarView.
''' </summary>
Public Class ControlBookingCalendarView
    Inherits ControlCalendarView

    ''' <summary>
    ''' Logger for this type; it records errors from filter building and debug timing from column
    ''' filling.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Together with the maximum, bounds the "status" field filter in GetDataFilterList, so
    ''' bookings with a status outside 200 to 699 are not loaded into the view.
    ''' </summary>
    Public Const MIN_SHOWN_BOOKING_STATUS As Integer = 200
    Public Const MAX_SHOWN_BOOKING_STATUS As Integer = 699

    ''' <summary>
    ''' Keys of the FunctionArguments passed to the launched booking UI; "startTime" also serves as
    ''' the field name of the date-range filter.
    ''' </summary>
    Const CONST_ARG_CHAIRID As String = "chairId"
    Const CONST_ARG_DENTISTID As String = "dentistId"
    Const CONST_ARG_CLINIC As String = "clinicObject"
    Const CONST_ARG_DATE As String = "date"
    Const CONST_ARG_STARTTIME As String = "startTime"
    Const CONST_ARG_DURATION As String = "duration"
    Const CONST_ARG_BOOKINGOBJECT As String = "bookingObject"

    ''' <summary>
    ''' Caches all the booking references that this view might need.
    ''' </summary>
    Public _BookingTypes As DataList

    Private viewFormat As ListViewFormat = Nothing

    ''' <summary>
    ''' Booking status keyword loaded in Init; its items build the status submenu and map a clicked
    ''' item's text back to a numeric status. It is Nothing until Init has run.
    ''' </summary>
    Private BookingStatus As General.Keyword
    
#Region " Componentes generador por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Designer component container, disposed only when Dispose is called with disposing True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' Singular element word, inserted into the delete confirmation when exactly one slot is
    ''' selected.
    ''' </summary>
    Public Overrides ReadOnly Property GetSingleElementText() As String
        Get
            Return "aftale"
        End Get
    End Property

    ''' <summary>
    ''' Plural element word, used in the delete confirmation for any count other than one.
    ''' </summary>
    Public Overrides ReadOnly Property GetMultipleElementsText() As String
        Get
            Return "aftaler"
        End Get
    End Property

    ''' <summary>
    ''' The booking clipboard is held on Main, so paste enablement, copy, cut and the undo record
    ''' written after a delete all work through this single object.
    ''' </summary>
    Protected Overrides Function GetClipboard() As Clipboard
        Return Main.LORVAFENBookingClipboard
    End Function

    ''' <summary>
    ''' DeleteItems removes bookings through this manager.
    ''' </summary>
    Public Overrides Function GetDataManager() As DataManager
        Return DataManagerFactory.BookingDataManager
    End Function

    ''' <summary>
    ''' Builds the right-click menu. With at least one booking under focus or selection it adds
    ''' open, patient card, delete, status, print, copy, cut and paste. With none it adds only
    ''' paste, as the default item. In both cases it ends with paste special, and every paste item
    ''' is disabled while the clipboard is empty.
    ''' </summary>
    Public Overrides Sub FillPopupMenu(ByVal CMItem As System.Windows.Forms.ContextMenu)
        Dim amenu As System.Windows.Forms.MenuItem

        ' Collected once and reused to decide the menu layout and the patient-card enablement; an
        ' empty list means the click landed on empty space.
        Dim FocusedAndSelectedBookingObjects As ArrayList = Me.GetFocusedAndSelectedBookingObjects

        If FocusedAndSelectedBookingObjects.Count > 0 Then
            amenu = CMItem.MenuItems.Add("&Åbn")
            amenu.DefaultItem = True
            AddHandler amenu.Click, AddressOf MenuItemOpen_Click

            amenu = CMItem.MenuItems.Add("Åbn &Patientstamkort")
            ' A separate reference is kept because amenu is reassigned for each later item.
            Dim patient_amenu_item As System.Windows.Forms.MenuItem = amenu

            '' Load patient card
            ''
            For Each bo As BookingObject In FocusedAndSelectedBookingObjects
                ' One booking without a patient disables the item for the whole selection. With
                ' three bookings where the second has no PatientId, the loop stops at the second
                ' and the item stays disabled.
                If Not bo.PatientId.HasValue Then
                    patient_amenu_item.Enabled = False
                    Exit For
                End If
            Next

            AddHandler amenu.Click, AddressOf Me.ShowPatientCard

            '' delete element(s)
            ''
            amenu = CMItem.MenuItems.Add("S&let")
            AddHandler amenu.Click, AddressOf MenuItemDelete_Click

            ''status
            Dim statusMenuItem As MenuItem
            ' Adds one submenu entry per status keyword item. All entries share one handler, which
            ' finds the chosen status again by comparing texts.
            statusMenuItem = CMItem.MenuItems.Add("&Status")
            Dim keywordItem As PrireRel.General.KeywordItem
            For Each keywordItem In Me.BookingStatus.Items
                AddHandler statusMenuItem.MenuItems.Add(keywordItem.Text).Click, AddressOf Click_MenuItemStatus
            Next
            '' print card of element(s)
            ''
            amenu = CMItem.MenuItems.Add("&Udskriv indkald")
            AddHandler amenu.Click, AddressOf Me.PrintCard

            '' print list of element(s)
            ''
            amenu = CMItem.MenuItems.Add("Udskriv &liste")
            AddHandler amenu.Click, AddressOf Me.PrintList

            '' handle copy of element(s)
            ''
            amenu = CMItem.MenuItems.Add("Kopier")
            AddHandler amenu.Click, AddressOf Me.HandleCopy

            '' handle cut of element(s)
            ''
            amenu = CMItem.MenuItems.Add("Klip")
            AddHandler amenu.Click, AddressOf Me.HandleCut

            '' handle paste of element(s)
            ''
            amenu = CMItem.MenuItems.Add("Indsæt")
            If Main.LORVAFENBookingClipboard.ElementCount = 0 Then
                amenu.Enabled = False
            End If
            AddHandler amenu.Click, AddressOf Me.HandlePaste
        Else
            ' Nothing is under focus or selected, so paste becomes the default action.
            amenu = CMItem.MenuItems.Add("Indsæt")
            amenu.DefaultItem = True
            If Main.LORVAFENBookingClipboard.ElementCount = 0 Then
                amenu.Enabled = False
            End If
            AddHandler amenu.Click, AddressOf Me.HandlePaste
        End If

        '' handle spacial paste of element(s)
        ''
        amenu = CMItem.MenuItems.Add("Indsæt speciel")
        ' Paste special is appended in both branches, after the branch-specific items.
        If Main.LORVAFENBookingClipboard.ElementCount = 0 Then
            amenu.Enabled = False
        End If
        AddHandler amenu.Click, AddressOf Me.HandlePasteSpecial
    End Sub

    ''' <summary>
    ''' Makes the base view create booking columns; the casts to CalendarViewBookingColumn in this
    ''' class rely on it.
    ''' </summary>
    Public Overrides Function AllocColumn(ByVal C As ControlCalendarView) As CalendarViewColumn
        Return New CalendarViewBookingColumn(C)
    End Function

    ''' <summary>
    ''' Makes the base view create booking days; the loops here cast each entry of _Days to
    ''' CalendarViewBookingDay.
    ''' </summary>
    Public Overrides Function AllocDay(ByVal C As ControlCalendarView) As CalendarViewDay
        Return New CalendarViewBookingDay(C)
    End Function

    ''' <summary>
    ''' Collects the clinic, chair, dentist, date, start time and duration for a new booking from
    ''' the selected column and the dragged time range, then launches the booking UI with them.
    ''' </summary>
    Public Overrides Sub CreateNewItem(ByVal StartTime As System.DateTime, ByVal EndTime As System.DateTime)
        ' Does nothing when Main reports that the application is not running; Init uses the same
        ' guard.
        If Not Main.IsRunning Then
            Return
        End If

        ' The duration is whole minutes between the two times. For example, 09:00 to 09:45 gives
        ' 45. A zero span adds no duration argument at all.
        Dim DeltaTime As TimeSpan = EndTime.Subtract(StartTime)
        Dim DeltaMinutes As Double = DeltaTime.TotalMinutes
        Dim FuncArgs As New FunctionArguments

        ' The selector's clinic goes in first; when the column has a chair, the indexer
        ' assignments below replace it with that chair's clinic instead of adding a second entry.
        If Me.ParentControl.ControlClinicSelector1.ClinicSelected Then
            FuncArgs.Add(CONST_ARG_CLINIC, Me.ParentControl.ControlClinicSelector1.Clinic)
        End If

        If Not Me.SelectedColumn Is Nothing Then
            '' selected column contains chair id and dentist id
            ''
            If Me.SelectedColumn.ChairId.HasValue AndAlso Me.SelectedColumn.DentistId.HasValue Then
                FuncArgs.Add(CONST_ARG_CHAIRID, Me.SelectedColumn.ChairId.Value)
                FuncArgs(CONST_ARG_CLINIC) = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(Me.SelectedColumn.Chair.ClinicId)
                FuncArgs.Add(CONST_ARG_DENTISTID, Me.SelectedColumn.DentistId.Value)
            End If

            '' selected column contains chair id but no dentist id
            ''
            If Me.SelectedColumn.ChairId.HasValue AndAlso Not Me.SelectedColumn.DentistId.HasValue Then
                FuncArgs.Add(CONST_ARG_CHAIRID, Me.SelectedColumn.ChairId.Value)
                FuncArgs(CONST_ARG_CLINIC) = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(Me.SelectedColumn.Chair.ClinicId)
            End If

            '' selected column does not contain chair id but contains dentist id
            ''
            If Not Me.SelectedColumn.ChairId.HasValue AndAlso Me.SelectedColumn.DentistId.HasValue Then
                FuncArgs.Add(CONST_ARG_DENTISTID, Me.SelectedColumn.DentistId.Value)
            End If

            '' add date object
            ''
            FuncArgs.Add(CONST_ARG_DATE, Me.SelectedColumn._Date)

            ' Outside create-new mode, a focused slot sets the start to that slot's end. A focused
            ' slot ending at 10:30 therefore makes the new booking start at 10:30, right after it.
            If Me.CreateNewMode Then
                FuncArgs.Add(CONST_ARG_STARTTIME, StartTime)
            Else
                If Me.SelectedColumn.FocusedSlot Is Nothing Then
                    FuncArgs.Add(CONST_ARG_STARTTIME, StartTime)
                Else
                    FuncArgs.Add(CONST_ARG_STARTTIME, Me.SelectedColumn.FocusedSlot.EndTime)
                End If
            End If

            '' add duration object
            ''
            If Not DeltaMinutes = 0 Then
                FuncArgs.Add(CONST_ARG_DURATION, DeltaMinutes)
            End If
        Else
            '' add date object
            ''
            FuncArgs.Add(CONST_ARG_DATE, StartTime)

            '' add start time object
            ''
            FuncArgs.Add(CONST_ARG_STARTTIME, StartTime)

            '' add duration object
            ''
            If Not DeltaMinutes = 0 Then
                FuncArgs.Add(CONST_ARG_DURATION, DeltaMinutes)
            End If

        End If

        '' Launch the UI
        ''
        Dim FuncArg As New LaunchFunctionEventAgrs("M212", FuncArgs)
        ' The launch goes through the framework's UI linker with the same function identifier that
        ' EditItem uses.
        Framework.Statics.UIPLinker.LaunchUIP(FuncArg)

    End Sub

    ''' <summary>
    ''' Opens the booking UI for an existing object by passing it under the booking-object key; a
    ''' Nothing argument is ignored.
    ''' </summary>
    Public Overrides Sub EditItem(ByVal DataObj As PrireRel.Data.DataObject)
        If DataObj Is Nothing Then
            Return
        End If

        Dim FuncArgs As New FunctionArguments
        Dim FuncArg As New LaunchFunctionEventAgrs("M212", FuncArgs)

        FuncArgs.Add(ControlBookingCalendarView.CONST_ARG_BOOKINGOBJECT, DataObj)

        Framework.Statics.UIPLinker.LaunchUIP(FuncArg)
    End Sub

    ''' <summary>
    ''' The filter list always holds the date range from the first to the last day's date and the
    ''' status range, plus one filter that depends on the filter mode. The range reads _Days(0) and
    ''' the last entry, so at least one day must exist.
    ''' </summary>
    Protected Overrides Function GetDataFilterList() As DataFilterList
        Dim DataFilters As New DataFilterList

        '' Add StartTime to list
        ''
        Dim StartTimeFilter As New Filters.SingleFieldDateRangeFilter(CONST_ARG_STARTTIME, CType(_Days(0), CalendarViewDay)._Date, CType(_Days(_Days.Count - 1), CalendarViewDay)._Date)
        DataFilters.Add(StartTimeFilter)

        '' Add booking status range
        ''
        DataFilters.Add(New Filters.SingleFieldNumberRangeFilter("status", MIN_SHOWN_BOOKING_STATUS, MAX_SHOWN_BOOKING_STATUS))

        ' Any exception while building the mode filter, for example no clinic chosen in Normal
        ' mode, is logged and shown to the user, and Nothing is returned instead of a list.
        Try
            Select Case Me.FilterMode
                Case FilterModeOptions.Normal
                    '' only show bookings from selected clinic
                    ''
                    DataFilters.Add(New General.BookingClinicFilter(Me.ParentControl.ControlClinicSelector1.Clinic.ClinicId, DataManagerFactory.ChairDataManager))
                Case FilterModeOptions.Dentist
                    '' only show selected dentist bookings
                    ''
                    If Me.SelectedDentistId.HasValue Then
                        ' Dentist mode without a selected dentist adds no dentist filter, so only
                        ' the date and status filters apply.
                        DataFilters.Add(New General.BookingOtherDentistsFilter(Me.SelectedDentistId.Value))
                    End If
                Case FilterModeOptions.Chair
                    Dim _chair_ids As New List(Of Integer)
                    ' Chair mode without a selected chair passes an empty id list to the chair
                    ' filter.
                    If Me.SelectedChairId.HasValue Then _chair_ids.Add(Me.SelectedChairId.Value)

                    Dim chairFilter As New General.BookingChairFilter(_chair_ids)

                    '' only show bookings on selected chair
                    DataFilters.Add(chairFilter)
            End Select

            Return DataFilters

        Catch ex As Exception
            log.Error("Error during GetDataFilterList", ex)
            Statics.LORVAFENMessageHandler.ShowMessageAndError("Der skete en fejl under hentning af data. (" & ex.Message & ")", ex, 16)
            Return Nothing
        End Try
    End Function

    Public Overrides Function GetDetailHeaders() As System.Collections.ArrayList
        ' Headers for the detail list; the first column has an empty title.
        Return New System.Collections.ArrayList From {"", "Start", "Varighed", "Patient navn"}
    End Function

    Public Overrides Function GetDetailViewFormat() As ListViewFormat
        ' The format is built from the booking-type list cached in Init, so it must be called
        ' after Init.
        Return New BookingCalendarViewFormat(Me._BookingTypes)
    End Function

    ''' <summary>
    ''' The booking types and the status keyword are loaded before MyBase.Init is called, so both
    ''' are already set when base initialisation runs.
    ''' </summary>
    Public Overrides Sub Init()
        If Not Main.IsRunning Then
            Return
        End If

        '' Get a pointers to the booking type "cache"
        ''
        Me._BookingTypes = DataManagerFactory.BookingTypeDataManager.GetDataList()

        '' Get pointer to keyword
        ''
        BookingStatus = DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus")

        MyBase.Init()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ''
        '' Releases the reference to the booking type "cache"
        ''
        If Not Me._BookingTypes Is Nothing Then
            ' Only this view's reference to the booking-type list is cleared; the list itself is
            ' not disposed here.
            Me._BookingTypes = Nothing
        End If

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Opens a patient card for each selected booking that has a patient and skips the rest. Two
    ''' bookings for the same patient call ShowPatient twice.
    ''' </summary>
    Private Sub ShowPatientCard(sender As Object, e As EventArgs)
        Dim FocusedAndSelectedBookingObjects As ArrayList = Me.GetFocusedAndSelectedBookingObjects

        For Each bo As BookingObject In FocusedAndSelectedBookingObjects
            If bo.PatientId.HasValue Then
                Main.ShowPatient(bo.PatientId.Value)
            End If
        Next
    End Sub

    Private Sub PrintList(ByVal sender As [Object], ByVal e As System.EventArgs)
        Me.Print(False)
    End Sub

    ''' <summary>
    ''' Shared by both print handlers: True prints each booking as a card, False prints them as a
    ''' list. Focus is returned to the view afterwards.
    ''' </summary>
    Private Sub Print(ByVal AsCard As Boolean)
        Dim FocusedAndSelectedBookingObjects As ArrayList = Me.GetFocusedAndSelectedBookingObjects

        BookingHelperVB.PrintBookings(FocusedAndSelectedBookingObjects, AsCard)

        Me.Focus()
    End Sub

    Private Sub PrintCard(ByVal sender As [Object], ByVal e As System.EventArgs)
        Me.Print(True)
    End Sub

    ''' <summary>
    ''' Returns the Data of each focused or selected slot in slot order. The handlers cast each
    ''' entry to BookingObject, so every slot here is expected to carry one.
    ''' </summary>
    Private Function GetFocusedAndSelectedBookingObjects() As ArrayList
        Dim lst As List(Of CalendarViewDataSlot) = Me.GetFocusedAndSelectedDataSlots
        Dim ObjectList As New ArrayList

        For Each DataSlot As CalendarViewDataSlot In lst
            ObjectList.Add(DataSlot.Data)
        Next

        Return ObjectList
    End Function

    Private Sub MenuItemOpen_Click(ByVal sender As [Object], ByVal e As System.EventArgs)
        Dim ObjectList As ArrayList = Me.GetFocusedAndSelectedBookingObjects

        If ObjectList Is Nothing OrElse ObjectList.Count = 0 Then
            Return
        End If

        ' With several bookings selected, only the first one in the list is opened.
        Me.EditItem(CType(ObjectList(0), BookingObject))
    End Sub

    ''' <summary>
    ''' Applies the status of each keyword item whose text equals the clicked menu text to all
    ''' focused and selected bookings. The keyword value must parse as an Int32, otherwise Parse
    ''' throws. A new ControlBookingBase is created on every click.
    ''' </summary>
    Private Sub Click_MenuItemStatus(ByVal sender As [Object], ByVal e As System.EventArgs)
        If Main.IsRunning Then
            Dim MenuItemStatus As MenuItem = CType(sender, MenuItem)

            'ControlBookingBase class
            Dim bookingBaseClass As New ControlBookingBase
            Dim keywordItem As PrireRel.General.KeywordItem

            For Each keywordItem In Me.BookingStatus.Items
                If MenuItemStatus.Text = keywordItem.Text Then
                    bookingBaseClass.HandleChangeStatusOnBookings(Me.GetFocusedAndSelectedBookingObjects, Int32.Parse(keywordItem.Value))
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Builds each day's columns according to FilterMode. Custom gives one dentist column per day.
    ''' Normal adds one chair column per shown chair and fills its availability. Chair and Dentist
    ''' derive the columns from the time slots found on each day. Afterwards every day's columns are
    ''' sorted by title and checked.
    ''' </summary>
    Protected Overrides Sub FillDaysWithColumns()
        Dim BenchmarkStart As Date = Date.Now

        Select Case Me.FilterMode
            ' Replaces each day's column list with a single dentist-type column for the selected
            ' dentist and chair.
            Case FilterModeOptions.Custom
                For Each d As CalendarViewBookingDay In _Days
                    '' Creates the good column according to current view type.
                    ''
                    Dim NewColumn As CalendarViewColumn = CreateColumn(d._Date, Me.SelectedDentist, Me.SelectedChair, CalendarViewColumn.Types.Dentist)

                    ''*** adds the column to the day***
                    Dim columnList As New List(Of CalendarViewColumn)
                    columnList.Add(NewColumn)
                    d.Columns = columnList
                Next
            Case FilterModeOptions.Normal
                If Not Me.ParentControl.ControlClinicSelector1.ClinicSelected Then
                    log.Debug("Aborted, since clinic was not selected")
                    ' Without a chosen clinic the method returns here, before the benchmark log
                    ' and before any column is sorted or checked.
                    Return
                End If

                '*** Get chairs from ControlClinicSelector ***
                Dim Chairs As List(Of General.ChairObject)
                Chairs = Me.ParentControl.ChairsToShowInClinicView

                If log.IsDebugEnabled Then
                    log.Debug("Number of chairs on clinic = " & Chairs.Count)
                    For Each tc As General.ChairObject In Chairs
                        log.DebugFormat("id:{0}, name:{1}", tc.ChairId, tc.Name)
                    Next
                End If


                ' With no chairs, no columns are added and no availability is fetched.
                If Chairs.Count > 0 Then
                    For Each d As CalendarViewBookingDay In _Days

                        Dim NewColumnList As New List(Of CalendarViewColumn)

                        '*** add new column for each chair ***
                        For Each c As General.ChairObject In Chairs
                            Dim NewColumn As CalendarViewColumn = CreateColumn(d._Date, Nothing, c, CalendarViewColumn.Types.Chair)
                            NewColumnList.Add(NewColumn)
                        Next

                        If NewColumnList.Count > 0 Then
                            ' AddRange appends, so columns already on the day are kept next to the
                            ' new chair columns.
                            d.Columns.AddRange(NewColumnList.ToArray)
                        End If

                    Next

                    ' if chairs displayed, then find bookings in range
                    ' and adds each time slot to the correct column
                    ' Creates list of chair id's
                    Dim chairIds As New List(Of Integer)
                    For Each c As General.ChairObject In Chairs
                        chairIds.Add(c.ChairId)
                    Next

                    ' One call fetches the time slots of every shown chair over the scope dates,
                    ' as a dictionary keyed by chair id.
                    Dim TimeSlots As Dictionary(Of Integer, List(Of General.TimeSlotObject)) = DirectCast(DataManagerFactory.BookingDataManager, General.BookingManager).GetDentistMatrixForChairIds(chairIds.ToArray, _ScopeBegin.Date, _ScopeEnd.Date)
                    For Each c As General.ChairObject In Chairs
                        Dim AvailabilityList As ArrayList = Nothing
                        ' Chairs missing from the dictionary get no setAvailability call at all.
                        If TimeSlots.ContainsKey(c.ChairId) Then
                            AvailabilityList = New ArrayList
                            AvailabilityList.AddRange(TimeSlots(c.ChairId))
                        End If

                        If Not AvailabilityList Is Nothing Then
                            ' Each column of this chair gets only the slots whose start date
                            ' equals the column's date. For example, chair 4 with slots on Monday
                            ' 09:00 and Tuesday 09:00 gives its Monday column the first slot and
                            ' its Tuesday column the second.
                            For Each NewColumn As CalendarViewBookingColumn In Me.ColumnsArrayList()
                                Dim ColumnAvailabilityList As New ArrayList
                                If NewColumn.Chair.ChairId = c.ChairId Then
                                    For Each ts As General.TimeSlotObject In AvailabilityList
                                        If ts.ChairId = c.ChairId Then
                                            Dim s As Date = ts.StartTime
                                            If s.Date = NewColumn._Date Then
                                                ColumnAvailabilityList.Add(ts)
                                            End If
                                        End If
                                    Next
                                    NewColumn.setAvailability(ColumnAvailabilityList)
                                End If
                            Next
                        End If
                    Next
                End If
            ' Columns come from the slots themselves: one column per chair the dentist uses, or
            ' one per dentist on the selected chair. Days with no matching slots keep their
            ' existing columns untouched.
            Case FilterModeOptions.Chair, FilterModeOptions.Dentist

                Dim bookingDataManager = DataManagerFactory.BookingDataManager
                Dim TimeSlots As General.TimeSlotObject()
                If Me.FilterMode = FilterModeOptions.Dentist Then
                    If Me.SelectedDentistId IsNot Nothing Then
                        ' With no dentist or chair selected, TimeSlots stays Nothing and no day is
                        ' changed.
                        TimeSlots = bookingDataManager.GetChairMatrixForDentistId(Me.SelectedDentistId.Value, _ScopeBegin.Date, _ScopeEnd.Date)
                    End If
                Else
                    If Me.SelectedChairId IsNot Nothing Then
                        TimeSlots = bookingDataManager.GetDentistMatrixForChairId(Me.SelectedChairId.Value, _ScopeBegin.Date, _ScopeEnd.Date)
                    End If
                End If

                ' If Timeslots then add to days
                If TimeSlots IsNot Nothing Then

                    If TimeSlots.Length > 0 Then
                        For Each d As CalendarViewDay In _Days

                            Dim timeSlotsList As New ArrayList

                            ' filters time slots to current date
                            For Each ts As General.TimeSlotObject In TimeSlots
                                If ts.StartTime.Date = d._Date.Date Then
                                    ' Slots with a Length of -1 are left out, so they never
                                    ' produce a column.
                                    If Not ts.Length = -1 Then
                                        timeSlotsList.Add(ts)
                                    End If
                                End If
                            Next

                            ' if time slots found then determen which columns to add.
                            If timeSlotsList.Count > 0 Then

                                ' For chairs of this day add column list
                                ' Loops through the availibility list. If a chair occurs then it adds a column to the day
                                ' Do not add chairs without patients.
                                Dim columnsHashtable As New Hashtable
                                Dim NewColumnsList As New ArrayList

                                ' New code filters the list of availibility to only works with chairs
                                If Me.FilterMode = FilterModeOptions.Dentist Then

                                    'Loops through the availibility list. If a chair occurs then it adds a column to the day
                                    For Each ts As General.TimeSlotObject In timeSlotsList
                                        If Not columnsHashtable.ContainsKey(ts.ChairId) Then
                                            ' The column's chair is looked up in the parent's
                                            ' chair list by the id as a string; its availability
                                            ' is every slot that day with the same chair id.
                                            Dim NewColumn As CalendarViewBookingColumn = Me.CreateColumn(ts.StartTime.Date, Me.SelectedDentist, Me.ParentControl.Chairs.GetDataObjectByKey(ts.ChairId.ToString), CalendarViewColumn.Types.Chair)
                                            Dim availabilityList As New ArrayList
                                            For Each ts2 As General.TimeSlotObject In timeSlotsList
                                                If ts2.ChairId = ts.ChairId Then
                                                    availabilityList.Add(ts2)
                                                End If
                                            Next
                                            NewColumn.setAvailability(availabilityList)
                                            columnsHashtable.Add(ts.ChairId, NewColumn)
                                        End If
                                    Next
                                    ' Replaces rather than appends, so the day shows only the
                                    ' chairs that have slots.
                                    d.Columns = New List(Of CalendarViewColumn)
                                    For Each c As CalendarViewColumn In columnsHashtable.Values
                                        d.Columns.Add(c)
                                    Next
                                Else

                                    ' Loops through the availibility list. If a dentist occurs then it adds a column to the day
                                    For Each ts As General.TimeSlotObject In timeSlotsList
                                        If Not columnsHashtable.ContainsKey(ts.DentistId) Then
                                            ' The dentist is looked up by id string in the
                                            ' parent's dentist list; the column keeps the selected
                                            ' chair.
                                            Dim NewColumn As CalendarViewBookingColumn = Me.CreateColumn(ts.StartTime.Date, Me.ParentControl.Dentists.GetDataObjectByKey(ts.DentistId.ToString), Me.SelectedChair, CalendarViewColumn.Types.Dentist)
                                            Dim availabilityList As New ArrayList
                                            For Each ts2 As General.TimeSlotObject In timeSlotsList
                                                If ts2.DentistId = ts.DentistId Then
                                                    availabilityList.Add(ts2)
                                                End If
                                            Next
                                            NewColumn.setAvailability(availabilityList)
                                            columnsHashtable.Add(ts.DentistId, NewColumn)
                                        End If
                                    Next
                                    d.Columns = New List(Of CalendarViewColumn)
                                    For Each c As CalendarViewColumn In columnsHashtable.Values
                                        d.Columns.Add(c)
                                    Next
                                End If
                            End If
                        Next
                    End If

                End If
        End Select

        ' Sets the label written as the first field of the timing log line below.
        Main.log_state = "Booking"

        '''
        '''Benchmark end
        '''
        Dim BenchmarkEnd As Date = Date.Now()
        Dim us As TimeSpan = BenchmarkEnd.Subtract(BenchmarkStart)
        ' Logs one line of the form "Booking,ShowBookings,<milliseconds>", with the elapsed
        ' milliseconds truncated to a whole number.
        log.Debug(Main.log_state + ",ShowBookings," + CLng(us.TotalMilliseconds).ToString())

        '' Sort columns on each day
        ''
        For Each cvd As CalendarViewBookingDay In Me._Days
            ' Sorting by title gives a stable column order, including the unordered columns from
            ' the hashtable branches.
            cvd.Columns.Sort(AddressOf CalendarViewColumn.CompareColumnsByTitle)

            '' Makes sure that columns that no longer exists, does not occur
            ''
            cvd.CheckColumns()
        Next
    End Sub

    ''' <summary>
    ''' Deletes the currently selected timeslots.
    ''' </summary>
    Public Overrides Sub DeleteItems()
        ' Asks for confirmation, removes each focused or selected booking through the data manager
        ' and records the removed ones as a single undo step.
        Dim CalendarViewDataSlots As List(Of CalendarViewDataSlot) = Me.GetFocusedAndSelectedDataSlots

        If CalendarViewDataSlots.Count = 0 Then
            Return
        End If

        '' Remember selected column
        ''
        If Not Me.SelectedColumn Is Nothing Then
            ' The column index is remembered before the dialog and reset to -1 when the delete is
            ' declined.
            Me.LastSelectedColumn = Me.ColumnsArrayList.IndexOf(Me.SelectedColumn)
        End If

        Dim dialog_result As Integer

        '' ask user if delete
        ''
        If CalendarViewDataSlots.Count = 1 Then
            dialog_result = MessageBox.Show(
                "Er du sikker på at du vil slette " +
                CalendarViewDataSlots.Count.ToString() + " " + GetSingleElementText() +
                "?", "Sletning", MessageBoxButtons.YesNo,
                MessageBoxIcon.Question)
        Else
            dialog_result = MessageBox.Show(
                "Er du sikker på at du vil slette " +
                CalendarViewDataSlots.Count.ToString() + " " + GetMultipleElementsText() +
                "?", "Sletning", MessageBoxButtons.YesNo,
                MessageBoxIcon.Question)
        End If

        Me.Focus()

        If dialog_result = DialogResult.Yes Then
            Dim DataManager As DataManager = GetDataManager()
            Dim LL As New ArrayList

            For Each CalendarViewDataSlot As CalendarViewDataSlot In CalendarViewDataSlots
                ' Remove returning Nothing means that booking was not removed, so it stays out of
                ' the undo record. With three selected and one failing, the undo step holds two.
                Dim DataObj As PrireRel.Data.DataObject = DataManager.Remove(CalendarViewDataSlot.Data)
                '' *** Make undo ***
                If Not DataObj Is Nothing Then
                    LL.Add(CalendarViewDataSlot.Data)
                End If
            Next

            If LL.Count > 0 Then
                ' The clipboard is cleared before the delete is added to its undo manager.
                If Not GetClipboard() Is Nothing Then GetClipboard.Clear()
                GetClipboard.UndoManager.Add(UndoManager.Actions.Delete, LL, Nothing)
            End If
        Else
            '' If delete was not confirmed Then forget selection
            ''
            Me.LastSelectedColumn = -1
        End If
    End Sub

    ''' <summary>
    ''' After the base update, each day's columns are checked, then sizes are recalculated and the
    ''' view redrawn. RemoveDataObjects follows the same order.
    ''' </summary>
    Protected Overrides Sub UpdateDataObjects(ByVal Objects() As PrireRel.Data.DataObject)
        MyBase.UpdateDataObjects(Objects)

        '' Makes sure that columns that no longer exists, does not occur
        ''
        For Each bd As CalendarViewBookingDay In Me._Days
            bd.CheckColumns()
        Next

        Me.RecalcSizeVariables()
        Me.Refresh()
    End Sub

    Protected Overrides Sub RemoveDataObjects(ByVal AL() As PrireRel.Data.DataObject)
        MyBase.RemoveDataObjects(AL)

        '' Makes sure that columns that no longer exists, does not occur
        ''
        For Each bd As CalendarViewBookingDay In Me._Days
            bd.CheckColumns()
        Next

        Me.RecalcSizeVariables()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Values for a normal paste: the target date and time from the selected index, plus the
    ''' selected column's chair id as a string in a list and its primary dentist id, each only when
    ''' present.
    ''' </summary>
    Protected Overrides Function GeneratePasteValues() As Hashtable
        Dim PasteValues As New Hashtable

        PasteValues.Add("SpecialParams_PasteNormalNewDateAndTime", SelectedIndexDateTime)

        If Not Me.SelectedColumn.Chair Is Nothing Then
            Dim chairIds As New ArrayList
            chairIds.Add(Me.SelectedColumn.Chair.ChairId.ToString)
            PasteValues.Add("chairIds", chairIds)
        End If

        If Not Me.SelectedColumn.Dentist Is Nothing Then
            PasteValues.Add("primaryDentistId", Me.SelectedColumn.Dentist.DentistId)
        End If

        Return PasteValues
    End Function

    ''' <summary>
    ''' Handles the paste special event
    ''' </summary>
    Protected Overrides Sub HandlePasteSpecial(sender As Object, e As EventArgs)

        ' Runs only when the clipboard holds elements and a column is selected.
        If Not GetClipboard() Is Nothing AndAlso Not GetClipboard.ElementCount = 0 AndAlso Not Me.SelectedColumn Is Nothing Then

            '' Find marked chair and dentist
            ''
            Dim SelectedChair As General.ChairObject = Me.SelectedColumn.Chair
            Dim SelectedDentist As General.DentistObject = Me.SelectedColumn.Dentist
            Dim SelectedDate As Date = Me.SelectedColumn._Date
            Dim SelectedStartTime As New Date(SelectedDate.Year, SelectedDate.Month, SelectedDate.Day, Statics.LORVAFENConfiguration.WorkDayStartHour, 0, 0)

            ''
            '' Display form
            ''
            Dim F As New FormCalendarBookingPasteSpecial(Me)
            If F.ShowDialog(Me.ParentForm) = System.Windows.Forms.DialogResult.OK Then
                Dim PasteValues As New Hashtable

                ' Simple paste targets the selected column's chair and dentist at the selected
                ' time. Advanced paste instead passes an hour window, the checked dentists, the
                ' column's date and the clinic when one is selected.
                If F.RadioButtonSimple.Checked Then
                    PasteValues.Add("SpecialParams_PasteSpecialSimple", 1)

                    Dim chairIds As New ArrayList
                    chairIds.Add(Me.SelectedColumn.ChairId)
                    PasteValues.Add("chairIds", chairIds)

                    Dim otherDentistIds As New ArrayList()
                    otherDentistIds.Add(Me.SelectedColumn.DentistId)
                    PasteValues.Add("otherDentistIds", otherDentistIds)
                    PasteValues.Add("primaryDentistId", Me.SelectedColumn.DentistId)

                    PasteValues.Add("SpecialParams_PasteSpecialSimpleStartTime", SelectedIndexDateTime)
                Else
                    PasteValues.Add("SpecialParams_PasteSpecialAdvanced", 1)

                    ' Only the Hour part of each picker is used; 08:30 becomes 8.
                    PasteValues.Add("SpecialParams_PasteSpecialStartHour", F.DateTimePickerFrom.Value.Hour)
                    PasteValues.Add("SpecialParams_PasteSpecialEndHour", F.DateTimePickerTo.Value.Hour)

                    Dim DentistIdArray As New ArrayList
                    Dim DentistObject As PrireRel.CybeTor.Dentist.DL.DentistObject
                    For Each DentistObject In F.CheckedListBoxDentists.CheckedItems
                        DentistIdArray.Add(DentistObject.DentistId)
                    Next

                    PasteValues.Add("SpecialParams_PasteSpecialDentistIdArray", DentistIdArray)
                    PasteValues.Add("SpecialParams_PasteSpecialStartDate", Me.SelectedColumn._Date)

                    If Me.ParentControl.ControlClinicSelector1.ClinicSelected Then
                        PasteValues.Add("SpecialParams_PasteSpecialClinicId", Me.ParentControl.ControlClinicSelector1.Clinic.ClinicId)
                    End If
                End If

                '' set status from combo 
                If Not F.ComboBoxStatus.SelectedValue.Equals("< behold gammel status >") Then
                    '' Controls if the status for the paste bookings can be changed to the selected status 
                    If Not Me.ParentControl.PreStatusChange(GetClipboard().Objects, Integer.Parse(F.ComboBoxStatus.SelectedValue)) Then
                        '' If not is is not possible to change status
                        Me.Focus()
                        Return
                    End If

                    If F.RadioButtonSimple.Checked Then
                        ' The status key differs by mode: "status" for a simple paste,
                        ' "SpecialParams Status" for an advanced one.
                        PasteValues.Add("status", F.ComboBoxStatus.SelectedValue)
                    Else
                        PasteValues.Add("SpecialParams Status", F.ComboBoxStatus.SelectedValue)
                    End If

                    '' post modified bookings
                    ControlBookingBase.PostBookingsModifed(GetClipboard.Paste(PasteValues), True)
                Else
                    '' post modified bookings
                    ControlBookingBase.PostBookingsModifed(GetClipboard.Paste(PasteValues), True)
                End If
            End If
        End If
    End Sub
End Class
