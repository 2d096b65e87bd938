' Turns the find-patients control's fields into a server-side patient search and shows the matches
' in the list view CLV. UpdateResultList adds one filter object to a shared DataFilterList for
' each field holding a non-default value and sends the list to the patient data manager in one
' call. When a journal symbol is chosen, FilterJournal then narrows the returned list on the
' client. ButtonSearch_Click runs the search only after the criteria check and date validation
' pass. ClearFields resets every control to the state UpdateResultList reads as no filter, except
' the archive boxes, which default to active patients only.
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Patient.DL.Filters
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Journal.DL
Imports PrireRel.CybeTor.Data
Imports PrireRel.Journal
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Statics
Imports KeywordItem = PrireRel.General.KeywordItem

Namespace Patient.UI
    Partial Public Class ctrlFindPatients
        Inherits UserControl


        ''' <summary>
        ''' Resource key for the error text shown next to either age box; IsSearchOptionsValid uses
        ''' it for both.
        ''' </summary>
        Private Const MSG_AGE_INTERVAL As String = "MSG_AGE_INTERVAL"

        ''' <summary>
        ''' Each criterion becomes a filter only when its control differs from its cleared state, so
        ''' a blank form sends an empty filter list and the server may answer with
        ''' ResponseLimitException. Buttons are disabled before the filters are built and are
        ''' recalculated in the Finally block.
        ''' </summary>
        Public Sub UpdateResultList()
            Dim patient_list As List(Of DataObject)
            ' Existing rows are kept only when the add-to-list box is both enabled and checked; in
            ' every other case the list starts empty.
            If CheckBoxAddToList.Enabled Then
                If Not CheckBoxAddToList.Checked Then
                    CLV.Items.Clear()
                End If

            Else
                CLV.Items.Clear()
            End If

            log.Debug("**************************************************************************")
            log.Debug("Preparing search - going through gui to se which options has been selected")
            Dim mArr As New ArrayList()
            Dim clinic As ClinicObject
            Dim SchoolStr As String
            Dim ShowLocked As Boolean = False

            DisableButtons()

            clinic = ControlClinicSelectorClinic.Clinic
            ' Index 0 of the school combo is treated like no selection, so SelectedValue is read
            ' only from index 1 upward.
            If CleverComboSchool.SelectedIndex = -1 Or CleverComboSchool.SelectedIndex = 0 Then
                SchoolStr = ""
            Else
                SchoolStr = CleverComboSchool.SelectedValue.ToString()
            End If

            ' Check if user chose to show locked patients
            If CheckClinicLocked.Checked Then
                ShowLocked = True
            End If


            Dim dataFilterList As New DataFilterList()

            If Not (TextPatientCPR.Text = "") Then
                log.Debug("Søgefelt: TextPatientCPR blev fundet")
                ' Dashes are removed before the prefix match, so typing "010203-12" searches for
                ' CPR numbers starting with "01020312".
                dataFilterList.Add(New SingleFieldStartsWithFilter("cpr", TextPatientCPR.Text.Replace("-", "")))
            End If

            If Not (TextBoxPhone.Text = "") Then
                log.Debug("Søgefelt: TextBoxPhone blev fundet")
                dataFilterList.Add(New PhoneFilter(TextBoxPhone.Text))
            End If

            If Not (TextBoxEmail.Text = "") Then
                log.Debug("Søgefelt: TextBoxEmail blev fundet")
                dataFilterList.Add(New SingleFieldStartsWithFilter("email", TextBoxEmail.Text))
            End If

            If Not (TextPatientName.Text = "") Then
                ' A "?" anywhere switches from a starts-with match to a contains match after all
                ' "?" are removed: "?sen" finds first names containing "sen", while "Han" finds
                ' first names starting with "Han".
                If TextPatientName.Text.Contains("?") Then
                    log.Debug("Søgefelt: TextPatientName blev fundet = " & TextPatientName.Text)
                    dataFilterList.Add(New SingleFieldContainsFilter("firstName", TextPatientName.Text.Replace("?", "")))
                Else
                    log.Debug("Søgefelt: TextPatientName blev fundet = " & TextPatientName.Text)
                    dataFilterList.Add(New SingleFieldStartsWithFilter("firstName", TextPatientName.Text))
                End If

            End If

            If Not (TextPatientLastName.Text = "") Then
                ' Same "?" rule as for the first name, applied to the last name.
                If TextPatientLastName.Text.Contains("?") Then
                    log.Debug("Søgefelt: TextPatientLastName blev fundet = " & TextPatientLastName.Text)
                    dataFilterList.Add(New SingleFieldContainsFilter("lastName", TextPatientLastName.Text.Replace("?", "")))
                Else
                    log.Debug("Søgefelt: TextPatientLastName blev fundet = " & TextPatientLastName.Text)
                    dataFilterList.Add(New SingleFieldStartsWithFilter("lastName", TextPatientLastName.Text))
                End If

            End If

            If Not (TextBoxAddress.Text = "") Then
                log.Debug("Søgefelt: TextBoxAddress blev fundet")
                dataFilterList.Add(New AddressFilter(TextBoxAddress.Text))
            End If

            If Not (TextBoxZipCode.Text = "") Then
                log.Debug("Søgefelt: TextBoxZipCode blev fundet")
                dataFilterList.Add(New ZipCodeFilter(TextBoxZipCode.Text))
            End If

            If Not (SchoolStr = "") Then
                log.Debug("Søgefelt: SchoolId blev fundet")
                dataFilterList.Add(New SingleFieldFilter("schoolCode", SchoolStr))
            End If

            If clinic IsNot Nothing Then
                log.Debug("Søgefelt: Clinic blev fundet = " & clinic.Name & ", id=" & clinic.ClinicId)
                dataFilterList.Add(New ClinicFilter(clinic.ClinicId))
            End If

            If ShowLocked Then
                log.Debug("Søgefelt: Locked blev fundet")
                dataFilterList.Add(New ClinicLockedFilter())
            End If

            If Not (TextClass.Text = "") Then
                log.Debug("Søgefelt: TextClass blev fundet")
                dataFilterList.Add(New PatientSchoolClassFilter(TextClass.Text))
            End If

            ' A selected value of 0 means no dentist is chosen; any other value filters on either
            ' dentist role through DentistOrOrtoDentistFilter.
            If Not ComboBoxDentist.SelectedValue = 0 Then
                log.Debug("Søgefelt: ComboBoxDentist blev fundet")
                dataFilterList.Add(New DentistOrOrtoDentistFilter(ComboBoxDentist.SelectedValue))
            End If


            If CheckBoxWithoutBookings.Checked Then
                log.Debug("Søgefelt: CheckBoxWithoutBookings blev fundet")
                ' defaultTypeId is used only when the type combo is disabled, so the type passed
                ' in that case is always -1, and the category falls back to the "(alle)" keyword.
                ' The cut-off date is passed as Value.Date, so its time of day is dropped.
                Dim defaultTypeId As Integer = If(ComboBoxBookingType.Enabled, 0, -1)
                Dim defaultCategory As New KeywordItem("(alle)", "(alle)")
                dataFilterList.Add(New BookingFilter(DateTimePickerWithoutBookingsAfterDate.Value.Date,
                                                     If(ComboBoxBookingType.Enabled, ComboBoxBookingType.SelectedValue, defaultTypeId),
                                                     If(ComboBoxBookingCategory.Enabled, ComboBoxBookingCategory.SelectedItem, defaultCategory)))
            End If

            If TextBoxJournalSearch.Tag IsNot Nothing Then
                log.Debug("doing journal seek, have to clear the cache sigh!")
                ' The Tag holds the chosen journal symbol. The patient cache is cleared before
                ' GetDataList runs, so the journal search starts from a fresh server list.
                Data.DataManagerFactory.PatientDataManager.ClearCache()
            End If

            If ComboBoxOrtoStatus.SelectedIndex > 0 Then
                ' Index 0 adds no filter, index 1 matches patients whose ortoStatus is null, and
                ' any higher index matches the selected status value.
                If ComboBoxOrtoStatus.SelectedIndex = 1 Then ' show those without active treatment plan
                    dataFilterList.Add(New SingleFieldFilter("ortoStatus", Nothing))
                Else
                    dataFilterList.Add(New SingleFieldFilter("ortoStatus", ComboBoxOrtoStatus.SelectedValue))
                End If
            End If


            ' The filter is added only when exactly one gender box is checked; both checked or
            ' both unchecked means all genders.
            If CheckBoxGenderBoy.Checked <> CheckBoxGenderGirl.Checked Then
                If CheckBoxGenderBoy.Checked Then
                    log.Debug("Søgefelt: CheckBoxGenderBoy.Checked blev fundet")
                    dataFilterList.Add(New GenderFilter(GenderFilter.Gender.Male))
                Else
                    log.Debug("Søgefelt: CheckBoxGenderGirlChecked blev fundet")
                    dataFilterList.Add(New GenderFilter(GenderFilter.Gender.Female))
                End If
            End If


            If Not (TextBoxInstitut.Text = "") Then
                log.Debug("Søgefelt: TextBoxInstitut blev fundet")
                dataFilterList.Add(New SingleFieldContainsFilter("dayInstitutionName", TextBoxInstitut.Text))
            End If


            ' Only manual maintenance matches manuelEditingAllowed = True; only automatic matches
            ' null or 0; both or neither add no filter.
            If CheckBoxManuallyMaintained.Checked = True AndAlso CheckBoxAutomaticallyMaintained.Checked = False Then
                log.Debug("Søgefelt: CheckBoxManuallyMaintained blev fundet")
                dataFilterList.Add(New SingleFieldFilter("manuelEditingAllowed", True))
            ElseIf CheckBoxManuallyMaintained.Checked = False AndAlso CheckBoxAutomaticallyMaintained.Checked = True Then
                log.Debug("Søgefelt: CheckBoxManuallyMaintained blev fundet")
                dataFilterList.Add(New SingleFieldMultiValueFilter("manuelEditingAllowed").Add(Nothing).Add(0))
            End If

            ' No selection, which is index -1 after ClearFields, or an item with an empty value
            ' adds no status filter.
            Dim patientStatus = CType(ComboBoxPatientStatus.SelectedItem, KeywordItem)
            If patientStatus IsNot Nothing AndAlso patientStatus.Value.ToString() <> "" Then
                log.Debug("Søgefelt: ComboBoxPatientStatus blev fundet")
                dataFilterList.Add(New SingleFieldFilter("patientStatus", patientStatus.Value.ToString()))
            End If

            Dim AgeFromStr As String = TextBoxAgeFrom.Text
            Dim AgeToStr As String = TextBoxAgeTo.Text

            ' The age boxes hold birth dates. A missing lower bound becomes "01-01-1753" and a
            ' missing upper bound becomes DateTime.MaxValue formatted as "31-12-9999", so filling
            ' in only one box gives an open-ended range. Both strings go through
            ' ConvertStringToParseableDateString before Date.Parse. The values are expected to
            ' have passed IsSearchOptionsValid, which ButtonSearch_Click checks first.
            If Not (AgeFromStr = "" AndAlso AgeToStr = "") Then
                log.Debug("Søgefelt: AgeFrom og/eller AgeTo blev fundet")
                If AgeFromStr = "" Then
                    AgeFromStr = "01-01-1753"
                End If
                If AgeToStr = "" Then
                    AgeToStr = DateTime.MaxValue.ToString("dd-MM-yyyy")
                End If
                dataFilterList.Add(New BirthDayFilter(Date.Parse(Main.LORVAFENTools.ConvertStringToParseableDateString(AgeFromStr)), Date.Parse(Main.LORVAFENTools.ConvertStringToParseableDateString(AgeToStr))))
            End If

            ' Archived state is filtered only when exactly one of the active and archive boxes is
            ' checked.
            If CheckBoxSearchActive.Checked <> CheckBoxSearchArchive.Checked Then
                If CheckBoxSearchArchive.Checked Then
                    log.Debug("Søgefelt: CheckBoxSearchArchive blev fundet (archived)")
                    dataFilterList.Add(New SingleFieldFilter("isArchived", True))
                Else
                    log.Debug("Søgefelt: CheckBoxSearchArchive not blev fundet (not archived)")
                    dataFilterList.Add(New SingleFieldFilter("isArchived", False))
                End If
            End If


            ' Index 0 of the county and risk-profile combos means no filter.
            If ComboBoxHomeCountyCode.SelectedIndex > 0 Then
                log.Debug("Søgefelt: ComboBoxHomeCountyCode blev fundet")
                dataFilterList.Add(New SingleFieldFilter("homeCountyCode", ComboBoxHomeCountyCode.SelectedValue))
            End If

            If ComboBoxRiskProfile.SelectedIndex > 0 Then
                log.Debug("Søgefelt: ComboBoxRiskProfile blev fundet")
                dataFilterList.Add(New SingleFieldFilter("riskProfile", ComboBoxRiskProfile.SelectedValue))
            End If

            log.Debug("Search begin!")

            ' The network indicator and wait cursor set here are undone in Finally, so they reset
            ' on success, on the limit message and on a rethrown error.
            Main.LORVAFENStatusMessageHandler.ShowNetwork(True)
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Søger efter patienter...")
            Me.FindForm().Cursor = Cursors.WaitCursor

            Try

                log.Debug("before server call search")

                ' ToList gives a mutable list that FilterJournal can shrink in place before the
                ' count is logged and shown.
                patient_list = Data.DataManagerFactory.PatientDataManager.GetDataList(dataFilterList).ToList

                If TextBoxJournalSearch.Tag IsNot Nothing Then
                    ' Do journal search
                    Dim status = CType(ComboBoxJournalSearch.SelectedItem, JournalStatusCode)
                    ' patient_list is modified in place, so every later count and the populated
                    ' rows reflect the journal filter.
                    FilterJournal(patient_list, TextBoxJournalSearch.Tag, status)
                End If

                log.Debug("the server returned this amount from the patient search : " & patient_list.Count)

                log.Debug("server and cache done, hmmm, before populate")

                ' In add-to-list mode the view format is set first and Populate is called with
                ' True; otherwise the format is passed straight to Populate.
                If CheckBoxAddToList.Checked Then
                    CLV.ListViewFormat = New PatientSearchViewFormat()
                    CLV.Populate(patient_list, True)
                Else
                    CLV.Populate(patient_list, New PatientSearchViewFormat())
                End If


                log.Debug("server and cache done, hmmm, after populate")

                ' Select-all is applied after population, so it covers appended rows as well as
                ' new ones.
                If CheckSelectAll.Checked Then
                    CLV.SelectAll()
                End If

                If CheckBoxAddToList.Checked Then
                    ' Both counts are shown in add-to-list mode: with 17 rows in the list and 5
                    ' from this search, the text reads "(17 fundet ialt - 5 fundet i sidste
                    ' søgning)".
                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("Søgning færdig (" & CLV.Items.Count & " fundet ialt - " & patient_list.Count & " fundet i sidste søgning)")
                Else

                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("Søgning færdig (" & patient_list.Count & " fundet)")
                End If

                If CLV.Items.Count > 0 Then
                    ' this will only work if the update() which sets items is performed synchronously
                    CLV.Focus()
                    CLV.Select()
                    ' The top row gets focus and selection. It is taken from the items, since the
                    ' list is not yet laid out on screen when the search runs before the window shows.
                    Dim li As ListViewItem = CLV.Items(0)
                    li.Focused = True
                    li.Selected = True
                End If

            Catch exRL As PrireRel.Data.Exceptions.ResponseLimitException

                ' Too many matches is reported to the user and not rethrown; the list keeps
                ' whatever the earlier clear left in it.
                Statics.LORVAFENMessageHandler.ShowMessage("Der er for mange patienter der matcher, prøv at tilføje flere kriterier.", "Problem", MessageBoxIcon.Exclamation)

            Catch ex As Exception
                ' Catch e.g. RemotingException as many of code errors
                LORVAFENStatusMessageHandler.SetStatusMessage("Søgningen fejlede...")
                ' Other errors set a failure status and are rethrown with their original stack;
                ' Finally still restores the cursor and buttons.
                Throw
            Finally
                log.Debug("Search end!")

                LORVAFENStatusMessageHandler.ShowNetwork(False)
                Me.FindForm().Cursor = Cursors.Arrow
                RecalcButtons()
            End Try

        End Sub

        ''' <summary>
        ''' Keeps only patients with a journal match. The server returns patients whose journal
        ''' contents match the symbol's ClassId and the chosen status; each element of DL is cast to
        ''' PatientObject and kept only if its PatientId equals some returned EntityId. JSO.Term is
        ''' only logged. Matching is a nested scan, so cost grows with list size times match count.
        ''' </summary>
        Private Sub FilterJournal(ByVal DL As List(Of DataObject), ByVal JSO As JournalSymbolObject, ByVal JSC As JournalStatusCode)
            log.Debug("Doing additional client filtering, because of journal search")
            log.Debug("Status:" & JSC.Value)
            log.Debug("JSO.ClassId:" & JSO.ClassId)
            log.Debug("JSO.Term:" & JSO.Term)
            Dim quickFinds As List(Of JournalPatientSearchObject) = Data.DataManagerFactory.JournalEntryDataManager.FindPatientsByJournalContents(JSO.ClassId, JSC.Value)
            log.Debug("Server returned " & quickFinds.Count & " patient(s) that has a journal match...")

            log.Debug("DL count before filtering:" & DL.Count)
            ' Iterating from the last index down means a Remove never shifts an element that has
            ' not yet been visited.
            For t As Integer = DL.Count - 1 To 0 Step -1
                Dim PSO As PatientObject = DL(t)
                Dim PSOVisible As Boolean = False
                For Each JPSO As JournalPatientSearchObject In quickFinds
                    If JPSO.EntityId.Equals(PSO.PatientId) Then
                        PSOVisible = True
                        Exit For
                    End If
                Next
                If Not PSOVisible Then DL.Remove(PSO)
            Next
            log.Debug("DL count after filtering:" & DL.Count)
        End Sub



        Private Sub ButtonSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSearch.Click
            ' The search runs when at least one criterion is set or the user confirms searching
            ' without criteria. Buttons are recalculated even when date validation stops the
            ' search.
            If HasSelectedCriteria() OrElse LORVAFENMessageHandler.SearchWithoutCriteria() Then
                If IsSearchOptionsValid() Then UpdateResultList()
                RecalcButtons()
            End If
        End Sub

        ''' <summary>
        ''' Checks the From box first and returns at the first invalid date, so the To box is not
        ''' checked or flagged while From is wrong. The error icon is cleared on each box that
        ''' passes.
        ''' </summary>
        Private Function IsSearchOptionsValid() As Boolean
            'reset error icons
            Dim v As New Validator()

            If Not v.IsDateValid(TextBoxAgeFrom.Text) Then
                Me.ErrorProvider.SetError(TextBoxAgeFrom, LORVAFENResourcePool.GetString(MSG_AGE_INTERVAL))
                Return False
            Else
                Me.ErrorProvider.SetError(TextBoxAgeFrom, "")
            End If

            If Not v.IsDateValid(TextBoxAgeTo.Text) Then
                Me.ErrorProvider.SetError(TextBoxAgeTo, LORVAFENResourcePool.GetString(MSG_AGE_INTERVAL))
                Return False
            Else
                Me.ErrorProvider.SetError(TextBoxAgeTo, "")
                Return True
            End If
        End Function

        ''' <summary>
        ''' Left-pads a one-character string with "0": "5" becomes "05". Strings of any other
        ''' length, including "12" and "", come back unchanged.
        ''' </summary>
        Private Function SetZero(ByVal Str As String) As String
            'Dette sørger for at en sammensat dato kan indeholde datoer med en eller to cifre f.eks d-m-yyyy eller dd-mm-yyyy
            If Str.Length = 1 Then
                Return "0" & Str
            Else
                Return Str
            End If
        End Function

        Private Sub FormFindPatients_Load(ByVal sender As Object, ByVal e As EventArgs)
            ' Focus and the booking cut-off date are set only while Main.IsRunning.
            If Main.IsRunning Then
                TextPatientCPR.Focus()
                DateTimePickerWithoutBookingsAfterDate.Value = Today
            End If
        End Sub

        ''' <summary>
        ''' Restores the no-filter state UpdateResultList expects: both gender and both maintenance
        ''' boxes checked, and combos at index 0 or -1. The active box stays checked and archive
        ''' unchecked, so the next search adds isArchived = False. The list and the buttons are
        ''' reset at the end.
        ''' </summary>
        Public Sub ClearFields()

            ' Text
            Me.TextPatientCPR.Text = ""
            Me.TextPatientName.Text = ""
            Me.TextPatientLastName.Text = ""

            Me.ComboBoxPatientStatus.SelectedIndex = -1
            Me.TextClass.Text = ""

            'CLR AGES
            Me.TextBoxAgeFrom.Text = ""
            Me.TextBoxAgeTo.Text = ""



            ' Dømreknap
            Me.ComboBoxDentist.SelectedIndex = -1

            'Adresse og telefon og email
            Me.TextBoxAddress.Text = ""
            Me.TextBoxZipCode.Text = ""
            Me.TextBoxPhone.Text = ""
            Me.TextBoxEmail.Text = ""

            'Klar skole
            Me.CleverComboSchool.SelectedIndex = -1
            Me.TextBoxInstitut.Text = ""

            'Check Boxes
            Me.CheckClinicLocked.Checked = False 'Checkbox
            Me.CheckBoxWithoutBookings.Checked = False
            ' The picker gets the current time here, while the load handler uses Today;
            ' BookingFilter reads only .Date, so both give the same cut-off.
            Me.DateTimePickerWithoutBookingsAfterDate.Value = Now
            Me.ComboBoxBookingType.SelectedIndex = 0
            Me.ComboBoxBookingCategory.SelectedIndex = 0

            Me.CheckBoxBookingType.Checked = False
            Me.CheckBoxBookingTypeCategory.Checked = False

            Me.ComboBoxOrtoStatus.SelectedIndex = 0

            ' Clearing the Tag turns off both the cache clear and the journal filtering in
            ' UpdateResultList.
            Me.TextBoxJournalSearch.Tag = Nothing
            Me.TextBoxJournalSearch.Text = "Ikke valgt"
            Me.ComboBoxJournalSearch.SelectedIndex = -1
            ' DataSource must be set to Nothing before Items.Clear, because WinForms does not
            ' allow changes to Items while a data source is bound.
            Me.ComboBoxJournalSearch.DataSource = Nothing
            Me.ComboBoxJournalSearch.Items.Clear()
            Me.ComboBoxJournalSearch.Enabled = False

            Me.CheckBoxSearchActive.Checked = True
            Me.CheckBoxSearchArchive.Checked = False
            Me.CheckBoxManuallyMaintained.Checked = True
            Me.CheckBoxAutomaticallyMaintained.Checked = True


            ' Both gender boxes checked means no gender filter.
            Me.CheckBoxGenderGirl.Checked = True
            Me.CheckBoxGenderBoy.Checked = True
            Me.CheckSelectAll.Checked = False

            Me.CheckBoxAddToList.Checked = False

            SetDefaultControlClinicSelectorClinic()
            SetDefaultComboBoxHomeCountyCode()

            Me.ComboBoxRiskProfile.SelectedIndex = 0


            Me.TextPatientCPR.Select()
            CLV.Items.Clear()

            RecalcButtons()

        End Sub


        Private Sub ButtonOpenPatients_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOpenPatients.Click
            ' In multi-search mode the checked or selected patients are opened here; in any other
            ' mode they go to whoever handles PatientsSelectedEvent.
            Select Case Me.Mode
                Case Modes.ChooseMultiSearchMode
                    OpenPatients(CheckedOrSelectedPatients)
                Case Else
                    RaiseEvent PatientsSelectedEvent(CheckedOrSelectedPatients)
            End Select
        End Sub


    End Class


End Namespace
