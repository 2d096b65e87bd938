' Shows and edits a patient's general details (CPR number, names, contact data, school, status,
' preferred clinics and dentists, ortho status and an internal note) in a WinForms user control
' that the host drives through IPatientControl. The host pushes a patient in with UpdateControl,
' which fills the fields; it reads them back with UpdateDataObject and calls DataObjectSynced to
' decide which fields are editable and to enable the note button. Edits are funnelled into
' ContentChangedEvent, except while IsBindingData is set. The field P holds the last patient
' handed in, and the clinic, ortho status and NemSMS handlers read it, so it is assigned before
' any of them run. The ortho status combo is rebuilt in one of three shapes (with a none entry, as
' the plain list, or with an extra entry for a value not in the list), and UpdateDataObject tells
' these shapes apart when writing back.
Imports System.Text.RegularExpressions
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.Framework
Imports PrireRel.General
Imports PrireRel.Journal
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.Journal.BM
Imports PrireRel.CybeTor.Journal.BM.Model
Imports PrireRel.CybeTor.Journal.BM.OrtoVisitation
Imports PrireRel.CybeTor.Controls.ClinicSelector

Public Class ControlPatientRecordGeneralInfo
    Inherits System.Windows.Forms.UserControl
    Implements PrireRel.CybeTor.Patient.UI.IPatientControl

    ''' <summary>
    ''' Logger named after the declaring type, used for the binding trace and for warnings about
    ''' unknown ortho status values.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Assigned in UpdateOrtoStatus only when the patient has no ortho status; its Results are then
    ''' scanned for ortho visitation schemas that may carry one.
    ''' </summary>
    Friend WithEvents CBM As ContinuationBusinessManager
    Friend WithEvents RC As ResultCollection

    Dim pdm As PrireRel.CybeTor.Patient.DL.PatientDataManager
    Dim currentPatient As Patient.DL.PatientObject

    Private objOrtoVisitation As OrtoVisitationSchemaDataObject = Nothing

    ''' <summary>
    ''' Notifies the subscriber of a change in the content or otherwise requiring a save
    ''' </summary>
    Public Event ContentChangedEvent As EventHandler Implements Patient.UI.IPatientControl.ContentChangedEvent

    ''' <summary>
    ''' Request a global refresh of Patient information
    ''' </summary>
    Public Event RequestGlobalRefresh As EventHandler Implements Patient.UI.IPatientControl.RequestGlobalRefresh

    ''' <summary>
    ''' Utility constant: DEFAULT VALUE
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_DEFAULT_ORTOSTATUS As String = "TMTDFBA001"

    ''' <summary>
    ''' Utility constant: NONE
    ''' </summary>
    Private Const CONST_PATIENTSTATUS_NONE As String = "Ingen"
    ''' <summary>
    ''' Placeholder text for the regular dentist combo; BindDentists passes it as the wildcard
    ''' entry, and UpdateDataObject treats index 0 as no dentist.
    ''' </summary>
    Private Const CONST_REG_DENTIST_NONE As String = "(ingen valgt)"

    ''' <summary>
    ''' Utility constant: NONE
    ''' </summary>
    Private Const CONST_ORTO_DENTIST_NONE As String = "(ingen valgt)"

    ''' <summary>
    ''' While True, FireContentChangedEvent suppresses notifications and UpdateControl skips
    ''' binding; in the shown code only Init sets it, around the patient status population.
    ''' </summary>
    Private IsBindingData As Boolean
    ''' <summary>
    ''' Patient last passed to UpdateControl or DataObjectSynced; the clinic, ortho status and
    ''' NemSMS code read it, and it is Nothing until the first of those calls.
    ''' </summary>
    Dim P As Patient.DL.PatientObject
    ''' <summary>
    ''' Working copy of the note edited in the note dialog; it is loaded from InternalNote, written
    ''' to YellowNote by UpdateDataObject, and its emptiness chooses the note icon.
    ''' </summary>
    Public Note As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent because it attaches handlers to, and fills, the controls
        ' the designer code creates.
        Init()
    End Sub

    Private Sub Init()
        ' Nothing is populated or wired when Main.IsRunning is False, so the control stays an
        ' empty shell in that case.
        If Main.IsRunning Then

            ' Any change events raised while the status list is populated are swallowed, so
            ' filling the combo does not count as an edit.
            Me.IsBindingData = True
            DataManagerFactory.KeywordDataManager.Populate("patientStatus", ComboPatientStatus, CONST_PATIENTSTATUS_NONE)
            Me.IsBindingData = False

            AddHandler TextPatientCprNumber.TextChanged, AddressOf Me.FireContentChangedEvent
            AddHandler TextPatientFirstName.TextChanged, AddressOf Me.FireContentChangedEvent
            AddHandler TextPatientLastName.TextChanged, AddressOf Me.FireContentChangedEvent
            AddHandler TextPatientEmail.TextChanged, AddressOf Me.FireContentChangedEvent
            AddHandler TextPatientPhone.TextChanged, AddressOf Me.FireContentChangedEvent
            AddHandler TextPatientSchool.TextChanged, AddressOf Me.FireContentChangedEvent
            AddHandler TextBoxNickName.TextChanged, AddressOf Me.FireContentChangedEvent
            AddHandler ComboPatientStatus.SelectionChangeCommitted, AddressOf Me.FireContentChangedEvent
            AddHandler ComboPatientDentistOrtho.SelectionChangeCommitted, AddressOf Me.FireContentChangedEvent
            AddHandler ComboPatientDentistReg.SelectionChangeCommitted, AddressOf Me.FireContentChangedEvent
            AddHandler ComboPatientStatus.SelectionChangeCommitted, AddressOf Me.FireContentChangedEvent
            AddHandler CheckPatientPhoneEx.CheckStateChanged, AddressOf Me.FireContentChangedEvent
            AddHandler ComboPatientOrtoStatus.SelectionChangeCommitted, AddressOf Me.FireContentChangedEvent
            AddHandler CheckPatientClinicRegLocked.CheckStateChanged, AddressOf Me.FireContentChangedEvent
            AddHandler CheckPatientClinicOrthoLocked.CheckStateChanged, AddressOf Me.FireContentChangedEvent

            AddHandler ControlClinicSelectorPatientClinicReg.ClinicChanged, AddressOf ControlClinicSelectorPatientClinicReg_ClinicChanged
            AddHandler ControlClinicSelectorPatientClinicOrtho.ClinicChanged, AddressOf ControlClinicSelectorPatientClinicOrtho_ClinicChanged

            ' The edited flag is display only, and the note button stays disabled until
            ' DataObjectSynced enables it for a loaded patient.
            CheckIsEdited.Enabled = False
            ToolNote.Enabled = False
            ToolNote.ImageIndex = 0
            ToolNote.TabStop = False

            Call ControlPatientRecord.SetControlReadOnly(TextPatientSchool, True)

            ' Starts the ortho status combo with the extra none entry selected, so
            ' UpdateOrtoStatus can test values against the full list before any patient is bound.
            BindOrtoStatusNull(ComboPatientOrtoStatus)

        End If
    End Sub

    ''' <summary>
    ''' Common sink for the field change events wired in Init; the host is told about the change
    ''' only when the app is running and no binding is in progress.
    ''' </summary>
    Private Sub FireContentChangedEvent(ByVal sender As Object, ByVal e As EventArgs)

        If Main.IsRunning Then

            If Not IsBindingData Then
                RaiseEvent ContentChangedEvent(sender, e)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds a birth date from a dash-free CPR string. Day and month come from the first four
    ''' digits, and the century comes from the last four digits together with the two year digits.
    ''' Example: "0103851234" has control number 1234 and year 85, so it takes the 1900 branch and
    ''' gives 1 March 1985. "0103105500" has control number 5500 and year 10, which fits neither of
    ''' the first two branches, so it takes the 2000 branch and gives 1 March 2010.
    ''' </summary>
    Public Shared Function IdToDate(ByVal Id As String) As DateTime
        Dim result As DateTime
        ' Day and month are parsed outside the Try, so a non-numeric prefix throws to the caller;
        ' CalculateAge catches that.
        Dim day As Integer = Integer.Parse(Id.Substring(0, 2))
        Dim month As Integer = Integer.Parse(Id.Substring(2, 2))
        Dim yearPart As String = Id.Substring(4, 2)
        Dim controlNumber As Integer, shortYear As Integer, year As Integer

        If IsNumeric(yearPart) Then
            ' Reads the last four characters, so the input must already have its dash removed, as
            ' CalculateAge does.
            controlNumber = CInt(Id.Substring(Id.Length - 4, 4))
            shortYear = CInt(yearPart)
            ' In VB, And binds tighter than Or, so the next condition is three alternatives:
            ' control 1 to 3999 in any year, 4000 to 4999 with year above 36, or 9000 to 9999 with
            ' year above 36.
            If controlNumber >= 5000 And controlNumber < 9000 And shortYear > 57 Then
                year = 1800
            ElseIf controlNumber > 0 And controlNumber < 4000 Or controlNumber >= 4000 And controlNumber < 5000 And shortYear > 36 Or controlNumber >= 9000 And controlNumber < 10000 And shortYear > 36 Then
                year = 1900
            ElseIf controlNumber >= 4000 And controlNumber < 10000 And shortYear < 37 Then
                year = 2000
            End If
            year = year + shortYear
        End If

        ' An impossible date, for example month 13, or year 0 left by a non-numeric year part,
        ' makes the constructor throw, and the current time is returned instead.
        Try
            result = New DateTime(year, month, day)
        Catch ex As Exception
            result = Now
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Fills the age box as whole years from AgeCalculator.CalcAge plus the leftover months from
    ''' the month count, or clears it when the CPR date part is invalid or any step throws.
    ''' </summary>
    Private Sub CalculateAge()

        'Beregn patientens alder

        Dim V As New Validator, cprDatePart As String, patientMonths As Integer, patientAgeString As String

        'Remove dashes from CPR
        cprDatePart = TextPatientCprNumber.Text.Replace("-", "")

        If V.IsCprDatePartValid(cprDatePart) Then

            Try
                patientMonths = AgeCalculator.MonthsBetween(IdToDate(cprDatePart), Now)
                ' Keeps only the remainder: 27 months becomes 3, which is shown as "... år og 3
                ' mdr"; the years are not taken from this division.
                Math.DivRem(patientMonths, 12, patientMonths)
                patientAgeString = AgeCalculator.CalcAge(cprDatePart).ToString & " år og " & patientMonths & " "
                ' 0 or 1 leftover months get the singular suffix, and anything above 1 gets the
                ' plural.
                If patientMonths <= 1 Then
                    patientAgeString += "md"
                Else
                    patientAgeString += "mdr"
                End If

                TextPatientAge.Text = patientAgeString
            Catch ex As Exception
                TextPatientAge.Text = ""
            End Try

        Else

            TextPatientAge.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Recomputes the age on every keystroke; the text of the CPR box, not P, is the source.
    ''' </summary>
    Private Sub TextPatientCprNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPatientCprNumber.TextChanged

        If Main.IsRunning Then
            CalculateAge()
        End If

    End Sub

    Private Sub ControlPatientFormTop_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Width / 2 is a Double that is converted back to Integer with banker's rounding, so a
        ' width of 301 gives 150 and 303 gives 152.
        Me.PanelLeft.Width = Me.Width / 2

    End Sub

    ''' <summary>
    ''' Rebuilds the regular dentist list for the newly chosen clinic and keeps the patient's
    ''' current dentist present; P?. passes Nothing when no patient is loaded yet.
    ''' </summary>
    Private Sub ControlClinicSelectorPatientClinicReg_ClinicChanged(ByVal sender As Object, ByVal args As PrireRel.CybeTor.Controls.ClinicChangedEventArgs)

        If Main.IsRunning Then
            log.Debug("REG CLINIC CHANGED")

            Me.BindDentists(args.Clinic, ComboPatientDentistReg, CONST_REG_DENTIST_NONE, P?.Dentistid)

            ' Raised directly rather than through FireContentChangedEvent, so it fires even while
            ' IsBindingData is True.
            RaiseEvent ContentChangedEvent(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Same as the regular clinic handler, but for the ortho clinic, ortho dentist combo and
    ''' OrthoDentistid.
    ''' </summary>
    Private Sub ControlClinicSelectorPatientClinicOrtho_ClinicChanged(ByVal sender As Object, ByVal args As PrireRel.CybeTor.Controls.ClinicChangedEventArgs)

        If Main.IsRunning Then
            log.Debug("ORTO CLINIC CHANGED")

            Me.BindDentists(args.Clinic, ComboPatientDentistOrtho, CONST_ORTO_DENTIST_NONE, P?.OrthoDentistid)

            RaiseEvent ContentChangedEvent(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Lists active dentists, narrowed to the clinic when one is given, with the wildcard text as
    ''' the placeholder entry. The first fill goes through PopulateEnsurePresence with the patient's
    ''' dentist id. Later fills keep the user's current selection instead.
    ''' </summary>
    Private Sub BindDentists(ByVal Clinic As PrireRel.CybeTor.Clinic.DL.ClinicObject, ByVal ComboBox As PrireRel.Controls.ComboBox, ByVal wildcard As String, ByVal dentistId As Integer?)
        ' An empty combo means this is the first fill for this control instance.
        If ComboBox.Items.Count = 0 Then

            If Clinic IsNot Nothing Then

                DataManagerFactory.DentistDataManager.GetDataList(New DataFilterList From {New SingleFieldFilter("isActive", True), New PrireRel.General.Dentist.DentistClinicFilter(Clinic.ClinicId)}).PopulateEnsurePresence(ComboBox, dentistId, "Name", wildcard)
            Else
                DataManagerFactory.DentistDataManager.GetDataList(New SingleFieldFilter("isActive", True)).PopulateEnsurePresence(ComboBox, dentistId, "Name", wildcard)
            End If
        Else

            'Hold på elementet før clearing af liste
            Dim e As Object = ComboBox.SelectedValue

            ' The selection captured above is restored only if that dentist still appears in the
            ' new clinic's list; otherwise whatever Populate leaves selected stays.
            If Clinic IsNot Nothing Then
                DataManagerFactory.DentistDataManager.GetDataList(New DataFilterList From {New SingleFieldFilter("isActive", True), New PrireRel.General.Dentist.DentistClinicFilter(Clinic.ClinicId)}).Populate(ComboBox, "Name", wildcard)
            Else
                DataManagerFactory.DentistDataManager.GetDataList(New SingleFieldFilter("isActive", True)).Populate(ComboBox, "Name", wildcard)
            End If
            If e IsNot Nothing Then
                If ComboBox.ContainsValue(e) Then ComboBox.SelectedValue = e
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds an empty entry to the Ortostatus Combobox and marks it as current
    ''' </summary>
    ''' <param name="ComboBox">ComboBox control to update</param>
    Private Sub BindOrtoStatusNull(ByVal ComboBox As System.Windows.Forms.ComboBox)

        ' The False argument is passed the same way in all three ortho status binders, so each one
        ' builds from the same list.
        Dim ortoStatusList As JournalSymbolObject() = JournalHelper.GetOrtoStatusList(DataManagerFactory.KeywordDataManager, DataManagerFactory.JournalEntryDataManager, False)

        Dim a As ArrayList = New ArrayList(ortoStatusList)
        ' Term and ClassId are both "<INGEN>", so the SelectedValue below finds it, and
        ' UpdateDataObject recognises the displayed text and clears the status.
        Dim nullEntry As New JournalSymbolObject()

        nullEntry.Term = "<INGEN>"
        nullEntry.ClassId = nullEntry.Term

        Populator.Populate(ComboBox, a, "Term", "ClassId", False, "Term", nullEntry)

        ' Selects on the ortho status field rather than on the parameter; both callers pass that
        ' same combo.
        ComboPatientOrtoStatus.SelectedValue = "<INGEN>"

    End Sub

    ''' <summary>
    ''' Resets the Ortostatus Combobox to its normal state
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BindOrtoStatusNormal()

        Dim ortoStatusList As JournalSymbolObject() = JournalHelper.GetOrtoStatusList(DataManagerFactory.KeywordDataManager, DataManagerFactory.JournalEntryDataManager, False)

        Dim a As ArrayList = New ArrayList(ortoStatusList)

        Dim selectItem As New JournalSymbolObject

        ' Rebuilds without the none entry, so after this the combo offers only real status values.
        Populator.Populate(ComboPatientOrtoStatus, a, "Term", "ClassId", False, "Term")

        'Set the current ComboBox value to the default orto status.
        ComboPatientOrtoStatus.SelectedValue = CONST_DEFAULT_ORTOSTATUS

    End Sub

    ''' <summary>
    ''' Adds a marked entry in the Ortostatus Combobox to indicate the invalid value.
    ''' Points to the closest matching entry if available.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BindOrtoStatusInvalid(ByVal invalidOrtoStatus As String)

        ' Reuses the list already bound to the combo, so the marked entry is added to whatever the
        ' last binding produced.
        Dim a As ArrayList = ComboPatientOrtoStatus.DataSource

        Dim invalidEntry As JournalSymbolObject = New JournalSymbolObject With {
            .Term = "Invalid" & " (" & invalidOrtoStatus & ")",
            .ClassId = "Invalid"
        }

        ' Looks for a symbol with exactly the unknown ClassId in the given symbol subsection; if
        ' one exists, it is shown by its real term instead of the marked text.
        Dim closestEntry As JournalSymbolObject = DataManagerFactory.JournalEntryDataManager.GetSymbolSubSection(
                DataManagerFactory.JournalEntryDataManager.GetSymbolList("TMTAA25"),
                "TMTDFBA",
                False
            ).FirstOrDefault(Function(x) x.ClassId = invalidOrtoStatus)

        ' With no match, the entry shows "Invalid (value)" with ClassId "Invalid"; for an unknown
        ' "ABC" the combo displays "Invalid (ABC)".
        closestEntry = If(closestEntry, invalidEntry)

        a.Add(closestEntry)

        ' The list's first element is taken out and handed to Populate as its last argument, the
        ' same position BindOrtoStatusNull uses for its none entry.
        Dim selectItem As JournalSymbolObject = a.Item(0)

        'Free the ArrayList of invalid object
        a.RemoveAt(0)

        Populator.Populate(ComboPatientOrtoStatus, a, "Term", "ClassId", False, "Term", selectItem)

        'Set the current ComboBox value to the KeywordList row Id of the current patients ortostatus.
        ComboPatientOrtoStatus.SelectedValue = closestEntry.ClassId

    End Sub

#Region "Interface: Patient.UI.IControl"

    ''' <summary>
    ''' Assigns P even when binding is skipped, so later handlers see this patient. IsBindingData is
    ''' not set during this binding, so the TextChanged and CheckStateChanged handlers wired in Init
    ''' still raise ContentChangedEvent as fields are filled.
    ''' </summary>
    Public Sub UpdateControl(ByVal P As Patient.DL.PatientObject) Implements Patient.UI.IPatientControl.UpdateControl

        log.Debug("GENERAL INFO - UPDATING CONTROL")

        Me.P = P

        If Not Me.IsBindingData Then

            'Reset form and bind new patient
            TextPatientCprNumber.Text = Formatter.MassageCPRString(P.Cpr)
            TextPatientFirstName.Text = P.Firstname
            TextPatientLastName.Text = P.Lastname
            TextBoxNickName.Text = P.NickName
            TextPatientEmail.Text = P.Email
            TextPatientPhone.Text = P.PrivatePhonenumber
            TextPatientSchool.Text = P.InstitutionName
            TextPatientClass.Text = P.SchoolClass
            ' The school box is cleared after being given InstitutionName, so the value shown
            ' comes only from the SchoolCode lookup below and stays empty when there is no code or
            ' no match.
            TextPatientSchool.Text = ""
            If P.SchoolCode.HasValue Then
                If DataManagerFactory.InstitutionDataManager.GetObjectByID(P.SchoolCode.Value.ToString) IsNot Nothing Then
                    TextPatientSchool.Text = CType(DataManagerFactory.InstitutionDataManager.GetObjectByID(P.SchoolCode.Value.ToString), InstitutionObject).Name
                End If
            End If

            ' Index 0 is the placeholder added in Init; UpdateDataObject maps it back to Nothing.
            If P.PatientStatus Is Nothing Then
                ComboPatientStatus.SelectedIndex = 0
            Else
                ComboPatientStatus.SelectedValue = P.PatientStatus.Value.ToString
            End If

            ' Setting the clinic ids comes before selecting dentists; the clinic handlers rebuild
            ' the dentist lists and read P, which was assigned above.
            ControlClinicSelectorPatientClinicReg.ClinicId = P.PreferredDentalClinicid
            ControlClinicSelectorPatientClinicOrtho.ClinicId = P.PreferredOrthoClinicid

            If P.Dentistid IsNot Nothing Then
                ComboPatientDentistReg.SelectedValue = P.Dentistid.Value.ToString
            Else
                ComboPatientDentistReg.SelectedIndex = 0
            End If

            If P.OrthoDentistid IsNot Nothing Then
                ComboPatientDentistOrtho.SelectedValue = P.OrthoDentistid.Value.ToString
            Else
                ComboPatientDentistOrtho.SelectedIndex = 0
            End If

            If P.OrtoStatus Is Nothing Then
                log.Debug("Ortostatus on patientobject is null")

            Else
                log.Debug("Ortostatus on patientobject is : " & P.OrtoStatus)
            End If

            ' Must run after P is assigned, because it logs P.PatientId and may load P's results.
            UpdateOrtoStatus(P.OrtoStatus)
            ' A Nothing lock flag is shown as unlocked, the same as False.
            If P.IsPreferredOrthoClinicLocked IsNot Nothing Then
                If P.IsPreferredOrthoClinicLocked Then
                    CheckPatientClinicOrthoLocked.Checked = True
                Else
                    CheckPatientClinicOrthoLocked.Checked = False
                End If
            Else
                CheckPatientClinicOrthoLocked.Checked = False
            End If
            If P.IsPreferredDentalClinicLocked IsNot Nothing Then
                If P.IsPreferredDentalClinicLocked Then
                    CheckPatientClinicRegLocked.Checked = True
                Else
                    CheckPatientClinicRegLocked.Checked = False
                End If
            Else
                CheckPatientClinicRegLocked.Checked = False
            End If

            If P.IsEdited Then
                CheckIsEdited.Checked = True
            Else
                CheckIsEdited.Checked = False
            End If

            LabelPatientArchivedMessage.Visible = P.IsArchived

            ' Nothing and False both leave the secret-number box unchecked.
            If P.IsPhonenumberSecret Is Nothing OrElse Not P.IsPhonenumberSecret.Value Then
                CheckPatientPhoneEx.Checked = False
            Else
                CheckPatientPhoneEx.Checked = True
            End If
            ' The note icon is updated from the note just loaded.
            Me.Note = P.InternalNote
            DetermineYellowNotePicture()

            CalculateAge()

            If P.MobilePhonenumber IsNot Nothing Then
                TextBoxMobileShow.Text = P.MobilePhonenumber
            Else
                TextBoxMobileShow.Text = ""
            End If

            ' Needs the control to sit on a form, because ResolveNemSMSOption reads the host
            ' form's caption.
            ResolveNemSMSOption()

        End If

    End Sub

    Private Sub objOrtoVisitation_StatusChanged(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    ''' <summary>
    ''' Unsubscribes itself from the sender on its first call, so it runs at most once per
    ''' subscription; the next handler works the same way.
    ''' </summary>
    Private Sub result_GepjIdChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler CType(sender, ResultItem).GepjIdChanged, AddressOf result_GepjIdChanged
    End Sub

    Private Sub result_StatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler CType(sender, ResultItem).StatusChanged, AddressOf result_StatusChanged
    End Sub

    ''' <summary>
    ''' Chooses one of three combo shapes. A non-empty value missing from the list gets the marked
    ''' entry. An empty value gets the none entry, then a search of the patient's results for a
    ''' stored status. A known value gets the plain list with that value selected.
    ''' </summary>
    Public Sub UpdateOrtoStatus(ByVal ortoStatus As String)
        ' ContainsValue tests against the combo's current contents, which Init or an earlier call
        ' bound.
        If Not String.IsNullOrEmpty(ortoStatus) AndAlso Not ComboPatientOrtoStatus.ContainsValue(ortoStatus) Then
            log.WarnFormat("Patient with id {0} contains an invalid ortostatus value {1}.", P.PatientId, ortoStatus)
            BindOrtoStatusInvalid(ortoStatus)
            Return
        End If

        ' With no status on the patient, the combo starts at the none entry, and each ortho
        ' visitation result that carries a status replaces the selection, so the last such result
        ' in CBM.Results wins.
        If String.IsNullOrEmpty(ortoStatus) Then
            log.Debug("Selected index 0.")
            BindOrtoStatusNull(ComboPatientOrtoStatus)

            log.Debug("Trying to resolve existing ortostatus from all results.")
            CBM = BusinessManagers.continuationBusinessManager(P)
            For Each result As ResultItem In CBM.Results
                ' The exact-type comparison skips subclasses of the schema type.
                If result.GetType Is GetType(OrtoVisitationSchemaDataObject) Then
                    Dim ov As OrtoVisitationSchemaDataObject = result
                    ' Loads the schema fields from the stored result before its OrtoStatus is
                    ' read.
                    ov.setFromResult()

                    If ov.OrtoStatus IsNot Nothing Then
                        ' An unknown value from a result gets the marked entry, and the loop goes
                        ' on, so a later valid result can still rebind the plain list.
                        If Not ComboPatientOrtoStatus.ContainsValue(ov.OrtoStatus) Then
                            log.WarnFormat("Patient with id {0} contains an invalid ortostatus value {1}.", P.PatientId, ov.OrtoStatus)
                            BindOrtoStatusInvalid(ov.OrtoStatus)
                            Continue For
                        End If

                        'Figure out what to select
                        BindOrtoStatusNormal()

                        log.Debug("Selected : " & ov.OrtoStatus)
                        ComboPatientOrtoStatus.SelectedValue = ov.OrtoStatus
                    End If
                End If
            Next
        Else
            ' The plain list replaces the none entry before the known value is selected.
            BindOrtoStatusNormal()

            log.Debug("Selected : " & ortoStatus)
            ComboPatientOrtoStatus.SelectedValue = ortoStatus
        End If
    End Sub

    Public Function stripHiddenCharacters(input As String) As String

        Dim reu As String = ""

        For Each ch As Char In input
            If Not Char.IsControl(ch) Then
                reu &= ch
            End If
        Next

        Return reu

    End Function

    ''' <summary>
    ''' Copies the fields into the given patient. A dentist combo with no selection (-1) leaves that
    ''' id as it was, and index 0 of a combo means Nothing.
    ''' </summary>
    Public Sub UpdateDataObject(ByRef P As Patient.DL.PatientObject) Implements Patient.UI.IPatientControl.UpdateDataObject

        log.Debug("GENERAL INFO - UPDATING DATAOBJECT")

        ' The CPR number is stored without dashes, the same form IsCpr and CalculateAge work with.
        P.Cpr = TextPatientCprNumber.Text.Replace("-", "")
        P.Firstname = TextPatientFirstName.Text
        P.Lastname = TextPatientLastName.Text
        P.Email = stripHiddenCharacters(TextPatientEmail.Text.Trim)
        P.PrivatePhonenumber = TextPatientPhone.Text
        P.InstitutionName = TextPatientSchool.Text
        P.SchoolClass = TextPatientClass.Text
        P.NickName = TextBoxNickName.Text

        ' Index 0 is the placeholder entry, so no status is stored; any other entry's value must
        ' parse as an integer.
        If ComboPatientStatus.SelectedIndex = 0 Then
            P.PatientStatus = Nothing
        Else
            P.PatientStatus = Integer.Parse(ComboPatientStatus.SelectedValue.ToString)
        End If

        ' -1 means the combo has no selection, and the stored dentist id is then kept unchanged.
        If Not ComboPatientDentistReg.SelectedIndex = -1 Then
            If ComboPatientDentistReg.SelectedIndex = 0 Then
                'No Dentist Selected, which is okay.
                P.Dentistid = Nothing
            Else
                P.Dentistid = Integer.Parse(ComboPatientDentistReg.SelectedValue.ToString)
            End If
        End If

        If Not ComboPatientDentistOrtho.SelectedIndex = -1 Then
            If ComboPatientDentistOrtho.SelectedIndex = 0 Then
                'No Dentist Selected, which is okay.
                P.OrthoDentistid = Nothing
            Else
                P.OrthoDentistid = Integer.Parse(ComboPatientDentistOrtho.SelectedValue.ToString)
            End If
        End If

        ' String.Format turns a Nothing selection into "" so the comparison below cannot throw.
        ' The status and its date are written only when the combo does not show a marked Invalid
        ' entry and its value differs from the stored one. An unchanged status keeps its old date,
        ' and "<INGEN>" clears both.
        Dim ortoStatusString As String = String.Format("{0}", ComboPatientOrtoStatus.SelectedValue)

        'Treat the instance when Ortostatus contains invalid value
        If Not (ComboPatientOrtoStatus.Text.StartsWith("Invalid") Or ortoStatusString.Equals(P.OrtoStatus)) Then
            If ComboPatientOrtoStatus.Text.Equals("<INGEN>") Then
                P.OrtoStatus = Nothing
                P.OrtoStatusDate = Nothing
            Else
                'This will be the default case unless something has changed manually with orto status.
                P.OrtoStatus = ComboPatientOrtoStatus.SelectedValue.ToString
                ' The date marks when the status was changed in this control, not when it was
                ' first recorded.
                P.OrtoStatusDate = System.DateTime.Now
            End If
        End If

        P.IsPreferredOrthoClinicLocked = CheckPatientClinicOrthoLocked.Checked
        P.IsPreferredDentalClinicLocked = CheckPatientClinicRegLocked.Checked

        ' With no clinic selected, the preferred clinic id is set to Nothing and not kept.
        If ControlClinicSelectorPatientClinicReg.ClinicSelected Then
            ' The selected Clinic must be an PrireRel.General.ClinicObject, or CType throws.
            P.PreferredDentalClinicid = CType(ControlClinicSelectorPatientClinicReg.Clinic, PrireRel.General.ClinicObject).ClinicId
        Else
            P.PreferredDentalClinicid = Nothing
        End If
        If ControlClinicSelectorPatientClinicOrtho.ClinicSelected Then
            P.PreferredOrthoClinicid = CType(ControlClinicSelectorPatientClinicOrtho.Clinic, PrireRel.General.ClinicObject).ClinicId
        Else
            P.PreferredOrthoClinicid = Nothing
        End If

        P.IsPhonenumberSecret = CheckPatientPhoneEx.Checked

        P.YellowNote = Note

    End Sub

    ''' <summary>
    ''' Called by the host after the patient object is synced. It sets which fields are editable,
    ''' enables the note button, and refreshes the lock state, mobile number, school and NemSMS
    ''' buttons from P.
    ''' </summary>
    Public Sub DataObjectSynced(ByRef P As Patient.DL.PatientObject) Implements Patient.UI.IPatientControl.DataObjectSynced

        Me.P = P

        ' The CPR and age boxes are read-only in both branches; only class and the two names
        ' depend on ManualEditingAllowed.
        If P.ManualEditingAllowed Then
            ControlPatientRecord.SetControlReadOnly(TextPatientCprNumber, True)
            ControlPatientRecord.SetControlReadOnly(TextPatientAge, True)

            ControlPatientRecord.SetControlReadOnly(TextPatientClass, False)
            ControlPatientRecord.SetControlReadOnly(TextPatientFirstName, False)
            ControlPatientRecord.SetControlReadOnly(TextPatientLastName, False)
        Else
            'If ManualEditingAllowed = False, we are working with the R¸ based data objects. In this case, these fields
            'must not be editable
            ControlPatientRecord.SetControlReadOnly(TextPatientCprNumber, True)
            ControlPatientRecord.SetControlReadOnly(TextPatientAge, True)

            ControlPatientRecord.SetControlReadOnly(TextPatientClass, True)
            ControlPatientRecord.SetControlReadOnly(TextPatientFirstName, True)
            ControlPatientRecord.SetControlReadOnly(TextPatientLastName, True)
        End If


        ' Decides the CPR box's final state: a valid CPR locks it, and an invalid one unlocks it
        ' for correction. P.Cpr must not be Nothing here.
        If Validator.IsCprValid(P.Cpr.Replace("-", "")) Then
            ControlPatientRecord.SetControlReadOnly(Me.TextPatientCprNumber, True)
        Else
            ControlPatientRecord.SetControlReadOnly(Me.TextPatientCprNumber, False)
        End If

        'Yellow note field now editable
        Me.Note = P.InternalNote

        ' The note button is enabled only after a patient has been synced; Init leaves it
        ' disabled.
        ToolNote.Enabled = True

        ' A locked preferred clinic disables its selector, and a Nothing flag leaves it enabled.
        If P.IsPreferredDentalClinicLocked IsNot Nothing Then
            If P.IsPreferredDentalClinicLocked Then
                ControlClinicSelectorPatientClinicReg.Enabled = False
            Else
                ControlClinicSelectorPatientClinicReg.Enabled = True
            End If
        Else
            ControlClinicSelectorPatientClinicReg.Enabled = True
        End If

        If P.IsPreferredOrthoClinicLocked IsNot Nothing Then
            If P.IsPreferredOrthoClinicLocked Then
                ControlClinicSelectorPatientClinicOrtho.Enabled = False
            Else
                ControlClinicSelectorPatientClinicOrtho.Enabled = True
            End If
        Else
            ControlClinicSelectorPatientClinicOrtho.Enabled = True
        End If

        If P.MobilePhonenumber IsNot Nothing Then
            TextBoxMobileShow.Text = P.MobilePhonenumber
        Else
            TextBoxMobileShow.Text = ""
        End If

        ' Cleared first so a patient without a school code, or with an unknown code, shows an
        ' empty box.
        TextPatientSchool.Text = ""
        If P.SchoolCode.HasValue Then
            Dim Inst As InstitutionObject = DataManagerFactory.InstitutionDataManager.GetObjectByID(P.SchoolCode.Value.ToString)
            If Inst IsNot Nothing Then
                TextPatientSchool.Text = Inst.Name
            End If
        End If

        ResolveNemSMSOption()

    End Sub
#End Region

    ''' <summary>
    ''' Opens the note dialog on the current note. Only a non-cancelled result with a non-Nothing
    ''' note replaces Note, and the icon is refreshed either way.
    ''' </summary>
    Private Sub ShowYellowNote()
        Dim Form As New FormYellowNote(Note)
        Dim s As String
        Dim OrgNote As String = Note

        If Form.ShowNote <> DialogResult.Cancel Then
            s = Form.GetNote
            If Not s Is Nothing Then
                Note = s
                ' A change is reported only when the text differs from the note before the dialog
                ' opened, or when there was no note before.
                If OrgNote IsNot Nothing Then
                    If Not OrgNote.Equals(Form.GetNote().ToString()) Then
                        FireContentChangedEvent(Nothing, Nothing)
                    End If
                Else
                    FireContentChangedEvent(Nothing, Nothing)
                End If
            End If
        End If
        DetermineYellowNotePicture()
    End Sub

    Public Sub DetermineYellowNotePicture()
        ' VB string comparison treats Nothing as equal to "", so a missing note also gives image
        ' 0, and any text gives image 1.
        If Note = "" Then
            ToolNote.ImageIndex = 0
        Else
            ToolNote.ImageIndex = 1
        End If
    End Sub

    Private Sub ToolNote_Click(sender As Object, e As EventArgs) Handles ToolNote.Click
        Call ShowYellowNote()
    End Sub

    ''' <summary>
    ''' A non-blank address needs an '@' and a '.' after it. On failure, the error is shown and
    ''' focus goes back to the box; a blank or passing address clears the error.
    ''' </summary>
    Private Sub TextPatientEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPatientEmail.Leave
        Dim ErrorMsg As String

        Try

            If Not TextPatientEmail.Text.Trim = "" Then

                Dim emailstr As String = TextPatientEmail.Text.Trim

                ErrorMsg = "En email adresse skal indeholde eet @ og der skal være et '.' et sted efter @. F.eks minpost@tele.dk"
                If emailstr.IndexOf("@") = -1 Then
                    Me.ErrorProvider1.SetError(TextPatientEmail, ErrorMsg)
                    TextPatientEmail.Focus()
                    Exit Sub
                End If

                'There must be a '.' somewhere after the @
                If emailstr.LastIndexOf(".") < emailstr.IndexOf("@") Then
                    Me.ErrorProvider1.SetError(TextPatientEmail, ErrorMsg)
                    TextPatientEmail.Focus()
                    Exit Sub
                End If

            End If


        Catch ex As Exception

        End Try

        ' Also reached when an exception is swallowed above, which clears any error shown before.
        Me.ErrorProvider1.SetError(TextPatientEmail, Nothing)
    End Sub

    Private Sub LabelPatientEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPatientEmail.Click

        'If textPatientEmail is not blank, launch email with the patient's email.

        If Not TextPatientEmail.Text = "" Then
            Try
                ' Starts the system's default mail handler with the address and a fixed subject;
                ' launch failures are ignored.
                System.Diagnostics.Process.Start("mailto:" + TextPatientEmail.Text + "?subject=Den kommunale tandpleje")
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Flags a non-blank CPR that fails IsCpr and clears the flag otherwise; an exception also ends
    ''' in the flag being cleared.
    ''' </summary>
    Private Sub TextPatientCprNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPatientCprNumber.Leave


        Try

            Dim cprnumber As String = TextPatientCprNumber.Text.Trim
            If cprnumber.Length > 0 Then
                'Hvis feltet indeholder tekst, og cpr ikke er gyldig
                If Not IsCpr(cprnumber) Then
                    Me.ErrorProvider1.SetError(TextPatientCprNumber, "CPR nummeret skal indeholde præcis 10 tegn")
                    Exit Sub
                End If
            End If


        Catch ex As Exception

        End Try

        Me.ErrorProvider1.SetError(TextPatientCprNumber, Nothing)

    End Sub

    ''' <summary>
    ''' Checks only the shape (six digits, an optional dash, four digits), so "010385-1234" and
    ''' "0103851234" pass and "01038512" fails; dates are not checked.
    ''' </summary>
    Public Function IsCpr(ByVal cpr As String) As Boolean
        ' A Static local in an instance method is created once per control instance and reused on
        ' later calls.
        Static re As New Regex("^[0-9]{6}[\-]?[0-9]{4}$")

        Dim reu As Boolean = False

        reu = re.IsMatch(cpr)

        Return reu

    End Function

    ''' <summary>
    ''' Afsend NemSMS
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonSendNemSMS_Click(sender As Object, e As EventArgs) Handles ButtonSendNemSMS.Click

        ' Launches function "M1110" with the current patient as "patientObject"; P is Nothing
        ' before any patient is bound.
        Dim fctArgs As New FunctionArguments
        fctArgs.Add("patientObject", P)
        Framework.Statics.UIPLinker.LaunchUIP(New LaunchFunctionEventAgrs("M1110", fctArgs))

    End Sub

    ''' <summary>
    ''' Indstillinger for beskedtext
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonNemSMSIndstillinger_Click(sender As Object, e As EventArgs) Handles ButtonNemSMSSettings.Click

        Dim fctArgs As New FunctionArguments
        fctArgs.Add("patientObject", P)
        ' Launches function "M1100" with the host form and a callback that receives its completion
        ' values.
        Framework.Statics.UIPLinker.LaunchUIP(Me.FindForm(), New LaunchFunctionEventAgrs("M1100", True, New Framework.Delegates.UIPCallBackDelegate(AddressOf OnM1100Return), fctArgs))

    End Sub

    ''' <summary>
    ''' After a successful run that reports "IsDirty" as True, the host form's save is triggered;
    ''' the host form must be a FormPatient, or the cast throws.
    ''' </summary>
    Private Sub OnM1100Return(ReturnValues As FunctionCompleteEventArgs)

        If ReturnValues.CompletionStatus = enumFunctionCompletionStatus.Successful Then

            If ReturnValues.ReturnValues("IsDirty") Then
                'Savings required
                CType(FindForm, FormPatient).HandleSave(Me, New EventArgs())

            End If

        End If

    End Sub

    ''' <summary>
    ''' Both NemSMS buttons start disabled. They are enabled only when the host form's caption lacks
    ''' "Ny patient" and a patient is loaded. The send button follows NemSMSUIHelper for that
    ''' patient, and the settings button follows the global "enableNemSMS" keyword.
    ''' </summary>
    Private Sub ResolveNemSMSOption()

        'M1100 Indstillinger for beskedtekst / M1110 Afsend NemSMS
        Dim enableNemSMS As Boolean = DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "enableNemSMS")

        ButtonSendNemSMS.Enabled = False
        ButtonNemSMSSettings.Enabled = False

        ' FindForm must return a form here, so this runs only while the control sits on one.
        If Not FindForm.Text.Contains("Ny patient") Then
            If P IsNot Nothing Then
                ButtonSendNemSMS.Enabled = NemSMS.UI.NemSMSUIHelper.EnableNemSMSButtonForPatient(P)
                ButtonNemSMSSettings.Enabled = enableNemSMS
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears both clinic selectors for a blank record; other fields keep whatever they held.
    ''' </summary>
    Public Sub PrepareControlForNewPatient()

        ControlClinicSelectorPatientClinicReg.Clinic = Nothing
        ControlClinicSelectorPatientClinicOrtho.Clinic = Nothing

    End Sub

End Class
