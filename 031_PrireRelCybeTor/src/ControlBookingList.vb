' Shows bookings in a details list whose filters, columns and sorting depend on a view mode, and
' lets the user search, copy, cut, paste, delete, print and re-status them. The constructor runs
' InitGui, which clears InitMode last; setting ViewMode lays out controls, columns and the status
' list, and FetchFirstTime starts the first fetch and an optional timer. Filter changes go through
' ScheduleImmediateUpdate into GetBookings, which turns the controls into a DataFilterList and
' refreshes one _Bookings list bound to CL. Typed keys hide non-matching rows into oldAL until
' RestoreAll returns them. Filter state round-trips through XML, and a successful restore switches
' to MultiplePatientsDateSpan.
Imports System.Reflection
Imports System.ComponentModel

Imports System.Globalization
Imports System.Windows.Forms
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Booking.DL
Imports log4net

Public Class ControlBookingList
    Inherits ControlBookingBase
    Implements IConfigurableControl
    Implements ICalendarRefreshableControl

    ''' <summary>
    ''' The logger is named after the declaring type, found through reflection on the running
    ''' method, so its entries carry this class name without a hard-coded string.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

#Region " Metoder "

    ''' <summary>
    ''' Joins the checked status values in the saved Status element, and splits them again when the
    ''' configuration is loaded; checked values 10 and 20 are written as "10^20".
    ''' </summary>
    Private Const STATUS_CONFIG_STRING_SEPERATOR As String = "^"

    ''' <summary>
    ''' Element names shared by GetConfigurationAsXML and SetConfigurationFromXML, so a name changed
    ''' here changes both the writer and the reader; the Column name is only read, as the children
    ''' of a Columns element.
    ''' </summary>
    Private Const XMLTAG_STATUS As String = "Status"
    Private Const XMLTAG_DENTIST As String = "Dentist"
    Private Const XMLTAG_CLINIC As String = "Clinic"
    Private Const XMLTAG_COLUMNS As String = "Columns"
    Private Const XMLTAG_COLUMN As String = "Column"
    Private Const ONE_ELEMENT As String = "aftale"
    Private Const MULTI_ELEMENTS As String = "aftaler"

    ''' <summary>
    ''' Each value is an index into AllColumnHeaders and must follow the order in which that
    ''' property adds its headers: STATUS = 5 selects the sixth header, "Status". Saved Column
    ''' elements hold these same numbers, so reordering the enum or the headers changes what stored
    ''' configurations mean.
    ''' </summary>
    Public Enum ColumnHeaderNames
        CPR = 0
        NAME
        STARTTIME
        DURATION
        DESCRIPTION
        STATUS
        DENTIST
        CLINIC
        TEXT
        SCHOOL
        SCHOOLCLASS
        CHANGED
        NOTIFICATION_SENT
        NOTIFICATION_PENDING
        PATIENT_STATUS
        NOTIFY_BY_LETTER
        NOTIFICATION_ERROR
        PATIENT_RESPONSE
        RISK_PROFILE
        SIBLING_BOOKING
        PATIENT_DENTISTID
        PATIENT_ORTO_DENTISTID
    End Enum

    Public Enum SearchModeOptions
        Off = 0
        Name
        CPR
    End Enum

    ''' <summary>
    ''' NothingSelected is the starting value and is ignored by the ViewMode setter; each of the
    ''' other modes picks its own default columns, visible controls, sorting, status list and filter
    ''' rules.
    ''' </summary>
    Public Enum ViewModeOptions
        NothingSelected
        MultiplePatientsToday
        MultiplePatientsDateSpan
        SinglePatientDateSpan
        TodaysChanges
    End Enum


    Private SearchMode As SearchModeOptions = SearchModeOptions.Off
    Dim OriginalFromDate As DateTime
    Dim OriginalToDate As DateTime
    ''' <summary>
    ''' DateTimePickerOpen is true between a picker's DropDown and CloseUp; while it is set, the
    ''' ValueChanged handlers skip the refresh, and CloseUp compares against OriginalFromDate or
    ''' OriginalToDate to decide whether to replay it.
    ''' </summary>
    Dim DateTimePickerOpen As Boolean = False
    ''' <summary>
    ''' The search box and its panel are added to CL's own controls in InitGui, so they are drawn
    ''' over the list; they stay hidden until a typed key starts a search.
    ''' </summary>
    Dim TextBoxSearch As PrireRel.Controls.TextBox = New PrireRel.Controls.TextBox
    Dim PanelSearch As PrireRel.Controls.Panel = New PrireRel.Controls.Panel
    ''' <summary>
    ''' Stays NothingSelected until a real mode is assigned through ViewMode, because the setter
    ''' discards NothingSelected.
    ''' </summary>
    Dim _ViewMode As ViewModeOptions = ViewModeOptions.NothingSelected
    ''' <summary>
    ''' Set only while one date picker moves the other, so the second picker's ValueChanged does not
    ''' fetch a second time; the first handler fetches once afterwards.
    ''' </summary>
    Dim SkipRefresh As Boolean = False
    ''' <summary>
    ''' The lambdas are kept in fields so the ViewMode setter can detach exactly the handlers it
    ''' attached before; without that, each mode change would add one more handler to the F7 and F8
    ''' combos.
    ''' </summary>
    Private StatusShortcutF7Handler As EventHandler = Nothing
    Private StatusShortcutF8Handler As EventHandler = Nothing
    Public ShouldSaveFromDate As Boolean = True
    Public NextValidCounter As Integer = 0
    ''' <summary>
    ''' When set, GetBookings adds a patientId filter, CreateBooking preselects that patient and
    ''' HandlePaste passes it in single-patient mode; in SinglePatientDateSpan, GetBookings fetches
    ''' nothing while it is Nothing.
    ''' </summary>
    Public DefaultPatientId As Nullable(Of Integer) = Nothing
    ''' <summary>
    ''' DentistId of the "Alle" entry that InitDentistComboBox adds; GetBookings and HandlePaste
    ''' treat this selected value as no dentist restriction.
    ''' </summary>
    Private Const DENTIST_COMBOBOX_WILDCARD_VALUE As String = "-1"


    ''' <summary>
    ''' True until InitGui has finished; Clinic_Changed, the date ValueChanged handlers and
    ''' ScheduleImmediateUpdate all do nothing while it is set, so the setup steps in InitGui do not
    ''' fetch.
    ''' </summary>
    Private InitMode As Boolean = True 'Concurrency measure
    Private ivlock As System.Threading.Mutex = New System.Threading.Mutex(False)
    Private lock As System.Threading.Mutex = New System.Threading.Mutex(False)

    Private refreshlock As System.Threading.Mutex = New System.Threading.Mutex(False)

    ''' <summary>
    ''' Holds the list items that the current search hid: the key is the removed ListViewItem and
    ''' the value is the search text length at the moment it was hidden, which RestoreAll uses to
    ''' bring back one character's worth of items.
    ''' </summary>
    Dim oldAL As New Hashtable
    Private WithEvents CL As New PrireRel.Controls.ListView
    Private WithEvents CMItem As New System.Windows.Forms.ContextMenu

    Public Sub New()
        InitializeComponent()
        ' InitGui must run after InitializeComponent, since it reads and changes the designer
        ' controls.
        InitGui()
    End Sub

    Public Sub InitGui()
        ' Outside Main.IsRunning nothing here runs, so InitMode stays True and the refresh paths
        ' stay closed.
        If Main.IsRunning Then
            log.Debug("CONTROL BOOKING LIST INIT, VIEWMODE=" & ViewMode.ToString())
            CL.StatusMessageHandler = Main.LORVAFENStatusMessageHandler
            TextBoxSearch.Visible = False
            PanelSearch.Visible = False
            TextBoxSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            PanelSearch.BackColor = System.Drawing.SystemColors.Control
            ' Parenting the search box and panel to CL makes PositionSearchBox place them over the
            ' list rows.
            CL.Controls.AddRange(New System.Windows.Forms.Control() {TextBoxSearch, PanelSearch})
            CL.AllowColumnReorder = True
            LabelNumSelected.Text = ""
            GroupBoxView.Controls.Add(CL)
            CL.Dock = DockStyle.Fill
            CL.View = System.Windows.Forms.View.Details
            CL.UseColoredList = True
            CL.ContextMenu = CMItem
            ' The default clinic is applied only when LimitDefaultClinic is off;
            ' InitDentistComboBox runs after it, so the dentist list is already limited to that
            ' clinic.
            If Not Statics.LORVAFENConfiguration.LimitDefaultClinic Then
                ControlClinicSelector1.Clinic = Statics.LORVAFENConfiguration.GetDefaultClinic
            End If
            InitDentistComboBox()
            ' Fills the weekday and week label from the initial From date before any mode is
            ' chosen.
            RecalcDateInfo()
            ' StatusToggleState starts True, so the button first offers to uncheck everything; the
            ' ampersand in the text sets G as the access key.
            If StatusToggleState Then
                ButtonToggleStatusList.Text = "Væl&ge ingen"
            Else
                ButtonToggleStatusList.Text = "Væl&ge alle"
            End If
            ' Cleared only at the end, so the value and clinic changes made above do not start a
            ' fetch.
            InitMode = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the column list for the current mode from the cached AllColumnHeaders, so every mode
    ''' shares the same ColumnHeader instances. SinglePatientDateSpan gets 13 columns without
    ''' patient details; TodaysChanges gets 19; both multi-patient modes get all 22 headers in the
    ''' same order; NothingSelected returns an empty list.
    ''' </summary>
    Private Function GetDefaultColumns() As ArrayList
        Dim AL As New ArrayList
        Dim headers As ArrayList = AllColumnHeaders
        Select Case ViewMode
            Case ViewModeOptions.SinglePatientDateSpan
                AL.Add(headers(ColumnHeaderNames.STARTTIME))
                AL.Add(headers(ColumnHeaderNames.STATUS))
                AL.Add(headers(ColumnHeaderNames.DURATION))
                AL.Add(headers(ColumnHeaderNames.DESCRIPTION))
                AL.Add(headers(ColumnHeaderNames.TEXT))
                AL.Add(headers(ColumnHeaderNames.SIBLING_BOOKING))
                AL.Add(headers(ColumnHeaderNames.DENTIST))
                AL.Add(headers(ColumnHeaderNames.CLINIC))
                AL.Add(headers(ColumnHeaderNames.CHANGED))
                AL.Add(headers(ColumnHeaderNames.PATIENT_RESPONSE))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_SENT))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_PENDING))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_ERROR))
            Case ViewModeOptions.TodaysChanges
                AL.Add(headers(ColumnHeaderNames.STARTTIME))
                AL.Add(headers(ColumnHeaderNames.DURATION))
                AL.Add(headers(ColumnHeaderNames.DESCRIPTION))
                AL.Add(headers(ColumnHeaderNames.CPR))
                AL.Add(headers(ColumnHeaderNames.NAME))
                AL.Add(headers(ColumnHeaderNames.STATUS))
                AL.Add(headers(ColumnHeaderNames.TEXT))
                AL.Add(headers(ColumnHeaderNames.SCHOOL))
                AL.Add(headers(ColumnHeaderNames.SCHOOLCLASS))
                AL.Add(headers(ColumnHeaderNames.PATIENT_STATUS))
                AL.Add(headers(ColumnHeaderNames.CHANGED))
                AL.Add(headers(ColumnHeaderNames.DENTIST))
                AL.Add(headers(ColumnHeaderNames.CLINIC))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_SENT))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_PENDING))
                AL.Add(headers(ColumnHeaderNames.NOTIFY_BY_LETTER))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_ERROR))
                AL.Add(headers(ColumnHeaderNames.PATIENT_RESPONSE))
                AL.Add(headers(ColumnHeaderNames.SIBLING_BOOKING))
            Case ViewModeOptions.MultiplePatientsToday
                AL.Add(headers(ColumnHeaderNames.STARTTIME))
                AL.Add(headers(ColumnHeaderNames.DURATION))
                AL.Add(headers(ColumnHeaderNames.DESCRIPTION))
                AL.Add(headers(ColumnHeaderNames.CPR))
                AL.Add(headers(ColumnHeaderNames.NAME))
                AL.Add(headers(ColumnHeaderNames.STATUS))
                AL.Add(headers(ColumnHeaderNames.TEXT))
                AL.Add(headers(ColumnHeaderNames.SCHOOL))
                AL.Add(headers(ColumnHeaderNames.SCHOOLCLASS))
                AL.Add(headers(ColumnHeaderNames.PATIENT_STATUS))
                AL.Add(headers(ColumnHeaderNames.CHANGED))
                AL.Add(headers(ColumnHeaderNames.DENTIST))
                AL.Add(headers(ColumnHeaderNames.CLINIC))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_SENT))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_PENDING))
                AL.Add(headers(ColumnHeaderNames.NOTIFY_BY_LETTER))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_ERROR))
                AL.Add(headers(ColumnHeaderNames.PATIENT_RESPONSE))
                AL.Add(headers(ColumnHeaderNames.RISK_PROFILE))
                AL.Add(headers(ColumnHeaderNames.SIBLING_BOOKING))
                AL.Add(headers(ColumnHeaderNames.PATIENT_DENTISTID))
                AL.Add(headers(ColumnHeaderNames.PATIENT_ORTO_DENTISTID))
            Case ViewModeOptions.MultiplePatientsDateSpan
                AL.Add(headers(ColumnHeaderNames.STARTTIME))
                AL.Add(headers(ColumnHeaderNames.DURATION))
                AL.Add(headers(ColumnHeaderNames.DESCRIPTION))
                AL.Add(headers(ColumnHeaderNames.CPR))
                AL.Add(headers(ColumnHeaderNames.NAME))
                AL.Add(headers(ColumnHeaderNames.STATUS))
                AL.Add(headers(ColumnHeaderNames.TEXT))
                AL.Add(headers(ColumnHeaderNames.SCHOOL))
                AL.Add(headers(ColumnHeaderNames.SCHOOLCLASS))
                AL.Add(headers(ColumnHeaderNames.PATIENT_STATUS))
                AL.Add(headers(ColumnHeaderNames.CHANGED))
                AL.Add(headers(ColumnHeaderNames.DENTIST))
                AL.Add(headers(ColumnHeaderNames.CLINIC))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_SENT))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_PENDING))
                AL.Add(headers(ColumnHeaderNames.NOTIFY_BY_LETTER))
                AL.Add(headers(ColumnHeaderNames.NOTIFICATION_ERROR))
                AL.Add(headers(ColumnHeaderNames.PATIENT_RESPONSE))
                AL.Add(headers(ColumnHeaderNames.RISK_PROFILE))
                AL.Add(headers(ColumnHeaderNames.SIBLING_BOOKING))
                AL.Add(headers(ColumnHeaderNames.PATIENT_DENTISTID))
                AL.Add(headers(ColumnHeaderNames.PATIENT_ORTO_DENTISTID))
        End Select
        Return AL
    End Function

    ''' <summary>
    ''' Runs its body only once, guarded by FetchedFirstTime. ScheduleImmediateUpdate fetches only
    ''' when FetchedFirstTime is true, so the first fetch depends on the state left by the base call
    ''' made just before it.
    ''' </summary>
    Public Overrides Sub FetchFirstTime()
        If Not FetchedFirstTime Then
            MyBase.FetchFirstTime()
            ScheduleImmediateUpdate()
            ' Any earlier timer is disposed before a new one replaces it; because RefreshTimer is
            ' declared WithEvents, assigning the new timer moves the Tick subscription to it.
            If RefreshTimer IsNot Nothing Then
                RefreshTimer.Dispose()
            End If
            RefreshTimer = New System.Windows.Forms.Timer
            Dim refreshMinutes As Nullable(Of Integer) = Booking.BookingHelper.GetAutoRefreshDuration(ViewMode.ToString())
            ' With no configured duration, the new timer is created but never started. The
            ' interval is in milliseconds: 5 minutes gives 5 * 60 * 1000 = 300000.
            If refreshMinutes.HasValue Then
                log.DebugFormat("TIMER STARTED FOR BOOKING LIST IN MODE {0}.", ViewMode.ToString())
                RefreshTimer.Interval = refreshMinutes.Value * 60 * 1000
                RefreshTimer.Start()
            End If
        End If
    End Sub

    Public Property ViewMode As ViewModeOptions
        Get
            Return _ViewMode
        End Get
        Set(value As ViewModeOptions)
            ' NothingSelected is neither stored nor acted on, so the previous mode and layout
            ' remain in place.
            If value <> ViewModeOptions.NothingSelected Then
                _ViewMode = value
                If Main.IsRunning Then
                    ' Defaults apply only while Columns is empty; columns set earlier, for example
                    ' by SetConfigurationFromXML before it sets the mode, are kept, and later mode
                    ' changes also keep the first columns chosen.
                    If Columns Is Nothing OrElse Columns.Count = 0 Then
                        Columns = GetDefaultColumns()
                    End If

                    ' SinglePatientDateSpan sorts descending and both multi-patient modes sort
                    ' ascending; TodaysChanges keeps whatever sorting CL already has.
                    If ViewMode = ViewModeOptions.SinglePatientDateSpan Then
                        log.Debug("Sorting SinglePatientMode - me.viewmode=" & ViewMode.ToString())
                        CL.Sorting = System.Windows.Forms.SortOrder.Descending
                        CL.Sort()
                    ElseIf ViewMode = ViewModeOptions.MultiplePatientsToday Then
                        log.Debug("Sorting MultiplePatientsToday - me.viewmode=" & ViewMode.ToString())
                        CL.Sorting = System.Windows.Forms.SortOrder.Ascending
                        CL.Sort()
                    ElseIf ViewMode = ViewModeOptions.MultiplePatientsDateSpan Then
                        log.Debug("Sorting MultiplePatientsDateSpan - me.viewmode=" & ViewMode.ToString())
                        CL.Sorting = System.Windows.Forms.SortOrder.Ascending
                        CL.Sort()
                    Else
                        log.Debug("Sorting with BookingListViewItemSorter - me.viewmode=" & ViewMode.ToString())
                    End If

                    ControlClinicSelector1.Enabled = True
                    ' The previous mode's handlers are detached before the combos are repopulated,
                    ' and new ones are attached only after SetDefaultStatusForComboBoxF7 and F8
                    ' have run, so setting the defaults does not invoke a handler.
                    RemoveHandler ComboBoxStatusShortcutF7.SelectedValueChanged, StatusShortcutF7Handler
                    RemoveHandler ComboBoxStatusShortcutF8.SelectedValueChanged, StatusShortcutF8Handler
                    StatusShortcutF7Handler = Nothing
                    StatusShortcutF8Handler = Nothing
                    Data.DataManagerFactory.KeywordDataManager.Populate("bookingStatus", ComboBoxStatusShortcutF7)
                    Data.DataManagerFactory.KeywordDataManager.Populate("bookingStatus", ComboBoxStatusShortcutF8)

                    Select Case _ViewMode
                        ' TodaysChanges shows only the From picker, set to now; GetBookings then
                        ' uses that one date for the last-modified filter, and the clinic, dentist
                        ' and status controls are hidden.
                        Case ViewModeOptions.TodaysChanges
                            ControlClinicSelector1.Visible = False
                            ButtonBookingNew.Visible = False
                            ButtonBookingsDelete.Visible = False
                            Label1.Visible = False
                            Label4.Visible = False
                            ComboBoxDentist.Visible = False
                            CheckedListBoxStatus.Visible = False
                            DateTimePickerToDate.Visible = False
                            DateTimePickerFromDate.Visible = True
                            ButtonNextDay.Visible = False
                            ' A height of 0 hides the weekday and week panel; only
                            ' MultiplePatientsToday sets it to 24.
                            PanelDateInfo.Height = 0
                            ButtonPreviousDay.Visible = False
                            DateTimePickerFromDate.Value = Now
                            LabelFunctionKeyF7.Visible = False
                            LabelFunctionKeyF8.Visible = False
                            ComboBoxStatusShortcutF7.Visible = False
                            ComboBoxStatusShortcutF8.Visible = False
                            ButtonToggleStatusList.Visible = False
                            CL.Columns.Clear()
                            CL.Columns.AddRange(CType(Columns.ToArray(GetType(System.Windows.Forms.ColumnHeader)), System.Windows.Forms.ColumnHeader()))
                            CL.ListViewFormat = New BookingViewFormat(Me)

                        ' Single-day mode: the previous and next day buttons move the From date,
                        ' and the From picker's handler copies it into the To picker, so the fetch
                        ' covers one day.
                        Case ViewModeOptions.MultiplePatientsToday
                            CL.AllowColumnToggling = True
                            ControlClinicSelector1.Visible = True
                            DateTimePickerToDate.Visible = False
                            DateTimePickerFromDate.Visible = True
                            ButtonNextDay.Visible = True
                            ButtonPreviousDay.Visible = True
                            PanelDateInfo.Height = 24
                            DateTimePickerFromDate.Value = Now
                            LabelFunctionKeyF7.Visible = True
                            LabelFunctionKeyF8.Visible = True
                            ComboBoxStatusShortcutF7.Visible = True
                            ComboBoxStatusShortcutF8.Visible = True
                            ButtonToggleStatusList.Visible = True
                            CL.Columns.Clear()
                            CL.Columns.AddRange(CType(Columns.ToArray(GetType(System.Windows.Forms.ColumnHeader)), System.Windows.Forms.ColumnHeader()))
                            CL.ListViewFormat = New BookingViewFormat(Me)
                            ' The F7 and F8 defaults and change handlers use the SingleDay
                            ' settings of the user configuration, while MultiplePatientsDateSpan
                            ' uses the DateSpan settings, so each mode remembers its own shortcut
                            ' statuses.
                            Booking.BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF7(ComboBoxStatusShortcutF7, Main.LORVAFENUserConfiguration.BookingListStatusComboSingleDayF7)
                            Booking.BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF8(ComboBoxStatusShortcutF8, Main.LORVAFENUserConfiguration.BookingListStatusComboSingleDayF8)
                            StatusShortcutF7Handler = Sub(sender As Object, args As EventArgs) Booking.BookingStatusComboBoxHelper.HandleF7ComboBoxChangeSingleDay(Main.LORVAFENUserConfiguration, CType(sender, PrireRel.Controls.ComboBox))
                            StatusShortcutF8Handler = Sub(sender As Object, args As EventArgs) Booking.BookingStatusComboBoxHelper.HandleF8ComboBoxChangeSingleDay(Main.LORVAFENUserConfiguration, CType(sender, PrireRel.Controls.ComboBox))
                            AddHandler ComboBoxStatusShortcutF7.SelectedValueChanged, StatusShortcutF7Handler
                            AddHandler ComboBoxStatusShortcutF8.SelectedValueChanged, StatusShortcutF8Handler

                        ' The date range starts at now and ends seven days later; both pickers are
                        ' shown and the day buttons are hidden.
                        Case ViewModeOptions.MultiplePatientsDateSpan
                            CL.AllowColumnToggling = True
                            ControlClinicSelector1.Visible = True
                            DateTimePickerToDate.Visible = True
                            DateTimePickerFromDate.Visible = True
                            ButtonNextDay.Visible = False
                            ButtonPreviousDay.Visible = False
                            DateTimePickerFromDate.Value = Now
                            PanelDateInfo.Height = 0
                            DateTimePickerToDate.Value = Now.AddDays(7)
                            LabelFunctionKeyF7.Visible = True
                            LabelFunctionKeyF8.Visible = True
                            ComboBoxStatusShortcutF7.Visible = True
                            ComboBoxStatusShortcutF8.Visible = True
                            ButtonToggleStatusList.Visible = True
                            CL.Columns.Clear()
                            CL.Columns.AddRange(CType(Columns.ToArray(GetType(System.Windows.Forms.ColumnHeader)), System.Windows.Forms.ColumnHeader()))
                            CL.ListViewFormat = New BookingViewFormat(Me)
                            Booking.BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF7(ComboBoxStatusShortcutF7, Main.LORVAFENUserConfiguration.BookingListStatusComboDateSpanF7)
                            Booking.BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF8(ComboBoxStatusShortcutF8, Main.LORVAFENUserConfiguration.BookingListStatusComboDateSpanF8)
                            StatusShortcutF7Handler = Sub(sender As Object, args As EventArgs) Booking.BookingStatusComboBoxHelper.HandleF7ComboBoxChangeDateSpan(Main.LORVAFENUserConfiguration, CType(sender, PrireRel.Controls.ComboBox))
                            StatusShortcutF8Handler = Sub(sender As Object, args As EventArgs) Booking.BookingStatusComboBoxHelper.HandleF8ComboBoxChangeDateSpan(Main.LORVAFENUserConfiguration, CType(sender, PrireRel.Controls.ComboBox))
                            AddHandler ComboBoxStatusShortcutF7.SelectedValueChanged, StatusShortcutF7Handler
                            AddHandler ComboBoxStatusShortcutF8.SelectedValueChanged, StatusShortcutF8Handler

                        ' Single-patient mode centres the range on now: with
                        ' PatientCardShowBookingsFrom = 12 and PatientCardShowBookingsTo = 6, it
                        ' runs from twelve months back to six months ahead. The clinic selector is
                        ' hidden and disabled, and GetBookings adds no clinic filter in this mode.
                        Case ViewModeOptions.SinglePatientDateSpan
                            CL.AllowColumnToggling = True
                            ControlClinicSelector1.Visible = False
                            ControlClinicSelector1.Enabled = False
                            DateTimePickerToDate.Visible = True
                            DateTimePickerFromDate.Visible = True
                            ButtonNextDay.Visible = False
                            PanelDateInfo.Height = 0
                            ButtonPreviousDay.Visible = False
                            ' Once InitMode is off, these assignments raise the picker
                            ' ValueChanged handlers, so after the first fetch a mode change can
                            ' itself start a fetch.
                            DateTimePickerFromDate.Value = Now.AddMonths(Statics.LORVAFENConfiguration.PatientCardShowBookingsFrom * -1)
                            DateTimePickerToDate.Value = Now.AddMonths(Statics.LORVAFENConfiguration.PatientCardShowBookingsTo)
                            LabelFunctionKeyF7.Visible = False
                            LabelFunctionKeyF8.Visible = False
                            ComboBoxStatusShortcutF7.Visible = False
                            ComboBoxStatusShortcutF8.Visible = False
                            Label1.Visible = False
                            Label4.Visible = False
                            ComboBoxDentist.Visible = False
                            CheckedListBoxStatus.Visible = False
                            ButtonToggleStatusList.Visible = False
                            CL.Columns.Clear()
                            CL.Columns.AddRange(CType(Columns.ToArray(GetType(System.Windows.Forms.ColumnHeader)), System.Windows.Forms.ColumnHeader()))
                            CL.ListViewFormat = New BookingViewFormat(Me)
                    End Select

                    ' Only MultiplePatientsToday fills the status list with the StartRange and
                    ' EndRange of BookingStatus(100); the filter methods use the same pair, so the
                    ' list and the status filter agree.
                    If _ViewMode = ViewModeOptions.MultiplePatientsToday Then
                        Dim bs As New BookingStatus(100)
                        Data.DataManagerFactory.KeywordDataManager.Populate("bookingStatus", CheckedListBoxStatus, False, False, bs.StartRange, bs.EndRange)
                    Else
                        Data.DataManagerFactory.KeywordDataManager.Populate("bookingStatus", CheckedListBoxStatus, False, True)
                    End If
                    ' Reapplies the stored status selection to the freshly filled list, or checks
                    ' every entry when nothing has been stored.
                    SetCheckedListBoxStatusCheckMarksFromConfigString()
                    ' Each mode has its own configuration name, such as
                    ' "BookingListMultiplePatientsToday", so LoadColumnConfig gives each mode a
                    ' separate saved column layout.
                    CL.ConfigName = "BookingList" & ViewMode.ToString()
                    CL.LoadColumnConfig()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Opens the patient of every selected booking. Above five selections the user must confirm,
    ''' and any answer other than Yes stops the whole action. Bookings without a patient are
    ''' skipped, and a patient with two selected bookings is passed to Main.ShowPatient twice.
    ''' </summary>
    Private Sub ShowPatientCard(sender As Object, e As EventArgs)
        Dim bo As BookingObject

        '/* Har en eller flere bookinger markeret */
        If CL.SelectedItems.Count > 0 Then
            If CL.SelectedDataObjects.Count > 5 Then
                '/* Der er markeret flere end fem bookinger hvilket kan tage lang tid
                If MsgBox("Du har valgt at åbne " & CL.SelectedDataObjects.Count & " stamkort. Dette kan tage lang tid. Er du sikker på at du vil åbne alle disse stamkort?", MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            For Each bo In CL.SelectedDataObjects
                If bo.PatientId.HasValue Then
                    Main.ShowPatient(bo.PatientId.Value)
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Same flow as ShowPatientCard, including the confirmation above five selections, but each
    ''' patient opens on the journal tab.
    ''' </summary>
    Private Sub ShowPatientJournal(sender As Object, e As EventArgs)
        Dim bo As BookingObject

        '/* Har en eller flere bookinger markeret */
        If CL.SelectedItems.Count > 0 Then
            If CL.SelectedDataObjects.Count > 5 Then
                '/* Der er markeret flere end fem bookinger hvilket kan tage lang tid
                If MsgBox("Du har valgt at åbne " & CL.SelectedDataObjects.Count & " stamkort. Dette kan tage lang tid. Er du sikker på at du vil åbne alle disse stamkort?", MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            For Each bo In CL.SelectedDataObjects
                If bo.PatientId.HasValue Then
                    Framework.Statics.ShowPatient(bo.PatientId.Value, Framework.PatientFormTabs.Journal)
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' The menu is rebuilt on every popup, so each item and handler reflects the selection at that
    ''' moment and no handler outlives its item.
    ''' </summary>
    Private Sub CMItem_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMItem.Popup
        Dim MI As System.Windows.Forms.MenuItem

        If Main.IsRunning Then
            CMItem.MenuItems.Clear()

            If CL.SelectedItems.Count > 0 Then
                MI = CMItem.MenuItems.Add("&Åbn Aftale")
                MI.DefaultItem = True
                AddHandler MI.Click, AddressOf CL_ItemActivate
                ' Opening a booking uses the focused item, so the entry is disabled when more than
                ' one row is selected.
                If CL.SelectedItems.Count > 1 Then MI.Enabled = False

                If ViewMode <> ViewModeOptions.SinglePatientDateSpan Then

                    MI = CMItem.MenuItems.Add("Åbn &Patientstamkort")
                    Dim miPatientjournal = CMItem.MenuItems.Add("Åbn Patient&journal")

                    ' The patient entries are enabled only for a single selection whose booking
                    ' has a patient; the loop therefore checks one object.
                    If CL.SelectedItems.Count > 1 Then
                        MI.Enabled = False
                        miPatientjournal.Enabled = False
                    Else
                        For Each bo As BookingObject In CL.SelectedDataObjects
                            If Not bo.PatientId.HasValue Then
                                MI.Enabled = False
                                miPatientjournal.Enabled = False
                                Exit For
                            End If
                        Next
                    End If

                    AddHandler MI.Click, AddressOf ShowPatientCard
                    AddHandler miPatientjournal.Click, AddressOf ShowPatientJournal
                End If


                '/* Status related */
                MI = CMItem.MenuItems.Add("&Skift Aftalestatus")
                ' Works on a copy of BookingStatus.Items sorted by SortNo; Click_MenuItem later
                ' matches the clicked entry back to a status by its text.
                Dim SubItemList As New ArrayList
                SubItemList.AddRange(Me.BookingStatus.Items)
                'The sort will not cause sorting of the combobox list, only changing the order in this list
                SubItemList.Sort(New PrireRel.Framework.PropertySort("SortNo"))
                For Each KI As PrireRel.General.KeywordItem In SubItemList
                    AddHandler MI.MenuItems.Add(KI.Text).Click, AddressOf Click_MenuItem
                Next


                '/* Add Patient Journal Note */
                MI = CMItem.MenuItems.Add("Tilføj &notat")
                AddHandler MI.Click, AddressOf AddPatientJournalNote

                '///* Set clinic */
                MI = CMItem.MenuItems.Add("Skift klinik, stol og/eller behandler")
                ' Changing clinic, chair or dentist for many bookings at once needs a selection
                ' and an administrator.
                If CL.SelectedDataObjects.Count = 0 Or PermissionManager.IsAdmin(PrireRel.Framework.Statics.TMCUser) = False Then
                    MI.Enabled = False
                End If
                AddHandler MI.Click, AddressOf MassBookingsChange

                '/* Copy */
                MI = CMItem.MenuItems.Add("Kopier")
                AddHandler MI.Click, AddressOf HandleCopy
                '/* Cut */
                MI = CMItem.MenuItems.Add("Klip")
                AddHandler MI.Click, AddressOf HandleCut
                '/* Delete */
                MI = CMItem.MenuItems.Add("S&let")
                AddHandler MI.Click, AddressOf ButtonBookingsDelete_Click
                '/* Paste */
                MI = CMItem.MenuItems.Add("Indsæt")
                ' Paste is enabled only while the booking clipboard holds elements.
                If Main.LORVAFENBookingClipboard.ElementCount = 0 Then MI.Enabled = False
                AddHandler MI.Click, AddressOf HandlePaste
                CMItem.MenuItems.Add("-")


                '/* Notifications */
                MI = CMItem.MenuItems.Add("Udsend &beskeder")
                ' Sending messages is enabled only when every selected booking has the same
                ' status; the first booking sets stat, so statuses 300, 300, 400 disable the entry
                ' at the third booking.
                Dim stat As Integer = -1
                For Each book As BookingObject In CL.SelectedDataObjects
                    If stat = -1 Then stat = book.Status
                    If stat <> book.Status Then
                        MI.Enabled = False
                        Exit For
                    End If
                Next
                AddHandler MI.Click, AddressOf HandleSendNotifications

                '/* Print */
                MI = CMItem.MenuItems.Add("U&dskriv liste")
                AddHandler MI.Click, AddressOf HandlePrintList

                '/* Print AS displayed */
                MI = CMItem.MenuItems.Add("Udskriv d&agsseddel")
                AddHandler MI.Click, AddressOf PrintAsShown

                '/* Print card */
                MI = CMItem.MenuItems.Add("&Udskriv indkald")
                AddHandler MI.Click, AddressOf HandlePrintCard

                '/* Print/Flet patienter */
                MI = CMItem.MenuItems.Add("Print/Flet patienter")
                AddHandler MI.Click, AddressOf PrintOrMergePatient

                '/* Focus in new calendar */
                CMItem.MenuItems.Add("-")
                MI = CMItem.MenuItems.Add("Se aftale i kalender (åbner ny)")
                MI.Enabled = True
                ' The calendar jump needs exactly one booking, and is further disabled when its
                ' weekday is hidden in the calendar, its status is outside the allowed range, or
                ' its hour fails the work-day test.
                If CL.SelectedDataObjects.Count > 1 Then
                    MI.Enabled = False
                Else
                    Dim bo As BookingObject = CL.SelectedDataObjects.Item(0)
                    '/* Is the day visible in Calendar */
                    Dim d As DateTime = bo.StartTime
                    If d.Date.DayOfWeek = DayOfWeek.Saturday And Not Statics.LORVAFENConfiguration.ShowSaturday Then MI.Enabled = False
                    If d.Date.DayOfWeek = DayOfWeek.Sunday And Not Statics.LORVAFENConfiguration.ShowSunday Then MI.Enabled = False
                    '/* Only bookings with status in range 200-699*/
                    If Not (bo.Status >= 200 And bo.Status <= 699) Then MI.Enabled = False
                    '/* Are the bookings inside valid hour-span */
                    If d.Hour < Statics.LORVAFENConfiguration.WorkDayStartHour And d.Hour < Statics.LORVAFENConfiguration.WorkDayEndHour Then MI.Enabled = False
                End If
                ' The click handler is attached only when the entry stayed enabled.
                If MI.Enabled = True Then AddHandler MI.Click, AddressOf FocusInNewCalendar
            Else
                '/* Paste */
                MI = CMItem.MenuItems.Add("Indsæt")
                MI.DefaultItem = True
                If Main.LORVAFENBookingClipboard.ElementCount = 0 Then MI.Enabled = False
                AddHandler MI.Click, AddressOf HandlePaste
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints CL with a title built from the mode, with dates written as dd/MM-yyyy: one date for a
    ''' single day, a From-to-To range for the date span, the patient id for a single patient, and a
    ''' title naming the current user for TodaysChanges.
    ''' </summary>
    Private Sub PrintAsShown(sender As Object, e As EventArgs)
        Dim TitleText As String = "Aftalebog"

        '/* Update TitleText ? */
        If ViewMode = ViewModeOptions.MultiplePatientsDateSpan Then
            TitleText &= " - " & DateTimePickerFromDate.Value.ToString("dd/MM-yyyy") & " til " & DateTimePickerToDate.Value.ToString("dd/MM-yyyy")
        End If
        If ViewMode = ViewModeOptions.MultiplePatientsToday Then
            TitleText &= " - " & DateTimePickerFromDate.Value.ToString("dd/MM-yyyy")
        End If
        If ViewMode = ViewModeOptions.SinglePatientDateSpan Then
            TitleText &= " - " & DefaultPatientId.Value
        End If
        If ViewMode = ViewModeOptions.TodaysChanges Then
            TitleText = "Aftalebogsændringer foretaget af " & PrireRel.Framework.Statics.TMCUser.UserName & " d. " & DateTimePickerFromDate.Value.ToString("dd/MM-yyyy")
        End If

        CL.Print(PrireRel.Framework.Statics.TMCUser.UserName, TitleText, Statics.LORVAFENConfiguration.PrinterPreviewLists, True)

    End Sub

    ''' <summary>
    ''' The dialog's radio buttons choose the output: merge and digital post take the selected
    ''' booking objects, while printing takes patient objects loaded one by one through
    ''' RetrievePatients.
    ''' </summary>
    Private Sub PrintOrMergePatient(sender As Object, e As EventArgs)
        Using form As New FormQueryPrintOrMerge(False)
            If form.ShowDialog() = DialogResult.OK Then
                If form.RadioButtonMerge.Checked Then
                    MailMergeUtil.CreateMergeFile(Nothing, CL.SelectedObjectsOfType(Of BookingObject)())
                ElseIf form.RadioButtonPrint.Checked Then
                    MailMergeUtil.PrintPatients(RetrievePatients())
                ElseIf form.RadioButtonDigitalPost.Checked Then
                    MailMergeUtil.LaunchMergeToDigitalPost(CL.SelectedObjectsOfType(Of BookingObject)())
                End If
            End If
        End Using
    End Sub

    Private Sub MassBookingsChange(sender As Object, e As EventArgs)
        ' Converts the selected data objects to a typed list for the mass-update form, which is
        ' shown modally and disposed once closed.
        Dim frm As CybeTor.Booking.FormMassBookingUpdate = New Booking.FormMassBookingUpdate(PrireRel.NemSMS.BM.NemSMSUtils.ToList(Of PrireRel.General.BookingObject)(CL.SelectedDataObjects))
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub AddPatientJournalNote(sender As Object, e As EventArgs)
        ' GetPatientIds is evaluated twice, and both calls build the same distinct list from the
        ' current selection.
        If GetPatientIds().Count > 0 Then
            Dim frmJournalPatientNote As New FormJournalPatientNote(GetPatientIds())
            frmJournalPatientNote.ShowDialog()
            frmJournalPatientNote.Dispose()
        Else
            MessageBox.Show("Du skal vælge én eller flere aftaler for at kunne oprette et notat!")
        End If
    End Sub

    ''' <summary>
    ''' Returns the distinct patient ids of the selected bookings, in the order each first appears,
    ''' and skips bookings without a patient: patients 7, 7, 9 give 7, 9. The Hashtable only records
    ''' which ids have been added.
    ''' </summary>
    Private Function GetPatientIds() As ArrayList
        Dim PatientIds As New ArrayList

        Dim MultipleBookingPatientIds As New Hashtable

        For Each selectedBooking As BookingObject In CL.SelectedDataObjects
            If selectedBooking.PatientId.HasValue Then

                Dim val As Integer = selectedBooking.PatientId.Value
                If Not MultipleBookingPatientIds.Contains(val) Then
                    PatientIds.Add(val)
                    MultipleBookingPatientIds.Add(val, val)
                End If

            End If
        Next

        Return PatientIds
    End Function

    ''' <summary>
    ''' Loads each distinct patient with a separate GetPatient call while a progress form counts the
    ''' steps; if StepIt reports a cancel, the partial list is cleared and an empty list is
    ''' returned, so a cancelled print prints no patients.
    ''' </summary>
    Private Function RetrievePatients() As IEnumerable(Of Patient.DL.PatientObject)
        Dim list As New List(Of Patient.DL.PatientObject)()

        Dim bookingPatientIds = GetPatientIds()
        If bookingPatientIds.Count = 0 Then
            Return list
        End If

        Dim form As New FormProgress()
        form.SetProgress(0, bookingPatientIds.Count, 0, "Henter data")
        form.Show()

        For Each patientId In bookingPatientIds
            Dim patientObj = Patient.BM.PatientHelper.GetPatient(CInt(patientId))

            list.Add(patientObj)

            Dim gotCanceled = form.StepIt()
            If gotCanceled Then
                form.Dispose()
                list.Clear()
                Return list
            End If
        Next

        form.Dispose()

        Return list
    End Function

    Private Sub HandlePrintList(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The same print helper as HandlePrint, but with AsCard False and without creating
        ' notifications.
        BookingHelperVB.PrintBookings(CL.SelectedDataObjects, False)
    End Sub

    ''' <summary>
    ''' Opens a new booking form on its calendar tab and, when the booking resolves to a clinic,
    ''' points the calendar at it: clinic, all-day zoom, dentist filter, the booking's first chair,
    ''' its primary dentist, whole-week span, the focus request and finally its date. Without a
    ''' clinic, the form opens on the calendar tab without focusing.
    ''' </summary>
    Private Sub FocusInNewCalendar(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fb As FormBooking
        Dim bo As BookingObject
        Dim c As ControlCalendarBooking

        fb = New FormBooking

        '/* Find den valgte record */
        bo = CL.SelectedItems.Item(0).Tag

        fb.Show()

        '/* Skift til calendartab */
        fb.TabControlBooking.SelectedTab = fb.TabPageCalendar

        '/* Retrieve calendar control of tabpage */
        c = fb.TabPageCalendar.Controls.Item(0)

        '/* Fokus */
        If bo.GetClinicId(Data.DataManagerFactory.ChairDataManager).HasValue Then
            c.ControlClinicSelector1.ClinicId = bo.GetClinicId(Data.DataManagerFactory.ChairDataManager)
            c.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AllDay
            c.CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Dentist
            c.ComboBoxChairs.SelectedValue = bo.ChairIds.Item(0)
            c.ComboBoxDentists.SelectedValue = bo.PrimaryDentistId
            c.CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.WeekAll
            c.CalendarView.ObjectFocusRequest = bo
            c.DateTimePickerDate.Value = bo.StartTime
        End If
    End Sub

    Private Sub HandleSendNotifications(ByVal sender As Object, ByVal e As System.EventArgs)
        BookingHelperVB.SendNotifications(Me.CL.SelectedObjectsOfType(Of BookingObject)())
    End Sub

    Private Sub HandlePrintCard(ByVal sender As Object, ByVal e As System.EventArgs)
        HandlePrint(True)
    End Sub

    ''' <summary>
    ''' Prints the selected bookings and then creates and shows their notifications; the context
    ''' menu reaches it through HandlePrintCard with AsCard True.
    ''' </summary>
    Private Sub HandlePrint(ByVal AsCard As Boolean)
        BookingHelperVB.PrintBookings(CL.SelectedDataObjects, AsCard)
        BookingHelperVB.CreateAndShowNotifications(Me.CL.SelectedObjectsOfType(Of BookingObject)())
    End Sub

    ''' <summary>
    ''' Maps the clicked status entry back to a status by comparing menu text with each item's text;
    ''' the first match wins, so two statuses with the same text resolve to the earlier one.
    ''' </summary>
    Private Sub Click_MenuItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedItem As System.Windows.Forms.MenuItem
        Dim KI As PrireRel.General.KeywordItem

        If Main.IsRunning Then
            clickedItem = CType(sender, System.Windows.Forms.MenuItem)
            For Each KI In Me.BookingStatus.Items
                If clickedItem.Text = KI.Text Then
                    Me.HandleChangeStatusOnBookings(CL.SelectedDataObjects, CInt(KI.Value))
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub CL_ShowSelectCount(ByVal sender As Object, ByVal e As System.EventArgs) Handles CL.SelectedIndexChanged
        If Main.IsRunning Then
            If CL.SelectedItems.Count > 0 Then
                ' The total shown next to the selection count is the size of the fetched _Bookings
                ' list, not the number of rows left visible by a search.
                If CL.SelectedItems.Count >= 1 Then
                    Me.LabelNumSelected.Text = "Valgt: " & CL.SelectedItems.Count
                End If
            Else
                Me.LabelNumSelected.Text = "Valgt: 0"
            End If
            Me.LabelTotalNumber.Text = "Antal: " & _Bookings.Count
        End If
    End Sub

    ''' <summary>
    ''' Opens the focused row, which is not always the selected one, through OpenBooking; each row's
    ''' Tag carries its BookingObject.
    ''' </summary>
    Private Sub CL_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CL.ItemActivate
        Dim L1 As System.Windows.Forms.ListViewItem
        Dim bo As BookingObject

        If Main.IsRunning Then
            L1 = CL.FocusedItem
            If L1 IsNot Nothing Then
                bo = L1.Tag
                OpenBooking(bo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a DataFilterList from the current controls and fetches or refreshes _Bookings. In
    ''' single-patient mode without DefaultPatientId it returns before the status message is set.
    ''' </summary>
    Public Sub GetBookings()
        Dim start As DateTime = DateTime.Now

        log.Debug("GET BOOKINGS")

        If ViewMode = ViewModeOptions.SinglePatientDateSpan AndAlso Not DefaultPatientId.HasValue Then
            Exit Sub
        End If

        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Henter aftaler")

        Dim DFL As New PrireRel.Data.DataFilterList

        ' TodaysChanges ignores the date span, dentist, clinic and status controls, keeping
        ' bookings last modified by the current user with both ends of the lastModifiedDateTime
        ' range taken from the From picker.
        If Me.ViewMode = ViewModeOptions.TodaysChanges Then
            DFL.Add(New PrireRel.Data.Filters.SingleFieldFilter("lastModifiedByUserId", PrireRel.Framework.Statics.CurrentUser.UserId))
            DFL.Add(New PrireRel.Data.Filters.SingleFieldDateRangeFilter("lastModifiedDateTime", DateTimePickerFromDate.Value, DateTimePickerFromDate.Value))
        Else
            '/* Which dentists */
            Dim df As New PrireRel.Data.Filters.SingleFieldDateRangeFilter("startTime", DateTimePickerFromDate.Value, DateTimePickerToDate.Value)
            DFL.Add(df)
            ' No dentist filter is added when nothing is selected or the "Alle" wildcard is
            ' selected.
            If Me.ComboBoxDentist.SelectedItem IsNot Nothing _
                AndAlso Not Me.ComboBoxDentist.SelectedValue = DENTIST_COMBOBOX_WILDCARD_VALUE Then
                DFL.Add(New PrireRel.General.BookingOtherDentistsFilter(CInt(Me.ComboBoxDentist.SelectedValue.ToString)))
            End If
            If DefaultPatientId.HasValue Then
                DFL.Add(New PrireRel.Data.Filters.SingleFieldFilter("patientId", DefaultPatientId))
            End If

            '/* Which states */
            AddStatusFilter(DFL)

            '/* Which clinics */
            If ViewMode <> ViewModeOptions.SinglePatientDateSpan AndAlso ControlClinicSelector1.ClinicSelected Then
                Dim crit As New PrireRel.General.BookingClinicFilter(CStr(ControlClinicSelector1.Clinic.ClinicId), Data.DataManagerFactory.ChairDataManager)
                DFL.Add(crit)
            End If
        End If

        '/* Retrieve list */
        If _Bookings Is Nothing Then
            _Bookings = Data.DataManagerFactory.BookingDataManager.GetDataList(DFL)
            CL.DataList = _Bookings
        Else
            _Bookings.Filters = DFL
            _Bookings.Refresh()
        End If

        ' RemainingRecords above zero means the server holds more matching bookings than were
        ' fetched.
        If _Bookings.RemainingRecords > 0 Then
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Hentede " & _Bookings.Count & ". Der er stadig " & _Bookings.RemainingRecords & " på serveren")
        End If

        Main.LORVAFENStatusMessageHandler.SetStatusMessage("", False)
        Me.LabelTotalNumber.Text = "Antal: " & _Bookings.Count

        log.Debug(Now & " >>>CONTROLBOOKINGLIST : GETTING BOOKINGS END")
        log.Debug("Get bookings took : " & DateTime.Now.Subtract(start).TotalMilliseconds)
    End Sub

    ''' <summary>
    ''' Filters on the checked status values after removing every value from StartRange to EndRange
    ''' of BookingStatus(100), the same range the ViewMode setter passes to Populate for
    ''' MultiplePatientsToday.
    ''' </summary>
    Public Sub addstatusfiltercustombutbehov(DFL As PrireRel.Data.DataFilterList)
        Dim AL As ArrayList = New ArrayList
        Dim KI As PrireRel.General.KeywordItem

        For Each KI In CheckedListBoxStatus.CheckedItems
            AL.Add(CInt(KI.Value))
        Next
        Dim bs As New BookingStatus(100)
        For x As Integer = bs.StartRange To bs.EndRange
            If AL.Contains(x) Then
                AL.Remove(x)
            End If
        Next

        DFL.Add(New PrireRel.Data.Filters.SingleFieldMultiValueFilter("status", AL))

    End Sub

    ''' <summary>
    ''' Used when every status is checked in single-day mode: rather than listing each value, one
    ''' filter excludes the StartRange-to-EndRange range.
    ''' </summary>
    Public Sub addstatusfilterallbutbehov(DFL As PrireRel.Data.DataFilterList)
        Dim bs As New BookingStatus(100)
        DFL.Add(New PrireRel.Data.Filters.SingleFieldNotNumberRangeFilter("status", bs.StartRange, bs.EndRange))

    End Sub

    ''' <summary>
    ''' Filters on exactly the checked status values.
    ''' </summary>
    Public Sub addstatusfiltercustom(DFL As PrireRel.Data.DataFilterList)
        Dim AL As ArrayList = New ArrayList
        Dim KI As PrireRel.General.KeywordItem

        For Each KI In CheckedListBoxStatus.CheckedItems
            AL.Add(CInt(KI.Value))
        Next

        DFL.Add(New PrireRel.Data.Filters.SingleFieldMultiValueFilter("status", AL))

    End Sub
    ''' <summary>
    ''' Chooses the status filter: single patient gets none; single day with everything checked
    ''' excludes the range, and with a partial check uses the checked values minus the range; other
    ''' modes use the checked values when some are unchecked and no filter otherwise. An empty list
    ''' has equal item and checked counts, so it counts as everything checked.
    ''' </summary>
    Public Sub AddStatusFilter(DFL As PrireRel.Data.DataFilterList)
        If ViewMode <> ViewModeOptions.SinglePatientDateSpan Then
            If ViewMode = ViewModeOptions.MultiplePatientsToday And CheckedListBoxStatus.Items.Count = CheckedListBoxStatus.CheckedItems.Count Then

                addstatusfilterallbutbehov(DFL)

            ElseIf ViewMode = ViewModeOptions.MultiplePatientsToday And CheckedListBoxStatus.Items.Count <> CheckedListBoxStatus.CheckedItems.Count Then
                addstatusfiltercustombutbehov(DFL)

            ElseIf CheckedListBoxStatus.Items.Count <> CheckedListBoxStatus.CheckedItems.Count Then
                addstatusfiltercustom(DFL)
            End If
        End If
    End Sub

#Region " Button Handlers "

    Private Sub ButtonBookingNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBookingNew.Click
        If Main.IsRunning Then
            CreateBooking()
        End If
    End Sub

    ''' <summary>
    ''' With UseSelectedBooking and a focused row, the new booking is launched with that booking and
    ''' its end time as arguments; otherwise it starts with the default patient and the selected
    ''' clinic when those exist.
    ''' </summary>
    Private Sub CreateBooking(Optional ByVal UseSelectedBooking As Boolean = False)
        Dim DentistId As Object

        DentistId = Me.ComboBoxDentist.SelectedValue

        Dim L1 As System.Windows.Forms.ListViewItem
        Dim bo As BookingObject
        Dim FA As FunctionArguments

        L1 = CL.FocusedItem

        ' The Insert key calls this with True; the New button and Alt+O call it with the default
        ' False.
        If L1 IsNot Nothing And UseSelectedBooking Then
            '/* Create booking from selectedobject */
            bo = L1.Tag
            FA = New FunctionArguments
            FA.Add("bookingObject", bo)
            FA.Add("endTime", bo.EndTime)
            Dim LFEA As New LaunchFunctionEventAgrs("M212", FA)
            Framework.Statics.UIPLinker.LaunchUIP(LFEA)
        Else
            '/* Create new booking */
            Dim functionArguments As New FunctionArguments()

            If DefaultPatientId.HasValue Then
                ' The patient id is passed to GetObjectByID as a string; if no patient is found, a
                ' warning is logged and the booking is still launched, without a patient.
                Dim pat As Patient.DL.PatientObject = Data.DataManagerFactory.PatientDataManager.GetObjectByID(DefaultPatientId.Value.ToString())
                If pat IsNot Nothing Then
                    functionArguments.Add("patientObject", pat)
                Else
                    log.WarnFormat("unable to resolve patient from defaultpatientid:{0}", DefaultPatientId.Value)
                End If
            End If
            If ControlClinicSelector1.ClinicSelected Then
                functionArguments.Add("clinicObject", ControlClinicSelector1.Clinic)
            End If

            Dim LFEA As LaunchFunctionEventAgrs = New LaunchFunctionEventAgrs("M212", functionArguments)
            Framework.Statics.UIPLinker.LaunchUIP(LFEA)
        End If
    End Sub

    Private Sub ControlClose()
        If Main.IsRunning Then

        End If
    End Sub

    ''' <summary>
    ''' The label shows the weekday name for the From date and its week number, with weeks starting
    ''' on Monday and week 1 being the first week with at least four days in the new year; a year
    ''' that begins on a Friday puts its first three days in the previous year's last week.
    ''' </summary>
    Private Sub RecalcDateInfo()
        Dim GC As System.Globalization.GregorianCalendar = New GregorianCalendar
        Dim DOW As String
        Dim WOY As String
        DOW = Format(DateTimePickerFromDate.Value, "dddd")
        WOY = "Uge " + GC.GetWeekOfYear(Me.DateTimePickerFromDate.Value, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday).ToString
        Me.ButtonDateInfo.Text = DOW + " (" + WOY + ")"
    End Sub

    ''' <summary>
    ''' Only the From date moves; its ValueChanged handler copies it to the To date in single-day
    ''' mode and refreshes.
    ''' </summary>
    Private Sub ButtonPreviousDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreviousDay.Click
        If Main.IsRunning Then
            Me.DateTimePickerFromDate.Value = DateTimePickerFromDate.Value.AddDays(-1)
        End If
    End Sub

    Private Sub ButtonNextDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextDay.Click
        If Main.IsRunning Then
            Me.DateTimePickerFromDate.Value = DateTimePickerFromDate.Value.AddDays(1)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with a singular or plural message, removes each selected booking
    ''' through the data manager, and collects only those for which Remove returned an object. List
    ''' drawing is suspended during the loop.
    ''' </summary>
    Private Sub DeleteSelected()
        Dim WarningMsg As Integer
        If CL.SelectedItems.Count = 0 Then
            Exit Sub
        ElseIf CL.SelectedItems.Count = 1 Then
            WarningMsg = MessageBox.Show("Er du sikker på at du vil slette " & CL.SelectedItems.Count & " aftale?", "Sletning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            WarningMsg = MessageBox.Show("Er du sikker på at du vil slette " & CL.SelectedItems.Count & " aftaler?", "Sletning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If

        If WarningMsg = DialogResult.Yes Then
            Dim al As New ArrayList
            Dim L1 As ListViewItem
            Dim bo As BookingObject


            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Sletter aftaler")
            CL.BeginUpdate()

            For Each L1 In CL.SelectedItems
                bo = CType(L1.Tag, BookingObject)
                If Data.DataManagerFactory.BookingDataManager.Remove(bo) IsNot Nothing Then
                    al.Add(bo)
                End If
            Next
            CL.EndUpdate()

            ' When at least one booking was removed, the booking clipboard is emptied and the
            ' removed bookings are recorded as one Delete undo step, which Ctrl+Z replays through
            ' the undo manager.
            If al.Count > 0 Then
                If Main.LORVAFENBookingClipboard IsNot Nothing Then Main.LORVAFENBookingClipboard.Clear()
                Main.LORVAFENBookingUndoManager.Add(UndoManager.Actions.Delete, al, Nothing)
            End If

            Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
        End If

        ' Runs whatever the answer, returning focus to the list and selecting its first row when
        ' one exists.
        Me.CL.Focus()

        If Me.CL.Items.Count > 0 Then
            Me.CL.SelectItem(0)
        End If
    End Sub

    Private Sub ButtonBookingsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBookingsDelete.Click
        DeleteSelected()

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only by user changes, so a dentist set from code, as in
    ''' SetConfigurationFromXML, does not refresh here.
    ''' </summary>
    Private Sub ComboBoxDentist_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxDentist.SelectionChangeCommitted
        If Main.IsRunning Then
            ScheduleImmediateUpdate()
        End If
    End Sub


#End Region 'Button Handlers

#End Region 'Metoder

#Region "IConfigurableControl Members"

    ''' <summary>
    ''' Appends a Tab element with Type 0 and the given Title, then a Clinic child when a clinic is
    ''' chosen, a Dentist child when one is selected, and a Status child holding the checked values
    ''' joined with the separator, empty when none are checked. A Columns element is added when CL
    ''' has columns, without Column children.
    ''' </summary>
    Public Function GetConfigurationAsXML(ByVal Title As String, ByVal ParentNode As System.Xml.XmlNode) As Object Implements IConfigurableControl.GetConfigurationAsXML
        Dim oXMLDocument As Xml.XmlDocument
        Dim oXMLTabElement As Xml.XmlElement
        Dim oXMLChildElement As Xml.XmlElement
        Dim NewAttribute As Xml.XmlAttribute

        '/* Retrieve document and root node */
        oXMLDocument = ParentNode.OwnerDocument

        '/* Create Tab Element */
        oXMLTabElement = ParentNode.AppendChild(oXMLDocument.CreateElement("Tab"))

        '/* Type attribute */
        NewAttribute = oXMLDocument.CreateAttribute("Type")
        NewAttribute.InnerText = 0
        oXMLTabElement.Attributes.Append(NewAttribute)

        '/* Title attribute */
        NewAttribute = oXMLDocument.CreateAttribute("Title")
        NewAttribute.InnerText = Title
        oXMLTabElement.Attributes.Append(NewAttribute)

        If Me.ControlClinicSelector1.ClinicSelected Then
            oXMLChildElement = oXMLTabElement.AppendChild(oXMLDocument.CreateElement(XMLTAG_CLINIC))
            oXMLChildElement.InnerText = Me.ControlClinicSelector1.Clinic.ClinicId
        End If

        If Me.ComboBoxDentist.SelectedValue IsNot Nothing Then
            oXMLChildElement = oXMLTabElement.AppendChild(oXMLDocument.CreateElement(XMLTAG_DENTIST))
            oXMLChildElement.InnerText = Me.ComboBoxDentist.SelectedValue
        End If

        oXMLChildElement = oXMLTabElement.AppendChild(oXMLDocument.CreateElement(XMLTAG_STATUS))

        '/* Status */
        Dim statusList As String = ""
        For Each ki As PrireRel.General.KeywordItem In Me.CheckedListBoxStatus.CheckedItems
            If statusList <> "" Then statusList &= STATUS_CONFIG_STRING_SEPERATOR
            statusList &= ki.Value
        Next
        oXMLChildElement.InnerText = statusList

        '/* Columns */
        If CL.Columns.Count > 0 Then
            oXMLChildElement = oXMLTabElement.AppendChild(oXMLDocument.CreateElement(XMLTAG_COLUMNS))
        End If

    End Function


    ''' <summary>
    ''' Nothing until a Status element has been loaded;
    ''' SetCheckedListBoxStatusCheckMarksFromConfigString checks every item while it is Nothing.
    ''' </summary>
    Private StatusConfigString As String = Nothing
    ''' <summary>
    ''' Checks exactly the items whose value is in the stored list and unchecks the rest. An empty
    ''' stored string has no separator and becomes a one-element list with "", so a configuration
    ''' saved with nothing checked restores nothing checked. The ViewMode setter calls this again
    ''' after refilling the list, so the stored selection survives mode changes.
    ''' </summary>
    Private Sub SetCheckedListBoxStatusCheckMarksFromConfigString()
        If StatusConfigString Is Nothing Then
            CheckedListBoxStatus.CheckAll()
            Return
        End If

        Dim statusList As New ArrayList()
        If StatusConfigString.IndexOf(STATUS_CONFIG_STRING_SEPERATOR) = -1 Then
            statusList.Add(StatusConfigString)
        Else
            statusList.AddRange(StatusConfigString.Split(STATUS_CONFIG_STRING_SEPERATOR))
        End If

        For i As Integer = CheckedListBoxStatus.Items.Count - 1 To 0 Step -1
            Dim ki As PrireRel.General.KeywordItem = CheckedListBoxStatus.Items(i)
            If statusList.Contains(ki.Value) Then
                CheckedListBoxStatus.SetItemChecked(CheckedListBoxStatus.Items.IndexOf(ki), True)
            Else
                CheckedListBoxStatus.SetItemChecked(CheckedListBoxStatus.Items.IndexOf(ki), False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies each known child element in document order and ignores unknown ones. Any exception,
    ''' such as a non-numeric Dentist value in CInt, returns False before ViewMode is set; success
    ''' always switches to MultiplePatientsDateSpan, and the setter then applies the loaded columns
    ''' and reapplies the status marks to the refilled list.
    ''' </summary>
    Public Function SetConfigurationFromXML(ByRef RootNode As System.Xml.XmlNode) As Boolean Implements IConfigurableControl.SetConfigurationFromXML
        log.Debug(">>>SetConfigurationFromXML")
        Try
            For Each ChildNode As Xml.XmlNode In RootNode.ChildNodes
                Select Case ChildNode.Name
                    Case XMLTAG_STATUS
                        Me.StatusConfigString = ChildNode.InnerText
                        Me.SetCheckedListBoxStatusCheckMarksFromConfigString()

                    Case XMLTAG_CLINIC
                        ' An empty Clinic element is skipped, and a non-numeric one is only
                        ' logged, leaving the clinic selector unchanged.
                        If ChildNode.InnerText = "" Then Continue For
                        Dim clinicId As Integer
                        If Integer.TryParse(ChildNode.InnerText, clinicId) Then
                            Me.ControlClinicSelector1.ClinicId = clinicId
                            log.Debug("clinic set from xml to : " & ChildNode.InnerText)
                        Else
                            log.Warn("could not parse clinicId from string : " & ChildNode.InnerText)
                        End If

                    Case XMLTAG_DENTIST
                        If ChildNode.InnerText <> Me.ComboBoxDentist.SelectedValue Then
                            Me.ComboBoxDentist.SelectedValue = CInt(ChildNode.InnerText)
                            log.Debug("dentist combo set from xml to : " & ChildNode.InnerText)
                        End If

                    Case XMLTAG_COLUMNS
                        If ChildNode.HasChildNodes Then
                            Dim al As New ArrayList
                            For Each Node2 As Xml.XmlNode In ChildNode.ChildNodes
                                If Node2.Name = XMLTAG_COLUMN Then
                                    If Node2.InnerText <> "" Then
                                        ' Each Column text is a ColumnHeaderNames index into
                                        ' AllColumnHeaders: "2" gives the Starttid header, and an
                                        ' index outside the list throws and makes the whole load
                                        ' return False.
                                        al.Add(Me.AllColumnHeaders.Item(CInt(Node2.InnerText)))
                                    End If
                                End If
                            Next
                            ' An empty or missing column list leaves Columns as it was, so the
                            ' mode defaults still apply later.
                            If al.Count > 0 Then
                                log.Debug("Setting custom columns from xml")
                                Me.Columns = al
                            End If
                        End If

                    Case Else

                End Select
            Next
        Catch ex As Exception
            Return False
        End Try
        Me.ViewMode = ViewModeOptions.MultiplePatientsDateSpan
        Return True
    End Function

#End Region 'IConfigurableControl Members


#Region " Key Handlers "

    ''' <summary>
    ''' Ends a search only if one is showing: hides and clears the box, then puts every hidden row
    ''' back.
    ''' </summary>
    Private Sub CancelSearch()
        If TextBoxSearch.Visible Then
            ShowSearchBox(False)
            RestoreAll(-1)
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
        End If
    End Sub

    ''' <summary>
    ''' Handles keys for both CL and the control. The Ctrl block runs first, then the second Select
    ''' runs for every key, including Ctrl combinations; letter keys pressed with Ctrl or Alt stay
    ''' out of the search because of the test in its Case Else.
    ''' </summary>
    Private Sub ControlBookingDay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CL.KeyDown, Me.KeyDown
        Dim L1 As System.Windows.Forms.ListViewItem
        If Main.IsRunning Then

            If e.Control Then
                Select Case e.KeyCode
                    Case Keys.A
                        If e.Control And Me.CL.Items.Count > 0 Then
                            CL.SelectAll()
                            If Me.CL.Items.Count = 1 Then
                                Main.LORVAFENStatusMessageHandler.SetStatusMessage("1 aftale valgt")
                            Else
                                Main.LORVAFENStatusMessageHandler.SetStatusMessage(Me.CL.Items.Count & " aftaler valgt")
                            End If
                        End If

                    Case Keys.Z
                        If e.Control Then
                            If Main.LORVAFENBookingUndoManager.Undo() Then
                                ScheduleImmediateUpdate()
                            End If
                        End If

                    Case Keys.C : HandleCopy(Nothing, Nothing)
                    Case Keys.V : HandlePaste(Nothing, Nothing)
                    Case Keys.X : HandleCut(Nothing, Nothing)

                    Case Else
                        ' Do nothing
                End Select
            End If

            Select Case e.KeyCode
                Case Keys.Apps
                    If CL.SelectedItems.Count > 0 Then
                        L1 = CL.SelectedItems.Item(0)
                        ' Opens the rebuilt context menu at the top centre of the first selected
                        ' row.
                        CMItem.Show(CL, New Point(L1.Bounds.X + L1.Bounds.Width / 2, L1.Bounds.Y))
                    End If
                Case Keys.Back
                    If TextBoxSearch.Visible Then
                        ' With text "ANN", rows hidden when the text reached length 3 come back,
                        ' the text becomes "AN" and the search reruns; rows hidden at lengths 1
                        ' and 2 stay hidden because they still fail the shorter text. With one
                        ' character left, everything is restored and the box closes.
                        If TextBoxSearch.Text.Length > 1 Then
                            RestoreAll(TextBoxSearch.Text.Length)
                            TextBoxSearch.Text = TextBoxSearch.Text.Substring(0, TextBoxSearch.Text.Length - 1)
                            DoSearch()
                        Else
                            RestoreAll(-1)
                            ShowSearchBox(False)
                            Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
                        End If
                    End If

                ' Space and minus only extend a search already under way, so neither can start
                ' one.
                Case Keys.Space 'Search on all space characters
                    If TextBoxSearch.Text.Length > 0 Then
                        TextBoxSearch.Text = TextBoxSearch.Text & Chr(e.KeyCode)
                        DoSearch()
                    End If

                Case Keys.OemMinus, Keys.Subtract  ' Search on minus character
                    If TextBoxSearch.Text.Length > 0 Then
                        TextBoxSearch.Text = TextBoxSearch.Text & "-"
                        DoSearch()
                    End If

                Case Keys.F5
                    CancelSearch()
                    Me.ScheduleImmediateUpdate()
                ' F7 and F8 set every selected booking to the status chosen in their combo, then
                ' refocus the list and reselect the first previously selected booking.
                Case Keys.F7
                    CancelSearch()
                    If CL.SelectedDataObjects.Count > 0 Then
                        Dim rememberedSelection = CL.SelectedDataObjects.Item(0)
                        Me.HandleChangeStatusOnBookings(CL.SelectedDataObjects, CInt(Me.ComboBoxStatusShortcutF7.SelectedValue))
                        CL.Focus()
                        CL.SelectObject(rememberedSelection)
                    End If

                Case System.Windows.Forms.Keys.F8
                    CancelSearch()
                    If CL.SelectedDataObjects.Count > 0 Then
                        Dim rememberedSelection = CL.SelectedDataObjects.Item(0)
                        Me.HandleChangeStatusOnBookings(CL.SelectedDataObjects, CInt(Me.ComboBoxStatusShortcutF8.SelectedValue))
                        CL.Focus()
                        CL.SelectObject(rememberedSelection)
                    End If

                Case Keys.Insert
                    CancelSearch()
                    CreateBooking(True)

                Case Keys.Delete 'Remove/Delete
                    CancelSearch()
                    DeleteSelected()

                ' Unmodified letters, digits and three OEM keys start or extend the search; the
                ' OEM keys are mapped to æ, ø and å, and every character is added upper-cased.
                Case Else
                    If Not (e.Alt Or e.Control) Then
                        If ((e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9) Or (e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9) Or (e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z) Or e.KeyCode = Keys.Oemtilde Or e.KeyCode = Keys.OemQuotes Or e.KeyCode = Keys.OemCloseBrackets) Then
                            'Normal key, letter or digit
                            Dim Character As String

                            ShowSearchBox(True)

                            Select Case e.KeyCode
                                Case Keys.Oemtilde
                                    Character = "æ"
                                Case Keys.OemQuotes
                                    Character = "ø"
                                Case Keys.OemCloseBrackets
                                    Character = "å"
                                Case Else
                                    Character = Chr(e.KeyCode)
                            End Select
                            TextBoxSearch.Text = TextBoxSearch.Text & UCase(Character)
                            DoSearch()
                        End If

                    ElseIf e.Alt Then
                        Select Case e.KeyCode

                            Case Keys.O
                                CancelSearch()
                                CreateBooking()

                            Case Keys.L
                                CancelSearch()
                                DeleteSelected()

                            Case Keys.B
                                Me.ComboBoxDentist.Focus()

                            Case Keys.K
                                ControlClinicSelector1.ShowClinicDialogue()

                            Case Keys.T
                                Me.CheckedListBoxStatus.Focus()

                            Case Else
                                ' Do nothing
                        End Select 'KeyCode
                    End If
            End Select 'KeyCode
        End If
    End Sub

    ''' <summary>
    ''' Hides every row whose CPR does not contain the search text and whose patient name does not
    ''' contain it ignoring case, recording each in oldAL with the current text length. The CPR
    ''' match is case-sensitive, and a missing CPR or name counts as an empty string.
    ''' </summary>
    Private Sub DoSearch()
        Dim i As System.Windows.Forms.ListViewItem
        Dim Name, cpr As String

        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Søger...")

        CL.BeginUpdate()
        If TextBoxSearch.Visible Then
            If TextBoxSearch.Text <> "" Then
                ' The loop runs over a copy of the rows because it removes rows from CL while
                ' iterating; rows already in oldAL are not in CL, so each typed character only
                ' narrows the rows still shown.
                For Each i In New ArrayList(CL.Items)
                    '/* Search in booking */
                    Dim bo As BookingObject = CType(i.Tag, BookingObject)

                    cpr = bo.PatientCpr
                    Name = bo.PatientName
                    If cpr Is Nothing Then cpr = ""
                    If Name Is Nothing Then Name = ""

                    If cpr.IndexOf(TextBoxSearch.Text) = -1 And LCase(Name).IndexOf(LCase(TextBoxSearch.Text)) = -1 Then
                        CL.Items.Remove(i)
                        i.Selected = False
                        i.Focused = False
                        oldAL.Add(i, TextBoxSearch.Text.Length)
                    End If
                Next
            End If
            CL.SelectItem(0)
        End If
        CL.EndUpdate()

        If CL.Items.Count = 1 Then
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Fundet " & CL.Items.Count & " aftale")
        Else
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Fundet " & CL.Items.Count & " aftaler")
        End If
    End Sub

    ''' <summary>
    ''' Puts hidden rows back: pos -1 returns them all and empties oldAL, while any other pos
    ''' returns only the rows hidden at that search length.
    ''' </summary>
    Private Sub RestoreAll(ByVal pos As Integer)
        Dim key As System.Windows.Forms.ListViewItem
        Dim savedSorter As Object

        Dim restoredItems As ArrayList
        If oldAL.Count <> 0 Then
            '/* Temporary store current sort and stop any sorting */
            savedSorter = CL.ListViewItemSorter
            CL.ListViewItemSorter = Nothing

            If pos = -1 Then
                For Each key In oldAL.Keys
                    CL.Items.Add(key)
                Next key
                oldAL.Clear()
            Else
                restoredItems = New ArrayList
                For Each key In oldAL.Keys
                    If oldAL(key) = pos Then
                        CL.Items.Add(key)
                        restoredItems.Add(key)
                    End If
                Next key
                ' Restored keys are removed in a second loop, because a Hashtable cannot be
                ' changed while its Keys are being enumerated.
                For Each key In restoredItems
                    oldAL.Remove(key)
                Next key
            End If
            CL.SelectItem(0)
            CL.ListViewItemSorter = savedSorter
        End If
    End Sub

    Private Sub ShowSearchBox(ByVal show As Boolean)
        TextBoxSearch.Visible = show
        PanelSearch.Visible = show
        If Not show Then TextBoxSearch.Text = ""
        PositionSearchBox()
    End Sub

    ''' <summary>
    ''' Centres the box in GroupBoxView at a third of CL's width, with the panel the same size 4
    ''' pixels right and down. For CL 600 wide, a group box of 620 by 400 and a box 20 high: width
    ''' 200, left 210, top 190, panel at 214 and 194. The divisions produce doubles that are rounded
    ''' to whole pixels.
    ''' </summary>
    Private Sub PositionSearchBox()
        If TextBoxSearch IsNot Nothing Then
            TextBoxSearch.Width = CL.Width / 3
            TextBoxSearch.Left = GroupBoxView.Width / 2 - TextBoxSearch.Width / 2
            TextBoxSearch.Top = GroupBoxView.Height / 2 - TextBoxSearch.Height / 2
            PanelSearch.Top = TextBoxSearch.Top + 4
            PanelSearch.Left = TextBoxSearch.Left + 4
            PanelSearch.Width = TextBoxSearch.Width
            PanelSearch.Height = TextBoxSearch.Height
        End If
    End Sub

    Private Sub ControlBookingDay_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PositionSearchBox()
    End Sub
#End Region 'Key Handlers

    ''' <summary>
    ''' A new clinic reloads the dentist combo for that clinic and refreshes, but not during
    ''' InitMode.
    ''' </summary>
    Private Sub Clinic_Changed(ByVal Clinic As PrireRel.General.ClinicObject) Handles ControlClinicSelector1.ClinicChanged
        If Main.IsRunning AndAlso Not InitMode Then
            InitDentistComboBox()
            ScheduleImmediateUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, it fetches at once and synchronously, and only when InitMode and
    ''' SkipRefresh are both off and the first fetch has been done.
    ''' </summary>
    Public Sub ScheduleImmediateUpdate(Optional ByVal time As Integer = 1000)
        If Not InitMode AndAlso Not SkipRefresh AndAlso FetchedFirstTime Then
            GetBookings()
        End If
    End Sub

    ''' <summary>
    ''' Forwards only F5 from the filter controls to the list's key handler, so other keys keep
    ''' their normal behaviour in those controls.
    ''' </summary>
    Private Sub AverythingElse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxDentist.KeyDown, DateTimePickerFromDate.KeyDown, DateTimePickerToDate.KeyDown, ComboBoxStatusShortcutF7.KeyDown, ComboBoxStatusShortcutF8.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                ControlBookingDay_KeyDown(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Ends any search before refreshing, so no rows remain parked in oldAL across the reload.
    ''' </summary>
    Private Sub RefreshContent() Implements ICalendarRefreshableControl.RefreshContent
        CancelSearch()
        ScheduleImmediateUpdate()
    End Sub

    ''' <summary>
    ''' Chooses the date for the pasted bookings: single-day and today's-changes modes use the From
    ''' date, a span of one day uses that day, and a longer span asks the user. In the dialog, Yes
    ''' takes the chosen date, No keeps the first clipboard booking's own date, and any other result
    ''' cancels the paste.
    ''' </summary>
    Private Sub HandlePaste(ByVal sender As Object, ByVal e As System.EventArgs)
        If Main.LORVAFENBookingClipboard.ElementCount <> 0 Then
            CancelSearch()
            Dim params As New Hashtable
            Dim newDate As DateTime
            Select Case ViewMode
                Case ViewModeOptions.MultiplePatientsToday, ViewModeOptions.TodaysChanges
                    newDate = DateTimePickerFromDate.Value.Date
                Case Else
                    If DateTimePickerFromDate.Value.Date = DateTimePickerToDate.Value.Date Then
                        newDate = DateTimePickerFromDate.Value.Date
                    Else
                        Dim frm As New FormBookingPasteSelectNewDate
                        frm.DateTimePickerSelectedDate.Value = Now
                        Dim result As DialogResult = frm.ShowDialog(Me)
                        newDate = CType(Main.LORVAFENBookingClipboard.Objects(0), BookingObject).StartTime.Date
                        If result = DialogResult.Yes Then
                            newDate = frm.DateTimePickerSelectedDate.Value.Date
                        ElseIf result <> DialogResult.No Then
                            Exit Sub
                        End If
                    End If
            End Select
            params.Add("SpecialParams_PasteNormalNewDate", newDate)
            ' A specific dentist is passed only when the dentist combo is visible and not on the
            ' wildcard; single-patient mode also passes the patient, so pasted bookings go to that
            ' patient.
            If ComboBoxDentist.Visible AndAlso Not ComboBoxDentist.SelectedValue = DENTIST_COMBOBOX_WILDCARD_VALUE Then
                params.Add("primaryDentistId", ComboBoxDentist.SelectedValue)
            End If
            If ViewMode = ViewModeOptions.SinglePatientDateSpan Then
                params.Add("patientId", DefaultPatientId)
            End If
            Main.LORVAFENBookingClipboard.Paste(params)
        End If
    End Sub

    ''' <summary>
    ''' Copy and cut both end any search, then hand the selected rows' BookingObjects to the booking
    ''' clipboard with the matching mode; cut removes nothing here.
    ''' </summary>
    Private Sub HandleCopy(ByVal sender As Object, ByVal e As System.EventArgs)
        CancelSearch()
        Dim al As ArrayList
        Dim L1 As ListViewItem
        If CL.SelectedItems.Count > 0 Then
            al = New ArrayList
            For Each L1 In CL.SelectedItems
                al.Add(L1.Tag)
            Next
            Main.LORVAFENBookingClipboard.Add(Clipboard.Modes.Copy, al)
        End If
    End Sub

    Private Sub HandleCut(ByVal sender As Object, ByVal e As System.EventArgs)
        CancelSearch()
        Dim al As ArrayList
        Dim L1 As ListViewItem
        If CL.SelectedItems.Count > 0 Then
            al = New ArrayList
            For Each L1 In CL.SelectedItems
                al.Add(L1.Tag)
            Next
            Main.LORVAFENBookingClipboard.Add(Clipboard.Modes.Cut, al)
        End If
    End Sub

    ''' <summary>
    ''' Built once and cached, in ColumnHeaderNames order, 22 headers in all; only Cpr (90) and
    ''' Status (140) get explicit widths. GetDefaultColumns, SetColumnsFromNumbers and
    ''' SetConfigurationFromXML all take their headers from this one list.
    ''' </summary>
    Public ReadOnly Property AllColumnHeaders As ArrayList
        Get
            If Me._AllColumnHeaders Is Nothing Then
                Dim AL As New ArrayList
                Dim CH As System.Windows.Forms.ColumnHeader
                '/* Create column headers*/
                CH = New System.Windows.Forms.ColumnHeader
                CH.Width = 90
                CH.Text = "Cpr"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Navn"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Starttid"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Varighed"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Aftaletype"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Width = 140
                CH.Text = "Status"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Beh."
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Klinik"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Tekst"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Skole"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Klasse"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Ændret"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Besked udsendt"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Besked i kø"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Patientstatus"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Indkaldes pr. papir"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Besked fejlafsendt"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Patient tilbagemelding"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Risikoprofil"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Søskende"
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Tandpleje beh."
                AL.Add(CH)

                CH = New System.Windows.Forms.ColumnHeader
                CH.Text = "Orto beh."
                AL.Add(CH)


                _AllColumnHeaders = AL
            End If
            Return _AllColumnHeaders
        End Get
    End Property

    '/* Instructions */
    Public Sub SetColumnsFromNumbers(ByVal AL As ArrayList)
        '/* Set columns */
        Me.Columns = New ArrayList
        ' Replaces Columns with headers chosen by ColumnHeaderNames index. CL itself is rebuilt
        ' from Columns only in the ViewMode setter, so the new columns appear after the next mode
        ' assignment; an index outside 0 to 21 throws.
        For Each iValue As Integer In AL
            Me.Columns.Add(Me.AllColumnHeaders.Item(iValue))
        Next
    End Sub

    Public Function GetColumnsAsString() As String
        If CL.Columns.Count = 0 Then 'Meaning default columns are used
            Return ""
        End If
    End Function

    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean
        If Main.IsRunning Then
            ' Escape pressed while the search box is visible ends the search and returns True, so
            ' the key goes no further.
            If m.WParam.ToInt32() = Win32API.VK_ESCAPE And m.Msg = Win32API.WM_KEYDOWN Then
                If TextBoxSearch.Visible Then
                    log.Debug("########## ESCAPE CAUGHT IN CONTROLBOOKINGLIST")
                    CancelSearch()
                    Return True
                End If
            End If
            Return MyBase.ProcessKeyPreview(m)
        End If
    End Function

    ''' <summary>
    ''' Double-clicking the status list checks every item when none is checked and otherwise
    ''' unchecks every item, then refreshes.
    ''' </summary>
    Private Sub CheckedListBoxStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBoxStatus.DoubleClick
        If CheckedListBoxStatus.CheckedItems.Count = 0 Then
            For x As Integer = 0 To Me.CheckedListBoxStatus.Items.Count - 1
                CheckedListBoxStatus.SetItemChecked(x, True)
            Next
        Else
            For x As Integer = 0 To Me.CheckedListBoxStatus.Items.Count - 1
                CheckedListBoxStatus.SetItemChecked(x, False)

            Next
        End If
        ScheduleImmediateUpdate()
    End Sub

    Private Sub ButtonStatusChecked_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CheckedListBoxStatus_DoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' CheckedListBox raises ItemCheck before the new state is stored, so the refresh is run on
    ''' mouse-up and key-up, when CheckedItems already holds the change; every key-up, including
    ''' arrow keys, therefore starts a fetch.
    ''' </summary>
    Private Sub CheckedListBoxStatus_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBoxStatus.MouseUp
        ScheduleImmediateUpdate()
    End Sub

    Private Sub CheckedListBoxStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckedListBoxStatus.KeyUp
        ScheduleImmediateUpdate()
    End Sub

    ''' <summary>
    ''' In single-day mode the To date follows the From date; in other modes it is pushed forward
    ''' when From passes it, with SkipRefresh stopping the To handler from fetching, so this handler
    ''' fetches once. While the dropdown is open, the label and fetch wait for CloseUp.
    ''' </summary>
    Private Sub DateTimePickerFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerFromDate.ValueChanged
        If Main.IsRunning AndAlso Not InitMode Then

            If ViewMode = ViewModeOptions.MultiplePatientsToday Then
                DateTimePickerToDate.Value = DateTimePickerFromDate.Value
            ElseIf DateTimePickerFromDate.Value > DateTimePickerToDate.Value Then
                SkipRefresh = True 'To avoid double refresh
                DateTimePickerToDate.Value = DateTimePickerFromDate.Value
                SkipRefresh = False
            End If
            If Not DateTimePickerOpen Then
                Me.RecalcDateInfo()
                ScheduleImmediateUpdate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ignored in single-day mode. When To drops below From, From is pulled back; the From handler
    ''' then runs with SkipRefresh set, updating the weekday label but not fetching, and this
    ''' handler fetches once.
    ''' </summary>
    Private Sub DateTimePickerToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerToDate.ValueChanged
        If Main.IsRunning AndAlso Not InitMode AndAlso ViewMode <> ViewModeOptions.MultiplePatientsToday Then
            If DateTimePickerToDate.Value < DateTimePickerFromDate.Value Then
                SkipRefresh = True 'To avoid double refresh
                DateTimePickerFromDate.Value = DateTimePickerToDate.Value
                SkipRefresh = False
            End If
            If Not DateTimePickerOpen Then
                ScheduleImmediateUpdate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls GetBookings directly, so timer refreshes bypass the InitMode, SkipRefresh and
    ''' first-fetch checks in ScheduleImmediateUpdate.
    ''' </summary>
    Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        log.Debug("timer tick")
        GetBookings()
    End Sub



    Private WithEvents RefreshTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' The ViewMode setter overwrites CL.ConfigName with its own per-mode name, so a value set here
    ''' lasts only until the next mode assignment.
    ''' </summary>
    Public WriteOnly Property ConfigName As String
        Set(ByVal Value As String)
            CL.ConfigName = Value
        End Set
    End Property

    Private _AllColumnHeaders As ArrayList
    Private _Columns As ArrayList

    ''' <summary>
    ''' Holds ColumnHeader objects from AllColumnHeaders; the ViewMode setter copies them into CL
    ''' after clearing its columns.
    ''' </summary>
    Private Property Columns As ArrayList
        Get
            Return _Columns
        End Get
        Set(value As ArrayList)
            _Columns = value
        End Set
    End Property

    Private ShowTodaysWorkOnly As Boolean = False

    Private StatusChecked As Object = True

    ''' <summary>
    ''' Records the state the toggle button last applied and picks its label; checking items by hand
    ''' does not change it.
    ''' </summary>
    Private StatusToggleState As Boolean = True

    ''' <summary>
    ''' Each click flips the state and applies it to every item: the first click turns True into
    ''' False and unchecks everything, and the label then offers to check all.
    ''' </summary>
    Private Sub ButtonToggleStatusList_Click(sender As Object, e As EventArgs) Handles ButtonToggleStatusList.Click
        StatusToggleState = Not StatusToggleState
        For x As Integer = 0 To Me.CheckedListBoxStatus.Items.Count - 1
            CheckedListBoxStatus.SetItemChecked(x, StatusToggleState)
        Next
        If Not StatusToggleState Then
            ButtonToggleStatusList.Text = "Væl&ge alle"
        Else
            ButtonToggleStatusList.Text = "Væl&ge ingen"
        End If
        ScheduleImmediateUpdate()
    End Sub

    Private Sub menuItemAll_Click(sender As Object, e As EventArgs) Handles menuItemAll.Click
        Me.CheckedListBoxStatus.CheckAll()
        ScheduleImmediateUpdate()
    End Sub


    ''' <summary>
    ''' Checks exactly the items IsBehov accepts and unchecks the rest; menuItemNotBehov_Click
    ''' applies the opposite selection.
    ''' </summary>
    Private Sub menuItemBehov_Click(sender As Object, e As EventArgs) Handles menuItemBehov.Click
        For Each ki As PrireRel.General.KeywordItem In New ArrayList(CheckedListBoxStatus.Items)
            Dim Index As Integer = CheckedListBoxStatus.Items.IndexOf(ki)
            Dim iValue As Integer = Integer.Parse(ki.Value)

            CheckedListBoxStatus.SetItemChecked(Index, Me.IsBehov(ki))
        Next
        ScheduleImmediateUpdate()
    End Sub

    Private Sub menuItemNone_Click(sender As Object, e As EventArgs) Handles menuItemNone.Click
        Me.CheckedListBoxStatus.UnCheckAll()
        ScheduleImmediateUpdate()
    End Sub


    Private Sub menuItemNotBehov_Click(sender As Object, e As EventArgs) Handles menuItemNotBehov.Click
        For Each ki As PrireRel.General.KeywordItem In New ArrayList(CheckedListBoxStatus.Items)
            Dim Index As Integer = CheckedListBoxStatus.Items.IndexOf(ki)
            Dim iValue As Integer = Integer.Parse(ki.Value)

            CheckedListBoxStatus.SetItemChecked(Index, Not Me.IsBehov(ki))
        Next
        ScheduleImmediateUpdate()
    End Sub

    ''' <summary>
    ''' The Behov entries appear only in MultiplePatientsDateSpan. menuItemBehov is enabled when the
    ''' checks differ from "only Behov checked", meaning some Behov item is unchecked or some other
    ''' item is checked; menuItemNotBehov is enabled when they differ from the reverse. With
    ''' everything checked, both entries are enabled.
    ''' </summary>
    Private Sub ContextMenuStatus_Popup(sender As Object, e As EventArgs) Handles contextMenuStatus.Popup
        '/* Instead of recreating the menu every time, just change the enable items */
        Me.menuItemNone.Enabled = Me.CheckedListBoxStatus.CheckedItems.Count > 0
        Me.menuItemAll.Enabled = Me.CheckedListBoxStatus.Items.Count <> Me.CheckedListBoxStatus.CheckedItems.Count

        If ViewMode = ViewModeOptions.MultiplePatientsDateSpan Then
            Me.menuItemNotBehov.Visible = True
            Me.menuItemBehov.Visible = True
            Me.menuItemBehovSeperator.Visible = True
            Me.menuItemBehov.Enabled = False
            For Each ki As PrireRel.General.KeywordItem In New ArrayList(CheckedListBoxStatus.Items)
                Dim Index As Integer = CheckedListBoxStatus.Items.IndexOf(ki)

                If Me.IsBehov(ki) Then
                    If Not CheckedListBoxStatus.GetItemChecked(Index) Then
                        Me.menuItemBehov.Enabled = True
                        Exit For
                    End If
                Else
                    If CheckedListBoxStatus.GetItemChecked(Index) Then
                        Me.menuItemBehov.Enabled = True
                        Exit For
                    End If
                End If
            Next

            Me.menuItemNotBehov.Enabled = False
            For Each ki As PrireRel.General.KeywordItem In New ArrayList(CheckedListBoxStatus.Items)
                Dim Index As Integer = CheckedListBoxStatus.Items.IndexOf(ki)

                If Me.IsBehov(ki) Then
                    If CheckedListBoxStatus.GetItemChecked(Index) Then
                        Me.menuItemNotBehov.Enabled = True
                        Exit For
                    End If
                Else
                    If Not CheckedListBoxStatus.GetItemChecked(Index) Then
                        Me.menuItemNotBehov.Enabled = True
                        Exit For
                    End If
                End If
            Next
        Else
            Me.menuItemBehovSeperator.Visible = False
            Me.menuItemNotBehov.Visible = False
            Me.menuItemBehov.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Values 0 to 199 inclusive count as Behov; Integer.Parse throws for a value that is not a
    ''' whole number.
    ''' </summary>
    Private Function IsBehov(ByVal ki As PrireRel.General.KeywordItem) As Boolean
        Dim iValue As Integer = Integer.Parse(ki.Value)
        If iValue >= 0 AndAlso iValue <= 199 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Records the value at dropdown so CloseUp can tell whether the user changed it, and blocks
    ''' refreshes while the calendar is open.
    ''' </summary>
    Private Sub DateTimePickerFromDate_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerFromDate.DropDown
        OriginalFromDate = DateTimePickerFromDate.Value
        DateTimePickerOpen = True
    End Sub

    Private Sub DateTimePickerToDate_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerToDate.DropDown
        OriginalToDate = DateTimePickerToDate.Value
        DateTimePickerOpen = True
    End Sub

    ''' <summary>
    ''' Replays ValueChanged only when the value at close differs from the value at dropdown, so
    ''' browsing the calendar does not fetch at each step and closing without a change does not
    ''' fetch. Equals compares the full DateTime, time included.
    ''' </summary>
    Private Sub DateTimePickerFromDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerFromDate.CloseUp
        DateTimePickerOpen = False
        If Not DateTimePickerFromDate.Value.Equals(OriginalFromDate) Then
            Me.DateTimePickerFromDate_ValueChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub DateTimePickerToDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerToDate.CloseUp
        DateTimePickerOpen = False
        If Not DateTimePickerToDate.Value.Equals(OriginalToDate) Then
            Me.DateTimePickerToDate_ValueChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub KillComponent()
        DateTimePickerFromDate = Nothing
        ButtonBookingNew = Nothing
        GroupBoxNavigator = Nothing
        Panel1 = Nothing
        CheckedListBoxStatus = Nothing
        LabelNumSelected = Nothing
        Label4 = Nothing
        ComboBoxDentist = Nothing
        ButtonBookingsDelete = Nothing
        ControlClinicSelector1 = Nothing
        ButtonPreviousDay = Nothing
        ButtonNextDay = Nothing
        DateTimePickerToDate = Nothing
        ComboBoxStatusShortcutF7 = Nothing
        LabelFunctionKeyF8 = Nothing
        Label1 = Nothing
        ComboBoxStatusShortcutF8 = Nothing
        LabelFunctionKeyF7 = Nothing
        PanelDateInfo = Nothing
        ButtonDateInfo = Nothing
        GroupBoxView = Nothing
    End Sub

    ''' <summary>
    ''' Loads the dentists of the selected clinic, or all dentists when no clinic is chosen or the
    ''' clinic query returns Nothing, and passes them to Populate together with an "Alle" object
    ''' carrying the wildcard id that GetBookings and HandlePaste treat as no dentist filter.
    ''' </summary>
    Private Sub InitDentistComboBox()
        Dim dl As PrireRel.Data.DataList = Nothing
        Dim DC As New PrireRel.General.DentistCriteria

        If ControlClinicSelector1.ClinicSelected Then
            Dim filter = New PrireRel.General.Dentist.DentistClinicFilter(ControlClinicSelector1.Clinic.ClinicId)
            dl = Data.DataManagerFactory.DentistDataManager.GetDataList(filter)
        End If
        If dl Is Nothing Then
            dl = Data.DataManagerFactory.DentistDataManager.GetDataList()
        End If

        Dim DentistList As ArrayList = dl.ToArrayList()
        dl = Nothing

        Dim DOC As New Dentist.DL.DentistObject
        DOC.Name = "Alle"
        DOC.DentistId = DENTIST_COMBOBOX_WILDCARD_VALUE

        PrireRel.Framework.Populator.Populate(ComboBoxDentist, DentistList, "Name", "DentistId", True, "Name", DOC, Nothing)
    End Sub

End Class
