' A user control edits which counties, school and private dental clinic a patient belongs to,
' along with a journal-sent date and the start and end dates of a home-county agreement.
' UpdateControl copies a PatientObject into the fields and UpdateDataObject copies them back. Both
' do nothing unless Main.IsRunning is true. Each of the three optional dates pairs a standalone
' checkbox with a DateTimePicker. Paired event handlers keep the checkbox's Checked and the
' picker's Checked equal and show only one of the two controls. Edits reach the host through
' ContentChangedEvent, and DataObjectSynced decides whether the two school fields are editable.
Imports System.Windows.Forms
Imports PrireRel.CybeTor.Controls
Imports PrireRel.CybeTor.Patient.UI
Imports PrireRel.CybeTor.Patient
Imports PrireRel.CybeTor.Patient.DL
Imports log4net

Public Class ControlPatientRecordBelongsTo
    Inherits UserControl
    Implements IPatientControl

    ''' <summary>
    ''' Raised from the clinic selector handler and from GuiWatcher1, so the host learns of edits
    ''' without polling the fields.
    ''' </summary>
    Public Event ContentChangedEvent As EventHandler Implements IPatientControl.ContentChangedEvent
    Public Event RequestGlobalRefresh As EventHandler Implements IPatientControl.RequestGlobalRefresh

    ''' <summary>
    ''' Logger for this type; UpdateControl writes a warning here when it cannot put a stored date
    ''' into a picker.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' When Main.IsRunning is false, the pickers keep their designer values and neither county
    ''' combo box is filled. Otherwise the pickers start at the current time, so ticking a date
    ''' checkbox before a patient is loaded shows today. Both combo boxes get the county list with
    ''' "Name" shown.
    ''' </summary>
    Private Sub Init()
        If Main.IsRunning Then
            With Me
                .DateTimePickerJournalSentDate.Value = Now
                .DatePickerPatientAgreementDate.Value = Now
                .DatePickerAgreementEnd.Value = Now
                PrireRel.CybeTor.Data.DataManagerFactory.CountyDataManager.GetDataList.Populate(.ComboBoxHomeCountyCode, "Name", "")
                PrireRel.CybeTor.Data.DataManagerFactory.CountyDataManager.GetDataList.Populate(.ComboBoxResponsibleCountyCode, "Name", "")
            End With
        End If

    End Sub

    ''' <summary>
    ''' Init must run after InitializeComponent because it reads the pickers and combo boxes that
    ''' InitializeComponent creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Init()
    End Sub

    Private Sub ControlPatientRecordPatientStatus_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Me.Width / 2 gives a Double, which is rounded to an Integer when assigned to Width; for
        ' example, a width of 301 gives 150.5, which rounds to even, so the left panel becomes
        ' 150.
        Me.PanelLeft.Width = Me.Width / 2
    End Sub

    ''' <summary>
    ''' Writes every field back into P, storing Nothing where a field is empty, unselected or
    ''' unchecked. Only properties of P change; the reference itself is not reassigned.
    ''' </summary>
    Public Sub UpdateDataObject(ByRef P As PatientObject) Implements IPatientControl.UpdateDataObject
        If Main.IsRunning Then
            With Me
                P.SchoolDistrict = .TextPatientRegionSchool.Text

                If .TextPatientSchoolCode.Text <> "" Then
                    ' Integer.Parse throws a FormatException for text such as "12a", and nothing
                    ' in this method catches it, so the exception reaches the caller.
                    P.SchoolCode = Integer.Parse(.TextPatientSchoolCode.Text)
                Else
                    P.SchoolCode = Nothing
                End If

                P.DentistCountyComment = .TextPatientCause.Text

                ' The clinic id is stored only when the selector reports a selection; otherwise
                ' the patient's private clinic is cleared.
                If .ControlClinicSelectorPatientPrivateDentist.ClinicSelected Then
                    P.PrivateClinicid = .ControlClinicSelectorPatientPrivateDentist.Clinic.ClinicId
                Else
                    P.PrivateClinicid = Nothing
                End If

                If .CheckPatientCounterPaymentYes.Checked Then
                    P.IsHomeCountyEqualized = True
                Else
                    P.IsHomeCountyEqualized = False
                End If

                ' "-1" is the value that means no county; any other selected value is converted to
                ' an Integer county code.
                If Not .ComboBoxHomeCountyCode.SelectedValue = "-1" Then
                    P.HomeCountyCode = CInt(.ComboBoxHomeCountyCode.SelectedValue)
                Else
                    P.HomeCountyCode = Nothing
                End If

                If Not .ComboBoxResponsibleCountyCode.SelectedValue = "-1" Then
                    P.ResponsibleCountyCode = Integer.Parse(.ComboBoxResponsibleCountyCode.SelectedValue)
                Else
                    P.ResponsibleCountyCode = Nothing
                End If

                ' The picker's own Checked state decides both the JournalSent flag and the date,
                ' so a saved date always comes with JournalSent = True.
                If .DateTimePickerJournalSentDate.Checked = True Then
                    P.JournalSent = True
                    P.JournalSentDate = .DateTimePickerJournalSentDate.Value
                Else
                    P.JournalSent = False
                    P.JournalSentDate = Nothing
                End If

                If .DatePickerPatientAgreementDate.Checked = True Then
                    P.HomeCountyAgreementDate = .DatePickerPatientAgreementDate.Value
                Else
                    P.HomeCountyAgreementDate = Nothing
                End If

                If .DatePickerAgreementEnd.Checked = True Then
                    P.HomeCountyAgreementEndDate = .DatePickerAgreementEnd.Value
                Else
                    P.HomeCountyAgreementEndDate = Nothing
                End If

            End With
        End If


    End Sub

    ''' <summary>
    ''' Fills the fields in a fixed order: text and clinic, then counties, then the checkbox and
    ''' picker visibility, and the date values last. Each date value is set in its own Try, so a
    ''' date the picker rejects (for example one outside its MinDate/MaxDate range) only logs a
    ''' warning and the rest of the control stays filled.
    ''' </summary>
    Public Sub UpdateControl(P As PatientObject) Implements IPatientControl.UpdateControl
        If Main.IsRunning Then
            With Me

                If Not P.SchoolCode.HasValue Then
                    .TextPatientSchoolCode.Text = ""
                Else
                    ' The Integer school code is converted implicitly to text here;
                    ' UpdateDataObject parses it back.
                    .TextPatientSchoolCode.Text = P.SchoolCode.Value
                End If

                .TextPatientRegionSchool.Text = P.SchoolDistrict
                .TextPatientCause.Text = P.DentistCountyComment

                ' GetValueOrDefault treats a missing value as False, so an unknown equalization
                ' state shows as unchecked.
                If P.IsHomeCountyEqualized.GetValueOrDefault() Then
                    .CheckPatientCounterPaymentYes.Checked = True
                Else
                    .CheckPatientCounterPaymentYes.Checked = False
                End If

                ' if the patient has a private clinic set
                If P.PrivateClinicid.HasValue Then
                    ' With a clinic id, the clinic is loaded by id into the selector. Without one,
                    ' the selector is cleared and GetClinicDetails empties the three clinic
                    ' labels.
                    .ControlClinicSelectorPatientPrivateDentist.Clinic = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(P.PrivateClinicid.Value)
                Else
                    .ControlClinicSelectorPatientPrivateDentist.Clinic = Nothing
                    GetClinicDetails()
                End If


                If Not P.HomeCountyCode.HasValue Then
                    ' A missing county selects the first entry of the list that Init loaded.
                    .ComboBoxHomeCountyCode.SelectedIndex = 0
                Else
                    .ComboBoxHomeCountyCode.SelectedValue = P.HomeCountyCode.Value.ToString
                End If

                If Not P.ResponsibleCountyCode.HasValue Then
                    .ComboBoxResponsibleCountyCode.SelectedIndex = 0
                Else
                    .ComboBoxResponsibleCountyCode.SelectedValue = P.ResponsibleCountyCode.Value.ToString
                End If

                ' A JournalSent of Nothing and a JournalSent of False give the same display: the
                ' standalone checkbox is shown unchecked and the picker is hidden and unchecked.
                ' True shows the checked picker and hides the checkbox, which is still marked
                ' checked so the pair stays in step.
                If Not P.JournalSent Is Nothing Then
                    If Not P.JournalSent.Value = False Then

                        .CheckBoxShowJournalSent.Checked = True
                        .DateTimePickerJournalSentDate.Checked = True
                        .DateTimePickerJournalSentDate.Visible = True
                        .CheckBoxShowJournalSent.Visible = False
                    Else
                        .CheckBoxShowJournalSent.Checked = False
                        .CheckBoxShowJournalSent.Visible = True
                        .DateTimePickerJournalSentDate.Checked = False
                        .DateTimePickerJournalSentDate.Visible = False
                    End If
                Else
                    .CheckBoxShowJournalSent.Checked = False
                    .CheckBoxShowJournalSent.Visible = True
                    .DateTimePickerJournalSentDate.Checked = False
                    .DateTimePickerJournalSentDate.Visible = False
                End If

                ' The agreement dates take their visibility from whether the date is present,
                ' whereas the journal uses the separate JournalSent flag.
                If P.HomeCountyAgreementDate.HasValue Then
                    .CheckBoxAgreementDate.Checked = True
                    .DatePickerPatientAgreementDate.Checked = True
                    .DatePickerPatientAgreementDate.Visible = True
                    .CheckBoxAgreementDate.Visible = False
                Else
                    .CheckBoxAgreementDate.Checked = False
                    .CheckBoxAgreementDate.Visible = True
                    .DatePickerPatientAgreementDate.Checked = False
                    .DatePickerPatientAgreementDate.Visible = False
                End If

                If P.HomeCountyAgreementEndDate.HasValue Then
                    .CheckBoxAgreementEndDate.Checked = True
                    .DatePickerAgreementEnd.Checked = True
                    .DatePickerAgreementEnd.Visible = True
                    .CheckBoxAgreementEndDate.Visible = False
                Else
                    .CheckBoxAgreementEndDate.Checked = False
                    .CheckBoxAgreementEndDate.Visible = True
                    .DatePickerAgreementEnd.Checked = False
                    .DatePickerAgreementEnd.Visible = False
                End If

                Try
                    ' If the date is absent the picker's Value is left alone, so it keeps the
                    ' current time from Init or the date of a previously loaded patient. The
                    ' picker is unchecked in that case, so UpdateDataObject still saves Nothing.
                    If P.JournalSentDate IsNot Nothing Then
                        .DateTimePickerJournalSentDate.Value = P.JournalSentDate.Value
                    End If
                Catch ex As Exception
                    log.Warn("JournalSentDate", ex)
                End Try

                Try
                    If P.HomeCountyAgreementDate IsNot Nothing Then
                        .DatePickerPatientAgreementDate.Value = P.HomeCountyAgreementDate.Value
                    End If
                Catch ex As Exception
                    log.Warn("HomeCountyAgreementDate", ex)
                End Try

                Try
                    If P.HomeCountyAgreementEndDate IsNot Nothing Then
                        .DatePickerAgreementEnd.Value = P.HomeCountyAgreementEndDate.Value
                    End If
                Catch ex As Exception
                    log.Warn("DatePickerAgreementEnd", ex)
                End Try
            End With
        End If
    End Sub


    ''' <summary>
    ''' Shows the selected clinic's phone number, street address, and zip and city joined by two
    ''' spaces. With no clinic, all three labels are blanked.
    ''' </summary>
    Private Sub GetClinicDetails()
        If Not ControlClinicSelectorPatientPrivateDentist.Clinic Is Nothing Then


            LabelDisplayPrivateClinicPhone.Text = ControlClinicSelectorPatientPrivateDentist.Clinic.PhoneNumber
            LabelDisplayPrivateClinicAddress.Text = ControlClinicSelectorPatientPrivateDentist.Clinic.StreetAddress
            LabelDisplayPrivateClinicZipCity.Text = ControlClinicSelectorPatientPrivateDentist.Clinic.Zip & "  " & ControlClinicSelectorPatientPrivateDentist.Clinic.City

        Else

            LabelDisplayPrivateClinicPhone.Text = ""
            LabelDisplayPrivateClinicAddress.Text = ""
            LabelDisplayPrivateClinicZipCity.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' ManualEditingAllowed affects only the school district and school code boxes; every other
    ''' field keeps its editable state. P is read but not changed.
    ''' </summary>
    Public Sub DataObjectSynced(ByRef P As PatientObject) Implements IPatientControl.DataObjectSynced
        If P.ManualEditingAllowed Then
            ControlPatientRecord.SetControlReadOnly(Me.TextPatientRegionSchool, False)
            ControlPatientRecord.SetControlReadOnly(Me.TextPatientSchoolCode, False)
        Else
            ControlPatientRecord.SetControlReadOnly(Me.TextPatientRegionSchool, True)
            ControlPatientRecord.SetControlReadOnly(Me.TextPatientSchoolCode, True)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the clinic labels first, then raises ContentChangedEvent with Nothing as both
    ''' sender and args.
    ''' </summary>
    Private Sub ControlClinicSelectorPatientPrivateDentist_ClinicChanged(sender As Object, args As ClinicChangedEventArgs) Handles ControlClinicSelectorPatientPrivateDentist.ClinicChanged
        If Main.IsRunning Then
            GetClinicDetails()
            RaiseEvent ContentChangedEvent(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Ticking shows the picker already checked and hides this checkbox. Unticking does the
    ''' reverse. The DateTimePicker handler below writes back matching values, and assigning a
    ''' CheckBox the value it already has raises no new CheckStateChanged, so the two handlers do
    ''' not call each other endlessly.
    ''' </summary>
    Private Sub CheckBoxShowJournalSent_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBoxShowJournalSent.CheckStateChanged
        Dim chBp = CType(sender, System.Windows.Forms.CheckBox)
        If chBp.Checked Then
            Me.DateTimePickerJournalSentDate.Checked = True
            Me.DateTimePickerJournalSentDate.Visible = True
            Me.CheckBoxShowJournalSent.Visible = False
        Else
            Me.DateTimePickerJournalSentDate.Checked = False
            Me.DateTimePickerJournalSentDate.Visible = False
            Me.CheckBoxShowJournalSent.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on any change of the journal picker and copies its Checked state back into the
    ''' visibility and into the hidden checkbox. When the user clears the picker's own check box,
    ''' the picker hides and the unchecked standalone checkbox reappears so the date can be turned
    ''' on again.
    ''' </summary>
    Private Sub DateTimePickerJournalSentDate_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerJournalSentDate.ValueChanged
        Dim chBp = CType(sender, System.Windows.Forms.DateTimePicker)
        If chBp.Checked Then
            Me.DateTimePickerJournalSentDate.Visible = True
            Me.CheckBoxShowJournalSent.Visible = False
            Me.CheckBoxShowJournalSent.Checked = True
        Else
            Me.DateTimePickerJournalSentDate.Visible = False
            Me.CheckBoxShowJournalSent.Visible = True
            Me.CheckBoxShowJournalSent.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same show and hide rule as the journal checkbox, applied to the agreement start date.
    ''' </summary>
    Private Sub CheckAgreement_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBoxAgreementDate.CheckStateChanged
        Dim chBp = CType(sender, System.Windows.Forms.CheckBox)
        If chBp.Checked Then
            Me.DatePickerPatientAgreementDate.Checked = True
            Me.DatePickerPatientAgreementDate.Visible = True
            Me.CheckBoxAgreementDate.Visible = False
        Else
            Me.DatePickerPatientAgreementDate.Checked = False
            Me.DatePickerPatientAgreementDate.Visible = False
            Me.CheckBoxAgreementDate.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the agreement end date. This handler is wired to CheckedChanged, which for a
    ''' two-state checkbox fires on the same changes as CheckStateChanged.
    ''' </summary>
    Private Sub CheckAgreementEndDate_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBoxAgreementEndDate.CheckedChanged
        Dim chBox = CType(sender, System.Windows.Forms.CheckBox)

        If chBox.Checked Then
            Me.DatePickerAgreementEnd.Checked = True
            Me.DatePickerAgreementEnd.Visible = True
            Me.CheckBoxAgreementEndDate.Visible = False
        Else
            Me.DatePickerAgreementEnd.Checked = False
            Me.DatePickerAgreementEnd.Visible = False
            Me.CheckBoxAgreementEndDate.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the end-date picker's Checked state back into its checkbox and visibility, as the
    ''' journal picker handler does.
    ''' </summary>
    Private Sub DatePickerAgreementEndDate_ValueChanged(sender As Object, e As EventArgs) Handles DatePickerAgreementEnd.ValueChanged
        Dim dt = CType(sender, System.Windows.Forms.DateTimePicker)
        If dt.Checked Then
            Me.DatePickerAgreementEnd.Visible = True
            Me.CheckBoxAgreementEndDate.Visible = False
            Me.CheckBoxAgreementEndDate.Checked = True
        Else
            Me.DatePickerAgreementEnd.Visible = False
            Me.CheckBoxAgreementEndDate.Visible = True
            Me.CheckBoxAgreementEndDate.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the agreement-date picker's Checked state back into its checkbox and visibility.
    ''' </summary>
    Private Sub DatePickerAgreementDate_ValueChanged(sender As Object, e As EventArgs) Handles DatePickerPatientAgreementDate.ValueChanged
        Dim dpicker = CType(sender, System.Windows.Forms.DateTimePicker)
        If dpicker.Checked Then
            Me.DatePickerPatientAgreementDate.Visible = True
            Me.CheckBoxAgreementDate.Visible = False
            Me.CheckBoxAgreementDate.Checked = True
        Else
            Me.DatePickerPatientAgreementDate.Visible = False
            Me.CheckBoxAgreementDate.Visible = True
            Me.CheckBoxAgreementDate.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Passes on GuiWatcher1's notification with its original sender and args, unlike the clinic
    ''' handler, which passes Nothing.
    ''' </summary>
    Private Sub GuiWatcher1_ContentChanged(sender As Object, e As EventArgs) Handles GuiWatcher1.ContentChanged
        RaiseEvent ContentChangedEvent(sender, e)
    End Sub
End Class
