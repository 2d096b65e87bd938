' A patient search dialog built around the search control c, which fills c's fields from its
' constructor arguments and can run the search straight away. When c reports a selection, the
' handler copies the checked-or-selected patients and the list's current selection into public
' fields, sets DialogResult to OK and closes. A close request from c simply closes the form.
' Closing always clears c's fields, and when ReUsed is set the form hides and cancels the close so
' the same instance can be shown again. Each constructor and the Load handler touch c only when
' Main.IsRunning is true.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports PrireRel.CybeTor.Patient.UI
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.General
Imports PrireRel.Data

Partial Public Class FormFindPatients
    Inherits FormMainBase

    Private Const FORM_HEIGHT_MAX = 600
    Private Const FORM_HEIGHT_MIN = 500
    Private Const FORM_WIDTH = 450

    ''' <summary>
    ''' When True, FormClosing hides the form and cancels the close so this instance can be shown
    ''' again. The search fields are cleared in either case.
    ''' </summary>
    Public ReUsed As Boolean = False
    Private WithEvents InstitutionList As DataList
    Private Sub c_RequestClose() Handles c.RequestClose
        Me.Close()
    End Sub
    ''' <summary>
    ''' The Al argument is ignored, and the results are read from c instead. Both fields are filled
    ''' before DialogResult and Close, so a caller of ShowDialog finds them set when it returns.
    ''' </summary>
    Private Sub c_RequestAccept(ByVal Al As List(Of CybeTor.Patient.DL.PatientObject)) Handles c.PatientsSelectedEvent
        CheckedAndSelectedObjects = c.CheckedOrSelectedPatients
        SelectedPatientObject = c.CLV.SelectedDataObject
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#Region "Constructors"
    Public Sub New()
        MyBase.New()
        If Main.IsRunning Then
            'This call is required by the Windows Form Designer.
            InitializeComponent()
        End If
    End Sub
    Public Sub New(ByVal Mode As CybeTor.Patient.UI.ctrlFindPatients.Modes)
        MyBase.New()
        If Main.IsRunning Then
            'This call is required by the Windows Form Designer.
            InitializeComponent()
            c.SetModeAndDefaultValues(Mode)
        End If
    End Sub

    Public Sub New(ByVal Mode As CybeTor.Patient.UI.ctrlFindPatients.Modes, ByVal sFind As String, ByVal DoSearchNow As Boolean)
        MyBase.New()
        If Main.IsRunning Then
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Here the search text is set before the mode, while the next two constructors apply
            ' the mode first.
            c.SetSearchFields(sFind)
            c.SetModeAndDefaultValues(Mode)
            ' The search runs only after the mode and the fields are set, so it uses the supplied
            ' criteria.
            If DoSearchNow Then
                Call PerformSearch()
            End If

        End If
    End Sub
    Public Sub New(ByVal Mode As CybeTor.Patient.UI.ctrlFindPatients.Modes, ByVal sPatientName As String, ByVal sPatientCpr As String, ByVal DoSearchNow As Boolean)
        MyBase.New()
        If Main.IsRunning Then
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            c.SetModeAndDefaultValues(Mode)
            c.TextPatientCPR().Text = sPatientCpr
            c.TextPatientName().Text = sPatientName
            If DoSearchNow Then
                Call PerformSearch()
            End If
        End If
    End Sub

    Public Sub New(ByVal Mode As CybeTor.Patient.UI.ctrlFindPatients.Modes,
                   ByVal DoSearchNow As Boolean, ByVal sCPR As String, ByVal sFirstName As String,
                   ByVal sLastName As String, ByVal sPatientStatus As String, ByVal sClinic As PrireRel.General.ClinicObject, homeCountyObject As PrireRel.General.CountyObject,
                   Optional ByVal sClass As String = "", Optional ByVal sAgeFrom As String = "",
                   Optional ByVal sAgeTo As String = "", Optional ByVal sSchool As String = "",
                   Optional ByVal bLocked As Boolean = False,
                   Optional ByVal bSearchActive As Boolean = False, Optional ByVal bSearchArchive As Boolean = False,
                   Optional ByVal bSearchManuallyMaintained As Boolean = True,
                   Optional ByVal bSearchAutomaticallyMaintained As Boolean = True)
        MyBase.New()



        If Main.IsRunning Then
            'This call is required by the Windows Form Designer.
            InitializeComponent()
            c.SetModeAndDefaultValues(Mode)
            ' An empty status leaves the combo at the value chosen by SetModeAndDefaultValues.
            If sPatientStatus <> "" Then
                c.ComboBoxPatientStatus().SelectedValue = sPatientStatus
            End If

            c.TextPatientCPR().Text = sCPR
            c.TextPatientName().Text = sFirstName
            c.TextPatientLastName().Text = sLastName
            ' Empty optional strings leave the mode's defaults in place. The class text has its
            ' leading spaces trimmed.
            If Not sClass.Equals("") Then
                c.TextClass().Text = sClass.TrimStart
            End If
            If Not sAgeFrom.Equals("") Then
                c.TextBoxAgeFrom().Text = sAgeFrom
            End If
            If Not sAgeTo.Equals("") Then
                c.TextBoxAgeTo().Text = sAgeTo
            End If
            ' A school value such as "12" is parsed and selects the entry whose value is 12.
            ' Non-numeric text makes Integer.Parse throw a FormatException. Nothing or empty
            ' selects the first entry.
            If Not String.IsNullOrEmpty(sSchool) Then c.CleverComboSchool().SelectedValue = Integer.Parse(sSchool) Else c.CleverComboSchool().SelectedIndex = 0
            c.ControlClinicSelectorClinic.Clinic = sClinic
            ' The county is matched by its id as a string, so CountyId 7 selects the value "7".
            ' Nothing selects the first entry.
            If homeCountyObject IsNot Nothing Then
                c.ComboBoxHomeCountyCode().SelectedValue = homeCountyObject.CountyId.ToString()
            Else
                c.ComboBoxHomeCountyCode().SelectedIndex = 0
            End If
            c.CheckClinicLocked().Checked = bLocked
            c.CheckBoxSearchActive().Checked = bSearchActive
            c.CheckBoxSearchArchive().Checked = bSearchArchive
            ' The two maintenance filters default to True, while the active and archive filters
            ' default to False.
            c.CheckBoxManuallyMaintained.Checked = bSearchManuallyMaintained
            c.CheckBoxAutomaticallyMaintained.Checked = bSearchAutomaticallyMaintained
            If DoSearchNow Then
                Call PerformSearch()
            End If


        End If
    End Sub
#End Region

    ''' <summary>
    ''' The search itself is left entirely to c, which refreshes its own result list.
    ''' </summary>
    Private Sub PerformSearch()
        c.UpdateResultList()
    End Sub

    Public Event PatientsSelected(ByVal AL As List(Of CybeTor.Patient.DL.PatientObject))
    Public Property SelectMultiple() As Boolean
    Public CheckedAndSelectedObjects As List(Of CybeTor.Patient.DL.PatientObject) = New List(Of CybeTor.Patient.DL.PatientObject)
    ''' <summary>
    ''' It starts as a new empty PatientObject rather than Nothing, so reading it before any
    ''' selection does not give a null.
    ''' </summary>
    Public SelectedPatientObject As CybeTor.Patient.DL.PatientObject = New CybeTor.Patient.DL.PatientObject

#Region "Private Methods"
    Private Sub FormFindPatients_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' Runs on every close, including the hide path, so a reused form opens with empty fields.
        c.ClearFields()
        If ReUsed Then
            Me.Hide()
            ' Cancelling stops the close, so the form stays alive as a hidden instance.
            e.Cancel = True
        End If
    End Sub

    Private Sub FormFindPatients_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Main.IsRunning Then
            c.TextPatientCPR().Focus()

            ' The "without bookings after" date is set to today each time the Load event runs.
            c.DateTimePickerWithoutBookingsAfterDate().Value = Today
        End If
    End Sub
#End Region


End Class
