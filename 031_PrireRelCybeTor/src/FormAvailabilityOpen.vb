' A dialog that either edits one availability record or creates many at once. The constructor
' picks the mode from whether a record was passed in. In edit mode it hides the multi-select
' controls and loads the record through SetValuesOnForm; in new mode it sets default working-day
' times and fills the status checklist. Choosing a clinic runs Clinic_Changed, which refills the
' dentist and chair lists, so the clinic is set before any chair or dentist is selected. On OK,
' SaveObject validates, then copies the form into one or more records through GetValuesFromForm
' and either creates them or updates the single record.
Imports log4net

Imports PrireRel.General
Imports PrireRel.Calendar
Imports PrireRel.Framework
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Controls
Imports PrireRel.CybeTor.Data.DataManagerFactory
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.Clinic.DL

Public Class FormAvailabilityOpen
    Inherits PrireRel.CybeTor.Controls.FormSuper

    ''' <summary>
    ''' The record being edited, or Nothing when the form opens for new records. After saving it
    ''' holds the last object returned by Create or Update.
    ''' </summary>
    Private _AO As AvailabilityObject
    Private _DefaultDentistId As String
    Private _DefaultChairId As String
    Private _DefaultClinic As PrireRel.CybeTor.Clinic.DL.ClinicObject

    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Set once in the constructor and read by InitDentistSelector, ValidateForm and SaveObject to
    ''' choose between single-record editing and bulk creation.
    ''' </summary>
    Private _NewObject As Boolean = False

    ''' <summary>
    ''' DefaultChairId and DefaultDentistId are strings that are passed to CInt, so a value that is
    ''' not Nothing must be numeric or the constructor throws.
    ''' </summary>
    Public Sub New(ByRef AvailabilityObject As AvailabilityObject, ByVal DefaultClinic As PrireRel.CybeTor.Clinic.DL.ClinicObject, _
            Optional ByVal DefaultChairId As String = Nothing, _
            Optional ByVal DefaultDentistId As String = Nothing)
        Me.New

        _AO = AvailabilityObject
        _DefaultChairId = DefaultChairId
        _DefaultDentistId = DefaultDentistId
        _DefaultClinic = DefaultClinic

        ' This must be set before the clinic is assigned below, because the clinic-change handler
        ' fills either the dentist checklist or the dentist combo depending on this flag.
        If _AO Is Nothing Then _NewObject = True

        ' Clinic_Changed handles the selector's change event and reloads the dentist and chair
        ' lists for this clinic. The lists therefore exist before the chair and dentist values are
        ' selected further down.
        ControlClinicSelectorClinic.Clinic = _DefaultClinic

        If _AO IsNot Nothing Then
            'Edit mode
            CheckBoxAllDentists.Checked = False
            CheckBoxAllDentists.Visible = False

            SetValuesOnForm()

            ' Fetches the list filtered on the record's dentist and indexes it by the id as a
            ' string, only to put the dentist's name in the title.
            Dim oDentist As PrireRel.CybeTor.Dentist.DL.DentistObject = PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetDataList(New SingleFieldFilter("dentistId", _AO.DentistId))(CStr(_AO.DentistId))

            CheckedListBoxDentist.Visible = False
            CheckedListBoxStatus.Visible = False
            CheckBoxMonday.Visible = False
            CheckBoxTuesday.Visible = False
            CheckBoxWednesday.Visible = False
            CheckBoxThursday.Visible = False
            CheckBoxFriday.Visible = False
            CheckBoxSaturday.Visible = False
            CheckBoxSunday.Visible = False
            ' The hidden checklists and weekday boxes no longer need space, so the period group is
            ' shrunk and moved up and the resource group is shortened.
            GroupBoxPeriode.Size = New System.Drawing.Size(GroupBoxPeriode.Width, 217)
            GroupBoxPeriode.Location = New System.Drawing.Point(GroupBoxPeriode.Location.X, 260)
            GroupBoxRessourcer.Size = New System.Drawing.Size(GroupBoxRessourcer.Width, 140)

            If oDentist IsNot Nothing Then
                Me.Text = "Tilgængelighed for " & oDentist.Name
            Else
                Me.Text = "Tilgængelighed"
            End If

        Else
            'New mode
            CheckBoxAllDentists.Enabled = True

            Me.Text = "Ny tilgængelighed"

            ' Only the hour matters here; the fixed date 1 January 1970 matches the date
            ' GetValuesFromForm puts on stored times.
            DateTimePickerStartTime.Value = New Date(1970, 1, 1, LORVAFENConfiguration.WorkDayStartHour, 0, 0)
            DateTimePickerEndTime.Value = New Date(1970, 1, 1, LORVAFENConfiguration.WorkDayEndHour, 0, 0)
            ' The index equals the stored DayOfWeek value (see SetValuesOnForm), and SaveObject
            ' numbers Monday as 2, so index 2 is Monday.
            ComboBoxDayOfWeek.SelectedIndex = 2
            ComboBoxStatus.Visible = False
            ComboBoxDentist.Visible = False
            ComboBoxDayOfWeek.Visible = False

            Dim oStatusList As New ArrayList
            ' The numbers 1 to 6 are the AllocationType values written to each new record. Edit
            ' mode maps the same values to ComboBoxStatus by subtracting one.
            oStatusList.Add(New StatusListBoxItem("Tilgængelig på klinik", 1))
            oStatusList.Add(New StatusListBoxItem("Ikke tilgængelig", 2))
            oStatusList.Add(New StatusListBoxItem("Ekstra ikke tilgængelig", 3))
            oStatusList.Add(New StatusListBoxItem("Ekstra tilgængelig", 4))
            oStatusList.Add(New StatusListBoxItem("Tilgængelig til BVL aftaler", 5))
            oStatusList.Add(New StatusListBoxItem("Tilgængelig til BVL akut", 6))

            PrireRel.Framework.Populator.Populate(CheckedListBoxStatus, oStatusList, "Name", "Value", False, "Value")
        End If

        ' In edit mode these defaults are applied after SetValuesOnForm and override the record's
        ' chair and dentist.
        If _DefaultChairId IsNot Nothing Then ComboBoxChair.SelectedValue = CInt(_DefaultChairId)
        If _DefaultDentistId IsNot Nothing Then ComboBoxDentist.SelectedValue = CInt(_DefaultDentistId)
        DateTimePickerValidTo.Select() 'just to select the control that is second top.
    End Sub

    ''' <summary>
    ''' Used by the designer path and chained from the other constructor, which replaces this title.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = "Ny booking"

    End Sub

    ''' <summary>
    ''' The form sizes itself (AutoSize) to its groups, docked at the top. Windows counts their
    ''' width in that size; Mono counts none and would make the form a few pixels wide, so the
    ''' width of the groups is kept here.
    ''' </summary>
    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
        ' SizeFromClientSize adds the window frame to the group's size, so the form is at least as
        ' wide as the group plus its borders.
        If GroupBoxPeriode IsNot Nothing Then width = Math.Max(width, SizeFromClientSize(GroupBoxPeriode.Size).Width)
        MyBase.SetBoundsCore(x, y, width, height, specified)
    End Sub

    ''' <summary>
    ''' The chair decides the clinic, and setting the clinic reloads both lists, so the clinic is
    ''' assigned before the chair and dentist are selected. A chair or dentist that can't be found
    ''' is logged and skipped; the other fields are still filled.
    ''' </summary>
    Private Sub SetValuesOnForm()
        Dim oChair As ChairObject = ChairDataManager.GetObjectByID(_AO.ChairId.ToString())
        Dim oDentist As PrireRel.CybeTor.Dentist.DL.DentistObject = PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(_AO.DentistId.ToString())

        If oChair Is Nothing Then log.WarnFormat("Unable to resolve chair {0} from availability object {1}", _AO.ChairId, _AO.UniqueKey)
        If oDentist Is Nothing Then log.WarnFormat("Unable to resolve dentist {0} from availability object {1}", _AO.DentistId, _AO.UniqueKey)

        If oChair IsNot Nothing Then ControlClinicSelectorClinic.Clinic = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(oChair.ClinicId)

        DateTimePickerStartTime.Value = _AO.StartTime
        DateTimePickerEndTime.Value = _AO.EndTime
        DateTimePickerValidFrom.Value = _AO.ValidFrom
        DateTimePickerValidTo.Value = _AO.ValidTo
        ComboBoxDayOfWeek.SelectedIndex = _AO.DayOfWeek
        ' Stored values start at 1 and combo indexes at 0, so AllocationType 3 selects index 2.
        ' Period uses the same mapping.
        ComboBoxStatus.SelectedIndex = _AO.AllocationType - 1   ' Zero based
        ComboBoxWeekType.SelectedIndex = _AO.Period - 1         ' Zero based

        If oChair IsNot Nothing Then ComboBoxChair.SelectedValue = _AO.ChairId

        If oDentist IsNot Nothing Then
            ' ContainsValue checks whether the dentist survived the clinic filter used when the
            ' list was loaded.
            If ComboBoxDentist.ContainsValue(_AO.DentistId) Then
                ComboBoxDentist.SelectedValue = _AO.DentistId
            Else
                'No point in selecting the dentist in the dentist selector if the dentist is not even available from the selected clinic
                log.WarnFormat("Unable to select dentist {0} when clinic {1} is selected due to chair {2}. Reverting to no clinic.",
                    _AO.DentistId, If(oChair Is Nothing, Nothing, CObj(oChair.ClinicId)), _AO.ChairId)
                ' Clearing the clinic reloads the chair list with every chair and drops the clinic
                ' filter from the dentist query. The chair must then be selected again because its
                ' list was replaced.
                ControlClinicSelectorClinic.Clinic = Nothing
                ComboBoxChair.SelectedValue = _AO.ChairId
                ComboBoxDentist.SelectedValue = _AO.DentistId
            End If
        End If

    End Sub

    ''' <summary>
    ''' The optional arguments let bulk creation set dentist, weekday and status per record. When
    ''' one is Nothing, the matching form control supplies the value instead.
    ''' </summary>
    Private Sub GetValuesFromForm(ByRef AO As AvailabilityObject, _
            Optional ByVal dentistId? As Integer = Nothing, Optional ByVal dayOfWeek? As Integer = Nothing, _
            Optional ByVal availabilityType? As Integer = Nothing)

        With AO
            ' Keeps only the hour and minute on a fixed date so the comparison ignores the
            ' pickers' date parts. For example, start 16:00 and end 08:00 are stored as 08:00 to
            ' 16:00, and the pickers are swapped so the user sees the corrected order.
            Dim dStartTime As New DateTime(1970, 1, 1, DateTimePickerStartTime.Value.Hour, DateTimePickerStartTime.Value.Minute, 0)
            Dim dEndTime As New DateTime(1970, 1, 1, DateTimePickerEndTime.Value.Hour, DateTimePickerEndTime.Value.Minute, 0)

            If dStartTime <= dEndTime Then
                .StartTime = dStartTime
                .EndTime = dEndTime
            Else
                .StartTime = dEndTime
                .EndTime = dStartTime
                DateTimePickerStartTime.Value = dEndTime
                DateTimePickerEndTime.Value = dStartTime
            End If


            ' The validity period covers whole days: from midnight of the first day to 23:59:59 of
            ' the last.
            Dim dValidFrom As New Date(DateTimePickerValidFrom.Value.Year, DateTimePickerValidFrom.Value.Month, DateTimePickerValidFrom.Value.Day, 0, 0, 0)
            Dim dValidTo As New Date(DateTimePickerValidTo.Value.Year, DateTimePickerValidTo.Value.Month, DateTimePickerValidTo.Value.Day, 23, 59, 59)

            ' These copies hold only the date parts, so the order check ignores time of day. For
            ' example, from 10 March and to 5 March become ValidFrom 5 March 00:00 and ValidTo 10
            ' March 23:59:59, and the pickers are swapped.
            Dim dValidFrom1 As New Date(DateTimePickerValidFrom.Value.Year, DateTimePickerValidFrom.Value.Month, DateTimePickerValidFrom.Value.Day, 0, 0, 0)
            Dim dValidTo1 As New Date(DateTimePickerValidTo.Value.Year, DateTimePickerValidTo.Value.Month, DateTimePickerValidTo.Value.Day, 0, 0, 0)
            If dValidFrom1 <= dValidTo1 Then
                .ValidFrom = dValidFrom
                .ValidTo = dValidTo
            Else
                .ValidFrom = dValidTo1
                .ValidTo = New Date(dValidFrom.Year, dValidFrom.Month, dValidFrom.Day, 23, 59, 59)
                DateTimePickerValidTo.Value = dValidFrom
                DateTimePickerValidFrom.Value = dValidTo
            End If

            ' If(x, y) on a nullable takes the override when it has a value, otherwise the
            ' control's value.
            .DayOfWeek = If(dayOfWeek, ComboBoxDayOfWeek.SelectedIndex)
            .AllocationType = If(availabilityType, ComboBoxStatus.SelectedIndex + 1)
            .Period = ComboBoxWeekType.SelectedIndex + 1
            .DentistId = If(dentistId, ComboBoxDentist.SelectedValue)
            .ChairId = ComboBoxChair.SelectedValue
        End With
    End Sub

    ''' <summary>
    ''' SaveObject sets DialogResult to None when validation fails or the user declines the
    ''' confirmation, which keeps the form open. In every other case the form closes.
    ''' </summary>
    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        SaveObject()
        If Me.DialogResult <> System.Windows.Forms.DialogResult.None Then Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a message and returns False at the first failed rule. A chair is always required. An
    ''' edit needs a dentist in the combo. A new entry needs at least one status, at least one
    ''' weekday, and either a checked dentist or the all-dentists box.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        If ComboBoxChair.SelectedValue = Nothing Then
            LORVAFENMessageHandler.ShowMessage("Der skal vælges en stol.", "Tilgængelighed", MessageBoxIcon.Error)
            Return False
        ElseIf ComboBoxDentist.SelectedValue = Nothing AndAlso Not _NewObject Then
            LORVAFENMessageHandler.ShowMessage("Der skal vælges en behandler.", "Tilgængelighed", MessageBoxIcon.Error)
            Return False
        Else

            If _NewObject Then

                If CheckedListBoxStatus.CheckedItems.Count < 1 Then
                    LORVAFENMessageHandler.ShowMessage("Der skal vælges status", "Tilgængelighed", MessageBoxIcon.Error)
                    Return False
                End If

                If CheckedListBoxDentist.CheckedItems.Count < 1 AndAlso Not CheckBoxAllDentists.Checked Then
                    LORVAFENMessageHandler.ShowMessage("Der skal vælges en behandler.", "Tilgængelighed", MessageBoxIcon.Error)
                    Return False
                End If

                If Not CheckBoxMonday.Checked AndAlso
                    Not CheckBoxTuesday.Checked AndAlso
                    Not CheckBoxWednesday.Checked AndAlso
                    Not CheckBoxThursday.Checked AndAlso
                    Not CheckBoxFriday.Checked AndAlso
                    Not CheckBoxSaturday.Checked AndAlso
                    Not CheckBoxSunday.Checked Then

                    LORVAFENMessageHandler.ShowMessage("Der skal vælges ugedag.", "Tilgængelighed", MessageBoxIcon.Error)
                    Return False
                End If

            End If
            Return True
        End If

    End Function

    ''' <summary>
    ''' Validates and confirms first, then creates one record for each dentist, status and weekday
    ''' combination, or updates the single edited record. It then reports failures through a message
    ''' box and DialogResult Cancel.
    ''' </summary>
    Private Sub SaveObject()
        Dim iCounter As Integer
        Dim oAO As AvailabilityObject

        If Not ValidateForm() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If

        ' Asks for confirmation only when more than one dentist would be affected. With all
        ' dentists selected it counts every list item; otherwise it counts only the checked ones.
        If _NewObject AndAlso
          CheckBoxAllDentists.Checked AndAlso
          CheckedListBoxDentist.Items.Count > 1 Then

            If MsgBox(String.Format("Er du sikker på at du vil oprette tilgængelighed for {0} behandlere samtidig?", CheckedListBoxDentist.Items.Count), MsgBoxStyle.YesNo, "Opret") <> MsgBoxResult.Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If

        ElseIf _NewObject AndAlso
          Not CheckBoxAllDentists.Checked AndAlso
          CheckedListBoxDentist.CheckedItems.Count > 1 Then

            If MsgBox(String.Format("Er du sikker på at du vil oprette tilgængelighed for {0} behandlere samtidig?", CheckedListBoxDentist.CheckedItems.Count), MsgBoxStyle.YesNo, "Opret") <> MsgBoxResult.Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        If _NewObject Then

            Dim oDayOfWeekList As New List(Of Integer)

            ' Weekdays use 1 for Sunday through 7 for Saturday, the same numbers as the
            ' ComboBoxDayOfWeek indexes.
            If CheckBoxMonday.Checked Then oDayOfWeekList.Add(2)
            If CheckBoxTuesday.Checked Then oDayOfWeekList.Add(3)
            If CheckBoxWednesday.Checked Then oDayOfWeekList.Add(4)
            If CheckBoxThursday.Checked Then oDayOfWeekList.Add(5)
            If CheckBoxFriday.Checked Then oDayOfWeekList.Add(6)
            If CheckBoxSaturday.Checked Then oDayOfWeekList.Add(7)
            If CheckBoxSunday.Checked Then oDayOfWeekList.Add(1)

            ' When all seven days are checked, the list collapses to a single entry with day 0,
            ' which is index 0 of the weekday combo. This creates one record per dentist and
            ' status instead of seven.
            If oDayOfWeekList.Count > 6 Then
                oDayOfWeekList.Clear()
                oDayOfWeekList.Add(0)
            End If

            ' iCounter starts at the number of records expected and drops by one for each
            ' successful Create, so anything left over counts the failures. For example, 2 days
            ' times 3 statuses times 2 dentists gives 12; if one Create fails, 1 is left.
            iCounter = oDayOfWeekList.Count * CheckedListBoxStatus.CheckedItems.Count

            If Not CheckBoxAllDentists.Checked Then

                iCounter = iCounter * CheckedListBoxDentist.CheckedItems.Count

                ' Each combination gets a fresh AvailabilityObject, so values from one record
                ' never carry over to the next.
                For Each oDentist As PrireRel.CybeTor.Dentist.DL.DentistObject In CheckedListBoxDentist.CheckedItems
                    For Each oStatusListBoxItem As StatusListBoxItem In CheckedListBoxStatus.CheckedItems
                        For Each iDay As Integer In oDayOfWeekList
                            oAO = New AvailabilityObject
                            GetValuesFromForm(oAO, oDentist.DentistId, iDay, oStatusListBoxItem.Value)
                            ' Each Create result replaces _AO. Nothing marks that record as
                            ' failed; it is logged and the loops continue with the next
                            ' combination.
                            _AO = AvailabilityDataManager.Create(oAO)

                            If _AO IsNot Nothing Then
                                iCounter -= 1
                            Else
                                log.ErrorFormat("Error saving availability for dentist {0} on chair {1}.", oAO.DentistId, oAO.ChairId)
                            End If

                        Next

                    Next

                Next

            Else

                ' With all dentists selected, every list item is used whether or not it is
                ' checked.
                iCounter = iCounter * CheckedListBoxDentist.Items.Count

                For Each oDentist As PrireRel.CybeTor.Dentist.DL.DentistObject In CheckedListBoxDentist.Items
                    For Each oStatusListBoxItem As StatusListBoxItem In CheckedListBoxStatus.CheckedItems
                        For Each iDay As Integer In oDayOfWeekList
                            oAO = New AvailabilityObject
                            GetValuesFromForm(oAO, oDentist.DentistId, iDay, oStatusListBoxItem.Value)
                            _AO = AvailabilityDataManager.Create(oAO)

                            If _AO IsNot Nothing Then
                                iCounter -= 1
                            Else
                                log.ErrorFormat("Error saving availability for dentist {0} on chair {1}.", oAO.DentistId, oAO.ChairId)
                            End If

                        Next

                    Next

                Next

            End If

        Else

            ' The edited record is filled in place and then replaced by whatever Update returns;
            ' Nothing signals failure below.
            GetValuesFromForm(_AO)
            _AO = AvailabilityDataManager.Update(_AO)

        End If

        ' Sets DialogResult to Cancel on failure so the caller can tell. The form still closes
        ' afterwards, because the result is not None.
        If Not _NewObject Then
            If _AO Is Nothing Then
                MsgBox("Det opstod en fejl, tilgængeligheden kunne ikke gemmes.")
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        ElseIf iCounter > 0 Then
            MsgBox("Det opstod en fejl, en eller flere af tilgængelighederne blev ikke gemt.")
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form without saving.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Clinic_Changed(ByVal sender As Object, ByVal args As PrireRel.CybeTor.Controls.ClinicChangedEventArgs) Handles ControlClinicSelectorClinic.ClinicChanged
        ' The lists are reloaded only while PrireRel.CybeTor.Main.IsRunning is true; otherwise the
        ' controls keep their current contents.
        If PrireRel.CybeTor.Main.IsRunning Then
            InitDentistSelector()
            InitComboBoxChair()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected clinic's chairs, or all chairs when no clinic is selected, sorted by
    ''' name, with ChairId as the value.
    ''' </summary>
    Private Sub InitComboBoxChair()
        Dim oDataList As DataList

        If ControlClinicSelectorClinic.Clinic IsNot Nothing Then
            oDataList = ChairDataManager.GetDataList(New SingleFieldFilter("clinicId", ControlClinicSelectorClinic.Clinic.ClinicId))
        Else
            oDataList = ChairDataManager.GetDataList
        End If

        PrireRel.Framework.Populator.Populate(ComboBoxChair, oDataList, "Name", "ChairId", True, "Name")

        oDataList = Nothing
    End Sub

    ''' <summary>
    ''' Admins and availability editors get dentists from the data manager, filtered by the clinic
    ''' when one is set and by isActive for new records. A non-admin dentist gets a single entry
    ''' built from the current user. Anyone else gets an empty list. New mode fills the checklist
    ''' and edit mode fills the combo.
    ''' </summary>
    Private Sub InitDentistSelector()
        Dim oCriteria As New DentistCriteria
        Dim oDentistFilter As New DataFilterList
        Dim oDentistList As ArrayList = New ArrayList

        If PermissionManager.IsAdmin(PrireRel.Framework.Statics.TMCUser) OrElse PermissionManager.IsAvailabilityEditor(PrireRel.Framework.Statics.TMCUser) Then
            If ControlClinicSelectorClinic.Clinic IsNot Nothing Then
                Dim oDentistClinicFilter = New PrireRel.General.Dentist.DentistClinicFilter(ControlClinicSelectorClinic.Clinic.ClinicId)
                oDentistFilter.Add(oDentistClinicFilter)
            End If

            If _NewObject Then
                oDentistFilter.Add(New SingleFieldFilter("isActive", True))
            End If

            oDentistList = PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetDataList(oDentistFilter).ToArrayList

        ElseIf PermissionManager.IsNonAdminDentist(PrireRel.Framework.Statics.TMCUser) Then
            Dim oDentist = New PrireRel.CybeTor.Dentist.DL.DentistObject
            ' The current user's UserId is used directly as the DentistId.
            oDentist.DentistId = PrireRel.Framework.Statics.TMCUser.UserId
            oDentist.Name = PrireRel.Framework.Statics.TMCUser.Name
            oDentistList = New ArrayList
            oDentistList.Add(oDentist)

        End If

        If _NewObject Then
            PrireRel.Framework.Populator.Populate(CheckedListBoxDentist, oDentistList, "Name", "DentistId")
        Else
            PrireRel.Framework.Populator.Populate(ComboBoxDentist, oDentistList, "Name", "DentistId")
        End If
    End Sub

    ''' <summary>
    ''' The checklist is disabled while all dentists are selected, because SaveObject then ignores
    ''' which items are checked.
    ''' </summary>
    Private Sub CheckBoxAllDentists_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAllDentists.CheckedChanged
        If CheckBoxAllDentists.Checked Then
            CheckedListBoxDentist.Enabled = False
        Else
            CheckedListBoxDentist.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Pairs a status label with the AllocationType value it stands for. The status checklist binds
    ''' to it through the Name and Value property names.
    ''' </summary>
    Private Class StatusListBoxItem
        Private _Name As String
        Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        Private _Value As Integer
        Property Value() As Integer
            Get
                Return _Value
            End Get
            Set(ByVal Value As Integer)
                _Value = Value
            End Set
        End Property

        Sub New(ByVal statusName As String, ByVal statusValue As Integer)
            Me.Name = statusName
            Me.Value = statusValue
        End Sub
    End Class

End Class
