' Shows and edits a patient's phone numbers, addresses, citizenship, native language and day
' institution, copying them between a PatientObject and the text boxes. UpdateControl fills the
' boxes and applies address protection. UpdateDataObject writes the editable values back.
' DataObjectSynced then refreshes the city boxes and the protection label, and sets which fields
' are editable. Edits in the watched boxes are reported through ContentChangedEvent.
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Patient.UI
Public Class ControlPatientRecordPersonalInfo
    Inherits System.Windows.Forms.UserControl
    Implements IPatientControl

    ''' <summary>
    ''' Called from the constructor after InitializeComponent, so the designer-created boxes exist.
    ''' The city boxes are read-only because DataObjectSynced fills them from P, and both zip boxes
    ''' filter keystrokes through EnsureDigit. Fourteen boxes forward TextChanged to
    ''' FireContentChangedEvent; setting Text to a new value raises TextChanged, so loading through
    ''' UpdateControl also fires ContentChangedEvent.
    ''' </summary>
    Private Sub Init()
        If IsRunning Then
            ControlPatientRecord.SetControlReadOnly(TextPatientCity, True)
            ControlPatientRecord.SetControlReadOnly(TextPatientAltCity, True)
            AddHandler TextPatientZip.KeyPress, AddressOf EnsureDigit
            AddHandler TextPatientAltZip_City.KeyPress, AddressOf EnsureDigit

            AddHandler Me.TextBoxPatientNormalPhone.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextBoxPatientMobilePhone.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientAddress.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientAddressOther.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientZip.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientCity.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientAltAddress.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientAltAddressOther.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientAltZip_City.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextPatientAltCity.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextCitizenship.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextNativeLanguage.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextDayInstitutionName.TextChanged, AddressOf FireContentChangedEvent
            AddHandler Me.TextDayInstitutionPhoneNumber.TextChanged, AddressOf FireContentChangedEvent

        End If
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Init()
    End Sub

    Private Sub FireContentChangedEvent(ByVal sender As Object, ByVal e As EventArgs)
        ' Sender and arguments are both Nothing, so listeners learn only that something changed,
        ' not which box changed.
        If IsRunning Then RaiseEvent ContentChangedEvent(Nothing, Nothing)
    End Sub


    Private Sub ControlPatientRecordPatientStatus_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the left panel at half the control's width. CInt rounds halves to even, so a width
        ' of 301 gives 150 and a width of 303 gives 152.
        PanelLeft.Width = CInt(Me.Width / 2)
    End Sub

    ''' <summary>
    ''' Overlay labels that cover each address group box. They are created on the first
    ''' UpdateControl call and hidden by a click.
    ''' </summary>
    Private WithEvents LabelHidePrimaryAddress As Label
    Private WithEvents LabelHideSecondaryAddress As Label

    Public Sub UpdateControl(P As PatientObject) Implements IPatientControl.UpdateControl
        If IsRunning Then
            Me.TextBoxPatientNormalPhone.Text = P.NormalPhonenumber
            Me.TextBoxPatientMobilePhone.Text = P.MobilePhonenumber
            Me.TextPatientAddress.Text = P.Streetaddress1
            Me.TextPatientAddressOther.Text = P.Coname1
            Me.TextPatientZip.Text = CStr(P.Zip1)
            Me.TextPatientCity.Text = P.City1
            Me.TextPatientAltAddress.Text = P.Streetaddress2
            Me.TextPatientAltAddressOther.Text = P.Coname2
            ' Zip2 is nullable. No value shows an empty box, and UpdateDataObject turns an empty
            ' box back into Nothing.
            If (Not P.Zip2.HasValue) Then
                Me.TextPatientAltZip_City.Text = ""
            Else
                Me.TextPatientAltZip_City.Text = CStr(P.Zip2.Value)
            End If
            Me.TextPatientAltCity.Text = P.City2
            Me.TextCitizenship.Text = P.Citizenship
            Me.TextNativeLanguage.Text = P.Nativelanguage
            Me.TextDayInstitutionName.Text = P.DayInstitutionName
            Me.TextDayInstitutionPhoneNumber.Text = P.DayInstitutionPhonenumber
            ' Maps the protection code to display text: no value or 0 gives blank, 2 gives the
            ' local-directory text, and any other value, for example 1, gives the general text.
            ' DataObjectSynced later copies this text to LabelPatientAddressProtection.
            If ((Not P.AddressProtection.HasValue) OrElse (P.AddressProtection = 0)) Then
                Me.TextPatientAddressProtection.Text = ""
            ElseIf (P.AddressProtection.Value = 2) Then
                Me.TextPatientAddressProtection.Text = "Lokalvejviserbeskyttelse"
            Else
                Me.TextPatientAddressProtection.Text = "Generel beskyttelse"
            End If

            ' Built only once, then added on top of each address group box with Dock Fill and
            ' BringToFront so it hides the address fields. The secondary label copies the
            ' primary's settings, so it also starts hidden.
            If (LabelHidePrimaryAddress Is Nothing) Then
                LabelHidePrimaryAddress = New PrireRel.Controls.Label
                LabelHidePrimaryAddress.Dock = DockStyle.Fill
                LabelHidePrimaryAddress.TextAlign = ContentAlignment.MiddleCenter
                LabelHidePrimaryAddress.Text = "Adressen er beskyttet" & Environment.NewLine & _
                                               Environment.NewLine & "(klik for at vise den)"
                LabelHidePrimaryAddress.Visible = False
                GroupBoxPatientPrimaryAddress.Controls.Add(LabelHidePrimaryAddress)
                LabelHidePrimaryAddress.BringToFront()

                LabelHideSecondaryAddress = New PrireRel.Controls.Label
                LabelHideSecondaryAddress.Dock = LabelHidePrimaryAddress.Dock
                LabelHideSecondaryAddress.TextAlign = LabelHidePrimaryAddress.TextAlign
                LabelHideSecondaryAddress.Text = LabelHidePrimaryAddress.Text
                LabelHideSecondaryAddress.Visible = LabelHidePrimaryAddress.Visible
                GroupBoxPatientSecondaryAddress.Controls.Add(LabelHideSecondaryAddress)
                LabelHideSecondaryAddress.BringToFront()
            End If
            ' Recomputed on every load, so a protected patient's addresses are covered again even
            ' if the user revealed them earlier. A value of 1 shows both labels, while 0 or no
            ' value hides them.
            LabelHidePrimaryAddress.Visible = P.AddressProtection.HasValue AndAlso P.AddressProtection > 0
            LabelHideSecondaryAddress.Visible = P.AddressProtection.HasValue AndAlso P.AddressProtection > 0
        End If

    End Sub

    ''' <summary>
    ''' A click reveals only this group box's address. The other group box stays covered until it is
    ''' clicked too.
    ''' </summary>
    Private Sub LabelHidePrimaryAddress_Click(sender As Object, e As EventArgs) Handles LabelHidePrimaryAddress.Click
        LabelHidePrimaryAddress.Visible = False
    End Sub

    Private Sub LabelHideSecondaryAddress_Click(sender As Object, e As EventArgs) Handles LabelHideSecondaryAddress.Click
        LabelHideSecondaryAddress.Visible = False
    End Sub

    ''' <summary>
    ''' Copies the editable boxes back into P. The city values and address protection are not
    ''' written here; the city boxes are read-only and are refilled from P in DataObjectSynced.
    ''' </summary>
    Public Sub UpdateDataObject(ByRef P As PatientObject) Implements IPatientControl.UpdateDataObject
        If IsRunning Then
            P.NormalPhonenumber = Me.TextBoxPatientNormalPhone.Text
            P.MobilePhonenumber = Me.TextBoxPatientMobilePhone.Text

            P.Streetaddress1 = Me.TextPatientAddress.Text
            P.Coname1 = Me.TextPatientAddressOther.Text
            ' Typing is limited to digits and at most 4 characters, so a typed value is at most
            ' 9999. An empty or unparsable box is stored as 9999.
            Dim zip As Integer
            If ((Me.TextPatientZip.Text.Length > 0) AndAlso Integer.TryParse(Me.TextPatientZip.Text, zip)) Then
                P.Zip1 = zip
            Else
                P.Zip1 = 9999
            End If

            P.Streetaddress2 = Me.TextPatientAltAddress.Text
            P.Coname2 = Me.TextPatientAltAddressOther.Text
            Dim i As Integer
            ' Unlike Zip1, an empty or unparsable secondary zip is stored as Nothing rather than
            ' as a fixed number, so UpdateControl then shows an empty box.
            If ((Me.TextPatientAltZip_City.Text <> "") AndAlso Integer.TryParse(Me.TextPatientAltZip_City.Text, i)) Then
                P.Zip2 = i
            Else
                P.Zip2 = Nothing
            End If

            P.Citizenship = Me.TextCitizenship.Text
            P.Nativelanguage = Me.TextNativeLanguage.Text
            P.DayInstitutionName = Me.TextDayInstitutionName.Text
            P.DayInstitutionPhonenumber = Me.TextDayInstitutionPhoneNumber.Text
        End If
    End Sub

    Public Event ContentChangedEvent As EventHandler Implements PrireRel.CybeTor.Patient.UI.IPatientControl.ContentChangedEvent
    Public Event RequestGlobalRefresh As EventHandler Implements IPatientControl.RequestGlobalRefresh

    ''' <summary>
    ''' Runs without the IsRunning check. ManualEditingAllowed decides whether the day-institution,
    ''' citizenship and native-language boxes can be edited. The label is copied from
    ''' TextPatientAddressProtection, so UpdateControl must run first for the label to show the
    ''' current patient's protection.
    ''' </summary>
    Public Sub DataObjectSynced(ByRef P As PatientObject) Implements IPatientControl.DataObjectSynced
        If P.ManualEditingAllowed Then
            ControlPatientRecord.SetControlReadOnly(TextDayInstitutionName, False)
            ControlPatientRecord.SetControlReadOnly(TextDayInstitutionPhoneNumber, False)
            ControlPatientRecord.SetControlReadOnly(TextCitizenship, False)
            ControlPatientRecord.SetControlReadOnly(TextNativeLanguage, False)
        Else
            ControlPatientRecord.SetControlReadOnly(TextDayInstitutionName, True)
            ControlPatientRecord.SetControlReadOnly(TextDayInstitutionPhoneNumber, True)
            ControlPatientRecord.SetControlReadOnly(TextCitizenship, True)
            ControlPatientRecord.SetControlReadOnly(TextNativeLanguage, True)
        End If
        TextPatientCity.Text = P.City1
        TextPatientAltCity.Text = P.City2
        LabelPatientAddressProtection.Text = TextPatientAddressProtection.Text
    End Sub
    Private Sub EnsureDigit(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Marks every key except a digit or Backspace as handled, so that key never reaches the
        ' box. Only the two zip boxes use this handler.
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then e.Handled = True
    End Sub

    Private Sub TextBoxPatientMobilePhone_Leave(sender As Object, e As System.EventArgs) Handles TextBoxPatientMobilePhone.Leave
        Try
            ' IsNumeric returns False for an empty string, so leaving the box blank also sets the
            ' error.
            If Not IsNumeric(Me.TextBoxPatientMobilePhone.Text) Then
                Me.ErrorProvider1.SetError(Me.TextBoxPatientMobilePhone, "Telefonnummer skal være numerisk, og uden bindestreger, mellemrum el. andet")
                ' Focus is pulled back and the method exits before the error is cleared, so the
                ' message stays until the value is numeric.
                Me.TextBoxPatientMobilePhone.Focus()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        ' Reached when the text is numeric or when the check threw an exception. In both cases any
        ' earlier error is cleared.
        Me.ErrorProvider1.SetError(Me.TextBoxPatientMobilePhone, Nothing)
    End Sub

End Class
