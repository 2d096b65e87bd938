' Hosts a booking calendar view and connects its toolbar to it: the date picker, previous, next
' and now buttons, span and zoom tabs, dentist and chair filter modes with their combo boxes, a
' clinic selector and a chair filter dialog. Most handlers return early unless Main.IsRunning is
' set, CalendarView exists and no init flag is raised, and then forward to a CalendarView member.
' A clinic change reloads the dentist and chair data lists and rebinds the combo boxes. The
' control also subscribes to list changes, which rebind the combo boxes again and request a view
' update. Settings round-trip through a Tab XML element via GetConfigurationAsXML and
' SetConfigurationFromXML, and FetchFirstTime starts an optional periodic refresh.
Imports System.Xml
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Booking
Imports PrireRel.Data.Filters
Imports PrireRel.Data
Imports PrireRel.CybeTor.Data

''' <summary>
''' Implements both interfaces here: configuration is saved to and restored from XML, and
''' RefreshContent asks the view for an immediate update.
''' </summary>
Public Class ControlCalendar
    Inherits PrireRel.CybeTor.ControlBookingBase
    Implements IConfigurableControl
    Implements PrireRel.CybeTor.ICalendarRefreshableControl

    ''' <summary>
    ''' The logger is keyed on the type that declares this field, so entries are tagged with this
    ''' class even when a derived control logs through it.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Captured in DateTimePickerDate_DropDown and compared in DateTimePickerDate_CloseUp, where
    ''' navigation only happens if the picker value differs from it.
    ''' </summary>
    Private OriginalDateTime As Date              'The dateTime of the CalendarView, when dropdown was opened
    ''' <summary>
    ''' While True, DateTimePickerDate_ValueChanged ignores value changes, so browsing inside the
    ''' drop-down does not move the view on every step; CloseUp clears it.
    ''' </summary>
    Private DateTimePickerOpen As Boolean = False 'Boolean to indicate whether the DateTimePicker was open


    ''' <summary>
    ''' Starts True and is cleared in InitGui right after CalendarView.Init. While set, the
    ''' combo-box and clinic-change handlers do not schedule updates.
    ''' </summary>
    Private _InitMode As Boolean = True        'If showing Avail changes, only save info, dont visually change.

    ''' <summary>
    ''' These are the names of the child elements written under the Tab element.
    ''' SetConfigurationFromXML matches node names against the same constants, so renaming one makes
    ''' previously saved configurations skip that setting.
    ''' </summary>
    Private Const XMLTAG_ZOOM As String = "ZoomMode"
    Private Const XMLTAG_SCROLL As String = "ScrollMode"
    Private Const XMLTAG_SPAN As String = "SpanMode"
    Private Const XMLTAG_FILTER As String = "FilterMode"
    Private Const XMLTAG_SELECTED_DENTISTS As String = "SelectedDentists"
    Private Const XMLTAG_CLINIC_ID As String = "ClinicId"

    Private Const XMLTAG_SELECTED_CHAIRS As String = "SelectedChairs"
    Private Const XMLTAG_FILTER_CHAIRS As String = "FilterChairs"
    Dim HideNavigatorConfig As Boolean = True

    Const NAVIGATOR_SIZE_HIDDEN As Integer = 40
    Const NAVIGATOR_SIZE_SHOWN As Integer = 72

    ''' <summary>
    ''' The first colour marks the active mode button, and also the scroll button when scrolling is
    ''' on; the second marks inactive mode buttons. Both are public fields, so other code can change
    ''' them before refreshButtonColors runs.
    ''' </summary>
    Public BUTTON_SELECTED_COLOR As Color = Color.FromArgb(255, 121, 24)
    Public BUTTON_NOT_SELECTED_COLOR As Color = Color.FromArgb(231, 243, 255)


#Region "Redefined controls - necessary"

    ''' <summary>
    ''' These data lists back the chair and dentist combo boxes and are replaced on every clinic
    ''' change. The DataListChanged handler is removed from the old list before a new list is
    ''' fetched, so a replaced list no longer triggers rebinds.
    ''' </summary>
    Dim WithEvents ChairDL As PrireRel.Data.DataList
    Dim WithEvents DentistDL As PrireRel.Data.DataList
    ''' <summary>
    ''' Holds the chairs shown in the clinic view. It is reset to every chair of ChairDL in
    ''' InitChairList, edited by the chair filter dialog, and saved only when it is a non-empty
    ''' strict subset of ChairDL.
    ''' </summary>
    Public ChairsToShowInClinicView As List(Of General.ChairObject)

#End Region

#Region "ItemInit"
    ''' <summary>
    ''' Order matters here. The view first gets its back reference, then the tabs are set to index
    ''' 2, which their handlers map to DayAll span and AllDay zoom. After that CalendarView.Init
    ''' runs, and only then is _InitMode cleared so that combo and clinic events can schedule
    ''' updates.
    ''' </summary>
    Public Sub InitGui()
        If Not Main.IsRunning Then Exit Sub
        log.Debug("CONTROLCALENDAR INITGUI!")

        If Me.CalendarView Is Nothing Then Exit Sub
        ' Gives the view a reference to this control before any of its initialisation runs.
        Me.CalendarView.ParentControl = Me

        refreshButtonColors()

        Me.ComboBoxDentists.Visible = False
        Me.ComboBoxChairs.Visible = False

        Me.TabControlSpan.SelectedIndex = 2
        Me.TabControlZoomMode.SelectedIndex = 2

        Me.CalendarView.Init()

        _InitMode = False

        ' The default clinic is preselected only when LimitDefaultClinic is False; otherwise the
        ' selector keeps whatever clinic it already has.
        If Not Statics.LORVAFENConfiguration.LimitDefaultClinic Then
            Me.ControlClinicSelector1.Clinic = Statics.LORVAFENConfiguration.GetDefaultClinic
        End If

        ' LimitDentistToUser returns False in this class, so this block matters only where a
        ' derived control overrides it. A non-admin dentist is then put into dentist mode, with
        ' both mode buttons hidden so the mode cannot be left.
        If LimitDentistToUser() Then
            If PermissionManager.IsNonAdminDentist(PrireRel.Framework.Statics.TMCUser) Then
                Me.SwitchDentistMode()
                Me.ButtonDentistMode.Visible = False
                Me.ButtonChairMode.Visible = False
            End If
        End If

        ' Fills the date label from the picker's current value, which has not been changed by
        ' navigation yet.
        RecalcDateInfo()
    End Sub

#End Region

#Region "Timer refresh"
    ''' <summary>
    ''' Reinitialises the whole view on each tick. The interval comes from FetchFirstTime, and the
    ''' timer only ticks if a refresh duration was configured there.
    ''' </summary>
    Private Sub RefreshTimer_Tick(sender As Object, e As EventArgs) Handles RefreshTimer.Tick
        log.Debug("INITVIEW, TIMER TICK")
        CalendarView.InitView()
    End Sub
#End Region

#Region "Modes"
    ''' <summary>
    ''' Steps through dentists. The first call only switches to dentist mode; later calls advance
    ''' the selection and wrap back to the first entry. Example with 3 items: index 0 goes to 1,
    ''' then 2, then 0. With no selection (-1) the next index is 0. With a single item nothing
    ''' changes once in dentist mode, because that item is already last and wrapping needs more than
    ''' one item.
    ''' </summary>
    Public Sub CycleDentist()
        If CalendarView.FilterMode <> ControlCalendarView.FilterModeOptions.Dentist Then
            SetMode(ControlCalendarView.FilterModeOptions.Dentist)
        ElseIf ComboBoxDentists.SelectedIndex < ComboBoxDentists.Items.Count - 1 Then
            ComboBoxDentists.SelectedIndex += 1
            ScheduleImmediateUpdate()
        ElseIf ComboBoxDentists.Items.Count > 1 Then
            ComboBoxDentists.SelectedIndex = 0
            ScheduleImmediateUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the view only after the first fetch, so mode and selection changes made before
    ''' the control has loaded data do not trigger a load.
    ''' </summary>
    Private Sub ScheduleImmediateUpdate()
        If Me.FetchedFirstTime Then
            CalendarView.ScheduleImmediateUpdate(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Cycles chairs the same way CycleDentist cycles dentists. It does nothing at all for a
    ''' non-admin dentist when LimitDentistToUser returns True, which matches the hidden chair
    ''' button in InitGui.
    ''' </summary>
    Public Sub CycleChair()
        If Not (LimitDentistToUser() And PermissionManager.IsNonAdminDentist(PrireRel.Framework.Statics.TMCUser)) Then
            If CalendarView.FilterMode <> ControlCalendarView.FilterModeOptions.Chair Then
                SetMode(ControlCalendarView.FilterModeOptions.Chair)
            ElseIf ComboBoxChairs.SelectedIndex < ComboBoxChairs.Items.Count - 1 Then
                ComboBoxChairs.SelectedIndex += 1
                ScheduleImmediateUpdate()
            ElseIf ComboBoxChairs.Items.Count > 1 Then
                ComboBoxChairs.SelectedIndex = 0
                ScheduleImmediateUpdate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the view's filter mode and shows the combo box that belongs to it. Normal only hides
    ''' the chair combo here, because refreshButtonColors runs last and hides both combos for Normal
    ''' anyway. Custom has no case here; it is set directly on the view by the custom-mode code.
    ''' </summary>
    Private Sub SetMode(ByVal Mode As ControlCalendarView.FilterModeOptions)
        If CalendarView Is Nothing Then Exit Sub

        Select Case Mode
            Case ControlCalendarView.FilterModeOptions.Normal
                CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Normal
                ComboBoxChairs.Visible = False
            Case ControlCalendarView.FilterModeOptions.Chair
                CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Chair
                ComboBoxChairs.Visible = True
                ComboBoxDentists.Visible = False
            Case ControlCalendarView.FilterModeOptions.Dentist
                CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Dentist
                ComboBoxDentists.Visible = True
                ComboBoxChairs.Visible = False
        End Select

        refreshButtonColors()
    End Sub

    ''' <summary>
    ''' Toggles between chair mode and Normal. From dentist or custom mode it goes straight to chair
    ''' mode.
    ''' </summary>
    Private Sub SwitchChairMode()
        If CalendarView Is Nothing Then Exit Sub

        If CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Chair Then
            SetMode(ControlCalendarView.FilterModeOptions.Normal)
        Else
            SetMode(ControlCalendarView.FilterModeOptions.Chair)
        End If
    End Sub

    ''' <summary>
    ''' Toggles dentist mode against Normal in the same way; from chair or custom mode it switches
    ''' to dentist mode.
    ''' </summary>
    Private Sub SwitchDentistMode()
        If CalendarView Is Nothing Then Exit Sub

        If CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Dentist Then
            SetMode(ControlCalendarView.FilterModeOptions.Normal)
        Else
            SetMode(ControlCalendarView.FilterModeOptions.Dentist)
        End If
        refreshButtonColors()
    End Sub

    ''' <summary>
    ''' The escaped \d in the format prints a literal letter d. The label therefore reads weekday,
    ''' "d.", day number and month name in the current culture, followed by the week number.
    ''' </summary>
    Private Sub RecalcDateInfo()
        Dim calendar As New System.Globalization.GregorianCalendar
        Dim dateText As String = Format(DateTimePickerDate.Value, "dddd \d. d MMMM")
        ' Week numbers use the FirstFourDayWeek rule with Monday as first day. For example, when 1
        ' January is a Thursday, that week is week 1; when it is a Friday, those first days belong
        ' to the last week of the previous year's count.
        Dim weekText As String = "Uge " & calendar.GetWeekOfYear(DateTimePickerDate.Value, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday).ToString()
        ButtonDateInfo.Text = dateText & " " & weekText
    End Sub

    ''' <summary>
    ''' Derives every mode-dependent visual from CalendarView.FilterMode. At most one of the three
    ''' buttons is highlighted. Normal and Custom hide both combos. Chair or Dentist shows the
    ''' matching combo and leaves the other combo as SetMode left it.
    ''' </summary>
    Public Sub refreshButtonColors()
        If CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Dentist Then
            ButtonDentistMode.BackColor = BUTTON_SELECTED_COLOR
        Else
            ButtonDentistMode.BackColor = BUTTON_NOT_SELECTED_COLOR
        End If

        If CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Chair Then
            ButtonChairMode.BackColor = BUTTON_SELECTED_COLOR
        Else
            ButtonChairMode.BackColor = BUTTON_NOT_SELECTED_COLOR
        End If

        If CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Custom Then
            ButtonFilter.BackColor = BUTTON_SELECTED_COLOR
        Else
            ButtonFilter.BackColor = BUTTON_NOT_SELECTED_COLOR
        End If

        Select Case CalendarView.FilterMode
            Case ControlCalendarView.FilterModeOptions.Custom, ControlCalendarView.FilterModeOptions.Normal
                ComboBoxChairs.Visible = False
                ComboBoxDentists.Visible = False
            Case ControlCalendarView.FilterModeOptions.Chair
                ComboBoxChairs.Visible = True
            Case ControlCalendarView.FilterModeOptions.Dentist
                ComboBoxDentists.Visible = True
        End Select
    End Sub
#End Region

#Region "Configuration"
    ''' <summary>
    ''' Appends a Tab element with Type "1" and the given Title to ParentNode and writes one child
    ''' per setting. The output lives in the document itself; the return value is always Nothing.
    ''' </summary>
    Public Function GetConfigurationAsXML(ByVal Title As String, ByVal ParentNode As XmlNode) As Object Implements IConfigurableControl.GetConfigurationAsXML
        Dim doc As XmlDocument = ParentNode.OwnerDocument
        Dim tabElement As XmlElement = CType(ParentNode.AppendChild(doc.CreateElement("Tab")), XmlElement)
        Dim element As XmlElement
        Dim attribute As XmlAttribute = doc.CreateAttribute("Type")
        attribute.InnerText = "1"
        tabElement.Attributes.Append(attribute)
        attribute = doc.CreateAttribute("Title")
        attribute.InnerText = Title
        tabElement.Attributes.Append(attribute)

        ' Each enum is written as a digit code that SetConfigurationFromXML maps back. A value
        ' outside the listed cases leaves the element empty, and the loader ignores empty
        ' elements.
        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_ZOOM)), XmlElement)
        Select Case CalendarView.ZoomMode
            Case ControlCalendarView.ZoomModeOptions.AM
                element.InnerText = "0"
            Case ControlCalendarView.ZoomModeOptions.PM
                element.InnerText = "1"
            Case ControlCalendarView.ZoomModeOptions.AllDay
                element.InnerText = "2"
        End Select

        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_SCROLL)), XmlElement)
        Select Case CalendarView.Scroll
            Case False
                element.InnerText = "0"
            Case True
                element.InnerText = "1"
        End Select

        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_SPAN)), XmlElement)
        Select Case CalendarView.SpanMode
            Case ControlCalendarView.SpanModeOptions.DayAll
                element.InnerText = "0"
            Case ControlCalendarView.SpanModeOptions.WeekAll
                element.InnerText = "1"
            Case ControlCalendarView.SpanModeOptions.MonthAll
                element.InnerText = "2"
        End Select

        ' The element stays empty when no clinic is selected. The loader skips empty or
        ' non-numeric clinic ids.
        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_CLINIC_ID)), XmlElement)
        element.InnerText = ""
        If ControlClinicSelector1.ClinicSelected Then
            element.InnerText = CStr(CType(ControlClinicSelector1.Clinic, General.ClinicObject).ClinicId)
        End If

        ' The selected values go through CStr, so an empty combo produces an empty element, and
        ' the loader skips empty elements.
        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_SELECTED_DENTISTS)), XmlElement)
        element.InnerText = CStr(ComboBoxDentists.SelectedValue)

        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_SELECTED_CHAIRS)), XmlElement)
        element.InnerText = CStr(ComboBoxChairs.SelectedValue)

        ' Custom mode has no code here, so it is saved as an empty element and loading leaves the
        ' filter mode unchanged.
        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_FILTER)), XmlElement)
        Select Case CalendarView.FilterMode
            Case ControlCalendarView.FilterModeOptions.Normal
                element.InnerText = "0"
            Case ControlCalendarView.FilterModeOptions.Chair
                element.InnerText = "1"
            Case ControlCalendarView.FilterModeOptions.Dentist
                element.InnerText = "2"
        End Select

        ' The chair filter is saved only as a strict non-empty subset. For example, chairs with
        ' ids 4, 7 and 9 out of 8 chairs give "4,7,9". Zero chairs, or all 8, save an empty
        ' element, which the loader treats as showing every chair.
        element = CType(tabElement.AppendChild(doc.CreateElement(XMLTAG_FILTER_CHAIRS)), XmlElement)
        If ChairsToShowInClinicView.Count > 0 And ChairsToShowInClinicView.Count < ChairDL.Count Then
            element.InnerText = GenerateChairIdListFromListOfChairs(ChairsToShowInClinicView)
        Else
            element.InnerText = ""
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Joins chair ids with commas and no spaces, the format SetConfigurationFromXML splits on.
    ''' Nothing or an empty list both give an empty string.
    ''' </summary>
    Private Function GenerateChairIdListFromListOfChairs(ByVal Chairs As List(Of General.ChairObject)) As String
        If Chairs Is Nothing Then
            Return ""
        Else
            Return String.Join(",", Chairs.Select(Function(x) x.ChairId))
        End If
    End Function

    ''' <summary>
    ''' Raises the view's init flag for the whole load, so handlers here that check it do not react
    ''' mid-way, and clears it on both success and failure. Nodes are applied in document order, and
    ''' unknown names or unrecognised codes are skipped. If any step throws, the error is logged and
    ''' False is returned, but settings applied before the failure stay in place.
    ''' </summary>
    Public Function SetConfigurationFromXML(ByRef RootNode As XmlNode) As Boolean Implements IConfigurableControl.SetConfigurationFromXML
        Dim chairFilter As String = Nothing
        Dim node As XmlNode = Nothing

        CalendarView._InitMode = True
        Try
            For Each node In RootNode.ChildNodes
                Select Case node.Name
                    Case XMLTAG_ZOOM
                        Select Case node.InnerText
                            Case "0"
                                CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AM
                            Case "1"
                                CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.PM
                            Case "2"
                                CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AllDay
                        End Select
                    Case XMLTAG_SCROLL
                        Select Case node.InnerText
                            Case "0"
                                CalendarView.Scroll = False
                            Case "1"
                                CalendarView.Scroll = True
                        End Select
                    Case XMLTAG_SPAN
                        Select Case node.InnerText
                            Case "0"
                                CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.DayAll
                            Case "1"
                                CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.WeekAll
                            Case "2"
                                CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.MonthAll
                        End Select
                    Case XMLTAG_SELECTED_DENTISTS
                        ' CInt throws on non-numeric text, which ends the whole load in the Catch
                        ' block. Setting SelectedValue here does not raise
                        ' SelectionChangeCommitted.
                        If Not node.InnerText.Equals("") Then
                            ComboBoxDentists.SelectedValue = CInt(node.InnerText)
                        End If
                    Case XMLTAG_SELECTED_CHAIRS
                        If node.InnerText <> "" Then
                            ComboBoxChairs.SelectedValue = CInt(node.InnerText)
                        End If
                    Case XMLTAG_CLINIC_ID
                        Dim clinicId As Integer
                        ' TryParse keeps a malformed clinic id from aborting the load, unlike the
                        ' dentist and chair ids above.
                        If node.InnerText <> "" AndAlso Integer.TryParse(node.InnerText, clinicId) Then
                            ControlClinicSelector1.ClinicId = clinicId
                        End If
                    ' The mode goes through SetMode so combo visibility and button colours follow
                    ' the restored mode.
                    Case XMLTAG_FILTER
                        Select Case node.InnerText
                            Case "0"
                                SetMode(ControlCalendarView.FilterModeOptions.Normal)
                            Case "1"
                                SetMode(ControlCalendarView.FilterModeOptions.Chair)
                            Case "2"
                                SetMode(ControlCalendarView.FilterModeOptions.Dentist)
                        End Select
                    ' The filter text is only stored here and resolved after the loop, once every
                    ' node, including any clinic id, has been applied.
                    Case XMLTAG_FILTER_CHAIRS
                        chairFilter = node.InnerText
                End Select
            Next

            ' Keeps only chairs of ChairDL whose ids appear in the text. For example, "3,5" keeps
            ' chairs 3 and 5, and ids with no matching chair are dropped. Integer.Parse throws on
            ' a blank entry such as a trailing comma, which sends the load to the Catch block.
            If Not String.IsNullOrEmpty(chairFilter) Then
                ChairsToShowInClinicView = New List(Of General.ChairObject)
                Dim chairIds As List(Of Integer) = chairFilter.Split(","c).Select(Function(x) Integer.Parse(x)).ToList()
                For Each chair As General.ChairObject In ChairDL
                    If chairIds.Contains(chair.ChairId) Then
                        ChairsToShowInClinicView.Add(chair)
                    End If
                Next
            End If

            ' Re-derives button colours and combo visibility once every node has been applied.
            refreshButtonColors()
        Catch ex As Exception
            log.Error("------error in control callendar, setting it up from the configuration------")
            log.Error(ex.StackTrace)
            CalendarView._InitMode = False
            Return False
        End Try

        CalendarView._InitMode = False
        Return True
    End Function
#End Region

#Region "Focus"
    ''' <summary>
    ''' Moves focus to the calendar view so it receives keyboard input when this control is focused.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        If Main.IsRunning Then
            CalendarView.Focus()
        End If
    End Sub
#End Region

#Region "Events"

#Region "DateTimePicker Date"

    ''' <summary>
    ''' Navigates the view to the picked date and updates the date label, but not during the view's
    ''' init. CloseUp calls this again with Nothing arguments after clearing the open flag, so a
    ''' date chosen in the drop-down is applied once, on close.
    ''' </summary>
    Private Sub DateTimePickerDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles DateTimePickerDate.ValueChanged
        If Not Main.IsRunning Then Exit Sub

        If Me.CalendarView Is Nothing Then Exit Sub
        If Me.CalendarView._InitMode Then Exit Sub

        'Only change the date if, the datetimePicker has been closed
        'due to selection
        If DateTimePickerOpen Then Exit Sub

        RecalcDateInfo()
        Me.CalendarView.GotoDate(Me.DateTimePickerDate.Value)
    End Sub

    ''' <summary>
    ''' Maps tab indexes to spans: 0 is month, 1 is week, 2 is day, and any other index does
    ''' nothing. Select returns focus to the view after each change.
    ''' </summary>
    Private Sub TabControlSpan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles TabControlSpan.SelectedIndexChanged
        If Not Main.IsRunning Then Exit Sub

        If Me.CalendarView Is Nothing Then Exit Sub
        If Me.CalendarView._InitMode Then Exit Sub

        Select Case Me.TabControlSpan.SelectedIndex
            Case 0
                Me.CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.MonthAll
                Me.CalendarView.Select()
            Case 1
                Me.CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.WeekAll
                Me.CalendarView.Select()
            Case 2
                Me.CalendarView.SpanMode = ControlCalendarView.SpanModeOptions.DayAll
                Me.CalendarView.Select()
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Maps tab indexes to zoom: 0 is AM, 1 is PM, 2 is all day. Focus returns to the view in each
    ''' case.
    ''' </summary>
    Private Sub TabControlZoomMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles TabControlZoomMode.SelectedIndexChanged

        If Not Main.IsRunning Then Exit Sub

        If Me.CalendarView Is Nothing Then Exit Sub
        If Me.CalendarView._InitMode Then Exit Sub

        Select Case Me.TabControlZoomMode.SelectedIndex
            Case 0
                Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AM
                Me.CalendarView.Select()
            Case 1
                Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.PM
                Me.CalendarView.Select()
            Case 2
                Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AllDay

                Me.CalendarView.Select()
            Case Else
        End Select

    End Sub

#End Region

#Region "DateTimePicker Go Now Button"
    ''' <summary>
    ''' Jumps the view to the current date and time; the picker value and the date label are left as
    ''' they are.
    ''' </summary>
    Private Sub ButtonGoNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonGoNow.Click
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        Me.CalendarView.GotoDate(Now())
    End Sub
#End Region

#Region "DateTimePicker Previous Day Button"
    ''' <summary>
    ''' Moves the view by calling DatePeriodLeft, and the next-day button below calls
    ''' DatePeriodRight; neither touches the picker.
    ''' </summary>
    Private Sub ButtonPreviousDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonPreviousDay.Click
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        Me.CalendarView.DatePeriodLeft()
    End Sub
#End Region

#Region "DateTimePicker Next Day Button"
    Private Sub ButtonNextDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonNextDay.Click
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        Me.CalendarView.DatePeriodRight()
    End Sub
#End Region

#Region "ComboBoxChairs"

    ''' <summary>
    ''' Bound to SelectionChangeCommitted, so it reacts only to user selections, not to programmatic
    ''' SelectedValue changes such as those made while loading configuration or rebinding.
    ''' </summary>
    Private Sub ComboBoxChairs_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ComboBoxChairs.SelectionChangeCommitted
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        If _InitMode Or Me.CalendarView._InitMode Then Exit Sub
        Me.ScheduleImmediateUpdate()
    End Sub

#End Region

#Region "ComboBoxDentists"

    ''' <summary>
    ''' Like the chair combo, this reacts only to committed user selections and only when both init
    ''' flags are clear.
    ''' </summary>
    Private Sub ComboBoxDentists_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ComboBoxDentists.SelectionChangeCommitted
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        If _InitMode Or Me.CalendarView._InitMode Then Exit Sub

        Me.ScheduleImmediateUpdate()
    End Sub

#End Region

#Region "ButtonDentistMode"
    Private Sub ButtonDentistMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonDentistMode.Click
        If Main.IsRunning Then SwitchDentistMode()
    End Sub
#End Region

#Region "ButtonChairMode_Click"
    Private Sub ButtonChairMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonChairMode.Click
        If Main.IsRunning Then SwitchChairMode()
    End Sub
#End Region

#Region "ButtonZoomModeAM_Click"
    ''' <summary>
    ''' Sets the zoom on the view directly; unlike the zoom tab handler, it neither changes the tab
    ''' selection nor moves focus.
    ''' </summary>
    Private Sub ButtonZoomModeAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        If Me.CalendarView._InitMode Then Exit Sub

        Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AM

    End Sub
#End Region

#Region "ButtonZoomModePM_Click"
    Private Sub ButtonZoomModePM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        If Me.CalendarView._InitMode Then Exit Sub

        Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.PM

    End Sub
#End Region

#Region "ButtonZoomModeAllDay_Click"
    Private Sub ButtonZoomModeAllDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        If Me.CalendarView._InitMode Then Exit Sub

        Me.CalendarView.ZoomMode = ControlCalendarView.ZoomModeOptions.AllDay

    End Sub
#End Region

#Region "ButtonDelete"

    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonDelete.Click
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        Me.CalendarView.DeleteItems()
    End Sub
#End Region

#Region "ButtonCreate"

    Private Sub ButtonCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonCreate.Click
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        Me.CalendarView.CreateItem()
    End Sub
#End Region

#Region "ButtonScroll"
    ''' <summary>
    ''' Reads the view's _Scroll field to decide the new state. Turning scrolling off restores the
    ''' system control colour rather than BUTTON_NOT_SELECTED_COLOR.
    ''' </summary>
    Private Sub ButtonScroll_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonScroll.Click
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub

        If Me.CalendarView._Scroll Then
            Me.ButtonScroll.BackColor = SystemColors.Control
            Me.CalendarView.Scroll = False
        Else
            Me.ButtonScroll.BackColor = BUTTON_SELECTED_COLOR
            Me.CalendarView.Scroll = True
        End If

    End Sub
#End Region


#Region "ControlCalendar - Paint Event"
    'Lazy painting - Handled as soon as ControlCalendar is displayed

    Private Sub ControlCalendar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles Me.Paint
        ' Refreshes the view every time this control paints, so the view is redrawn as soon as the
        ' control becomes visible.
        If Not Main.IsRunning Then Exit Sub
        If Me.CalendarView Is Nothing Then Exit Sub
        Me.CalendarView.Refresh()
    End Sub
#End Region


#Region "Handle Clinic Changed"
    ''' <summary>
    ''' Rebuilds both data lists and combo boxes for the new clinic even during init. A view update
    ''' is scheduled only once _InitMode is cleared and, through ScheduleImmediateUpdate, after the
    ''' first fetch. InitChairList also resets the chair filter to all chairs of the new clinic.
    ''' </summary>
    Private Sub Clinic_Changed(ByVal Clinic As Clinic.DL.ClinicObject) Handles ControlClinicSelector1.ClinicChanged
        If Not Main.IsRunning Then Exit Sub

        Me.InitDentistList()
        Me.InitChairList()

        If CalendarView Is Nothing Then Exit Sub
        If _InitMode Then Exit Sub
        Me.ScheduleImmediateUpdate()
    End Sub
#End Region

#Region "Handle changed data lists"
    ''' <summary>
    ''' Rebinding clears the selection, so the previous value is read first and restored by value;
    ''' the same dentist stays selected if it is still in the list. An update is requested
    ''' afterwards.
    ''' </summary>
    Private Sub HandleDentistListChanged(sender As Object, E As PrireRel.Data.DataListChangedEventArgs)
        Dim oldid As Object = Me.ComboBoxDentists.SelectedValue
        Call InitComboBoxDentist()
        If oldid IsNot Nothing Then
            Me.ComboBoxDentists.SelectedValue = oldid
        End If
        Me.ScheduleImmediateUpdate()
    End Sub

    ''' <summary>
    ''' Does the same for chairs: it restores the previous chair by value after rebinding, then
    ''' requests an update.
    ''' </summary>
    Private Sub HandleChairListChanged(sender As Object, E As PrireRel.Data.DataListChangedEventArgs)
        Dim oldid As Object = Me.ComboBoxChairs.SelectedValue
        Call InitComboBoxChair()
        If oldid IsNot Nothing Then
            Me.ComboBoxChairs.SelectedValue = oldid
        End If
        Me.ScheduleImmediateUpdate()
    End Sub
#End Region

#Region ""
    ''' <summary>
    ''' Hook for derived controls. Returning True limits the dentist list for users without admin
    ''' rights, and locks the mode buttons in InitGui and CycleChair.
    ''' </summary>
    Public Overridable Function LimitDentistToUser() As Boolean
        Return False
    End Function
#End Region

#Region "InitDentistList"
    ''' <summary>
    ''' Detaches from the old list first, so its later changes stop rebinding the combo. Admins,
    ''' controls where LimitDentistToUser is False, and availability editors in a control whose type
    ''' name is ControlCalendarAvailabilityAdmin get the dentists of the selected clinic, or all
    ''' dentists when no clinic is selected. Everyone else gets only the dentist whose dentistId
    ''' equals their user id.
    ''' </summary>
    Private Sub InitDentistList()
        If DentistDL IsNot Nothing Then
            RemoveHandler DentistDL.DataListChanged, AddressOf HandleDentistListChanged
        End If

        Dim Criteria As New General.DentistCriteria

        If PermissionManager.IsAdmin(PrireRel.Framework.Statics.TMCUser) Or Not LimitDentistToUser() _
        Or (PermissionManager.IsAvailabilityEditor(PrireRel.Framework.Statics.TMCUser) And Me.GetType.Name = "ControlCalendarAvailabilityAdmin") Then
            If ControlClinicSelector1.ClinicSelected Then
                Dim DentistClinicFilter As New General.Dentist.DentistClinicFilter(CType(ControlClinicSelector1.Clinic, General.ClinicObject).ClinicId)
                Me.DentistDL = Data.DataManagerFactory.DentistDataManager.GetDataList(DentistClinicFilter)
            Else
                Me.DentistDL = Data.DataManagerFactory.DentistDataManager.GetDataList()
            End If
        Else
            Me.DentistDL = Data.DataManagerFactory.DentistDataManager.GetDataList( _
                New SingleFieldFilter("dentistId", PrireRel.Framework.Statics.TMCUser.UserId))
        End If

        AddHandler Me.DentistDL.DataListChanged, AddressOf HandleDentistListChanged
        Me.InitComboBoxDentist()
    End Sub

    ''' <summary>
    ''' Binds the combo to DentistDL, showing Name and using DentistId as the value that
    ''' SelectedValue, configuration saving and list-change restoring rely on.
    ''' </summary>
    Private Sub InitComboBoxDentist()
        If DentistDL Is Nothing Then Exit Sub

        Populator.Populate(ComboBoxDentists, DentistDL, _
                           "Name", "DentistId", True, "Name")
    End Sub
#End Region

#Region "InitChairList"

    ''' <summary>
    ''' Chairs are limited to the selected clinic, or every chair when none is selected. After
    ''' rebinding, ChairsToShowInClinicView is reset to the whole list, so a previous chair filter
    ''' is discarded whenever the clinic changes.
    ''' </summary>
    Private Sub InitChairList()
        If ChairDL IsNot Nothing Then
            RemoveHandler ChairDL.DataListChanged, AddressOf HandleChairListChanged
        End If
        Dim Criteria As New General.DentistCriteria
        If ControlClinicSelector1.ClinicSelected Then
            ChairDL = Data.DataManagerFactory.ChairDataManager.GetDataList(New SingleFieldFilter("clinicId", CType(ControlClinicSelector1.Clinic, General.ClinicObject).ClinicId))
        Else
            ChairDL = Data.DataManagerFactory.ChairDataManager.GetDataList()
        End If


        AddHandler ChairDL.DataListChanged, AddressOf HandleChairListChanged

        Me.InitComboBoxChair()
        'Viser alle stole i starten.
        ChairsToShowInClinicView = ChairDL.ToList(Of General.ChairObject)()
    End Sub

    ''' <summary>
    ''' Binds the chair combo showing Name with ChairId as the value, matching the ids used in the
    ''' saved configuration.
    ''' </summary>
    Private Sub InitComboBoxChair()
        If ChairDL Is Nothing Then Exit Sub

        Populator.Populate(ComboBoxChairs, ChairDL, _
                           "Name", "ChairId", True, "Name")
    End Sub
#End Region


#Region "Show availability"

    ''' <summary>
    ''' Passes the checkbox state to the view's ShowAvailability and gives focus back to the view;
    ''' unlike most handlers here, it does not check Main.IsRunning or the init flags.
    ''' </summary>
    Private Sub CheckBoxShowAvail_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowAvail.CheckedChanged

        If CalendarView Is Nothing Then Exit Sub
        CalendarView.ShowAvailability = CheckBoxShowAvail.Checked
        CalendarView.Focus()
    End Sub
#End Region
    ''' <summary>
    ''' Routes key presses from this control, the date picker and both combo boxes to the view's key
    ''' handler, so its shortcuts work wherever focus sits in the toolbar.
    ''' </summary>
    Private Sub ControlCalendar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown, DateTimePickerDate.KeyDown, ComboBoxDentists.KeyDown, ComboBoxChairs.KeyDown
        Me.CalendarView.ControlCalendar_KeyDown(sender, e)
    End Sub


#Region "I bookingContainer"
    ''' <summary>
    ''' External refresh requests go through ScheduleImmediateUpdate and are therefore ignored until
    ''' the first fetch has happened.
    ''' </summary>
    Private Sub ICalendarRefreshableControl_RefreshContent() Implements ICalendarRefreshableControl.RefreshContent
        ScheduleImmediateUpdate()
    End Sub
#End Region

#End Region

#Region "DateTimePickerDate"
    ''' <summary>
    ''' The open flag must be cleared before ValueChanged is called, otherwise that handler would
    ''' exit early. Choosing the same date as at DropDown only refocuses the view.
    ''' </summary>
    Private Sub DateTimePickerDate_CloseUp(sender As Object, e As EventArgs) Handles DateTimePickerDate.CloseUp
        DateTimePickerOpen = False

        'If date has changed, then make a change
        If Not DateTimePickerDate.Value.Equals(OriginalDateTime) Then
            DateTimePickerDate_ValueChanged(Nothing, Nothing)
        End If

        Me.CalendarView.Focus()

    End Sub

    ''' <summary>
    ''' Takes the snapshot before the user starts browsing the drop-down, and raises the flag that
    ''' makes ValueChanged wait until CloseUp.
    ''' </summary>
    Private Sub DateTimePickerDate_DropDown(sender As Object, e As EventArgs) Handles DateTimePickerDate.DropDown
        OriginalDateTime = DateTimePickerDate.Value
        DateTimePickerOpen = True
    End Sub
#End Region

#Region "Button Custom Mode"
    ''' <summary>
    ''' Enters custom mode through the column setup dialog, or goes back to Normal when custom mode
    ''' is already active.
    ''' </summary>
    Private Sub ButtonCustomMode_Click(sender As Object, e As EventArgs)
        If CalendarView.FilterMode <> ControlCalendarView.FilterModeOptions.Custom Then
            Me.SwitchCustomMode()
        Else
            Me.CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Normal
        End If
    End Sub

    ''' <summary>
    ''' Custom mode is set only when the dialog returns OK; cancelling leaves the current mode
    ''' unchanged.
    ''' </summary>
    Private Sub SwitchCustomMode()
        Dim formSetup As New FormCalendarColumSetup()
        If formSetup.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            CalendarView.FilterMode = ControlCalendarView.FilterModeOptions.Custom
        End If
    End Sub
#End Region

#Region "ButtonChairSelector"
    ''' <summary>
    ''' Requires a selected clinic. It lists ChairDL sorted by name in a checklist and pre-checks
    ''' chairs already in ChairsToShowInClinicView, matched through ChairObject equality. On OK the
    ''' filter is replaced by the checked chairs and an update is requested; Cancel keeps the
    ''' filter. Unchecking every chair saves as an empty filter element.
    ''' </summary>
    Private Sub ButtonChairSelector_Click(sender As Object, e As EventArgs) Handles ButtonFilter.Click

        If Not ControlClinicSelector1.ClinicSelected Then
            log.Debug("Aborted, since clinic was not selected")
            Return
        End If

        Dim formFilter As New FormCalendarFilter()

        Dim chairs As PrireRel.Data.DataList = Data.DataManagerFactory.ChairDataManager.GetDataList(New SingleFieldFilter("clinicId", CType(ControlClinicSelector1.Clinic, General.ClinicObject).ClinicId))

        formFilter.CheckedListBox1.DisplayMember = "Name"

        For Each chair In ChairDL.ToList(Of General.ChairObject)().OrderBy(Function(x) x.Name).ToList()
            formFilter.CheckedListBox1.Items.Add(chair, ChairsToShowInClinicView.Contains(chair))
        Next
        If formFilter.ShowDialog(Me.FindForm) = System.Windows.Forms.DialogResult.OK Then

            ChairsToShowInClinicView.Clear()
            For Each chair As General.ChairObject In formFilter.CheckedListBox1.CheckedItems
                ChairsToShowInClinicView.Add(chair)
            Next

            ScheduleImmediateUpdate()

        End If
    End Sub

#End Region


#Region "Destroying self  --  MANUAL"

    ''' <summary>
    ''' Sets each child control field to Nothing, dropping this control's references; it does not
    ''' dispose them.
    ''' </summary>
    Private Sub KillComponent()
        Me.ButtonScroll = Nothing
        Me.ButtonCreate = Nothing
        Me.ButtonDelete = Nothing
        Me.ButtonChairMode = Nothing
        Me.ComboBoxChairs = Nothing
        Me.ComboBoxDentists = Nothing
        Me.ButtonDentistMode = Nothing
        Me.ButtonPreviousDay = Nothing
        Me.ButtonNextDay = Nothing
        Me.DateTimePickerDate = Nothing
        Me.ButtonGoNow = Nothing
        Me.PanelView = Nothing
        Me.PanelNavigator = Nothing
        Me.CheckBoxShowAvail = Nothing
        Me.PanelWhite = Nothing
        Me.ButtonDateInfo = Nothing
        Me.TabControlZoomMode = Nothing
        Me.TabPageZoomModeAM = Nothing
        Me.TabPageZoomModePM = Nothing
        Me.TabPageZoomModeAllDay = Nothing
        Me.TabControlSpan = Nothing
        Me.TabPageMonth = Nothing
        Me.TabPageWeek = Nothing
        Me.TabPageDay = Nothing
        Me.ControlClinicSelector1 = Nothing
        Me.PanelBlue = Nothing

    End Sub
#End Region

#Region " Add fields "
    ''' <summary>
    ''' Assigned in FetchFirstTime. WithEvents lets RefreshTimer_Tick handle the ticks of whichever
    ''' timer instance is currently held in this field.
    ''' </summary>
    Private WithEvents RefreshTimer As System.Windows.Forms.Timer
#End Region


#Region "RefreshTimer"
    ''' <summary>
    ''' Runs its body only once. After the base fetch it requests an immediate update and disposes
    ''' any earlier timer. The new timer starts only if an auto-refresh duration is configured;
    ''' without one it exists but stays stopped.
    ''' </summary>
    Public Overrides Sub FetchFirstTime()
        If Not Me.FetchedFirstTime Then
            MyBase.FetchFirstTime()
            Me.ScheduleImmediateUpdate()
            If RefreshTimer IsNot Nothing Then RefreshTimer.Dispose()

            RefreshTimer = New System.Windows.Forms.Timer
            Dim duration As Integer? = BookingHelper.GetAutoRefreshDuration("Calendar")
            If duration.HasValue Then
                log.Debug("TIMER STARTED FOR CALENDAR!")
                ' The duration is in minutes and converted to milliseconds: 5 gives 5*60*1000 =
                ' 300000. Above 35791 minutes the Integer product overflows and throws.
                RefreshTimer.Interval = duration.Value * 60 * 1000
                RefreshTimer.Start()
            End If
        End If
    End Sub
#End Region

End Class
