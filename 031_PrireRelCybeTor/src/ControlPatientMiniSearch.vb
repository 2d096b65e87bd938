''' <summary>
''' Lets the user pick a patient in one of two ways: typing a CPR value, which is looked up
''' directly, or opening FormFindPatients from Enter or the search button, with the typed name and
''' CPR as the starting query. Every successful pick is reported through PatientSelectionChanged.
''' SelectMultiple decides whether the dialog returns one patient or a checked list.
''' </summary>
Public Class ControlPatientMiniSearch

    Public Delegate Sub PatientSelectionChangedEventHandler(ByVal Patients As List(Of Patient.DL.PatientObject))
    Public Event PatientSelectionChanged As PatientSelectionChangedEventHandler

    ''' <summary>
    ''' FindPatient compares the typed lengths against these minimums to decide the flag it hands to
    ''' the dialog.
    ''' </summary>
    Private Const MIN_CHARS_IN_NAME_BEFORE_SEARCH As Integer = 3
    Private Const MIN_CHARS_IN_CPR_BEFORE_SEARCH As Integer = 6

    Private MultiMode As Boolean = False

    ''' <summary>
    ''' Set SelectMultiple to true, to choose multiple patients in the result.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SelectMultiple() As Boolean
        Get
            Return MultiMode
        End Get
        Set(ByVal value As Boolean)
            MultiMode = value
        End Set
    End Property

    Private _FocusOnSearch As Boolean

    Public Property FocusOnSearch() As Boolean
        Get
            Return _FocusOnSearch
        End Get
        Set(ByVal value As Boolean)
            _FocusOnSearch = value
        End Set
    End Property

    Private Sub TextBoxCpr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCpr.TextChanged
        ' Eleven characters is treated as a value typed with a dash. The handler is detached while
        ' the dash is stripped so the assignment does not re-enter this method; for example,
        ' 010203-1234 becomes 0102031234 and the caret moves to its end. The rest of this call
        ' then works on the stripped text.
        If TextBoxCpr.Text.Length = 11 Then
            RemoveHandler TextBoxCpr.TextChanged, AddressOf TextBoxCpr_TextChanged
            TextBoxCpr.Text = TextBoxCpr.Text.Replace("-", "")
            AddHandler TextBoxCpr.TextChanged, AddressOf TextBoxCpr_TextChanged
            If TextBoxCpr.Text.Length = 10 Then TextBoxCpr.SelectionStart = TextBoxCpr.Text.Length
        End If

        ' A name is shown and the event raised only when a patient is found. An empty or invalid
        ' entry clears the name, while a valid but unknown value leaves the name unchanged.
        If TextBoxCpr.Text <> "" And Tools.IsStringCPR(TextBoxCpr.Text) Then
            Dim found As Patient.DL.PatientObject = Patient.BM.PatientHelper.GetPatientByCPR(TextBoxCpr.Text)
            If found IsNot Nothing Then
                TextBoxPatientName.Text = found.Firstname & " " & found.Lastname
                Dim ml As New List(Of Patient.DL.PatientObject)
                ml.Add(found)
                RaiseEvent PatientSelectionChanged(ml)
            End If
        Else
            TextBoxPatientName.Text = ""
        End If
    End Sub

    Private Sub TextBoxCpr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxCpr.KeyDown, TextBoxPatientName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim cpr As String = ""
            Dim name As String = ""
            If sender Is TextBoxCpr Then
                cpr = TextBoxCpr.Text
            ElseIf sender Is TextBoxPatientName Then
                name = TextBoxPatientName.Text
            End If
            FindPatient()
        End If
    End Sub

    Private Sub FindPatient()
        Dim q As Boolean
        ' The flag is True as soon as either box reaches its minimum. For example, name Ann alone
        ' gives True, while name An with CPR 12345 gives False.
        If TextBoxPatientName.Text.Length < MIN_CHARS_IN_NAME_BEFORE_SEARCH And TextBoxCpr.Text.Length < MIN_CHARS_IN_CPR_BEFORE_SEARCH Then
            q = False
        Else
            q = True
        End If

        If SelectMultiple Then
            Dim f As FormFindPatients = New FormFindPatients(Patient.UI.ctrlFindPatients.Modes.SelectMultipleAndClose, TextBoxPatientName.Text, TextBoxCpr.Text, q)
            If f.ShowDialog(Me.FindForm) = Windows.Forms.DialogResult.OK Then
                If f.CheckedAndSelectedObjects.Count > 0 Then
                    Dim o As Patient.DL.PatientObject = f.CheckedAndSelectedObjects(0)

                    ' Detaching keeps the CPR assignment from triggering a single-patient lookup
                    ' and event, so listeners receive only the full checked list below.
                    RemoveHandler TextBoxCpr.TextChanged, AddressOf TextBoxCpr_TextChanged
                    TextBoxCpr.Text = o.Cpr
                    AddHandler TextBoxCpr.TextChanged, AddressOf TextBoxCpr_TextChanged

                    RaiseEvent PatientSelectionChanged(f.CheckedAndSelectedObjects)
                End If
            End If
            f.Dispose()
        Else
            Dim f As FormFindPatients = New FormFindPatients(Patient.UI.ctrlFindPatients.Modes.SelectSingleAndClose, TextBoxPatientName.Text, TextBoxCpr.Text, q)
            If f.ShowDialog(Me.FindForm) = Windows.Forms.DialogResult.OK Then
                Dim PatientObject As Patient.DL.PatientObject = f.SelectedPatientObject
                ' No event is raised here directly. This assignment fires TextBoxCpr_TextChanged,
                ' which looks the patient up again and raises the event if the CPR is valid and
                ' found.
                TextBoxCpr.Text = PatientObject.Cpr
            End If
            f.Dispose()
        End If
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        FindPatient()
    End Sub


End Class
