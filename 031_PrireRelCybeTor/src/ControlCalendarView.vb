' Implements the shared, abstract part of a calendar grid control. It builds days and columns for
' a date scope chosen by the span mode, loads data objects from a data list into them, paints a
' time line and the day columns, and handles mouse and keyboard navigation, selection, new-item
' ranges, move mode and clipboard commands. Subclasses supply the columns, days, data manager,
' filter, clipboard and item editing through the MustOverride members. Most changes go through
' ScheduleImmediateUpdate, which remembers the selected column index, rebuilds everything with
' InitView, and then runs a callback that selects a column, a date or an object. The vertical axis
' is a sequence of 5-minute time slot indexes counted from _StartHour, and drawing, hit testing
' and keyboard movement all share it. Init must run after ParentControl is set, because _InitMode
' blocks view building and size recalculation until Init finishes.
Imports System.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports PrireRel.Data
Imports PrireRel.Patient.DL
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Patient.Data
Imports log4net
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Journal.DL
Imports PrireRel.CybeTor.Journal.DL.PDN
Imports PrireRel.CybeTor.Journal.DL.PDN.Entry
Imports PrireRel.General

Partial Public MustInherit Class ControlCalendarView

    ''' <summary>
    ''' Logger named after the declaring type, used for debug traces of view rebuilds, aborted
    ''' builds and focus requests.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public WithEvents Details As CalendarViewColumnDetails
    ''' <summary>
    ''' Three-entry brush palettes. In this class only the length of ColorsUnselected is read, to
    ''' wrap the cnt counter in DrawBackground.
    ''' </summary>
    Public ColorsUnselected As Brush() = New Brush() {New SolidBrush(Color.FromArgb(234, 234, 234)), New SolidBrush(Color.FromArgb(241, 241, 241)), New SolidBrush(Color.FromArgb(255, 255, 255))}
    Public ColorsSelected As Brush() = New Brush() {New SolidBrush(Color.FromArgb(227, 227, 227)), New SolidBrush(Color.FromArgb(234, 234, 234)), New SolidBrush(Color.FromArgb(241, 241, 241))}
    Const DragModeOption As Boolean = False
    ''' <summary>
    ''' Multiplies the line count in ScrollPanel. PanelGridWrapper also compares window message
    ''' numbers against this value.
    ''' </summary>
    Private Const SCROLL_FACTOR As Integer = 20
    ''' <summary>
    ''' Minutes covered by one time slot index. With hours 8 to 17 there are 9*60/5 = 108 indexes,
    ''' numbered 0 to 107.
    ''' </summary>
    Public Const DrawMinuteInterval As Integer = 5
    ''' <summary>
    ''' Rebuilt on every grid paint by DrawBackground, with one rectangle per time row in
    ''' top-to-bottom order. GetTimeSlotRectFromMouseCoords relies on list position being the time
    ''' slot index, so hit testing uses the layout of the last paint. The paint loop includes the
    ''' end minute, so the list holds MaxTimeSlotIndex + 2 rectangles.
    ''' </summary>
    Public TimeLinePoints As ArrayList = New ArrayList()

    Private Const TopOffset As Integer = 5
    ''' <summary>
    ''' Subtracted from the grid panel height in RecalcSizeVariables, so the last time row ends 5
    ''' pixels above the panel bottom.
    ''' </summary>
    Private Const ButtomOffset As Integer = 5

    ''' <summary>
    ''' Double-buffered panel that Init docks inside PanelBody. All grid painting, mouse events and
    ''' the Details list live on it.
    ''' </summary>
    Friend WithEvents PanelGrid As PrireRel.Controls.PanelWithDoubleBuffer = New PrireRel.Controls.PanelWithDoubleBuffer

#Region "Class Variables"

    ''' <summary>
    ''' Signature of the callbacks that ScheduleImmediateUpdate runs after a rebuild. O receives the
    ''' Data argument given to ScheduleImmediateUpdate.
    ''' </summary>
    Public Delegate Sub PostUpdateCallback(ByVal O As Object)
    ''' <summary>
    ''' Index into ColumnsArrayList that is remembered before a rebuild and restored by InitView,
    ''' which then resets it to -1. The value -1 means nothing needs restoring.
    ''' </summary>
    Protected LastSelectedColumn As Integer = -1
    'Variables to keep track of the drag operation.
    Private OldSelectedSlot As CalendarViewDataSlot
    ''' <summary>
    ''' Set at the start of each PanelGrid paint and handed out by GetGraphics, so it is only
    ''' meaningful while a paint is in progress.
    ''' </summary>
    Private BufferGraphics As Graphics
    ''' <summary>
    ''' Defaults only. OnLoad and the ZoomMode setter replace both hours with the configured work
    ''' day hours or with one half of them.
    ''' </summary>
    Public _StartHour As Integer = 8
    Public _EndHour As Integer = 17
    Private Begun As Boolean = False
    Private GridLeft As Integer = 0
    Public _Days As ArrayList = New ArrayList()
    ''' <summary>
    ''' These initializers use the defaults 8 and 17, giving 540 minutes. They are recomputed only
    ''' in OnLoad and RecalcSizeVariables, so any code that changes the hours must call one of these
    ''' before MinuteInPixels or DrawBackground reads them.
    ''' </summary>
    Private _HoursOnDay As Integer = _EndHour - _StartHour
    Public _MinutesOnDay As Integer = _HoursOnDay * 60
    ''' <summary>
    ''' Pixel width of the time line at the left of the grid. The grid starts at this x, and the
    ''' hour label font size is derived from it: 15/2 + 1 = 8.5 points.
    ''' </summary>
    Private _TimeLineWidth As Integer = 15
    ''' <summary>
    ''' Grid rectangle in PanelGrid coordinates and its scroll flag. RecalcSizeVariables fills the
    ''' rectangle, and drawing, MinuteInPixels and ColumnWidth read it.
    ''' </summary>
    Public _GridX, _GridY, _GridHeight, _GridWidth As Integer
    Public _Scroll As Boolean
    Public WithEvents CMItem As New ContextMenu()
    ''' <summary>
    ''' Slot whose Focus flag is cleared when navigation switches to the keyboard. A double-click
    ''' edit resets it to Nothing.
    ''' </summary>
    Private _OldFocus As CalendarViewDataSlot
    Private _SelectedDentistId As String
    Private _SelectedChairId As String
    Private _SelectedClinicId As String
    ''' <summary>
    ''' Inclusive first and last date of the shown period. RecalcDateSpan sets them, and
    ''' CalcNumberOfDays walks them day by day.
    ''' </summary>
    Public _ScopeBegin As Date = Now
    Public _ScopeEnd As Date = Now
    ''' <summary>
    ''' True until Init finishes. While it is set, InitView, RecalcSizeVariables, the resize
    ''' handler, GotoDate and the rebuild scheduling in SpanMode all do nothing.
    ''' </summary>
    Public _InitMode As Boolean = True
    ''' <summary>
    ''' Drag anchor positions. The value -1 means no anchor has been taken yet.
    ''' </summary>
    Private DragOldMouseCordsX As Integer = -1
    Private DragOldMouseCordsY As Integer = -1
    ''' <summary>
    ''' Screen position anchor for MouseHasMoved. The value -1 means the next call takes a new
    ''' anchor.
    ''' </summary>
    Private OldMouseCordsX As Integer = -1
    Private OldMouseCordsY As Integer = -1
    Private SlotStandByForHover As CalendarViewDataSlot
    Private HoveringSlot As CalendarViewDataSlot
    Protected _ParentControl As ControlCalendar
    Private _ColumnsPerDay As Integer
    Private _ZoomMode As ControlCalendarView.ZoomModeOptions = ControlCalendarView.ZoomModeOptions.AllDay
    Private _SpanMode As ControlCalendarView.SpanModeOptions = ControlCalendarView.SpanModeOptions.DayAll
    Private _FilterMode As ControlCalendarView.FilterModeOptions = ControlCalendarView.FilterModeOptions.Normal
    Private _NavigatorMode As ControlCalendarView.NavigatorModeOptions = ControlCalendarView.NavigatorModeOptions.Mouse
    ''' <summary>
    ''' Slot text font, built from the configured calendar font name and size.
    ''' </summary>
    Public SlotFont As Font = New Font(Statics.LORVAFENConfiguration.CalendarFont, CType(Statics.LORVAFENConfiguration.CalendarFontSize, Single), FontStyle.Regular)
    Public PenGrid As Pen = New Pen(Colors.BrushCalendarGridColor(), 1)
    ''' <summary>
    ''' Pixel height of one 5-minute row, rounded down in RecalcSizeVariables.
    ''' </summary>
    Public SlotHeight As Integer
    Private _ShowAvailability As Boolean = True
    ''' <summary>
    ''' A different value invalidates the whole grid so the days repaint with the new flag.
    ''' Assigning the current value does nothing.
    ''' </summary>
    Public Property ShowAvailability As Boolean
        Get
            Return _ShowAvailability
        End Get
        Set(value As Boolean)
            If Not _ShowAvailability = value Then
                _ShowAvailability = value
                PanelGrid.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Minute offset built up by Alt+Up/Down while in move mode. MoveModeStop passes it to the
    ''' clipboard paste as SpecialParams_MinuteOffset.
    ''' </summary>
    Private MoveModeToTimeMinuteOffSet As Integer
    Private dragBoxFromMouseDown As Rectangle

    Private _CreateNewMode As Boolean = False

    ''' <summary>
    ''' Inclusive range of time slot indexes for the item being created. The end time is taken from
    ''' index End + 1, so with start hour 8, a start of 0 and an end of 2 give 08:00 to 08:15.
    ''' </summary>
    Public CreateNewDataSlotStartIndex As Integer
    Public CreateNewDataSlotEndIndex As Integer
    ''' <summary>
    ''' Data object that GotoDate should focus once the target date is shown. GotoDate clears it
    ''' after handing it to the rebuild callback.
    ''' </summary>
    Public ObjectFocusRequest As PrireRel.Data.DataObject
    ''' <summary>
    ''' Current data list. InitView unhooks its change event before replacing it, so an old list no
    ''' longer updates this view.
    ''' </summary>
    Private DL As PrireRel.Data.DataList
    Private _BookingStatus As Keyword
    ''' <summary>
    ''' Position of the focused slot within SlotsInIndex for the current row. The value -1 means
    ''' focus is on the empty time row itself rather than on a slot.
    ''' </summary>
    Public IndexOfFocusedSlotInRow As Integer = -1
    ''' <summary>
    ''' Current time slot index, from 0 to MaxTimeSlotIndex within the current zoom. It shifts
    ''' meaning when the zoom half changes.
    ''' </summary>
    Public SelectedIndex As Integer = 0
    Private TimeLineHourFont As Font
    ''' <summary>
    ''' Three-pixel pen for the selected-row marker drawn in the time line.
    ''' </summary>
    Private PenTimeLineSelection As Pen = New Pen(Color.Black, 3)
    Private newTimeSlotFocusRect As Rectangle = New Rectangle(0, 0, 0, 0)

#End Region
#Region "Getters"

    Public ReadOnly Property ColumnsPerDay As Integer
        Get
            Return _ColumnsPerDay
        End Get
    End Property

#End Region

#Region "Property Setters"

    Public Enum NavigatorModeOptions As Byte
        Mouse = 0
        Keyboard = 1
    End Enum


    Public Enum FilterModeOptions As Byte
        Custom = 0
        Normal = 1
        Chair = 2
        Dentist = 3
    End Enum


    ''' <summary>
    ''' These values double as tab indexes: the ZoomMode setter writes the value into
    ''' TabControlZoomMode.SelectedIndex, so AM = 0, PM = 1 and AllDay = 2 must match the tab order.
    ''' </summary>
    Public Enum ZoomModeOptions As Byte
        AllDay = 2
        AM = 0
        PM = 1
    End Enum

    ''' <summary>
    ''' These values are written into TabControlSpan.SelectedIndex by the SpanMode setter, so
    ''' MonthAll = 0, WeekAll = 1 and DayAll = 2 must match the tab order.
    ''' </summary>
    Public Enum SpanModeOptions As Byte
        DayAll = 2
        WeekAll = 1
        MonthAll = 0
    End Enum

    Public Property NavigatorMode() As ControlCalendarView.NavigatorModeOptions
        Get
            Return _NavigatorMode
        End Get
        Set(value As ControlCalendarView.NavigatorModeOptions)
            ' Only a real change runs the rest. Entering keyboard mode clears the Focus flag of
            ' _OldFocus. In keyboard mode the details list shows only when the selected column has
            ' slots. Leaving keyboard mode always hides the list.
            If Not NavigatorMode = value Then
                If value = NavigatorModeOptions.Keyboard And _NavigatorMode <> NavigatorModeOptions.Keyboard Then
                    If Not _OldFocus Is Nothing Then
                        _OldFocus.Focus = False
                    End If
                End If
                _NavigatorMode = value
                If _NavigatorMode = NavigatorModeOptions.Keyboard Then
                    If Not SelectedColumn Is Nothing AndAlso SelectedColumn._Slots.Count > 0 Then
                        Details.Visible = True
                    End If
                Else
                    Details.Visible = False
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Runs once after ParentControl is set, because the ZoomMode and SpanMode setters do nothing
    ''' without a parent. While _InitMode is still True, those setters only store the modes, sync
    ''' the tabs and compute the date scope around Now, without building a view. Clearing _InitMode
    ''' last lets later changes rebuild. The method returns at once when Main.IsRunning is false.
    ''' </summary>
    Public Overridable Sub Init()
        If Not Main.IsRunning Then
            Return
        End If
        PanelBody.Controls.Add(PanelGrid)
        PanelGrid.Dock = DockStyle.Fill
        ZoomMode = ZoomModeOptions.AllDay
        SpanMode = SpanModeOptions.DayAll
        Scroll = False
        PanelGrid.Controls.Add(Details)
        Details.CCV = Me
        Details.Sorting = SortOrder.Ascending
        _InitMode = False
    End Sub

    Public Property Scroll() As Boolean
        Get
            Return _Scroll
        End Get
        Set(ByVal State As Boolean)
            ' _Scroll is stored before the ZoomMode assignment below, so the ZoomMode setter
            ' already sees scroll mode and forces AllDay.
            _Scroll = State
            Focus()

            Select Case State
                Case True
                    PanelGrid.Dock = DockStyle.Top
                    ZoomMode = ZoomModeOptions.AllDay
                    ' A fixed 15 pixels per 5-minute row, 12 rows per hour. For hours 8 to 17 this
                    ' gives 15*9*12 = 1620 pixels, and AutoScroll lets the body scroll over it.
                    PanelGrid.Height = 15 * (_EndHour - _StartHour) * 12

                    AutoScroll = True
                Case False
                    PanelGrid.Dock = DockStyle.Fill
                    AutoScroll = False
            End Select

            If Not _InitMode Then
                RecalcSizeVariables()
            End If
        End Set
    End Property


    Public Property FilterMode() As ControlCalendarView.FilterModeOptions
        Get
            Return _FilterMode
        End Get
        Set(value As ControlCalendarView.FilterModeOptions)
            ' A changed filter rebuilds the view at once. Assigning the same value stores it again
            ' and triggers nothing.
            If Not FilterMode = value Then
                _FilterMode = value
                ScheduleImmediateUpdate()
            Else
                _FilterMode = value
            End If
        End Set
    End Property

    Public Property SpanMode() As ControlCalendarView.SpanModeOptions
        Get
            Return _SpanMode
        End Get
        Set(value As ControlCalendarView.SpanModeOptions)
            ' Ignored until ParentControl is set. Otherwise it syncs the tab and recomputes the
            ' date scope around the selected column's date, or around Now when no column is
            ' selected.
            If Not ParentControl Is Nothing Then
                _SpanMode = value
                ParentControl.TabControlSpan.SelectedIndex = value
                If SelectedColumn Is Nothing Then
                    RecalcDateSpan(Now)
                    If Not _InitMode Then
                        ScheduleImmediateUpdate(AddressOf PostGotoDate, Now)
                    End If
                Else
                    ' The date is captured before the rebuild, because InitView replaces every
                    ' column object. PostSetColumn then selects the column of that date in the new
                    ' layout.
                    Dim D As Date = SelectedColumn._Date
                    RecalcDateSpan(SelectedColumn._Date)
                    If Not _InitMode Then
                        ScheduleImmediateUpdate(AddressOf PostSetColumn, D)
                    End If
                End If
            End If
        End Set
    End Property

    Public Property ZoomMode() As ControlCalendarView.ZoomModeOptions
        Get
            Return _ZoomMode
        End Get
        Set(value As ControlCalendarView.ZoomModeOptions)
            If ParentControl IsNot Nothing Then
                ' Scroll mode always shows the whole day, whatever value was requested.
                If Scroll = True Then
                    value = ControlCalendarView.ZoomModeOptions.AllDay
                End If

                _ZoomMode = value
                ParentControl.TabControlZoomMode.SelectedIndex = value

                Select Case value
                    Case ControlCalendarView.ZoomModeOptions.AllDay
                        _StartHour = Statics.LORVAFENConfiguration.WorkDayStartHour
                        _EndHour = Statics.LORVAFENConfiguration.WorkDayEndHour
                    Case ControlCalendarView.ZoomModeOptions.AM
                        _StartHour = Statics.LORVAFENConfiguration.WorkDayStartHour
                        ' AM and PM split the configured work day at half its length, rounded
                        ' down. With hours 8 to 17 the half is floor(9/2) = 4, so AM covers 8 to
                        ' 12 and PM covers 12 to 17.
                        _EndHour = Statics.LORVAFENConfiguration.WorkDayStartHour + Math.Floor((Statics.LORVAFENConfiguration.WorkDayEndHour - Statics.LORVAFENConfiguration.WorkDayStartHour) / 2)
                    Case ControlCalendarView.ZoomModeOptions.PM
                        _StartHour = Statics.LORVAFENConfiguration.WorkDayStartHour + Math.Floor((Statics.LORVAFENConfiguration.WorkDayEndHour - Statics.LORVAFENConfiguration.WorkDayStartHour) / 2)
                        _EndHour = Statics.LORVAFENConfiguration.WorkDayEndHour
                End Select
                ' Row heights and MaxTimeSlotIndex depend on the new hours, so the sizes are
                ' recalculated before the repaint is requested.
                RecalcSizeVariables()
                [Refresh]()
            End If
        End Set
    End Property

    Public ReadOnly Property MinuteInPixels() As Double
        Get
            ' Pixels per minute. For example, a 540-pixel grid over 540 minutes gives 1.0.
            Return _GridHeight / _MinutesOnDay
        End Get
    End Property

    Public ReadOnly Property ColumnWidth() As Integer
        Get
            If ColumnsArrayList() Is Nothing Or ColumnsArrayList().Count = 0 Then
                Return 0
            End If

            ' Equal share of the grid width across the columns of every shown day, rounded down.
            ' For example, 1000 pixels over 3 columns gives 333. With no columns the result is 0.
            Return Math.Floor(CDbl(_GridWidth) / ColumnsArrayList().Count)
        End Get
    End Property

#End Region

#Region "Updaters"

    ''' <summary>
    ''' Runs synchronously despite its name. It records the selected column index, rebuilds through
    ''' InitView, then runs p through Control.Invoke, which has finished before this method returns.
    ''' Callers such as GotoDate depend on that order.
    ''' </summary>
    Public Sub ScheduleImmediateUpdate(Optional p As PostUpdateCallback = Nothing, Optional Data As Object = Nothing)
        If Not SelectedColumn Is Nothing Then
            LastSelectedColumn = ColumnsArrayList.IndexOf(SelectedColumn)
        End If
        InitView()
        If Not p Is Nothing Then
            Invoke(p, Data)
        End If
    End Sub

#End Region

#Region "Accessors"

    Public ReadOnly Property SelectedChairId() As Integer?
        Get
            ' CInt turns a Nothing SelectedValue into 0, so callers see 0 rather than a null
            ' value.
            Return CInt(ParentControl.ComboBoxChairs.SelectedValue)
        End Get
    End Property

    Public ReadOnly Property SelectedDentistId() As Integer?
        Get
            Return CInt(ParentControl.ComboBoxDentists.SelectedValue)
        End Get
    End Property

    Public ReadOnly Property SelectedDentist() As PrireRel.CybeTor.Dentist.DL.DentistObject
        Get
            ' InitView stops building when this returns Nothing.
            Return ParentControl.ComboBoxDentists.SelectedItem
        End Get
    End Property
    Public ReadOnly Property SelectedChair() As ChairObject
        Get
            Return ParentControl.ComboBoxChairs.SelectedItem
        End Get
    End Property

#End Region

#Region "ColumnsArrayList"

    ''' <summary>
    ''' Walks _ScopeBegin to _ScopeEnd inclusively and allocates a day through AllocDay for each
    ''' date that is not a hidden weekend day. For Monday to Sunday with Saturday shown and Sunday
    ''' hidden, D.Days is 6, so 7 dates are checked and 6 days are returned. The result is returned
    ''' through the function-name variable.
    ''' </summary>
    Public Overridable Function CalcNumberOfDays() As ArrayList
        Dim D As TimeSpan = _ScopeEnd.Subtract(_ScopeBegin)
        Dim NumberOfDays As Integer = D.Days + 1
        CalcNumberOfDays = New ArrayList()
        Dim CurrentDate As Date = _ScopeBegin
        Dim i As Int32
        For i = 0 To NumberOfDays - 1
            Dim AddDay As Boolean = True
            If Not Statics.LORVAFENConfiguration.ShowSaturday AndAlso CurrentDate.DayOfWeek = DayOfWeek.Saturday Then
                AddDay = False
            End If
            If Not Statics.LORVAFENConfiguration.ShowSunday AndAlso CurrentDate.DayOfWeek = DayOfWeek.Sunday Then
                AddDay = False
            End If
            If AddDay Then
                Dim Day As CalendarViewDay = AllocDay(Me)
                Day._Date = CurrentDate.Date
                CalcNumberOfDays.Add(Day)
            End If
            CurrentDate = CurrentDate.AddDays(1)
        Next
    End Function

    Public Function CreateColumn(ByVal DT As Date, ByVal DentistObj As PrireRel.CybeTor.Dentist.DL.DentistObject, ByVal ChairObj As ChairObject, ByVal Type As CalendarViewColumn.Types) As CalendarViewColumn
        Dim Column As CalendarViewColumn
        Column = AllocColumn(Me)
        ' A chair or dentist column without its object only shows a message box and logs. The
        ' column is still built and returned.
        If Type = CalendarViewColumn.Types.Chair AndAlso ChairObj Is Nothing Then
            MsgBox("Kan ikke oprette en stole kolonne uden en stol!")
            log.Debug("!!!!!!! ERROR!!!!!!!!!! : could not create a chair column without a chair")
        End If
        If Type = CalendarViewColumn.Types.Dentist AndAlso DentistObj Is Nothing Then
            MsgBox("Kan ikke oprette en behandler kolonne uden en behandler!")
            log.Debug("!!!!!!! ERROR!!!!!!!!!! : could not create a dentist column without a dentist")
        End If
        Column._Date = DT.Date
        Column.Chair = ChairObj
        Column.Dentist = DentistObj
        Column.Type = Type
        Return Column
    End Function

    ''' <summary>
    ''' Subclasses create the columns inside each entry of _Days. InitView needs at least one column
    ''' on some day to continue.
    ''' </summary>
    Protected MustOverride Sub FillDaysWithColumns()

#End Region

#Region "Views"

    ''' <summary>
    ''' Full rebuild: it drops the old data list, recreates days and columns, reloads data, restores
    ''' the selected column and requests a repaint. When there are no days or no columns, the
    ''' control is hidden. It does nothing while _InitMode is set.
    ''' </summary>
    Public Overridable Sub InitView()
        If _InitMode Then
            Exit Sub
        End If

        log.Debug("INITVIEW")

        If Not DL Is Nothing Then
            ' Unhooking first stops a list that is being replaced from pushing changes into days
            ' that no longer exist.
            RemoveHandler DL.DataListChanged, AddressOf DataListUpdated
            DL = Nothing
        End If

        Dim GridBackColor As Color = SystemColors.Control

        _ParentControl.refreshButtonColors()
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Opdaterer kalender...", False)
        ' Can return zero days, for example a day span on a Saturday while Saturday is hidden. The
        ' control is then hidden, with a status message.
        _Days = CalcNumberOfDays()
        If _Days.Count = 0 Then
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Ingen data...")
            Me.Visible = False
            Exit Sub
        End If

        FillDaysWithColumns()

        'Stop at the first day that has a column; abort if no day has one.
        Dim bFoundColumn As Boolean = False
        For Each objDay As CalendarViewDay In _Days
            If objDay._Columns.Count > 0 Then
                bFoundColumn = True
                Exit For
            End If
        Next
        If bFoundColumn = False Then
            log.Debug("no columns to display, aborting")
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Ingen data...")
            Me.Visible = False
            Exit Sub
        End If

        ' Without a selected dentist the build stops before loading data, and the control's
        ' visibility stays as it was.
        If SelectedDentist() Is Nothing Then
            log.Debug("no dentists has been selected, aborting")
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Ingen data...")
            Exit Sub
        End If

        ' Reapplying the current zoom recomputes hours and sizes. RecalcSizeVariables then reaches
        ' the newly created days, which have no sizes yet.
        ZoomMode = _ZoomMode

        ' Loads the current objects first and subscribes afterwards. Later adds and removes then
        ' arrive through DataListUpdated.
        DL = GetDataManager().GetDataList(GetDataFilterList())
        UpdateDataObjects(DL.ToArray)
        AddHandler DL.DataListChanged, AddressOf DataListUpdated

        Me.Visible = True

        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Gentegner kalender...")
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("")

        ' Restores the remembered column by index. If the new layout has fewer columns, for
        ' example index 5 when only 5 columns exist, the first column is selected instead.
        If LastSelectedColumn <> -1 Then
            If LastSelectedColumn < ColumnsArrayList.Count Then
                SelectedColumn = ColumnsArrayList()(LastSelectedColumn)
            Else
                If ColumnsArrayList.Count > 0 Then
                    SelectedColumn = ColumnsArrayList()(0)
                End If
            End If
            LastSelectedColumn = -1
        End If
        [Refresh]()
    End Sub

    ''' <summary>
    ''' Fetched once, using the keyword "bookingStatus", then cached for the life of the control.
    ''' </summary>
    Public ReadOnly Property BookingStatus As Keyword
        Get
            If _BookingStatus Is Nothing Then
                _BookingStatus = DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus")
            End If
            Return _BookingStatus
        End Get
    End Property

    Private Sub DataListUpdated(ByVal sender As Object, ByVal E As PrireRel.Data.DataListChangedEventArgs)
        ' Only add-or-update and non-empty remove notifications reach the days. Other change types
        ' are ignored.
        Select Case E.ChangeType
            Case DataListChangedTypes.AddOrUpdate
                UpdateDataObjects(E.Items)
            Case DataListChangedTypes.Remove
                If E.Items.Length > 0 Then
                    RemoveDataObjects(E.Items)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Every day receives the whole array. An empty array is skipped, and a missing _Days only logs
    ''' a warning.
    ''' </summary>
    Protected Overridable Sub UpdateDataObjects(ByVal Objects() As PrireRel.Data.DataObject)
        If Objects.Length = 0 Then
            'No data to update
            Exit Sub
        Else
            If _Days Is Nothing Then
                log.Warn("This thing was fixed in ControlCalendar.init!")
                Exit Sub
            End If
            For Each CBCVD As CalendarViewDay In _Days
                CBCVD.UpdateDataObjects(Objects)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Forwards the removed objects to every day.
    ''' </summary>
    Protected Overridable Sub RemoveDataObjects(ByVal AL() As PrireRel.Data.DataObject)
        For Each CBCVD As CalendarViewDay In _Days
            CBCVD.RemoveDataObjects(AL)
        Next
    End Sub

#End Region

#Region "Columns"

    ''' <summary>
    ''' Counts the columns across all shown days whose date equals the date of CVC, including CVC
    ''' itself.
    ''' </summary>
    Public Function ColumnsForThisDay(ByVal CVC As CalendarViewColumn) As Integer
        Dim NumberOfColumnsOnThisDay As Integer = 0
        For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
            If CVC._Date = CBCVC._Date Then
                NumberOfColumnsOnThisDay += 1
            End If
        Next
        Return NumberOfColumnsOnThisDay
    End Function

#End Region

#Region "Graphics Routines"

#Region "Slots"

    ''' <summary>
    ''' Returns the graphics captured by the current grid paint.
    ''' </summary>
    Function GetGraphics() As Graphics
        GetGraphics = BufferGraphics
    End Function

#End Region

#Region "Controls"

    ''' <summary>
    ''' Layout follows the control's size once initialization is over.
    ''' </summary>
    Private Sub ControlCalendarView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Not _InitMode Then
            RecalcSizeVariables()
        End If
    End Sub

    ''' <summary>
    ''' Only invalidates both panels. The actual drawing happens later, in the Paint handlers.
    ''' </summary>
    Public Overrides Sub [Refresh]()
        PanelGrid.Invalidate()
        PanelHead.Invalidate()
    End Sub

#End Region

#End Region

#Region "Accessors"

    Public Property ParentControl() As ControlCalendar
        Get
            Return _ParentControl
        End Get
        Set(ByVal Value As ControlCalendar)
            _ParentControl = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new list on each call by concatenating the columns of each day in day order. Its
    ''' index is the global column number used by LastSelectedColumn, arrow navigation and
    ''' selection.
    ''' </summary>
    Public Function ColumnsArrayList() As List(Of CalendarViewColumn)
        Dim RetArray As New List(Of CalendarViewColumn)
        For Each Day As CalendarViewDay In _Days
            If Not Day._Columns Is Nothing AndAlso Day._Columns.Count > 0 Then
                RetArray.AddRange(Day._Columns)
            End If
        Next
        Return RetArray
    End Function

    Public Property SelectedColumn() As CalendarViewColumn
        Get
            ' Returns the first column whose Selected flag is set, or Nothing when there is none.
            For i As Integer = 0 To ColumnsArrayList().Count - 1
                Dim CurrentColumn As CalendarViewColumn = ColumnsArrayList()(i)
                If CurrentColumn.Selected Then
                    Return CurrentColumn
                End If
            Next
            Return Nothing
        End Get

        Set(ByVal Value As CalendarViewColumn)
            ' Compares references. Assigning Nothing clears the current column and selects none,
            ' because the loop below finds no match. When no column was selected,
            ' SelectedColumnNumber gives 0, so the first column is cleared.
            If Not SelectedColumn Is Value Then
                'Deselect current
                Dim CurrentColumn As CalendarViewColumn = ColumnsArrayList()(SelectedColumnNumber())
                CurrentColumn.Selected = False

                'Select new row
                For Each CurrentColumn In ColumnsArrayList()
                    If CurrentColumn Is Value Then
                        CurrentColumn.Selected = True
                        If CurrentColumn._Slots.Count = 0 Then
                            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Ingen " & GetMultipleElementsText & " denne dag", False)
                        Else
                            Main.LORVAFENStatusMessageHandler.SetStatusMessage("", False)
                        End If
                        ' The details list is bound to the new column, hidden and moved next to
                        ' it. Keyboard mode shows it again through NavigatorMode.
                        Details.Column = CurrentColumn
                        Details.Visible = False
                        DetailsSetPos()
                        ' If the first slot in the current row starts exactly on the row's minute,
                        ' it gets focus at once.
                        If SlotsInIndex.Count > 0 AndAlso SlotsInIndex(0).StartMinuteOnDay = SelectedIndexMinute Then
                            IndexOfFocusedSlotInRow = 0
                            DetermineFocusRect()
                        End If
                        If Not ParentControl Is Nothing Then
                            ' Keeps the parent's date picker showing the date of the selected
                            ' column.
                            ParentControl.DateTimePickerDate.Value = CurrentColumn._Date
                        End If
                        Exit For
                    End If
                Next

            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Global index of the first selected column, or 0 when none is selected. Arrow navigation
    ''' therefore treats no selection as the first column.
    ''' </summary>
    Private Function SelectedColumnNumber() As Integer
        For i As Integer = 0 To ColumnsArrayList.Count - 1
            If ColumnsArrayList()(i).Selected Then
                Return i
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Writes the pending range to the status bar. The end uses index End + 1, so with start hour
    ''' 8, indexes 2 to 4 read as 08:10 to 08:25 in the short time format. Without a selected column
    ''' the message is cleared.
    ''' </summary>
    Private Sub UpdateCreateNewInfo()
        Dim StartTime As Date? = DateTimeFromTimeSlotIndex(CreateNewDataSlotStartIndex)
        If StartTime.HasValue Then
            Dim StrBuild As New StringBuilder
            StrBuild.Append("Opret ny ")
            StrBuild.Append(GetSingleElementText)
            StrBuild.Append(" fra ")
            StrBuild.Append(StartTime.Value.ToShortTimeString)
            StrBuild.Append(" til ")
            StartTime = DateTimeFromTimeSlotIndex(CreateNewDataSlotEndIndex + 1)
            StrBuild.Append(StartTime.Value.ToShortTimeString)
            Main.LORVAFENStatusMessageHandler.SetStatusMessage(StrBuild.ToString, False)
        Else
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("", False)
        End If

    End Sub


    Public Sub ControlCalendar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, PanelBody.KeyDown, PanelGrid.KeyDown

        If Not Main.IsRunning Then
            Return
        End If
        If Not SelectedColumn Is Nothing Then
            ' The current selection line and the time-line strip are invalidated before any
            ' handling, so the old marker is erased even when the selection moves.
            Dim R As Rectangle = SelectedColumn.SelectionLineRectInvalidate
            PanelGrid.Invalidate(R)
            PanelGrid.Invalidate(SelectionPointerRectInTimeLine())
        End If

        If e.Alt Then
            'ALT
            If NavigatorMode <> NavigatorModeOptions.Mouse Then
                ' Alt in keyboard navigation starts move mode with a zero offset when any slot is
                ' focused or selected. Releasing Alt in KeyUp ends it through MoveModeStop.
                If Not MoveMode AndAlso GetFocusedAndSelectedDataSlots.Count > 0 Then
                    MoveMode = True
                    MoveModeToTimeMinuteOffSet = 0
                End If
            End If

            Select Case e.KeyCode
                Case Keys.Left
                    DatePeriodLeft()
                    Exit Sub
                Case Keys.Right
                    DatePeriodRight()
                    Exit Sub
            End Select
        End If

        'CTRL
        If e.Control Then
            ' Each shortcut first leaves create mode. When create mode was on, the CreateNewMode
            ' setter commits the pending range as a new item before the command runs.
            Select Case e.KeyCode
                Case Keys.C
                    CreateNewMode = False
                    HandleCopy(Nothing, Nothing)
                Case Keys.S
                    CreateNewMode = False
                    ParentControl.CycleChair()
                Case Keys.B
                    CreateNewMode = False
                    ParentControl.CycleDentist()
                Case Keys.X
                    CreateNewMode = False
                    HandleCut(Nothing, Nothing)
                Case Keys.V
                    If e.Shift Then
                        CreateNewMode = False
                        HandlePasteSpecial(Nothing, Nothing)
                        Focus()
                        DetermineFocusRect()
                    Else
                        CreateNewMode = False
                        HandlePaste(Nothing, Nothing)
                        DetermineFocusRect()
                    End If
                    [Refresh]()
                Case Keys.Z
                    CreateNewMode = False
                    HandleUndo(Nothing, Nothing)
                Case Keys.W, Keys.Y
                Case Keys.A
                    CreateNewMode = False
                    ' Selects every slot of the selected column and ticks every details row. The
                    ' inner loop ticks all rows once per slot. The status then reports the count
                    ' with the singular or plural element text.
                    If Not SelectedColumn Is Nothing AndAlso SelectedColumn._Slots.Count > 0 Then
                        For Each S As CalendarViewDataSlot In SelectedColumn._Slots
                            S.Selected = True
                            If Not Details Is Nothing Then
                                For Each LVI As ListViewItem In Details.Items
                                    LVI.Checked = True
                                Next
                            End If
                        Next
                        If SelectedColumn._Slots.Count = 1 Then
                            Main.LORVAFENStatusMessageHandler.SetStatusMessage(SelectedColumn._Slots.Count & " " & GetSingleElementText & " valgt")
                        Else
                            Main.LORVAFENStatusMessageHandler.SetStatusMessage(SelectedColumn._Slots.Count & " " & GetMultipleElementsText & " valgt")
                        End If
                    End If
            End Select
        End If

        ' This second Select runs for every key, including after the Ctrl shortcuts, so Ctrl+arrow
        ' still navigates but without clearing the selection.
        Select Case e.KeyCode
            Case Keys.Home
                ' Home goes to index 0 of the work day, switching from PM to AM first. End does
                ' the reverse, switching from AM to PM.
                If ZoomMode = ZoomModeOptions.PM Then
                    ZoomMode = ZoomModeOptions.AM
                End If
                SelectedIndex = 0
                DetermineFocusRect()
            Case Keys.End
                If ZoomMode = ZoomModeOptions.AM Then
                    ZoomMode = ZoomModeOptions.PM
                End If
                SelectedIndex = MaxTimeSlotIndex
                DetermineFocusRect()
            Case Keys.Apps
                ' The context-menu key opens the item menu either at the selected details row or
                ' at the centre of the first focused or selected slot. The slot position is
                ' shifted by the body's scroll offset.
                If GetFocusedAndSelectedDataSlots.Count > 0 Then
                    If IsShowingDetails Then
                        Dim LVI As ListViewItem = Details.SelectedItems(0)
                        CMItem.Show(Details, New Point(LVI.Bounds.X + LVI.Bounds.Width / 2, LVI.Bounds.Y))
                    Else
                        Dim S As CalendarViewDataSlot = GetFocusedAndSelectedDataSlots(0)
                        CMItem.Show(Me, New Point(S.X + S.Width / 2, S.Y + S.Height / 2 + PanelBody.AutoScrollPosition.Y))
                    End If
                End If
            Case Keys.Left, Keys.Right
                ' Left and Right switch to keyboard mode. They clear the selection unless Ctrl is
                ' held, remember the focused slot, drop focus and hide the details. At the first
                ' or last column they page the date period; otherwise they move one column.
                NavigatorMode = NavigatorModeOptions.Keyboard
                If Not e.Control Then DeselectAllSlots()
                If SelectedColumn Is Nothing Then Exit Sub
                If OldSelectedSlot Is Nothing And Not SelectedColumn.FocusedSlot Is Nothing Then
                    OldSelectedSlot = SelectedColumn.FocusedSlot
                End If
                SelectedColumn.FocusedSlot = Nothing
                Details.Visible = False
                If e.KeyCode = Keys.Right Then
                    If ColumnsArrayList.IndexOf(SelectedColumn) = ColumnsArrayList.Count - 1 Then
                        DatePeriodRight()
                    Else
                        SelectedColumn = ColumnsArrayList()(SelectedColumnNumber() + 1)
                    End If
                Else
                    If ColumnsArrayList.IndexOf(SelectedColumn) - 1 = -1 Then
                        DatePeriodLeft()
                    Else
                        SelectedColumn = ColumnsArrayList()(SelectedColumnNumber() - 1)
                    End If
                End If
                e.Handled = True
                Exit Sub
            Case Keys.PageUp
                ' PageUp and PageDown cycle through the slots of the selected column in slot
                ' order, not by time row.
                NavigatorMode = NavigatorModeOptions.Keyboard
                If SelectedColumn Is Nothing Then
                    Exit Sub
                End If
                MovePreviousSlot()
            Case Keys.PageDown
                NavigatorMode = NavigatorModeOptions.Keyboard
                If SelectedColumn Is Nothing Then
                    Exit Sub
                End If
                MoveNextSlot()
            Case Keys.Up, Keys.Down
                NavigatorMode = NavigatorModeOptions.Keyboard
                If SelectedColumn Is Nothing Then
                    Exit Sub
                End If
                ' In move mode, Up and Down shift the target by 5 minutes. The offset is then
                ' reduced by the minute remainder of N mod 5, so the stored offset lands on a
                ' 5-minute boundary. For a slot at 10:03, the first Down gives N = 10:08 and an
                ' offset of 5 - 3 = 2, which is 10:05.
                If MoveMode Then
                    If e.KeyCode = Keys.Down Then
                        MoveModeToTimeMinuteOffSet += Me.DrawMinuteInterval
                    Else
                        MoveModeToTimeMinuteOffSet -= Me.DrawMinuteInterval
                    End If


                    Dim S As CalendarViewDataSlot = GetFocusedAndSelectedDataSlots(0)
                    Dim ST As Date = S.StartTime
                    Dim N As Date = ST.AddMinutes(CDbl(MoveModeToTimeMinuteOffSet))
                    MoveModeToTimeMinuteOffSet -= (N.Minute Mod Me.DrawMinuteInterval)

                    Dim StatusMSG As String = ""
                    Dim H As String = N.Hour.ToString
                    Dim M As String = N.Minute.ToString
                    If N.Hour < 10 Then
                        H = "0" & H
                    End If
                    If N.Minute < 10 Then
                        M = "0" & M
                    End If
                    StatusMSG = H & ":" & M
                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("Flyt til kl. " & StatusMSG, False)
                    e.Handled = True
                    Exit Sub
                End If
                ' Up in create mode shrinks the range, never below its start. Shift+Up outside
                ' create mode does nothing. Down in create mode grows the range up to
                ' MaxTimeSlotIndex. Shift+Down starts create mode, and the setter takes
                ' SelectedIndex as both start and end.
                If Not e.Control Then DeselectAllSlots()
                If e.KeyCode = Keys.Up Then
                    If CreateNewMode Then
                        If CreateNewDataSlotEndIndex > CreateNewDataSlotStartIndex Then
                            CreateNewDataSlotEndIndex -= 1
                            MoveUp()
                        End If
                    Else
                        If Not e.Shift Then
                            MoveUp()
                        End If
                    End If
                Else
                    If CreateNewMode Then
                        If CreateNewDataSlotEndIndex < MaxTimeSlotIndex Then
                            CreateNewDataSlotEndIndex += 1
                            MoveDown()
                        End If
                    Else
                        If e.Shift And Not CreateNewMode Then
                            CreateNewMode = True
                        Else
                            MoveDown()
                        End If
                    End If
                End If
            Case Keys.Space
                ' Space works only in keyboard mode. Ctrl+Space toggles the focused slot. Plain
                ' Space makes the focused slot the only selected slot, or deselects it if it was
                ' already selected.
                If NavigatorMode = NavigatorModeOptions.Keyboard Then
                    If SelectedColumn Is Nothing Then
                        Exit Sub
                    End If
                    If Not SelectedColumn.FocusedSlot Is Nothing Then
                        If e.Control Then
                            SelectedColumn.FocusedSlot.ToggleSelected()
                        Else
                            Dim oldSelected As Boolean = SelectedColumn.FocusedSlot.Selected
                            DeselectAllSlots()
                            If oldSelected Then
                                SelectedColumn.FocusedSlot.Selected = False
                            Else
                                SelectedColumn.FocusedSlot.Selected = True
                            End If
                        End If
                    End If
                End If
            Case Keys.Insert
                If SelectedColumn Is Nothing Then
                    Exit Sub
                End If
                ' Creates a zero-length item starting at the selected row's time.
                CreateItem()
            Case Keys.Delete
                DeleteItems()
            Case Keys.Return
                If SelectedColumn Is Nothing Then
                    Exit Sub
                End If
                ' Alt+Enter narrows a week or month span to a single day. Plain Enter edits the
                ' focused slot. FocusedSlotNumber is 1-based, and 0 means nothing is focused.
                If e.Alt Then
                    If SpanMode = SpanModeOptions.MonthAll Or SpanMode = SpanModeOptions.WeekAll Then
                        SpanMode = SpanModeOptions.DayAll
                    End If
                Else
                    If SelectedColumn.FocusedSlotNumber <> 0 Then
                        Dim CBCVDS As CalendarViewDataSlot = SelectedColumn._Slots(SelectedColumn.FocusedSlotNumber - 1)
                        EditItem(CBCVDS.Data)
                    End If
                End If
            Case Keys.Back
                ' Backspace widens the span from day to week to month. In month span it does
                ' nothing.
                If SpanMode = SpanModeOptions.DayAll Then
                    SpanMode = SpanModeOptions.WeekAll
                ElseIf SpanMode = SpanModeOptions.WeekAll Then
                    SpanMode = SpanModeOptions.MonthAll
                End If
            Case Keys.C
        End Select

        ' After any key, the button colours are refreshed and either the pending range or the
        ' selection line is repainted.
        _ParentControl.refreshButtonColors()

        If CreateNewMode Then
            UpdateCreateNewInfo()
            If Not SelectedColumn Is Nothing Then
                PanelGrid.Invalidate(SelectedColumn.CreateNewRectInvalidate)
            End If
        Else
            If Not SelectedColumn Is Nothing Then
                PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the focused slot of the selected column if it lies in the current row, and Nothing
    ''' otherwise.
    ''' </summary>
    Private ReadOnly Property SelectedSlotInIndex() As CalendarViewDataSlot
        Get
            For Each CBCVDS As CalendarViewDataSlot In SlotsInIndex
                If CBCVDS Is SelectedColumn.FocusedSlot Then
                    Return CBCVDS
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' When IndexOfFocusedSlotInRow is 0 or more, it focuses that slot of the current row, or
    ''' clears focus if the row has fewer slots. When it is -1, a slot starting exactly at the row's
    ''' time takes focus and the index becomes 0; otherwise focus is cleared.
    ''' </summary>
    Private Sub DetermineFocusRect()
        If Not SelectedColumn Is Nothing Then
            If IndexOfFocusedSlotInRow > -1 Then
                If IndexOfFocusedSlotInRow <= SlotsInIndex.Count - 1 Then
                    SelectedColumn.FocusedSlot = SlotsInIndex(IndexOfFocusedSlotInRow)
                Else
                    SelectedColumn.FocusedSlot = Nothing
                End If
            Else
                If SlotsInIndex.Count > 0 AndAlso SlotsInIndex(0).StartTime = SelectedIndexDateTime Then
                    SelectedColumn.FocusedSlot = SlotsInIndex(0)
                    IndexOfFocusedSlotInRow = 0
                Else
                    SelectedColumn.FocusedSlot = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps backwards through the slots of the current row before changing rows. From the first
    ''' slot it moves to the row itself, stopping there unless that slot starts exactly on the row
    ''' time. A new row focuses its last slot. Going above index 0 wraps to the last row of the
    ''' other half in AM or PM, and of the same day in AllDay.
    ''' </summary>
    Private Sub MoveUp()
        If IndexOfFocusedSlotInRow <> -1 Then
            If IndexOfFocusedSlotInRow = 0 Then
                IndexOfFocusedSlotInRow -= 1
                DetermineFocusRect()
                If SlotsInIndex.Count > 0 AndAlso Not SelectedIndexDateTime = SlotsInIndex(0).StartTime Then Exit Sub
            Else
                IndexOfFocusedSlotInRow -= 1
                DetermineFocusRect()
                Exit Sub
            End If
        End If
        SelectedIndex -= 1
        IndexOfFocusedSlotInRow = -1
        If SelectedIndex < 0 Then
            ' MaxTimeSlotIndex is read after the zoom switch below, so it is the last index of
            ' the half being entered.
            Select Case ZoomMode
                Case ControlCalendarView.ZoomModeOptions.AM
                    ZoomMode = ZoomModeOptions.PM
                Case ControlCalendarView.ZoomModeOptions.PM
                    ZoomMode = ControlCalendarView.ZoomModeOptions.AM
            End Select
            SelectedIndex = MaxTimeSlotIndex
        End If
        If SlotsInIndex.Count > 0 Then
            IndexOfFocusedSlotInRow = SlotsInIndex.Count - 1
        End If
        DetermineFocusRect()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Mirror of MoveUp. From the row itself it enters the row's first slot, then walks the
    ''' remaining slots. Past the last slot it goes to the next row, whose first slot takes focus
    ''' only if it starts exactly on the row time. Going past the last index wraps to 0, switching
    ''' between AM and PM.
    ''' </summary>
    Private Sub MoveDown()
        If IndexOfFocusedSlotInRow <> -1 Then
            If IndexOfFocusedSlotInRow < SlotsInIndex.Count - 1 Then
                IndexOfFocusedSlotInRow += 1
                DetermineFocusRect()
                Exit Sub
            End If
        Else
            If SlotsInIndex.Count > 0 Then
                IndexOfFocusedSlotInRow += 1
                DetermineFocusRect()
                Exit Sub
            End If
        End If
        SelectedIndex += 1
        IndexOfFocusedSlotInRow = -1
        If SelectedIndex > MaxTimeSlotIndex Then
            SelectedIndex = 0
            Select Case ZoomMode
                Case ControlCalendarView.ZoomModeOptions.AM
                    ZoomMode = ControlCalendarView.ZoomModeOptions.PM
                Case ControlCalendarView.ZoomModeOptions.PM
                    ZoomMode = ControlCalendarView.ZoomModeOptions.AM
            End Select
        End If
        If SlotsInIndex.Count > 0 AndAlso SlotsInIndex(0).StartMinuteOnDay = SelectedIndexMinute Then
            IndexOfFocusedSlotInRow = 0
        End If
        DetermineFocusRect()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Slots of the selected column that start within the 5 minutes of row idx. With start hour 8
    ''' and idx 3 the range is minute 495 to 499, that is 08:15 to 08:19. A selected column is
    ''' required.
    ''' </summary>
    Default Public ReadOnly Property DataSlotsInTimeSlotIndex(ByVal idx As Integer) As List(Of CalendarViewDataSlot)
        Get
            Dim Ret As List(Of CalendarViewDataSlot) = New List(Of CalendarViewDataSlot)
            For Each CBCVDS As CalendarViewDataSlot In SelectedColumn._Slots
                If CBCVDS.StartMinuteOnDay >= MinuteFromTimeSlotIndex(idx) And CBCVDS.StartMinuteOnDay < MinuteFromTimeSlotIndex(idx) + Me.DrawMinuteInterval Then
                    Ret.Add(CBCVDS)
                End If
            Next
            Return Ret
        End Get
    End Property

    ''' <summary>
    ''' Same filter as the indexer, for SelectedIndex. It too needs a selected column.
    ''' </summary>
    Public ReadOnly Property SlotsInIndex() As List(Of CalendarViewDataSlot)
        Get
            Dim Ret As List(Of CalendarViewDataSlot) = New List(Of CalendarViewDataSlot)
            For Each CBCVDS As CalendarViewDataSlot In SelectedColumn._Slots
                If CBCVDS.StartMinuteOnDay >= SelectedIndexMinute And CBCVDS.StartMinuteOnDay < SelectedIndexMinute + Me.DrawMinuteInterval Then
                    Ret.Add(CBCVDS)
                End If
            Next
            Return Ret
        End Get
    End Property

    Private ReadOnly Property MinuteFromTimeSlotIndex(ByVal idx As Integer) As Integer
        Get
            ' Minutes since midnight at the top of row idx. For example, start hour 8 and idx 12
            ' give 480 + 60 = 540, which is 09:00.
            Return ((_StartHour * 60) + idx * Me.DrawMinuteInterval)
        End Get
    End Property

    ''' <summary>
    ''' Midnight of the selected column's date plus the row's minutes, or Nothing without a selected
    ''' column. idx may be MaxTimeSlotIndex + 1, which yields the exact end hour.
    ''' </summary>
    Private ReadOnly Property DateTimeFromTimeSlotIndex(ByVal idx As Integer) As Date?
        Get
            If SelectedColumn Is Nothing Then
                Return Nothing
            End If
            Dim D As New Date(SelectedColumn._Date.Year, SelectedColumn._Date.Month, SelectedColumn._Date.Day, 0, 0, 0)
            D = D.AddMinutes(MinuteFromTimeSlotIndex(idx))
            Return D
        End Get
    End Property

    Private ReadOnly Property SelectedIndexMinute() As Integer
        Get
            Return ((_StartHour * 60) + SelectedIndex * Me.DrawMinuteInterval)
        End Get
    End Property

    Public ReadOnly Property SelectedIndexDateTime() As Date
        Get
            ' Falls back to the current time when no column is selected.
            If SelectedColumn Is Nothing Then
                Return Now
            End If
            Dim D As New Date(SelectedColumn._Date.Year, SelectedColumn._Date.Month, SelectedColumn._Date.Day, 0, 0, 0)
            D = D.AddMinutes(SelectedIndexMinute)
            Return D
        End Get
    End Property

    ''' <summary>
    ''' Clears selection on every slot of every day except slottoignore. MouseDown passes the
    ''' clicked slot so that its toggle below still works from its previous state.
    ''' </summary>
    Private Sub DeselectAllSlots(Optional ByVal slottoignore As CalendarViewDataSlot = Nothing)
        For Each CBCVD As CalendarViewDay In _Days
            For Each CBCVC As CalendarViewColumn In CBCVD.Columns
                For Each CBCVDS As CalendarViewDataSlot In CBCVC._Slots
                    If Not CBCVDS Is slottoignore Then
                        CBCVDS.Selected = False
                    End If
                Next
            Next
        Next
    End Sub

    Private ReadOnly Property MaxTimeSlotIndex() As Integer
        Get
            ' Last row index of the current hours. For 8 to 17 it is 9*60/5 - 1 = 107, and for an
            ' AM half of 8 to 12 it is 47.
            Return ((_EndHour - _StartHour) * 60 / Me.DrawMinuteInterval) - 1
        End Get
    End Property


    ''' <summary>
    ''' Cycles through slots using the 1-based FocusedSlotNumber, wrapping from the last slot to 1.
    ''' Without focus, it searches forward from the current row for the first row with a slot, and
    ''' falls back to slot 1.
    ''' </summary>
    Private Sub MoveNextSlot()
        If SelectedColumn._Slots.Count = 0 Then
            Exit Sub
        End If
        If SelectedColumn.FocusedSlotNumber = SelectedColumn._Slots.Count Then
            SelectedColumn.FocusedSlotNumber = 1
            Exit Sub
        End If
        If SelectedColumn.FocusedSlot Is Nothing Then
            For i As Integer = SelectedIndex To MaxTimeSlotIndex
                Dim SLIST As Generic.List(Of CalendarViewDataSlot) = Me.DataSlotsInTimeSlotIndex(i)
                If SLIST.Count > 0 Then
                    SelectedColumn.FocusedSlot = SLIST(0)
                    Exit For
                End If
            Next
            If SelectedColumn.FocusedSlot Is Nothing Then
                SelectedColumn.FocusedSlotNumber = 1
            End If
        Else
            SelectedColumn.FocusedSlotNumber += 1
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Mirror of MoveNextSlot. It wraps from slot 1 to the last slot, and without focus it searches
    ''' backwards from the current row for that row's last slot.
    ''' </summary>
    Private Sub MovePreviousSlot()
        If SelectedColumn._Slots.Count = 0 Then
            Exit Sub
        End If
        If SelectedColumn.FocusedSlotNumber = 1 Then
            SelectedColumn.FocusedSlotNumber = SelectedColumn._Slots.Count
            Exit Sub
        End If
        If SelectedColumn.FocusedSlot Is Nothing Then
            For i As Integer = SelectedIndex To 0 Step -1
                Dim SLIST As Generic.List(Of CalendarViewDataSlot) = Me.DataSlotsInTimeSlotIndex(i)
                If SLIST.Count > 0 Then
                    SelectedColumn.FocusedSlot = SLIST(SLIST.Count - 1)
                    Exit For
                End If
            Next
            If SelectedColumn.FocusedSlot Is Nothing Then
                SelectedColumn.FocusedSlotNumber = SelectedColumn._Slots.Count
            End If
        Else
            SelectedColumn.FocusedSlotNumber -= 1
            Exit Sub
        End If
    End Sub

#Region "Mouse Operations"

    Public ReadOnly Property IsShowingDetails() As Boolean
        Get
            Return Details.Visible
        End Get
    End Property

    Private Sub ScrollPanel(ByVal PixelAmount As Integer)
        If Scroll Then
            ' AutoScrollPosition reads back as a negative offset, so Abs turns it positive before
            ' adding. For example, from -200 with an amount of 3 the new position is 200 + 60 =
            ' 260.
            PanelBody.AutoScrollPosition = New Point(0, Math.Abs(PanelBody.AutoScrollPosition.Y) + PixelAmount * ControlCalendarView.SCROLL_FACTOR)
        End If
    End Sub

    ''' <summary>
    ''' Scrolls a focused slot into view. It resets the scroll to the top, adds a temporary
    ''' zero-width panel at the slot's position, lets PanelBody.ScrollControlIntoView do the work,
    ''' then removes and disposes the panel. Returns without action when no slot has focus.
    ''' </summary>
    Public Sub ScrollToSlot()
        If SelectedColumn.FocusedSlot Is Nothing Then
            Exit Sub
        End If
        Dim P As Panel = New Panel
        P.Left = 0
        P.Top = SelectedColumn.FocusedSlot.Rect.Y + SelectedColumn.FocusedSlot.Height
        P.Width = 0
        P.Height = SelectedColumn.FocusedSlot.Rect.Height
        PanelBody.AutoScrollPosition = New Point(0, 0)
        PanelBody.Controls.Add(P)
        PanelBody.ScrollControlIntoView(P)
        PanelBody.Controls.Remove(P)
        P.Dispose()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Builds the compact form year, month, day, "T", hour, minute, second. Every part except the
    ''' year is padded to two digits, so month 3 becomes "03" and hour 9 becomes "09".
    ''' </summary>
    Private Function vcal_date(ByVal d As Date) As String
        Dim Year As String = d.Year.ToString
        Dim Month As String = d.Month.ToString
        If d.Month < 10 Then
            Month = "0" & Month
        End If
        Dim Day As String = d.Day.ToString
        If d.Day < 10 Then
            Day = "0" & Day
        End If
        Dim Hour As String = d.Hour.ToString
        If d.Hour < 10 Then
            Hour = "0" & Hour
        End If
        Dim Minute As String = d.Minute.ToString
        If d.Minute < 10 Then
            Minute = "0" & Minute
        End If
        Dim Second As String = d.Second.ToString
        If d.Second < 10 Then
            Second = "0" & Second
        End If
        Return Year & Month & Day & "T" & Hour & Minute & Second
    End Function


#End Region

#Region "Layout and Drawing"

    Private Sub RecalcDateSpan(ByVal StartDate As Date)
        Select Case _SpanMode
            Case SpanModeOptions.DayAll
                _ScopeBegin = StartDate
                _ScopeEnd = StartDate

            Case SpanModeOptions.WeekAll
                ' A week span starts on the Monday of StartDate's week. A hidden Saturday or
                ' Sunday instead jumps forward to the next Monday, by +2 or +1.
                Select Case StartDate.DayOfWeek
                    Case DayOfWeek.Saturday
                        If Statics.LORVAFENConfiguration.ShowSaturday Then
                            _ScopeBegin = StartDate.AddDays(-5)
                        Else
                            _ScopeBegin = StartDate.AddDays(2)
                        End If
                    Case DayOfWeek.Sunday
                        If Statics.LORVAFENConfiguration.ShowSunday Then
                            _ScopeBegin = StartDate.AddDays(-6)
                        Else
                            _ScopeBegin = StartDate.AddDays(1)
                        End If
                    Case DayOfWeek.Friday
                        _ScopeBegin = StartDate.AddDays(-4)
                    Case DayOfWeek.Thursday
                        _ScopeBegin = StartDate.AddDays(-3)
                    Case DayOfWeek.Wednesday
                        _ScopeBegin = StartDate.AddDays(-2)
                    Case DayOfWeek.Tuesday
                        _ScopeBegin = StartDate.AddDays(-1)
                    Case DayOfWeek.Monday
                        _ScopeBegin = StartDate
                End Select
                ' The span ends on Friday, plus one day for each shown weekend day. From a
                ' Wednesday with both weekend days shown, begin is Monday and end is Monday + 6.
                _ScopeEnd = _ScopeBegin
                _ScopeEnd = _ScopeEnd.AddDays(4)
                If Statics.LORVAFENConfiguration.ShowSaturday = True Then
                    _ScopeEnd = _ScopeEnd.AddDays(1)
                End If
                If Statics.LORVAFENConfiguration.ShowSunday = True Then
                    _ScopeEnd = _ScopeEnd.AddDays(1)
                End If
            Case SpanModeOptions.MonthAll
                ' A month span covers the 1st through the last day, using Date.DaysInMonth.
                _ScopeBegin = New Date(StartDate.Year, StartDate.Month, 1)
                _ScopeEnd = New Date(StartDate.Year, StartDate.Month, Date.DaysInMonth(StartDate.Year, StartDate.Month))
        End Select
    End Sub

    ''' <summary>
    ''' Same effect as assigning ParentControl.
    ''' </summary>
    Public Sub SetParent(ByRef P As ControlCalendar)
        _ParentControl = P
    End Sub

    ''' <summary>
    ''' Derives the grid rectangle and row height from the panel size and current hours, then lets
    ''' each day lay out its columns. For example, a 545-pixel panel gives a 540-pixel grid; 9 hours
    ''' give 540 minutes, so a 5-minute row is 5 pixels. Scroll mode reserves 10 pixels of width for
    ''' the scroll bar.
    ''' </summary>
    Public Sub RecalcSizeVariables()
        If _InitMode Then
            Exit Sub
        End If
        'Main object sizes
        PanelHead.Height = 40
        _GridX = _TimeLineWidth
        _GridY = 0
        _GridHeight = PanelGrid.Height - ButtomOffset
        _GridWidth = PanelGrid.Width - _TimeLineWidth
        If Scroll Then
            _GridWidth -= 10
        End If

        'Slot variables
        _HoursOnDay = _EndHour - _StartHour
        _MinutesOnDay = _HoursOnDay * 60
        Dim pixelsPerMinute As Double = CDbl(_GridHeight) / CDbl(_MinutesOnDay) * DrawMinuteInterval

        SlotHeight = Math.Floor(pixelsPerMinute)

        For Each cd As CalendarViewDay In _Days
            cd.RecalcSizeVariables()
        Next

    End Sub

    ''' <summary>
    ''' Paints the time line: one row per 5 minutes, placed at min*GridHeight/MinutesOnDay. Hour
    ''' rows are shaded, each row gets a grid line, and the selected row gets a 3-pixel marker. The
    ''' hour positions collected here are then labelled in the second loop.
    ''' </summary>
    Private Sub DrawBackground()
        Dim G As Graphics = GetGraphics()

        If TimeLineHourFont Is Nothing Then
            ' Created once and kept, sized from the time line width.
            TimeLineHourFont = New Font("Verdana", (_TimeLineWidth / 2) + 1)
        End If
        TimeLinePoints.Clear()
        Dim min As Integer
        Dim cnt As Integer = 0
        Dim HourPoints As New ArrayList
        Dim HourPr As Integer
        ' Minutes from the start hour to the selected row, compared with min so the marker is
        ' drawn on that row's top edge.
        Dim SelectRowPoint As Integer = SelectedIndexMinute - _StartHour * 60

        For min = 0 To _MinutesOnDay Step Me.DrawMinuteInterval
            Dim minpr As Integer = (CDbl(min) * CDbl(_GridHeight)) / CDbl(_MinutesOnDay) + _GridY
            Dim minprNext As Integer = (CDbl(min + Me.DrawMinuteInterval) * CDbl(_GridHeight)) / CDbl(_MinutesOnDay) + _GridY
            Dim R As Rectangle

            If min Mod Me.DrawMinuteInterval = 0 Then
                R = New Rectangle(0, minpr, _TimeLineWidth, (minprNext - minpr))
                TimeLinePoints.Add(R)
                Dim RowBrush As Brush
                If min Mod 60 = 0 Then
                    RowBrush = New SolidBrush(Color.FromArgb(241, 241, 241))
                    G.FillRectangle(RowBrush, R)
                    HourPoints.Add(R.Y)
                    HourPr = R.Y
                Else
                    RowBrush = New SolidBrush(Color.White)
                    G.FillRectangle(RowBrush, R)
                End If
                RowBrush.Dispose()
                cnt = cnt + 1
                If cnt > UBound(ColorsUnselected) Then
                    cnt = 0
                End If
                G.DrawLine(PenGrid, 0, minpr, _TimeLineWidth, minpr)
                If SelectRowPoint = min Then
                    G.DrawLine(PenTimeLineSelection, 0, minpr, _TimeLineWidth + 1, minpr)
                End If
            End If
        Next
        Dim hr As Integer
        hr = _StartHour
        For Each HP As Integer In HourPoints
            Dim st As String = hr.ToString
            If st.Length = 1 Then
                st = "0" & st
            End If
            ' The last hour boundary is the grid's bottom edge, so its label is drawn above the
            ' line instead of below it.
            If HP = HourPr Then
                G.DrawString(st, TimeLineHourFont, Brushes.Black, -2, HP - TimeLineHourFont.Height + 1)
            Else
                G.DrawString(st, TimeLineHourFont, Brushes.Black, -2, HP)
            End If
            G.DrawLine(Pens.Black, 0, HP, _TimeLineWidth, HP)
            hr = hr + 1
        Next
    End Sub

    ''' <summary>
    ''' Syncs each column's Selected flag with SelectedColumn before its day draws, so exactly the
    ''' current column is painted as selected.
    ''' </summary>
    Private Sub DrawDays()
        For Each CBCVD As CalendarViewDay In _Days
            For Each CBCVC As CalendarViewColumn In CBCVD.Columns
                If SelectedColumn Is CBCVC Then
                    CBCVC.Selected = True
                Else
                    CBCVC.Selected = False
                End If
            Next
            CBCVD.Draw()
        Next
    End Sub

#Region "Interface"

    ''' <summary>
    ''' Hit test with inclusive edges. Within the first column containing the point, it keeps the
    ''' last slot of a consecutive run of matches, and returns it once a following slot that matches
    ''' x but not y ends the run, or after the last slot.
    ''' </summary>
    Private Function GetSlot(ByVal x As Integer, ByVal y As Integer) As CalendarViewDataSlot
        Dim CloseSlot As CalendarViewDataSlot = Nothing
        If ColumnsArrayList.Count = 0 Then
            Return Nothing
        End If
        For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
            If x >= CBCVC.X And x <= CBCVC.X + CBCVC.Width Then
                If y >= CBCVC.Y And y <= CBCVC.Y + CBCVC.Height Then
                    For Each CBCVDS As CalendarViewDataSlot In CBCVC._Slots
                        If x >= CBCVDS.X And x <= CBCVDS.X + CBCVDS.Width Then
                            If y >= CBCVDS.Y And y <= CBCVDS.Y + CBCVDS.Height Then
                                CloseSlot = CBCVDS
                            Else
                                If Not CloseSlot Is Nothing Then Return CloseSlot
                            End If
                        End If
                    Next
                    If Not CloseSlot Is Nothing Then Return CloseSlot
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first column whose bounds contain the point, with inclusive edges, or Nothing.
    ''' </summary>
    Private Function GetColumn(ByVal x As Integer, ByVal y As Integer) As CalendarViewColumn
        If ColumnsArrayList.Count = 0 Then
            Return Nothing
        End If
        For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
            If x >= CBCVC.X And x <= CBCVC.X + CBCVC.Width Then
                If y >= CBCVC.Y And y <= CBCVC.Y + CBCVC.Height Then
                    Return CBCVC
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Takes a screen-position anchor on the first call. It returns True once the pointer has moved
    ''' more than Pixels on either axis, and then clears the anchor.
    ''' </summary>
    Private Function MouseHasMoved(ByVal Pixels As Integer) As Boolean
        If OldMouseCordsX = -1 Then
            OldMouseCordsX = MousePosition.X
            OldMouseCordsY = MousePosition.Y
        End If
        If Math.Abs(OldMouseCordsY - MousePosition.Y) > Pixels Or Math.Abs(OldMouseCordsX - MousePosition.X) > Pixels Then
            OldMouseCordsX = -1
            OldMouseCordsY = -1
            Return True
        End If
        Return False
    End Function

    Private Sub ControlCalendarView_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelGrid.MouseMove
        If Not Main.IsRunning Then
            Return
        End If
        Dim E2 As MouseEventArgs = e
        ' In keyboard mode, movement of up to 10 pixels is ignored. Beyond that, navigation
        ' returns to mouse mode and focus is dropped unless the pointer is over a slot.
        If NavigatorMode = NavigatorModeOptions.Keyboard Then
            If Not MouseHasMoved(10) Then
                Exit Sub
            End If
            NavigatorMode = NavigatorModeOptions.Mouse

            If Not SelectedColumn Is Nothing Then
                If Not SelectedColumn.FocusedSlot Is Nothing AndAlso GetSlot(e.X, e.Y) Is Nothing Then
                    SelectedColumn.FocusedSlot = Nothing
                End If
                If Not SelectedColumn Is Nothing Then
                    PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
                    PanelGrid.Invalidate(SelectionPointerRectInTimeLine())
                End If
            End If
        End If

        ' Shift-hover outside create mode moves the selected column, row and pending start index
        ' to the pointer. A Shift-click then starts the range there.
        If (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso Not CreateNewMode Then
            SelectedColumn = GetColumnFromMouseCoords(E2.X, E2.Y)
            Dim newIndex As Integer = GetTimeSlotRectFromMouseCoords(e.X, e.Y)
            If newIndex <> -1 Then
                PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
                Me.SelectedIndex = newIndex
                Me.CreateNewDataSlotStartIndex = newIndex
                PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
                PanelGrid.Invalidate(SelectionPointerRectInTimeLine())
            End If
        End If

        If e.Button = MouseButtons.Left Then
            ' A left drag in create mode extends the range end to the row under the pointer. A row
            ' above the start, or a miss returning -1, clamps the end to the start.
            If CreateNewMode Then
                If Not SelectedColumn Is Nothing Then
                    Dim RectOld As Rectangle = SelectedColumn.CreateNewRectInvalidate
                    CreateNewDataSlotEndIndex = GetTimeSlotRectFromMouseCoords(e.X, e.Y)
                    If CreateNewDataSlotEndIndex < CreateNewDataSlotStartIndex Then
                        CreateNewDataSlotEndIndex = CreateNewDataSlotStartIndex
                    End If
                    PanelGrid.Invalidate(RectOld)
                    PanelGrid.Invalidate(SelectedColumn.CreateNewRectInvalidate)
                End If
            Else
                ' A left drag outside create mode moves the selected column and row with the
                ' pointer. Off every column, SelectedColumn becomes Nothing.
                SelectedColumn = GetColumnFromMouseCoords(E2.X, E2.Y)
                Dim newIndex As Integer = GetTimeSlotRectFromMouseCoords(e.X, e.Y)
                If newIndex <> -1 Then
                    PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
                    Me.SelectedIndex = newIndex
                    Me.CreateNewDataSlotStartIndex = newIndex
                    PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
                    PanelGrid.Invalidate(SelectionPointerRectInTimeLine())
                End If
            End If
        End If

        ' The status shows the pending range in create mode, and otherwise the details of the slot
        ' under the pointer, or nothing.
        If CreateNewMode Then
            UpdateCreateNewInfo()
        Else
            Dim CBCVDS As CalendarViewDataSlot = GetSlot(E2.X, E2.Y)
            If CBCVDS Is Nothing Then
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("", False)
            Else
                CBCVDS.WriteDetails()
            End If
        End If
    End Sub

#End Region

    Private Function SelectionPointerRectInTimeLine() As Rectangle
        ' The whole time-line strip, 5000 pixels tall, invalidated so the selected-row marker in
        ' the time line repaints.
        Return New Rectangle(0, 0, Me._TimeLineWidth, 5000)
    End Function

    ''' <summary>
    ''' Same inclusive-bounds column search as GetColumn.
    ''' </summary>
    Private Function GetColumnFromMouseCoords(ByVal x As Integer, ByVal y As Integer) As CalendarViewColumn
        If ColumnsArrayList.Count = 0 Then
            Return Nothing
        End If

        For Each Column As CalendarViewColumn In ColumnsArrayList()
            If x >= Column.X And x <= Column.X + Column.Width And y >= Column.Y And y <= Column.Y + Column.Height Then
                Return Column
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Converts the point to the selected column's coordinates and finds the TimeLinePoints row
    ''' containing it. The list position is the time slot index. For example, with 5-pixel rows and
    ''' a column at Y 0, y 47 falls in row 9. Returns -1 without columns or a selected column, or
    ''' outside every row.
    ''' </summary>
    Private Function GetTimeSlotRectFromMouseCoords(ByVal x As Integer, ByVal y As Integer) As Integer
        If ColumnsArrayList.Count = 0 Then
            Return -1
        End If

        Dim i As Integer = 0

        Dim ColumnRect As CalendarViewColumn = SelectedColumn

        If ColumnRect Is Nothing Then Return -1

        x -= ColumnRect.X
        y -= ColumnRect.Y

        For Each rect As Rectangle In TimeLinePoints
            If x >= rect.X And x <= rect.X + ColumnRect.Width And y >= rect.Y And y <= rect.Y + rect.Height Then
                Return i
            End If
            i += 1
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Marks every slot on any day whose rectangle intersects rect as selected. Slots already
    ''' selected stay selected.
    ''' </summary>
    Private Sub SelectSlotsInRect(ByVal rect As Rectangle)
        For Each day As CalendarViewDay In _Days
            For Each column As CalendarViewColumn In day.Columns
                For Each slot As CalendarViewDataSlot In column._Slots
                    If slot.Rect.IntersectsWith(rect) Then
                        slot.Selected = True
                    End If
                Next
            Next
        Next

    End Sub

    Private _SelectionRectVisible As Boolean
    Private SelectionRect As Rectangle


    Private Property SelectionRectVisible As Boolean
        Get
            Return _SelectionRectVisible
        End Get
        Set
            ' The area is grown by one pixel on each side so the rectangle's border pixels are
            ' repainted on both show and hide.
            Dim BigRect As Rectangle = New Rectangle(SelectionRect.X - 1, SelectionRect.Y - 1, SelectionRect.Width + 2, SelectionRect.Height + 2)
            PanelGrid.Invalidate(BigRect)
            _SelectionRectVisible = Value
        End Set
    End Property

    Private Sub ControlCalendarView_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelGrid.MouseDown
        If Not Main.IsRunning Then
            Return
        End If
        ' Taking focus here routes the following key events to this control.
        Focus()
        Dim E2 As MouseEventArgs = e

        NavigatorMode = NavigatorModeOptions.Mouse

        Dim S As CalendarViewDataSlot = GetSlot(E2.X, E2.Y)

        ' With exactly Ctrl held, a zero-size selection rectangle starts at the click. Otherwise
        ' every slot except the clicked one is deselected, so the toggle below flips the clicked
        ' slot from its previous state.
        If Not ModifierKeys = Keys.Control Then
            DeselectAllSlots(S)
        Else
            SelectionRect = New Rectangle(e.X, e.Y, 0, 0)
            SelectionRectVisible = True
        End If

        'Hvis vi klikker noget andet end slots, så ændres den valgte kolonne
        Dim C As CalendarViewColumn = GetColumn(E2.X, E2.Y)
        If Not C Is Nothing Then
            ' Moving to another column drops focus from the slot in the old one.
            If Not C Is SelectedColumn Then
                If Not SelectedColumn Is Nothing Then
                    SelectedColumn.FocusedSlot = Nothing
                End If
            End If
            SelectedColumn = C
        End If


        If (ModifierKeys And Keys.Shift) = Keys.Shift Then
            ' The range starts at SelectedIndex as it stands before this click's own row is
            ' applied below. A Shift-hover in MouseMove moves SelectedIndex to the pointer row
            ' before this point.
            CreateNewMode = True
        End If

        Dim newIndex As Integer = GetTimeSlotRectFromMouseCoords(e.X, e.Y)
        ' A click on a row moves the selection line to it and refocuses within that row.
        If newIndex <> -1 Then
            PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
            Me.SelectedIndex = newIndex
            PanelGrid.Invalidate(SelectedColumn.SelectionLineRectInvalidate)
            PanelGrid.Invalidate(SelectionPointerRectInTimeLine())
            DetermineFocusRect()
        End If

        If Not S Is Nothing Then
            ' On a slot, a double left click edits it after clearing its selection and _OldFocus.
            ' A single left click toggles it, and a right click opens the item menu, shifted by
            ' the body's scroll offset.
            Select Case E2.Button
                Case MouseButtons.Left
                    If E2.Clicks = 2 Then
                        _OldFocus = Nothing
                        S.Selected = False
                        EditItem(S.Data)
                    Else
                        S.ToggleSelected()
                    End If
                Case MouseButtons.Right
                    CMItem.Show(Me, New Point(E2.X, E2.Y + PanelBody.AutoScrollPosition.Y))
            End Select
        Else
            C = GetColumn(E2.X, E2.Y)
            If Not C Is Nothing Then
                Select Case E2.Button
                    Case MouseButtons.Left
                        SelectedColumn = C
                        ' A double click on empty column space creates an item at the time under
                        ' the pointer, from C.GetTimeAt.
                        If E2.Clicks = 2 Then
                            Dim D As Date = C.GetTimeAt(E2.Y)
                            CreateItem(D)
                        End If
                    Case MouseButtons.Right
                        SelectedColumn = C
                        CMItem.Show(Me, New Point(E2.X, E2.Y + PanelBody.AutoScrollPosition.Y))
                End Select
            End If
        End If

    End Sub


#End Region

    Private Sub PanelGrid_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PanelGrid.Paint
        ' Painting happens only when there are columns. The panel's graphics are clipped to the
        ' invalidated area, so partial invalidations redraw only that region. The background is
        ' drawn first so the days paint over it.
        If (Not ColumnsArrayList() Is Nothing) And (ColumnsArrayList.Count <> 0) Then

            BufferGraphics = PanelGrid.Graphics
            BufferGraphics.SetClip(e.ClipRectangle)

            DrawBackground()
            DrawDays()
        Else
            'No data to present
        End If

    End Sub

    ''' <summary>
    ''' Draws each day's date header and then every column title into the head panel, clipped to the
    ''' invalidated area.
    ''' </summary>
    Private Sub PanelHead_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PanelHead.Paint
        Dim G As Graphics = PanelHead.Graphics()
        G.SetClip(e.ClipRectangle)
        For Each CBCVD As CalendarViewDay In _Days
            CBCVD.DrawDate(G)
        Next
        For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
            CBCVC.DrawTitle(G)
        Next
    End Sub

#Region "Keys"

    Public Sub MenuItemDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemDelete.Click
        DeleteItems()
    End Sub

    ''' <summary>
    ''' Marks the arrow keys, with or without Shift, as input keys, so WinForms delivers them to
    ''' KeyDown instead of using them to move focus between controls.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Up
                Return True
            Case Keys.Down
                Return True
            Case Keys.Right
                Return True
            Case Keys.Left
                Return True
            Case Keys.Shift Or Keys.Left
                Return True
            Case Keys.Shift Or Keys.Up
                Return True
            Case Keys.Shift Or Keys.Right
                Return True
            Case Keys.Shift Or Keys.Down
                Return True
            Case Else
                Return MyBase.IsInputKey(keyData)
        End Select
    End Function

#End Region

#Region "Events"

    ''' <summary>
    ''' The early return also skips MyBase.OnLoad, so the Load event is not raised when
    ''' Main.IsRunning is false. Otherwise the hours come from the configured work day.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If Not Main.IsRunning Then
            Return
        End If

        MyBase.OnLoad(e)
        _StartHour = Statics.LORVAFENConfiguration.WorkDayStartHour
        _EndHour = Statics.LORVAFENConfiguration.WorkDayEndHour

        _HoursOnDay = _EndHour - _StartHour
        _MinutesOnDay = _HoursOnDay * 60

    End Sub

#End Region


#Region "Abstract Functions"
    ''' <summary>
    ''' The overloads chain down to CreateNewItem. Without an end time the item gets a zero-length
    ''' range, with start equal to end.
    ''' </summary>
    Public Sub CreateItem()
        CreateItem(SelectedIndexDateTime)
    End Sub
    Public Sub CreateItem(ByVal StartTime As Date)
        CreateItem(StartTime, StartTime)
    End Sub
    Public Sub CreateItem(ByVal StartTime As Date, ByVal EndTime As Date)
        CreateNewItem(StartTime, EndTime)
    End Sub

    Public MustOverride Sub DeleteItems()
    Public MustOverride Sub CreateNewItem(ByVal StartTime As Date, ByVal EndTime As Date)

    Public MustOverride ReadOnly Property GetSingleElementText As String
    Public MustOverride ReadOnly Property GetMultipleElementsText As String
    ''' <summary>
    ''' Together with GetDataFilterList, this decides which data list InitView loads and listens to.
    ''' </summary>
    Public MustOverride Function GetDataManager() As PrireRel.Data.DataManager
    Public MustOverride Sub FillPopupMenu(ByVal CMItem As ContextMenu)
    Public MustOverride Function AllocColumn(ByVal C As ControlCalendarView) As CalendarViewColumn
    Public MustOverride Function AllocDay(ByVal C As ControlCalendarView) As CalendarViewDay
    Public MustOverride Sub EditItem(ByVal DataObj As PrireRel.Data.DataObject)
    Public MustOverride Function GetDetailViewFormat() As PrireRel.Controls.ListViewFormat
    Public MustOverride Function GetDetailHeaders() As ArrayList

#End Region

#Region "Selected Objects"
    ''' <summary>
    ''' Every selected slot across all columns, in column order and then slot order.
    ''' </summary>
    Protected ReadOnly Property GetSelectedDataSlots As List(Of CalendarViewDataSlot)
        Get
            Dim Ret As New List(Of CalendarViewDataSlot)
            For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
                For Each CBCVDS As CalendarViewDataSlot In CBCVC._Slots
                    If CBCVDS.Selected Then
                        Ret.Add(CBCVDS)
                    End If
                Next
            Next
            Return Ret
        End Get
    End Property


    ''' <summary>
    ''' First slot with its Focus flag set, searching all columns, or Nothing.
    ''' </summary>
    Protected Function GetFocusedDataSlot() As CalendarViewDataSlot
        For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
            For Each CBCVDS As CalendarViewDataSlot In CBCVC._Slots
                If CBCVDS.Focus Then
                    Return CBCVDS
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Selected slots plus the focused slot, which is appended only if it is not already in the
    ''' list. Copy, cut and move mode all act on this set.
    ''' </summary>
    Protected Function GetFocusedAndSelectedDataSlots() As List(Of CalendarViewDataSlot)
        Dim Ret As New List(Of CalendarViewDataSlot)
        Ret = GetSelectedDataSlots
        Dim FocusedSlot As CalendarViewDataSlot = GetFocusedDataSlot()
        Dim Add As Boolean = True
        If Not FocusedSlot Is Nothing Then
            For Each CBCVDS As CalendarViewDataSlot In Ret
                If CBCVDS Is FocusedSlot Then
                    Add = False
                End If
            Next
            If Add Then
                Ret.Add(FocusedSlot)
            End If
        End If
        Return Ret
    End Function
#End Region

    Public Sub DatePeriodLeft()
        Dim NewDate As Date = Nothing

        ' With no selection, the column at the scope start is selected first, because the week and
        ' month cases read SelectedColumn._Date.
        If SelectedColumn Is Nothing Then
            PostSetColumn(_ScopeBegin)
        End If

        Select Case _SpanMode
            Case SpanModeOptions.DayAll
                NewDate = _ScopeBegin.AddDays(-1)
                ' Hidden weekend days are skipped. From Monday with both days hidden: Sunday,
                ' then Saturday, then Friday.
                If NewDate.DayOfWeek = DayOfWeek.Sunday And Not Statics.LORVAFENConfiguration.ShowSunday Then
                    NewDate = NewDate.AddDays(-1)
                End If
                If NewDate.DayOfWeek = DayOfWeek.Saturday And Not Statics.LORVAFENConfiguration.ShowSaturday Then
                    NewDate = NewDate.AddDays(-1)
                End If
            Case SpanModeOptions.WeekAll
                ' Week and month paging step from the selected column's date. The rebuild then
                ' selects the last column, so paging left continues from the end of the new
                ' period.
                NewDate = SelectedColumn._Date.AddDays(-7)
            Case SpanModeOptions.MonthAll
                NewDate = SelectedColumn._Date.AddMonths(-1)
        End Select
        RecalcDateSpan(NewDate)
        ScheduleImmediateUpdate(AddressOf PostGotoLastColumn)
    End Sub

    Public Sub DatePeriodRight()
        Dim NewDate As Date = Nothing

        If SelectedColumn Is Nothing Then
            PostSetColumn(_ScopeBegin)
        End If


        Select Case _SpanMode
            Case SpanModeOptions.DayAll
                ' A day span steps over hidden weekend days. From a Friday with both hidden, it
                ' goes to Saturday, then Sunday, then Monday.
                NewDate = _ScopeBegin.AddDays(1)

                If NewDate.DayOfWeek = DayOfWeek.Saturday And Not Statics.LORVAFENConfiguration.ShowSaturday Then
                    NewDate = NewDate.AddDays(1)
                End If
                If NewDate.DayOfWeek = DayOfWeek.Sunday And Not Statics.LORVAFENConfiguration.ShowSunday Then
                    NewDate = NewDate.AddDays(1)
                End If
            Case SpanModeOptions.WeekAll
                If Not SelectedColumn Is Nothing Then
                    NewDate = SelectedColumn._Date.AddDays(7)
                End If
            Case SpanModeOptions.MonthAll
                If Not SelectedColumn Is Nothing Then
                    NewDate = SelectedColumn._Date.AddMonths(1)
                End If
        End Select
        RecalcDateSpan(NewDate)
        ' After the rebuild the first column is selected, so paging right continues from the start
        ' of the new period.
        ScheduleImmediateUpdate(AddressOf PostGotoFirstColumn)
    End Sub

#Region "Post Update Callbacks"

    Public Sub PostGotoDate(ByVal obj As Object)
        ' Unboxes the rebuild argument as a date for GotoDate.
        GotoDate(obj)
    End Sub

    ''' <summary>
    ''' Ignores its argument and finds the slot whose Data is the same object as ObjectFocusRequest.
    ''' It selects that column, focuses the slot, shows the details list with the object selected
    ''' and, in scroll mode, scrolls to it. It stops at the first match.
    ''' </summary>
    Public Sub PostSetColumnWithObjectFocus(ByVal obj As Object)
        For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
            For Each CBCVDS As CalendarViewDataSlot In CBCVC._Slots
                If CBCVDS.Data Is ObjectFocusRequest Then
                    SelectedColumn = CBCVC
                    CBCVC.FocusedSlot = CBCVDS
                    Details.Visible = True
                    Details.SelectObject(CBCVDS.Data, True)
                    If _Scroll Then
                        ScrollToSlot()
                    End If
                    log.Debug("select column chair name = " & SelectedColumn.Chair.Name)
                    Exit Sub
                End If
            Next
        Next
    End Sub

    Public Sub PostSetColumn(ByVal obj As Object)
        Dim D As Date = obj
        ' The loop does not stop at a match, so on a day with several columns the last one for
        ' that date is selected.
        For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
            If CBCVC._Date.Date = D.Date Then
                SelectedColumn = CBCVC
            End If
        Next
    End Sub

    Public Sub PostGotoLastColumn(ByVal O As Object)
        If ColumnsArrayList.Count = 0 Then Exit Sub
        SelectedColumn = ColumnsArrayList()(ColumnsArrayList.Count - 1)
    End Sub

    Public Sub PostGotoFirstColumn(ByVal O As Object)
        If ColumnsArrayList.Count = 0 Then Exit Sub
        SelectedColumn = ColumnsArrayList()(0)
    End Sub

    ''' <summary>
    ''' Does nothing during initialization. If the date is already selected, only a pending object
    ''' focus is applied. Otherwise a hidden weekend date moves back to the nearest shown day. A
    ''' date already in the shown period just selects its column; anything else recomputes the span
    ''' and rebuilds.
    ''' </summary>
    Public Sub GotoDate(ByVal DT As Date)
        If Not _InitMode Then
            If Not SelectedColumn Is Nothing AndAlso SelectedColumn._Date.Date = DT.Date Then
                If Not ObjectFocusRequest Is Nothing Then
                    PostSetColumnWithObjectFocus(Nothing)
                End If
                Exit Sub
            Else
                If DT.DayOfWeek = DayOfWeek.Sunday And Not Statics.LORVAFENConfiguration.ShowSunday Then
                    DT = DT.AddDays(-1)
                End If
                If DT.DayOfWeek = DayOfWeek.Saturday And Not Statics.LORVAFENConfiguration.ShowSaturday Then
                    DT = DT.AddDays(-1)
                End If
                For Each CBCVC As CalendarViewColumn In ColumnsArrayList()
                    If CBCVC._Date.Date = DT.Date Then
                        SelectedColumn = CBCVC
                        If Not ObjectFocusRequest Is Nothing Then
                            PostSetColumnWithObjectFocus(Nothing)
                        End If
                        Exit Sub
                    End If
                Next
                RecalcDateSpan(DT)
                If ObjectFocusRequest Is Nothing Then
                    log.Debug("no focus request!")
                    ScheduleImmediateUpdate(AddressOf PostSetColumn, DT.Date)
                Else
                    log.Debug("focus request!")
                    ScheduleImmediateUpdate(AddressOf PostSetColumnWithObjectFocus, ObjectFocusRequest)
                    ' Safe to clear here because Control.Invoke in ScheduleImmediateUpdate has
                    ' already run the focus callback.
                    ObjectFocusRequest = Nothing
                End If
            End If
        End If
    End Sub

#End Region

#Region "MouseHandlers"

    Private Sub CMItem_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMItem.Popup
        If Not Main.IsRunning Then
            Return
        End If
        ' The menu is rebuilt from scratch each time it opens, so its entries reflect the current
        ' selection.
        CMItem.MenuItems.Clear()
        FillPopupMenu(CMItem)
    End Sub

    Private Sub Me_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If Scroll Then
            ' In scroll mode, one notch of 120 times the system scroll lines, for example 3, gives
            ' 3. The sign is flipped so wheel-down scrolls down: -120 becomes ScrollPanel(3),
            ' which is 60 pixels.
            Dim Delta As Integer = e.Delta * SystemInformation.MouseWheelScrollLines / 120
            ScrollPanel(Delta * -1)
        Else
            ' Without scrolling, a single notch flips between the AM and PM halves. Down goes from
            ' AM to PM and up from PM to AM, and AllDay is unaffected.
            Select Case e.Delta / 120
                Case -1
                    Select Case ZoomMode
                        Case ZoomModeOptions.AllDay
                        Case ZoomModeOptions.AM
                            ZoomMode = ZoomModeOptions.PM
                        Case ZoomModeOptions.PM
                    End Select
                Case 1
                    Select Case ZoomMode
                        Case ZoomModeOptions.AllDay
                        Case ZoomModeOptions.AM
                        Case ZoomModeOptions.PM
                            ZoomMode = ZoomModeOptions.AM
                    End Select

            End Select
        End If
    End Sub

    Private Sub PanelGrid_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelGrid.MouseUp
        ' Releasing the button ends create mode, which commits the dragged range through the
        ' CreateNewMode setter, and hides the selection rectangle.
        CreateNewMode = False
        SelectionRectVisible = False
    End Sub

#End Region

#Region "Mode Handlers"

    Public Property CreateNewMode() As Boolean
        Get
            Return _CreateNewMode
        End Get
        Set(value As Boolean)
            ' Turning create mode on seeds a one-row range at SelectedIndex. Turning it off
            ' creates the item from the start row to the row after the end. With start hour 8,
            ' indexes 10 to 13 give 08:50 to 09:10. Without a selected column nothing is created.
            If value <> _CreateNewMode Then
                If value Then
                    CreateNewDataSlotStartIndex = SelectedIndex
                    CreateNewDataSlotEndIndex = SelectedIndex
                Else
                    Dim TimeStart As Date? = DateTimeFromTimeSlotIndex(Me.CreateNewDataSlotStartIndex)
                    Dim TimeEnd As Date? = DateTimeFromTimeSlotIndex(Me.CreateNewDataSlotEndIndex + 1)
                    If TimeStart IsNot Nothing AndAlso TimeEnd IsNot Nothing Then
                        CreateItem(TimeStart.Value, TimeEnd.Value)
                        PanelGrid.Invalidate(SelectedColumn.CreateNewRectInvalidate)
                    End If
                End If
                _CreateNewMode = value
                If Not SelectedColumn Is Nothing Then

                    If value Then
                        UpdateCreateNewInfo()
                        PanelGrid.Invalidate(SelectedColumn.CreateNewRectInvalidate)
                    Else
                        Main.LORVAFENStatusMessageHandler.SetStatusMessage("", False)
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set by Alt in keyboard navigation while slots are focused or selected. It redirects Up and
    ''' Down into offset changes.
    ''' </summary>
    Private MoveMode As Boolean = False

    ''' <summary>
    ''' A zero offset ends move mode without changes. Otherwise it cuts the focused and selected
    ''' objects into the clipboard and pastes them back with the minute offset, then remembers the
    ''' column index for the next rebuild.
    ''' </summary>
    Private Sub MoveModeStop()
        MoveMode = False
        If MoveModeToTimeMinuteOffSet = 0 Then
            Exit Sub
        End If
        If GetFocusedAndSelectedDataSlots.Count > 0 Then
            Dim AL As New ArrayList
            For Each S As CalendarViewDataSlot In GetFocusedAndSelectedDataSlots
                AL.Add(S.Data)
            Next
            GetClipboard.Add(Clipboard.Modes.Cut, AL)
            Dim pasteValues As New Hashtable
            Dim I As Integer
            I = MoveModeToTimeMinuteOffSet
            pasteValues.Add("SpecialParams_MinuteOffset", I)
            Dim pasted As ArrayList
            pasted = GetClipboard.Paste(pasteValues)
            If Not pasted Is Nothing Then
                If Not SelectedColumn Is Nothing Then
                    LastSelectedColumn = ColumnsArrayList.IndexOf(SelectedColumn)
                End If
            End If
        End If
        Me.Focus()

    End Sub

    Private Sub ControlBookingCalendarView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp, PanelGrid.KeyUp, PanelBody.KeyUp
        ' Releasing Alt ends move mode. Any key released without Shift ends create mode, which
        ' commits the range, and any key released without Ctrl hides the selection rectangle.
        If Not e.Alt AndAlso MoveMode Then
            MoveModeStop()
        End If
        If Not e.Shift Then
            CreateNewMode = False
        End If
        If Not e.Control Then
            SelectionRectVisible = False
        End If
    End Sub

#End Region

#Region "ZoomMode"

    ''' <summary>
    ''' Steps from AllDay to AM to PM and back to AllDay. It is disabled in scroll mode, which
    ''' always shows the whole day.
    ''' </summary>
    Private Sub CycleZoomMode()
        If Scroll Then
            Exit Sub
        End If
        Select Case ZoomMode
            Case ZoomModeOptions.AllDay
                ZoomMode = ZoomModeOptions.AM
            Case ZoomModeOptions.AM
                ZoomMode = ZoomModeOptions.PM
            Case ZoomModeOptions.PM
                ZoomMode = ZoomModeOptions.AllDay
        End Select
    End Sub

#End Region

#Region "Details ListView"

    Private Sub DetailsSetPos()
        ' Places the details list 10 pixels below the top of the selected column, at the x chosen
        ' by DetermineXpos.
        Dim P As Point = New Point(DetermineXpos, SelectedColumn.Y)
        Details.Top = P.Y + 10
        Details.Left = P.X
    End Sub

    ''' <summary>
    ''' A single column puts the list at the column's middle. The last column, or one whose list
    ''' would reach past the control width minus 120, puts the list to its left. Any other column
    ''' puts it 10 pixels into the next column.
    ''' </summary>
    Private Function DetermineXpos() As Integer
        If Me.ColumnsArrayList.Count = 1 Then
            Return SelectedColumn.X + SelectedColumn.Width / 2
        Else
            If SelectedColumn.X + Details.Width > Me.Width - 120 Or SelectedColumn Is Me.ColumnsArrayList(ColumnsArrayList.Count - 1) Then
                Return SelectedColumn.X - Details.Width - 10
            Else
                Return Me.ColumnsArrayList(ColumnsArrayList.IndexOf(SelectedColumn) + 1).X + 10
            End If
        End If
    End Function

#End Region

#Region "InitializeComponent"

    Public Sub New()
        MyBase.New()
        ' GetDetailHeaders is called from the base constructor, so a subclass override runs before
        ' the subclass's own field initializers and constructor body and must not depend on them.
        Details = New CalendarViewColumnDetails(GetDetailHeaders)
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' NativeWindow subclass for a window handle attached through Assign. Messages whose number
    ''' equals SCROLL_FACTOR get the result 5 and skip default processing; all other messages go to
    ''' the base WndProc.
    ''' </summary>
    Private Class PanelGridWrapper
        Inherits NativeWindow
        Private CBCV As ControlBookingCalendarView
        Private HWND As IntPtr

        Public Declare Function GetWindowDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr

        Public Declare Function ReleaseDC Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hDc As IntPtr) As IntPtr

        Public Sub New(ByRef CBCV As ControlBookingCalendarView)
            Me.CBCV = CBCV
        End Sub

        Public Sub Assign(ByRef HWND As IntPtr)
            Me.HWND = HWND
            AssignHandle(HWND)
        End Sub

        Protected Overrides Sub WndProc(ByRef msg As System.Windows.Forms.Message)
            If (msg.Msg = SCROLL_FACTOR) Then
                msg.Result = New IntPtr(5)
            Else
                MyBase.WndProc(msg)
            End If
        End Sub
    End Class


#End Region
#Region "Has Focus"
    ''' <summary>
    ''' Tracks keyboard focus. The selected column is invalidated on gain and on loss, so its
    ''' focus-dependent look repaints.
    ''' </summary>
    Public HasFocus As Boolean
    Private Sub ControlCalendarView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If Not Main.IsRunning Then
            Return
        End If
        If HasFocus Then
            If Not SelectedColumn Is Nothing Then
                SelectedColumn.Invalidate()
            End If
        End If

        HasFocus = False
    End Sub

    Private Sub ControlCalendarView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If Not Main.IsRunning Then
            Return
        End If
        HasFocus = True
        If Not SelectedColumn Is Nothing Then
            SelectedColumn.Invalidate()
        End If
    End Sub

#End Region

#Region "Copy Cut Paste Undo etc."

    Protected MustOverride Function GetDataFilterList() As PrireRel.Data.DataFilterList
    Protected MustOverride Function GetClipboard() As Clipboard

    ''' <summary>
    ''' Supplies the parameters that HandlePaste passes to the clipboard's Paste.
    ''' </summary>
    Protected MustOverride Function GeneratePasteValues() As Hashtable
    Protected MustOverride Sub HandlePasteSpecial(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Copies the data objects of the focused and selected slots to the clipboard in copy mode,
    ''' then reports the count with the singular or plural element text.
    ''' </summary>
    Public Sub HandleCopy(ByVal sender As Object, ByVal e As EventArgs)
        If GetFocusedAndSelectedDataSlots.Count > 0 Then
            Dim AL As New ArrayList
            For Each S As CalendarViewDataSlot In GetFocusedAndSelectedDataSlots
                AL.Add(S.Data)
            Next
            GetClipboard.Add(Clipboard.Modes.Copy, AL)
            If GetFocusedAndSelectedDataSlots.Count = 1 Then
                Main.LORVAFENStatusMessageHandler.SetStatusMessage(GetFocusedAndSelectedDataSlots.Count & " " & GetSingleElementText & " er klar til kopiering")
            Else
                Main.LORVAFENStatusMessageHandler.SetStatusMessage(GetFocusedAndSelectedDataSlots.Count & " " & GetMultipleElementsText & " er klar til kopiering")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as HandleCopy but in cut mode. The objects move only when a paste follows.
    ''' </summary>
    Public Sub HandleCut(ByVal sender As Object, ByVal e As EventArgs)
        If GetFocusedAndSelectedDataSlots.Count > 0 Then
            Dim AL As New ArrayList
            For Each S As CalendarViewDataSlot In GetFocusedAndSelectedDataSlots
                AL.Add(S.Data)
            Next
            GetClipboard.Add(Clipboard.Modes.Cut, AL)
            If GetFocusedAndSelectedDataSlots.Count = 1 Then
                Main.LORVAFENStatusMessageHandler.SetStatusMessage(GetFocusedAndSelectedDataSlots.Count & " " & GetSingleElementText & " er klar til flytning")
            Else
                Main.LORVAFENStatusMessageHandler.SetStatusMessage(GetFocusedAndSelectedDataSlots.Count & " " & GetMultipleElementsText & " er klar til flytning")
            End If
        End If
    End Sub



    ''' <summary>
    ''' Clears slot selection in every column.
    ''' </summary>
    Private Sub RemoveAllSelections()
        For Each Column As CalendarViewColumn In ColumnsArrayList()
            Column.SelectNoSlots()
        Next
    End Sub

    ''' <summary>
    ''' Requires a non-empty clipboard and a selected column. After a successful paste, selections
    ''' are cleared and the column index is stored so the next InitView restores this column.
    ''' </summary>
    Public Overridable Sub HandlePaste(ByVal sender As Object, ByVal e As EventArgs)
        If Not GetClipboard() Is Nothing AndAlso GetClipboard.ElementCount <> 0 Then
            If Not SelectedColumn Is Nothing Then
                Dim pasteValues As Hashtable = GeneratePasteValues()
                Dim pasted As ArrayList
                pasted = GetClipboard.Paste(pasteValues)
                Me.Focus()
                If Not pasted Is Nothing Then
                    RemoveAllSelections()
                    If Not SelectedColumn Is Nothing Then
                        LastSelectedColumn = ColumnsArrayList.IndexOf(SelectedColumn)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a successful undo, the selected column's index is stored so the next InitView restores
    ''' it.
    ''' </summary>
    Public Sub HandleUndo(ByVal sender As Object, ByVal e As EventArgs)
        If GetClipboard.UndoManager.Undo Then
            Me.Focus()
            If Not SelectedColumn Is Nothing Then
                LastSelectedColumn = ColumnsArrayList.IndexOf(SelectedColumn)
            End If
        End If
    End Sub

#End Region


    Private Sub PanelBody_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelBody.Paint

    End Sub

End Class
