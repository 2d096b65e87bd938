' Calendar view for maintaining availability records. It supplies the availability data manager, a
' clipboard shared through Main, its own column type and the Danish element names used in prompts.
' Each day gets one column per clinic chair in Normal or Dentist mode, or one per clinic dentist
' in Chair mode. Outside Normal mode, when ShowAvailability is on, RecalcAvail fills the columns
' with patterns from the booking data manager. After updates, removals and pastes,
' CheckRecalcAvail re-runs RecalcAvail only when a column has been flagged as changed. Create and
' edit both open FormAvailabilityOpen, and deletion either removes records or neutralizes them for
' single days, adding undo entries to the clipboard's UndoManager.
Imports System.Windows.Forms
Imports PrireRel.Data.Filters

Public Class ControlCalendarViewAvailabilityAdmin
    ''' <summary>
    ''' Logger written to only by the hour overview, which logs each slot length and the total.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' DeleteItems clears this shared clipboard and adds its undo entries to its UndoManager.
    ''' </summary>
    Protected Overrides Function GetClipboard() As Clipboard
        Return Main.LORVAFENAvailabilityClipboard
    End Function
    ''' <summary>
    ''' The singular and plural nouns below are spliced into the delete confirmation text, chosen by
    ''' the number of selected slots.
    ''' </summary>
    Public Overrides ReadOnly Property GetSingleElementText() As String
        Get
            Return "tilgængelighed"
        End Get
    End Property
    Public Overrides ReadOnly Property GetMultipleElementsText() As String
        Get
            Return "tilgængeligheder"
        End Get
    End Property
    ''' <summary>
    ''' DeleteItems uses this manager's Remove and Create, and counts a call as successful only when
    ''' it returns something other than Nothing.
    ''' </summary>
    Public Overrides Function GetDataManager() As PrireRel.Data.DataManager
        Return Data.DataManagerFactory.AvailabilityDataManager
    End Function
    ''' <summary>
    ''' Columns must be CalendarAvailabilityAdminViewColumn, because RecalcAvail casts to that type
    ''' and the hour overview iterates over its availability slots.
    ''' </summary>
    Public Overrides Function AllocColumn(ByVal C As ControlCalendarView) As CalendarViewColumn
        Return New CalendarAvailabilityAdminViewColumn(C)
    End Function
    Public Overrides Function AllocDay(ByVal C As ControlCalendarView) As CalendarViewDay
        Return New CalendarViewDay(C)
    End Function
    ''' <summary>
    ''' With at least one focused or selected record, the menu offers Open (the default item),
    ''' Delete and the hour overview; with none, it offers only the hour overview. The hour overview
    ''' is enabled only outside Normal mode, the only mode in which RecalcAvail fills the columns
    ''' with availability.
    ''' </summary>
    Public Overrides Sub FillPopupMenu(ByVal CMItem As System.Windows.Forms.ContextMenu)
        Dim MI As MenuItem
        Dim O As ArrayList = GetFocusedAndSelectedAvailabilityObjects()
        If O.Count > 0 Then
            MI = CMItem.MenuItems.Add("&Åbn")
            MI.DefaultItem = True
            AddHandler MI.Click, New System.EventHandler(AddressOf MenuItemOpen_Click)

            MI = CMItem.MenuItems.Add("S&let")
            AddHandler MI.Click, New System.EventHandler(AddressOf MenuItemDelete_Click)

            MI = CMItem.MenuItems.Add("&Timeoversigt")
            AddHandler MI.Click, New System.EventHandler(AddressOf MenuItemHourCalc_Click)

            If FilterMode = FilterModeOptions.Normal Then
                MI.Enabled = False
            Else
                MI.Enabled = True
            End If
        Else
            MI = CMItem.MenuItems.Add("&Timeoversigt")
            AddHandler MI.Click, New System.EventHandler(AddressOf MenuItemHourCalc_Click)

            If FilterMode = FilterModeOptions.Normal Then
                MI.Enabled = False
            Else
                MI.Enabled = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Collects the Data of each focused or selected slot; the list is empty, never Nothing, when
    ''' nothing is selected.
    ''' </summary>
    Private Function GetFocusedAndSelectedAvailabilityObjects() As ArrayList
        Dim cdsList As List(Of CalendarViewDataSlot) = GetFocusedAndSelectedDataSlots()
        Dim availabilityList As New ArrayList()
        For Each cvds As CalendarViewDataSlot In cdsList
            availabilityList.Add(cvds.Data)
        Next

        Return availabilityList
    End Function
    ''' <summary>
    ''' Dentist mode loads records for the selected dentist and Chair mode for the selected chair,
    ''' while Normal adds no filter so the whole clinic loads.
    ''' </summary>
    Protected Overrides Function GetDataFilterList() As PrireRel.Data.DataFilterList
        Dim DFEL As New PrireRel.Data.DataFilterList()
        Select Case FilterMode
            Case FilterModeOptions.Dentist
                DFEL.Add(New SingleFieldFilter("dentistId", SelectedDentistId))
            Case FilterModeOptions.Chair
                DFEL.Add(New SingleFieldFilter("chairId", SelectedChairId))
            Case FilterModeOptions.Normal
                ' Vis hele klinikken normalt
        End Select

        Return DFEL
    End Function

    ''' <summary>
    ''' A clinic must be chosen first. Without a selected column, the form is prefilled only with
    ''' the clinic and the selected chair and dentist ids. With a column, the validity period is
    ''' that column's single date and the weekday combo gets DayOfWeek + 1, so Sunday (0) gives
    ''' index 1 and Monday gives 2. In create-new mode the times come from the given range.
    ''' Otherwise they run from the focused slot's end, or the work-day start, to the work-day end,
    ''' with week type index 2 and the parity step below skipped.
    ''' </summary>
    Public Overrides Sub CreateNewItem(ByVal StartTime As Date, ByVal EndTime As Date)
        If Not Main.IsRunning Then Return

        If Not ParentControl.ControlClinicSelector1.ClinicSelected Then
            Framework.Statics.MessageHandler.ShowMessage("Vælg venligst en klinik.", "Tilgængelighed", MessageBoxIcon.Exclamation)
        Else
            Dim Forward As Boolean = True

            Dim F As FormAvailabilityOpen
            If SelectedColumn Is Nothing Then
                F = New FormAvailabilityOpen(Nothing, ParentControl.ControlClinicSelector1.Clinic, SelectedChairId.Value, SelectedDentistId.Value)
            Else
                If SelectedColumn.Dentist Is Nothing Then
                    F = New FormAvailabilityOpen(Nothing, ParentControl.ControlClinicSelector1.Clinic, SelectedColumn.Chair.ChairId.ToString(), Nothing)
                Else
                    F = New FormAvailabilityOpen(Nothing, ParentControl.ControlClinicSelector1.Clinic, SelectedColumn.Chair.ChairId.ToString(), SelectedColumn.Dentist.DentistId)
                End If
                F.DateTimePickerValidFrom.Value = SelectedColumn._Date
                F.DateTimePickerValidTo.Value = SelectedColumn._Date

                F.ComboBoxDayOfWeek.SelectedIndex = SelectedColumn._Date.DayOfWeek + 1
                If CreateNewMode = True Then
                    F.DateTimePickerStartTime.Value = StartTime
                    F.DateTimePickerEndTime.Value = EndTime
                Else
                    If Not SelectedColumn.FocusedSlot Is Nothing Then
                        F.DateTimePickerStartTime.Value = SelectedColumn.FocusedSlot.EndTime
                        ' Only the time of day matters here, so the date part is fixed at 1
                        ' January 1970.
                        F.DateTimePickerEndTime.Value = New Date(1970, 1, 1, Statics.LORVAFENConfiguration.WorkDayEndHour, 0, 0)
                        F.ComboBoxWeekType.SelectedIndex = 2
                        Forward = False
                    Else
                        F.DateTimePickerStartTime.Value = New Date(1970, 1, 1, Statics.LORVAFENConfiguration.WorkDayStartHour, 0, 0)
                        F.DateTimePickerEndTime.Value = New Date(1970, 1, 1, Statics.LORVAFENConfiguration.WorkDayEndHour, 0, 0)
                        F.ComboBoxWeekType.SelectedIndex = 2
                        Forward = False
                    End If
                End If
            End If

            ' When Forward is still true, the week type follows the parity of ValidFrom's week
            ' number, counted with the first-four-day rule and Monday as the first day: week 14
            ' gives index 0 and week 15 gives index 1.
            Dim gcal As New Globalization.GregorianCalendar()
            If Forward Then
                If gcal.GetWeekOfYear(F.DateTimePickerValidFrom.Value, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday) Mod 2 = 0 Then
                    F.ComboBoxWeekType.SelectedIndex = 0
                Else
                    F.ComboBoxWeekType.SelectedIndex = 1
                End If
            End If
            F.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opening the form with the record and no clinic, chair or dentist puts it in edit mode for
    ''' that record; a Nothing argument is ignored.
    ''' </summary>
    Public Overrides Sub EditItem(ByVal DataObj As PrireRel.Data.DataObject)
        If DataObj Is Nothing Then Return
        Dim A As PrireRel.Calendar.AvailabilityObject = DataObj
        Dim F As FormAvailabilityOpen = New FormAvailabilityOpen(A, Nothing, Nothing, Nothing)
        F.Show()
    End Sub
    ''' <summary>
    ''' The three-way dialog decides the outcome: Yes deletes the whole records, No neutralizes only
    ''' the selected days, and Cancel does nothing. An empty selection exits before any prompt is
    ''' shown.
    ''' </summary>
    Public Overrides Sub DeleteItems()
        Dim cdsList As List(Of CalendarViewDataSlot) = GetFocusedAndSelectedDataSlots()
        If cdsList.Count = 0 Then Exit Sub


        For Each cvds As CalendarViewDataSlot In cdsList
            Dim ao As PrireRel.Calendar.AvailabilityObject = cvds.Data
            Dim AllocationType = ao.AllocationType
        Next

        ' The selected column's position is kept in LastSelectedColumn and reset to -1 if the user
        ' cancels.
        If Not SelectedColumn Is Nothing Then
            LastSelectedColumn = ColumnsArrayList.IndexOf(SelectedColumn)
        End If

        Dim answer As DialogResult
        If cdsList.Count = 1 Then
            answer = MessageBox.Show("Er du sikker på at du vil slette " & cdsList.Count & " " & GetSingleElementText & " for hele perioden, hvor den er defineret?" & vbCrLf & vbCrLf & "Tryk 'Nej', såfremt du kun ønsker at neutralisere den markerede " & GetSingleElementText, "Sletning", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Else
            answer = MessageBox.Show("Er du sikker på at du vil slette " & cdsList.Count & " " & GetMultipleElementsText & " for hele perioden, hvor de er defineret?" & vbCrLf & vbCrLf & "Tryk 'Nej', såfremt du kun ønsker at neutralisere de markerede " & GetMultipleElementsText, "Sletning", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If


        ' Returns focus to the view after the modal message box.
        Focus()

        If answer = DialogResult.Cancel Then
            LastSelectedColumn = -1
            Exit Sub
        End If

        ' Only records that Remove returned something for are gathered, and they go into a single
        ' Delete undo entry.
        If answer = DialogResult.Yes Then
            Dim result As ArrayList = New ArrayList()
            Dim DM As PrireRel.Data.DataManager = GetDataManager()
            For Each cvds As CalendarViewDataSlot In cdsList
                If Not DM.Remove(cvds.Data) Is Nothing Then
                    result.Add(cvds.Data)
                End If
            Next

            If result.Count > 0 Then
                If Not GetClipboard() Is Nothing Then
                    GetClipboard.Clear()
                End If
                GetClipboard.UndoManager.Add(UndoManager.Actions.Delete, result, Nothing)
            End If
        End If

        If answer = DialogResult.No Then
            Dim result As ArrayList = New ArrayList()
            Dim removed As ArrayList = New ArrayList()
            Dim DM As PrireRel.Data.DataManager = GetDataManager()

            For Each cvds As CalendarViewDataSlot In cdsList
                Dim NewAvailability As PrireRel.Calendar.AvailabilityObject = cvds.Data.Clone()
                NewAvailability.UniqueKey = "-1"

                ' Neutralizing adds a one-day clone (key -1: a new record) at the slot's date with the type changed
                ' (1 to 2, 2 to 4), leaving the original period in place. Type 3 entries are
                ' removed instead.
                If NewAvailability.AllocationType = 1 Or NewAvailability.AllocationType = 2 Then
                    NewAvailability.ValidFrom = cvds.CalendarDate
                    NewAvailability.ValidTo = cvds.CalendarDate
                    If NewAvailability.AllocationType = 1 Then
                        NewAvailability.AllocationType = 2
                    Else
                        NewAvailability.AllocationType = 4
                    End If

                    Dim ItemCreated As PrireRel.Calendar.AvailabilityObject = DM.Create(NewAvailability)
                    If Not ItemCreated Is Nothing Then
                        result.Add(ItemCreated)
                    End If
                ElseIf NewAvailability.AllocationType = 3 Then
                    If Not DM.Remove(cvds.Data) Is Nothing Then
                        removed.Add(cvds.Data)
                    End If
                End If
            Next

            ' One undo entry for all the records created, and one for the type 3 entries removed.
            If result.Count > 0 Or removed.Count > 0 Then
                If Not GetClipboard() Is Nothing Then
                    GetClipboard.Clear()
                End If
            End If
            If result.Count > 0 Then
                GetClipboard.UndoManager.Add(UndoManager.Actions.Copy, result, Nothing)
            End If
            If removed.Count > 0 Then
                GetClipboard.UndoManager.Add(UndoManager.Actions.Delete, removed, Nothing)
            End If
        End If

        ' Runs after every answer except Cancel, so the availability overlay reflects the created
        ' and removed records.
        RecalcAvail()
    End Sub

    ''' <summary>
    ''' Header texts for the detail list, whose first column has an empty header.
    ''' </summary>
    Public Overrides Function GetDetailHeaders() As ArrayList
        Return New System.Collections.ArrayList(New System.String() {"", "Valid fra", "Valid til", "Start tid", "Slut tid", "Status"})
    End Function
    Public Overrides Function GetDetailViewFormat() As PrireRel.Controls.ListViewFormat
        Return New AvailabilityViewFormat
    End Function
    ''' <summary>
    ''' Opens only the first of the focused or selected records, even when several are selected.
    ''' </summary>
    Private Sub MenuItemOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Main.IsRunning Then Return

        Dim O As ArrayList = GetFocusedAndSelectedAvailabilityObjects()
        If Not O Is Nothing AndAlso O.Count <> 0 Then
            EditItem(O.Item(0))
        End If
    End Sub

    ''' <summary>
    ''' Adds the Length of every TimeSlotObject in every column's availability slots, counts the sum
    ''' as minutes, and shows it as total hours and minutes. For example, 1530 minutes gives 1 day,
    ''' 1 hour and 30 minutes, shown as 24 × 1 + 1 = 25 hours and 30 minutes, "25:30".
    ''' </summary>
    Private Sub MenuItemHourCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Main.IsRunning Then Return

        Dim no As Integer = 0

        For Each cvs As CalendarAvailabilityAdminViewColumn In ColumnsArrayList()
            For Each c As CalendarViewAvailabilitySlot In cvs._AvailabilitySlots
                no += c._TimeSlotObject.Length
                log.Debug("Add: " & c._TimeSlotObject.Length)
            Next

        Next
        log.Debug(no)

        Dim ts As TimeSpan = TimeSpan.FromMinutes(no)
        MsgBox("Arbejdstimer i perioden : " & (24 * ts.Days) + ts.Hours & ":" & ts.Minutes)

    End Sub

    ''' <summary>
    ''' Does nothing until a clinic is selected. In Normal and Dentist modes each day gets one
    ''' column per chair of the clinic, all carrying the dentist chosen in ComboBoxDentists. In
    ''' Chair mode each day gets one column per dentist of the clinic, all carrying the chair chosen
    ''' in ComboBoxChairs. If the clinic has no chairs or dentists, no columns are added.
    ''' </summary>
    Protected Overrides Sub FillDaysWithColumns()
        If ParentControl.ControlClinicSelector1.ClinicSelected Then
            Select Case FilterMode
                Case FilterModeOptions.Normal, FilterModeOptions.Dentist
                    Dim chairs As PrireRel.Data.DataList = Data.DataManagerFactory.ChairDataManager.GetDataList(
                        New SingleFieldFilter("clinicId", ParentControl.ControlClinicSelector1.Clinic.ClinicId))

                    If chairs.Count > 0 Then
                        For Each cvd As CalendarViewDay In _Days
                            For Each chair As PrireRel.General.ChairObject In chairs.ToArrayList()
                                ' Create a dead column
                                Dim obj As CalendarViewColumn = CreateColumn(cvd._Date, ParentControl.ComboBoxDentists.SelectedItem, chair, CalendarViewColumn.Types.Chair)
                                cvd.Columns.Add(obj)
                            Next
                        Next

                    End If
                Case FilterModeOptions.Chair
                    Dim dentists As PrireRel.Data.DataList = Data.DataManagerFactory.DentistDataManager.GetDataList(
                        New PrireRel.General.Dentist.DentistClinicFilter(ParentControl.ControlClinicSelector1.Clinic.ClinicId))

                    If dentists.Count > 0 Then
                        For Each cvd As CalendarViewDay In _Days
                            For Each dentistObj As Dentist.DL.DentistObject In dentists
                                Dim BC As CalendarViewColumn = CreateColumn(cvd._Date, dentistObj, ParentControl.ComboBoxChairs.SelectedItem, CalendarViewColumn.Types.Dentist)
                                cvd.Columns.Add(BC)
                            Next
                        Next
                    End If
            End Select

            ' Availability is filled in before sorting, and sorting by title only reorders the
            ' columns that already hold it.
            RecalcAvail()

            For Each cvd As CalendarViewDay In _Days
                cvd.Columns.Sort(AddressOf CalendarViewColumn.CompareColumnsByTitle)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Checks if any DataChanged on columns exists in the current object. If it exist,
    ''' it will recalculate availability and reset the DataChanged.
    ''' </summary>
    ''' <remarks>
    ''' In the current implementation of <see cref="CalendarViewColumn"/>, the DataChanged
    ''' flag is not used for anything else and can thus be repurposed as expected.
    ''' </remarks>
    Protected Sub CheckRecalcAvail()
        Dim recalc = False
        ' Every flag is cleared, not just the first one found, so a single recalculation covers
        ' them all and no stale flag triggers another one later.
        For Each cvc In ColumnsArrayList()
            If cvc.DataChanged Then
                cvc.DataChanged = False
                recalc = True
            End If
        Next
        If recalc Then
            RecalcAvail()
        End If
    End Sub

    ''' <summary>
    ''' The base update runs first so that any DataChanged flags it sets are seen by the check.
    ''' </summary>
    Protected Overrides Sub UpdateDataObjects(ByVal Objects As PrireRel.Data.DataObject())
        MyBase.UpdateDataObjects(Objects)
        CheckRecalcAvail()
    End Sub

    Protected Overrides Sub RemoveDataObjects(ByVal AL As PrireRel.Data.DataObject())
        MyBase.RemoveDataObjects(AL)
        CheckRecalcAvail()
    End Sub

    ''' <summary>
    ''' Works only outside Normal mode and only when ShowAvailability is set. Each column is queried
    ''' with its dentist, chair and date, and only a non-empty pattern is applied, so a column whose
    ''' query returns nothing keeps the availability it had.
    ''' </summary>
    Private Sub RecalcAvail()
        If Not FilterMode = FilterModeOptions.Normal And ShowAvailability Then
            For Each cvd As CalendarViewDay In _Days
                For Each Col As CalendarViewColumn In cvd.Columns
                    Dim tsc As New PrireRel.General.TimeSlotCriteria()
                    tsc.SetItem("dentistId", Col.Dentist.DentistId)
                    tsc.SetItem("chairId", Col.Chair.ChairId)
                    tsc.SetItem("startTime", Col._Date)

                    Dim TimeslotList() As PrireRel.General.TimeSlotObject = Data.DataManagerFactory.BookingDataManager.GetAvailabilityPattern(tsc)

                    If Not TimeslotList Is Nothing AndAlso TimeslotList.Length > 0 Then
                        CType(Col, CalendarAvailabilityAdminViewColumn).setAvailability(TimeslotList)
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Values given to pasted records: validFrom comes from the selected index time, and chairId
    ''' and dentistId come from the selected column when it has a chair or a dentist.
    ''' </summary>
    Protected Overrides Overloads Function GeneratePasteValues() As Hashtable
        Dim HT As New Hashtable()
        HT.Add("validFrom", SelectedIndexDateTime)

        If SelectedColumn.Chair IsNot Nothing Then
            HT.Add("chairId", SelectedColumn.Chair.ChairId.ToString)
        End If

        If SelectedColumn.Dentist IsNot Nothing Then
            HT.Add("dentistId", SelectedColumn.Dentist.DentistId)
        End If

        Return HT
    End Function

    ''' <summary>
    ''' A paste can change columns, so availability is recalculated afterwards when any column is
    ''' flagged.
    ''' </summary>
    Public Overrides Sub HandlePaste(sender As Object, e As EventArgs)
        MyBase.HandlePaste(sender, e)
        CheckRecalcAvail()
    End Sub

    ''' <summary>
    ''' This empty override makes paste special do nothing in this view.
    ''' </summary>
    Protected Overrides Sub HandlePasteSpecial(sender As Object, e As EventArgs)
    End Sub

End Class
