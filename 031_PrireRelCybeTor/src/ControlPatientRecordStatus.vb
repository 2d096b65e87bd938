' A WinForms user control that shows and edits a patient's status data: archive state, preferred
' weekdays, week pattern and time, appointment notice channels, free-text notes, risk profile and
' booking permissions. UpdateControl copies a PatientObject into the controls, and
' UpdateDataObject writes them back. Weekdays and notice channels are packed as integer bit masks.
' Edits to the wired controls raise ContentChangedEvent, and the archive button also raises
' RequestGlobalRefresh. The archive state lives only in a label's text between the two calls, and
' DataObjectSynced shows the last-update timestamp.
Imports log4net
Imports PrireRel.CybeTor.Patient.UI

Public Class ControlPatientRecordStatus
    Implements IPatientControl

    ''' <summary>
    ''' The logger takes its name from the declaring type and is used only to note unlisted combo
    ''' values.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Init()
        ' When IsRunning is False nothing is populated or wired, so the combo boxes stay empty and
        ' no change events are raised.
        If IsRunning = False Then Return

        ' UpdateControl and UpdateDataObject treat index 0 of ComboBoxRiskProfile as "no risk
        ' profile", so the item order that Populate produces matters.
        Data.DataManagerFactory.KeywordDataManager.Populate("preferredTime", ComboBoxHourMask)
        Data.DataManagerFactory.KeywordDataManager.Populate("preferredEqualWeeks", ComboBoxWeekMask)
        Data.DataManagerFactory.KeywordDataManager.Populate("PatientRiskProfile", ComboBoxRiskProfile, "")
        ' Handlers are attached after the combo boxes are filled, so filling them raises no change
        ' event. Setting values later in UpdateControl does raise ContentChangedEvent.
        AddHandler CheckBoxRecordType.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxMonday.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxTuesday.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxWednesday.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxThursday.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxFriday.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxSaturday.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxSunday.CheckStateChanged, AddressOf FireContentChangedEvent
        AddHandler ComboBoxHourMask.SelectedValueChanged, AddressOf FireContentChangedEvent
        AddHandler ComboBoxWeekMask.SelectedValueChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxAppointmentByLetter.CheckedChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxAppointmentBySMS.CheckedChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxAppointmentByEmail.CheckedChanged, AddressOf FireContentChangedEvent
        AddHandler TextPatientJournal.TextChanged, AddressOf FireContentChangedEvent
        AddHandler TextPatientMeansOfTravel.TextChanged, AddressOf FireContentChangedEvent
        AddHandler TextPatientStatusComment.TextChanged, AddressOf FireContentChangedEvent
        ' A click both raises ContentChangedEvent here and toggles the label in
        ' ButtonSetPatientArchiveStatus_Click.
        AddHandler ButtonSetPatientArchiveStatus.Click, AddressOf FireContentChangedEvent
        AddHandler ComboBoxRiskProfile.SelectedIndexChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxAllowPatientBookingRegular.CheckedChanged, AddressOf FireContentChangedEvent
        AddHandler CheckBoxAllowPatientBookingEmergency.CheckedChanged, AddressOf FireContentChangedEvent
    End Sub

    ''' <summary>
    ''' One handler signature fits every wired event. It raises ContentChangedEvent with Nothing for
    ''' sender and args, so listeners cannot tell which control changed.
    ''' </summary>
    Private Sub FireContentChangedEvent(sender As Object, e As EventArgs)
        If IsRunning = False Then Return

        RaiseEvent ContentChangedEvent(Nothing, Nothing)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Init must follow InitializeComponent because it uses the controls that the designer
        ' creates.
        Init()
    End Sub


    ' Indeholder konstanter for patient arkiverings status
    Dim CONST_STATUS_ACTIVE As String = "Aktiv"
    ''' <summary>
    ''' UpdateDataObject and the click handler compare the label text with these strings. Any text
    ''' other than exactly CONST_STATUS_ACTIVE is read back as archived.
    ''' </summary>
    Dim CONST_STATUS_ARCHIVED As String = "Arkiveret"

    Public Sub UpdateControl(ByVal P As Patient.DL.PatientObject) Implements IPatientControl.UpdateControl
        If IsRunning = False Then Return

        Dim t As Integer

        ' set patient archived according to status
        If P.IsArchived Then
            ' The literal must stay equal to CONST_STATUS_ARCHIVED so that the toggle and the
            ' read-back agree.
            LabelDisplayPatientArchiveStatus.Text = "Arkiveret"
            ButtonSetPatientArchiveStatus.Text = "Aktiver"
            ButtonSetPatientArchiveStatus.Enabled = True
        Else
            LabelDisplayPatientArchiveStatus.Text = CONST_STATUS_ACTIVE
            ButtonSetPatientArchiveStatus.Text = "Arkiver"
            ButtonSetPatientArchiveStatus.Enabled = True
        End If

        If P.PreferredDay Is Nothing Then
            CheckBoxSunday.Checked = False
            CheckBoxMonday.Checked = False
            CheckBoxTuesday.Checked = False
            CheckBoxWednesday.Checked = False
            CheckBoxThursday.Checked = False
            CheckBoxFriday.Checked = False
            CheckBoxSaturday.Checked = False
        Else
            ' The weekday mask is Sunday=1, Monday=2, Tuesday=4, Wednesday=8, Thursday=16,
            ' Friday=32, Saturday=64. For example, 42 = 2+8+32 checks Monday, Wednesday and
            ' Friday. A nonzero And result converts to True.
            t = CInt(P.PreferredDay)
            If ((t And 1)) Then
                CheckBoxSunday.Checked = True
            Else
                CheckBoxSunday.Checked = False
            End If

            If ((t And 2)) Then
                CheckBoxMonday.Checked = True
            Else
                CheckBoxMonday.Checked = False
            End If

            If ((t And 4)) Then
                CheckBoxTuesday.Checked = True
            Else
                CheckBoxTuesday.Checked = False
            End If

            If ((t And 8)) Then
                CheckBoxWednesday.Checked = True
            Else
                CheckBoxWednesday.Checked = False
            End If

            If ((t And 16)) Then
                CheckBoxThursday.Checked = True
            Else
                CheckBoxThursday.Checked = False
            End If

            If ((t And 32)) Then
                CheckBoxFriday.Checked = True
            Else
                CheckBoxFriday.Checked = False
            End If

            If ((t And 64)) Then
                CheckBoxSaturday.Checked = True
            Else
                CheckBoxSaturday.Checked = False
            End If
        End If

        CheckBoxRecordType.Checked = P.ManualEditingAllowed

        If P.PreferredDayEqualWeeks IsNot Nothing Then
            ' An unlisted value is only logged. The assignment below still runs with the value's
            ' string form.
            If Not ComboBoxWeekMask.ContainsValue(P.PreferredDayEqualWeeks) Then
                log.Debug("invalid PreferredDayEqualWeeks value found in patient with id : " + P.PatientId.ToString() + ", selecting blank and detecting later.")
            End If
            ComboBoxWeekMask.SelectedValue = P.PreferredDayEqualWeeks.ToString()
        Else
            ' When SelectedValue is then Nothing, UpdateDataObject leaves PreferredDayEqualWeeks
            ' unchanged.
            ComboBoxWeekMask.SelectedIndex = -1
        End If

        If P.PreferredTime IsNot Nothing Then
            If Not ComboBoxHourMask.ContainsValue(P.PreferredTime) Then
                log.Debug("invalid PreferredTime value found in patient with id : " + P.PatientId.ToString() + ", selecting blank and detecting later.")
            End If
            ComboBoxHourMask.SelectedValue = P.PreferredTime.ToString()
        Else
            ComboBoxHourMask.SelectedIndex = -1
        End If

        'get induction media id
        Dim inductionMedia As Integer
        Try
            ' Any conversion failure is treated as 0, which clears all three channel boxes.
            inductionMedia = CInt(P.InductionMediaid)
        Catch ex As Exception
            inductionMedia = 0
        End Try
        ' Channel bits are letter=2, email=4 and SMS=8. For example, 10 checks letter and SMS.
        ' UpdateDataObject rebuilds from these three bits only, so any other bit is dropped on
        ' save.
        If ((inductionMedia And 2)) Then
            CheckBoxAppointmentByLetter.Checked = True
        Else
            CheckBoxAppointmentByLetter.Checked = False
        End If

        If ((inductionMedia And 4)) Then
            CheckBoxAppointmentByEmail.Checked = True
        Else
            CheckBoxAppointmentByEmail.Checked = False
        End If

        If ((inductionMedia And 8)) Then
            CheckBoxAppointmentBySMS.Checked = True
        Else
            CheckBoxAppointmentBySMS.Checked = False
        End If


        TextPatientStatusComment.Text = P.PatientStatusComment
        TextPatientJournal.Text = P.PhysicalJournal
        TextPatientMeansOfTravel.Text = P.Conveyance

        If P.RiskProfile Is Nothing Then
            ' A missing risk profile selects the first item, which UpdateDataObject maps back to
            ' Nothing.
            ComboBoxRiskProfile.SelectedIndex = 0
        Else
            ComboBoxRiskProfile.SelectedValue = P.RiskProfile.ToString()
        End If

        CheckBoxAllowPatientBookingRegular.Checked = P.AllowPatientBookingRegular
        CheckBoxAllowPatientBookingEmergency.Checked = P.AllowPatientBookingEmergency
        ' The checkbox is inverted: checked means health schema requests are not allowed.
        checkBoxPreventHealthSchemaRequest.Checked = Not P.AllowHealthSchemaRequest
    End Sub

    Private Sub ButtonSetPatientArchiveStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPatientArchiveStatus.Click
        If IsRunning = False Then Return

        ' Only the label flips here. The patient object changes when UpdateDataObject reads the
        ' label.
        If LabelDisplayPatientArchiveStatus.Text = CONST_STATUS_ACTIVE Then
            LabelDisplayPatientArchiveStatus.Text = CONST_STATUS_ARCHIVED
        Else
            LabelDisplayPatientArchiveStatus.Text = CONST_STATUS_ACTIVE
        End If

        RaiseEvent RequestGlobalRefresh(Nothing, Nothing)


    End Sub

    Private Sub ControlPatientRecordPatientStatus_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Width / 2 is a Double converted to Integer with banker's rounding. For example, 301
        ' gives 150.5, which becomes 150.
        PanelLeft.Width = Me.Width / 2
    End Sub


    Public Sub UpdateDataObject(ByRef P As Patient.DL.PatientObject) Implements IPatientControl.UpdateDataObject
        ' P is modified in place.
        If IsRunning = False Then Return

        'calculate preferred weeks

        If ComboBoxWeekMask.SelectedValue IsNot Nothing Then
            ' Integer.Parse throws if the keyword values are not integer text.
            P.PreferredDayEqualWeeks = Integer.Parse(ComboBoxWeekMask.SelectedValue.ToString())
        End If

        If ComboBoxHourMask.SelectedValue IsNot Nothing Then
            P.PreferredTime = Integer.Parse(ComboBoxHourMask.SelectedValue.ToString())
        End If
        'calculate  induction media
        P.InductionMediaid = 0
        ' i starts at 0 and sums the checked channel bits. For example, letter plus email gives 6.
        Dim i As Integer

        If CheckBoxAppointmentByLetter.Checked Then
            i += 2
        End If

        If CheckBoxAppointmentByEmail.Checked Then
            i += 4
        End If

        If CheckBoxAppointmentBySMS.Checked Then
            i += 8
        End If
        P.InductionMediaid = i

        'calculate  weekday mask
        Dim weekmask As Integer = 0
        If CheckBoxSunday.Checked Then
            weekmask += 1
        End If

        If CheckBoxMonday.Checked Then
            weekmask += 2
        End If

        If CheckBoxTuesday.Checked Then
            weekmask += 4
        End If

        If CheckBoxWednesday.Checked Then
            weekmask += 8
        End If

        If CheckBoxThursday.Checked Then
            weekmask += 16
        End If

        If CheckBoxFriday.Checked Then
            weekmask += 32
        End If

        If CheckBoxSaturday.Checked Then
            weekmask += 64
        End If
        ' No checked day gives 0, not Nothing, so a null PreferredDay becomes 0 once saved.
        P.PreferredDay = weekmask

        P.ManualEditingAllowed = CheckBoxRecordType.Checked

        If LabelDisplayPatientArchiveStatus.Text = CONST_STATUS_ACTIVE Then
            P.IsArchived = False
        Else
            P.IsArchived = True
        End If

        P.PhysicalJournal = TextPatientJournal.Text
        P.Conveyance = TextPatientMeansOfTravel.Text
        P.PatientStatusComment = TextPatientStatusComment.Text

        ' Index 0 clears the profile. Index -1 with SelectedValue Nothing leaves P.RiskProfile as
        ' it was.
        If ComboBoxRiskProfile.SelectedIndex = 0 Then
            P.RiskProfile = Nothing
        ElseIf ComboBoxRiskProfile.SelectedValue IsNot Nothing Then
            P.RiskProfile = Integer.Parse(ComboBoxRiskProfile.SelectedValue.ToString())
        End If

        P.AllowPatientBookingRegular = CheckBoxAllowPatientBookingRegular.Checked
        P.AllowPatientBookingEmergency = CheckBoxAllowPatientBookingEmergency.Checked
        ' The inversion here mirrors the one in UpdateControl.
        P.AllowHealthSchemaRequest = Not checkBoxPreventHealthSchemaRequest.Checked
    End Sub


    Public Event ContentChangedEvent As EventHandler Implements IPatientControl.ContentChangedEvent
    Public Event RequestGlobalRefresh As EventHandler Implements IPatientControl.RequestGlobalRefresh

    Public Sub DataObjectSynced(ByRef P As Patient.DL.PatientObject) Implements IPatientControl.DataObjectSynced
        If P.LastUpdate IsNot Nothing Then
            ' The long date uses the current culture, followed by ", kl. " and the 24-hour time,
            ' for example ", kl. 14:05:09". A missing LastUpdate clears the label.
            LabelPatientLastEditedDate.Text = P.LastUpdate.Value.ToLongDateString()
            LabelPatientLastEditedDate.Text += ", kl. " + P.LastUpdate.Value.ToString("HH:mm:ss")
        Else
            LabelPatientLastEditedDate.Text = ""
        End If
    End Sub
End Class
