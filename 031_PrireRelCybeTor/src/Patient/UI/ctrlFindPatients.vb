' Builds a patient search panel: it fills the filter combo boxes from the data managers, chooses
' list checkboxes and button text from a mode, and turns a typed search string into the CPR and
' name fields. SetModeAndDefaultValues must run before the combos hold data, and the parameterised
' constructor calls it only when Main.IsRunning is true. HasSelectedCriteria then reads the same
' controls and reports whether any filter has been set. Several combos get a placeholder entry,
' and the checks treat the first index or an empty value as "no filter".
Imports PrireRel.CybeTor.Main
Imports PrireRel.CybeTor.Data
Imports PrireRel.Framework
Imports PrireRel.General.KeywordsManagerCommons
Imports PrireRel.Journal
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.CPR.CPRDataProvider
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.CybeTor.LORVAFENTextsManager
Imports PrireRel.CybeTor.Base
Imports PrireRel.CybeTor.LORVAFENTextsManagerCommons
Imports PrireRel.General
Imports PrireRel.CybeTor.JournalControls
Imports PrireRel.CybeTor.Statics

Namespace Patient.UI
Partial Public Class ctrlFindPatients
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents ComboBoxHomeCountyCode As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxRiskProfile As PrireRel.Controls.ComboBox
    ''' <summary>
    ''' Result list; Mode switches its checkboxes on or off.
    ''' </summary>
    Friend WithEvents CLV As PrireRel.Controls.ListView
    Friend WithEvents ButtonOpenPatients As PrireRel.Controls.Button

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Journal entry manager, set only in SetModeAndDefaultValues.
    ''' </summary>
    Private JEDM As PrireRel.Journal.JournalEntryManager
    Private _mode As Modes
    Public Property Mode() As Modes
        Get
            Return _mode
        End Get
        Set(value As Modes)
            _mode = value
            ' SelectSingleAndClose is the only mode without list checkboxes; both select modes
            ' share the same button caption.
            Select Case value
                Case Modes.Normal
                    CLV.CheckBoxes = True
                    ButtonOpenPatients.Text = "&Vis valgte"
                Case Modes.SelectSingleAndClose
                    CLV.CheckBoxes = False
                    ButtonOpenPatients.Text = "&Vælg valgte"
                Case Modes.SelectMultipleAndClose
                    CLV.CheckBoxes = True
                    ButtonOpenPatients.Text = "&Vælg valgte"
            End Select
        End Set
    End Property

    Public Event PatientsSelectedEvent As PatientsSelectedEventEventHandler

    ''' <summary>
    ''' Must run before HasSelectedCriteria gives useful answers, because it loads the combo items
    ''' and default selections that the checks compare against.
    ''' </summary>
    Public Sub SetModeAndDefaultValues(ByVal mode As Modes)
        Me.Mode = mode

        RecalcButtons()
        Me.CLV.HideSelection = False
        Me.JEDM = DataManagerFactory.JournalEntryDataManager
        Me.Text = "Patientsøgning"

        ' Placeholder "all institutions" entry with Integer.MinValue as its id, so it cannot clash
        ' with a real institution id.
        Dim IO As New InstitutionObject
        IO.InstitutionId = Integer.MinValue
        IO.Name = "Alle"
        Populator.Populate(Me.CleverComboSchool, DataManagerFactory.InstitutionDataManager.GetDataList, "Name", "InstitutionId", True, Nothing, IO, New PrireRel.CybeTor.InstitutionComparer)

        ' The orto status list gets a "<INGEN>" entry inserted in front of the loaded statuses,
        ' and an empty-term object is also passed to Populate.
        Dim SOL() As JournalSymbolObject = JournalHelper.GetOrtoStatusList(DataManagerFactory.KeywordDataManager, DataManagerFactory.JournalEntryDataManager, False)
        Dim JO As New JournalSymbolObject
        JO.Term = "<INGEN>"
        JO.ClassId = JO.Term

        Dim SOLL As New List(Of JournalSymbolObject)
        SOLL.AddRange(SOL)
        SOLL.Insert(0, JO)
        Dim SO As New JournalSymbolObject
        SO.Term = ""
        SO.ClassId = SO.Term
        Populator.Populate(Me.ComboBoxOrtoStatus, SOLL, "Term", "ClassId", False, "Term", SO)

        DataManagerFactory.KeywordDataManager.Populate("patientStatus", ComboBoxPatientStatus, "")
        ' An empty configured default leaves the status combo at whatever Populate selected.
        If LORVAFENConfiguration.PatientSearchDefaultStatus <> "" Then
            ComboBoxPatientStatus.SelectedValue = LORVAFENConfiguration.PatientSearchDefaultStatus
        End If

        SetDefaultControlClinicSelectorClinic()

        ' A dentist entry with id 0 is added as the "(ikke angivet)" placeholder.
        Dim aL As ArrayList = DataManagerFactory.DentistDataManager.GetDataList.ToArrayList
        Dim [DO] As New PrireRel.CybeTor.Dentist.DL.DentistObject
        [DO].Name = "(ikke angivet)"
        [DO].DentistId = 0
        Populator.Populate(Me.ComboBoxDentist, aL, "Name", "DentistId", True, "Name", [DO], Nothing)

        aL = DataManagerFactory.BookingTypeDataManager.GetDataList.ToArrayList
        Dim BTO As New PrireRel.General.BookingTypeObject
        BTO.BookingTypeId = 0
        BTO.Description = "(alle)"
        Populator.Populate(ComboBoxBookingType, aL, "Description", "BookingTypeId", False, Nothing, BTO, Nothing)

        DataManagerFactory.KeywordDataManager.Populate("bookingCategory", ComboBoxBookingCategory, "(alle)")

        ' Single row selection; several patients can only be picked through checkboxes in the
        ' modes that show them.
        Me.CLV.MultiSelect = False
        Me.CLV.CheckChangeOnDoubleClick = False

        DataManagerFactory.CountyDataManager.GetDataList.Populate(ComboBoxHomeCountyCode, "Name", "")
        ' Run after the county list is filled, because the default is chosen by index and by
        ' value.
        SetDefaultComboBoxHomeCountyCode()

        DataManagerFactory.KeywordDataManager.Populate("PatientRiskProfile", ComboBoxRiskProfile, "")
    End Sub

    Private Sub SetDefaultComboBoxHomeCountyCode()
        ' Resets to the first entry, so the combo stays there when there is no default clinic or
        ' its county code is not listed.
        ComboBoxHomeCountyCode.SelectedIndex = 0

        If Not LORVAFENConfiguration.LimitDefaultHomeCounty Then
            Dim Clinic As PrireRel.CybeTor.Clinic.DL.ClinicObject = LORVAFENConfiguration.GetDefaultClinic

            If Clinic IsNot Nothing Then
                ' The ContainsValue check keeps SelectedValue from being set to a code the list
                ' lacks.
                If ComboBoxHomeCountyCode.ContainsValue(Clinic.CountyCode.ToString) Then
                    ComboBoxHomeCountyCode.SelectedValue = Clinic.CountyCode.ToString
                End If
            End If
        End If
    End Sub
    Private Sub SetDefaultControlClinicSelectorClinic()
        Dim Clinic As PrireRel.CybeTor.Clinic.DL.ClinicObject = Nothing

        ' When LimitDefaultClinic is true, the selector is set to Nothing, and HasSelectedCriteria
        ' then sees no clinic filter.
        If Not LORVAFENConfiguration.LimitDefaultClinic Then
            Clinic = LORVAFENConfiguration.GetDefaultClinic
        End If
        ControlClinicSelectorClinic.Clinic = Clinic

    End Sub

    ''' <summary>
    ''' A string whose digits remain after removing dashes goes whole into the CPR box, so
    ''' "010190-1234" keeps its dash there. Otherwise it is split on spaces. Any numeric token sets
    ''' the CPR box, and a later one overwrites an earlier one. A non-numeric token fills the first
    ''' name only at position 0 and the last name only at position 1. For "Hans Jensen 0101901234",
    ''' CPR becomes 0101901234, the first name Hans and the last name Jensen. For "123 Hans", CPR
    ''' becomes 123 and Hans lands in the last name. Tokens from position 2 on are used only when
    ''' numeric.
    ''' </summary>
    Friend Sub SetSearchFields(ByVal sFind As String)
        If sFind <> "" Then
            If IsNumeric(sFind.Replace("-", "")) Then
                TextPatientCPR.Text = sFind
            Else
                Dim sa() As String = sFind.Split(CChar(" "))
                sFind = sFind.Replace("-", "")
                For i As Integer = 0 To sa.Length - 1
                    sa(i) = sa(i).Replace("-", "")
                    If IsNumeric(sa(i)) Then
                        TextPatientCPR.Text = sa(i)
                    Else
                        If Not IsNumeric(sa(i)) And i = 0 Then
                            TextPatientName.Text = sa(i)
                        End If
                        If Not IsNumeric(sa(i)) And i = 1 Then
                            TextPatientLastName.Text = sa(i)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    Public Sub New(ByVal mode As Modes)
        ' Runs the parameterless constructor first so the controls exist before Mode touches CLV
        ' and the button.
        Me.New()

        ' With Main.IsRunning false, no data manager is called and the combos stay empty.
        If Main.IsRunning Then
            SetModeAndDefaultValues(mode)
        End If
    End Sub

    Private Function ConvertAgeInterval(ByVal AgeFrom As String, ByVal AgeTo As String) As String
        Return Main.LORVAFENTools.ConvertStringToServerDateString(AgeFrom) & "-" & Main.LORVAFENTools.ConvertStringToServerDateString(AgeTo)
    End Function

    ''' <summary>
    ''' Returns True as soon as at least one filter differs from its default, and False when every
    ''' field is blank or left on its first entry.
    ''' </summary>
    Public Function HasSelectedCriteria() As Boolean
        Dim selectedClinic As PrireRel.CybeTor.Clinic.DL.ClinicObject = Me.ControlClinicSelectorClinic.Clinic
        Dim schoolValue As String

        ' No selection, the first entry, or blank text all count as no school filter.
        If CleverComboSchool.SelectedIndex = -1 Or CleverComboSchool.SelectedIndex = 0 Or CleverComboSchool.Text.Trim = "" Then
            schoolValue = ""
        Else
            schoolValue = CleverComboSchool.SelectedValue.ToString()
        End If

        Dim ClinicLocked As String
        Dim ortoStatus As String
        If ComboBoxOrtoStatus.SelectedIndex = -1 Or ComboBoxOrtoStatus.SelectedIndex = 0 Or ComboBoxOrtoStatus.Text.Trim = "" Then
            ortoStatus = ""
        Else
            ortoStatus = ComboBoxOrtoStatus.SelectedValue.ToString()
        End If
        ' ClinicLocked stays Nothing when the box is unchecked, and Visual Basic compares Nothing
        ' as equal to "", so the later check counts it only when checked.
        If CheckClinicLocked.Checked Then
            ClinicLocked = "1"
        End If
        Dim CheckAll As Boolean = False

        If ComboBoxDentist.SelectedIndex > 0 Then
            CheckAll = True
        End If
        If TextPatientCPR.Text <> "" Then
            CheckAll = True
        End If
        If TextPatientName.Text <> "" Then
            CheckAll = True
        End If
        If TextPatientLastName.Text <> "" Then
            CheckAll = True
        End If
        If TextBoxAddress.Text <> "" Then
            CheckAll = True
        End If
        If TextBoxZipCode.Text <> "" Then
            CheckAll = True
        End If
        If schoolValue <> "" Then
            CheckAll = True
        End If
        If ortoStatus <> "" Then
            CheckAll = True
        End If
        ' The journal search combo counts as a filter merely by being enabled, whatever it shows.
        If ComboBoxJournalSearch.Enabled Then
            CheckAll = True
        End If
        If selectedClinic IsNot Nothing Then
            CheckAll = True
        End If

        If ClinicLocked <> "" Then
            CheckAll = True
        End If

        If TextClass.Text <> "" Then
            CheckAll = True
        End If
        ' Gender counts only when exactly one box is checked; both or neither means no gender
        ' filter.
        If CheckBoxGenderBoy.Checked <> CheckBoxGenderGirl.Checked Then
            CheckAll = True
        End If
        If CheckBoxWithoutBookings.Checked Then
            CheckAll = True
        End If
        Dim AgeFrom As String = TextBoxAgeFrom.Text
        Dim AgeTo As String = TextBoxAgeTo.Text
        ' An age range needs both ends; one filled box alone is not a criterion.
        If AgeFrom <> "" And AgeTo <> "" Then
            CheckAll = True
        End If
        ' A status keyword whose value is empty, such as the "" entry from Populate, is treated as
        ' no status filter.
        Dim keyword As KeywordItem = CType(ComboBoxPatientStatus.SelectedItem, KeywordItem)
        If keyword IsNot Nothing Then
            If keyword.Value.ToString() <> "" Then
                CheckAll = True
            End If
        End If
        If TextBoxPhone.Text <> "" Then
            CheckAll = True
        End If
        If TextBoxEmail.Text <> "" Then
            CheckAll = True
        End If
        If TextBoxInstitut.Text <> "" Then
            CheckAll = True
        End If
        ' Index 0 counts as no county filter, even when it was chosen as the default at startup.
        If ComboBoxHomeCountyCode.SelectedIndex > 0 Then
            CheckAll = True
        End If
        If ComboBoxRiskProfile.SelectedIndex > 0 Then
            CheckAll = True
        End If
        Return CheckAll
    End Function

End Class
End Namespace
