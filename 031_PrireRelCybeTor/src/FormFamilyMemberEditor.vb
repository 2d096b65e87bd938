' A Windows Forms dialog for editing one family member (relation) of a patient. SetFamilyMember
' loads a member object into the controls and keeps a reference to it. GetFamilyMember writes the
' controls back into a caller-supplied object and copies the NemSMS flags from the loaded one.
' OnClosing validates the zip and any newly typed relation id, using ParentControl for the
' duplicate check. Leaving the relation id field looks up an existing member with that id, copies
' their details and locks those fields. SetFamilyMember must run before GetFamilyMember, because
' GetFamilyMember reads TextBoxCpr.Tag and the stored member.
Imports System.ComponentModel
Imports PrireRel.CybeTor.Framework
Public Class FormFamilyMemberEditor
    Inherits System.Windows.Forms.Form

    Private OldId As String = Nothing
    ''' <summary>
    ''' Holds the object passed to SetFamilyMember; GetFamilyMember reads its NemSMS flags, and the
    ''' settings button passes it on.
    ''' </summary>
    Private Member As FamilyMember.DL.FamilyMemberObject = Nothing

    ''' <summary>
    ''' OnClosing calls this to reject a relation id already in use, so it must be set before an
    ''' editable id is confirmed.
    ''' </summary>
    Public ParentControl As ControlPatientRecordRelations

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.Populate("relationType", ComboBoxType, Nothing)
        ' The button stays disabled unless SetFamilyMember gets a member with a "relationId" item
        ' while the global NemSMS setting is positive.
        Me.ButtonNemSMSSettings.Enabled = False
    End Sub

    ''' <summary>
    ''' The parameter shadows the field, so Me.Member here is the object loaded by SetFamilyMember.
    ''' TextBoxCpr.Tag must hold a PatientObject, which is set only when the patient lookup
    ''' succeeded. A relation type must also be selected, or the cast or parse fails.
    ''' </summary>
    Public Sub GetFamilyMember(ByRef Member As FamilyMember.DL.FamilyMemberObject)
        Member.PatientId = CType(TextBoxCpr.Tag, Patient.DL.PatientObject).PatientId
        ' Dashes are stripped before storing, e.g. "010203-1234" becomes "0102031234".
        Member.RelationId = TextBoxRelationId.Text.Replace("-", "")
        Member.FirstName = TextBoxFirstName.Text
        Member.LastName = TextBoxLastName.Text
        Member.PhoneNumber = TextBoxPhoneNumber.Text
        Member.WorkPhoneNumber = TextBoxWorkPhoneNumber.Text
        Dim keywordItem As PrireRel.General.KeywordItem = CType(ComboBoxType.SelectedItem, PrireRel.General.KeywordItem)
        Member.RelationType = Integer.Parse(keywordItem.Value)
        Member.StreetAddress = TextBoxStreetAddress.Text
        Member.AddressProtection = CheckBoxAddressProtection.Checked
        Member.Zip = TextBoxZip.Text
        Member.City = TextBoxCity.Text
        Member.RelationNote = TextBoxNote.Text
        Member.MobilePhoneNumber = TextBoxMobilePhone.Text
        ' Both flags are kept from the loaded member only while NemSMS is globally enabled;
        ' otherwise they are forced to False.
        If PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "enableNemSMS") Then
            Member.HasDigitalPost = Me.Member.HasDigitalPost
            Member.HasNemSMS = Me.Member.HasNemSMS
        Else
            Member.HasDigitalPost = False
            Member.HasNemSMS = False
        End If

        ' Index 0 maps to no value, 1 to True and 2 to False; any other index leaves Custody
        ' unchanged.
        If ComboBoxCustody.SelectedIndex = 0 Then
            Member.Custody = Nothing
        ElseIf ComboBoxCustody.SelectedIndex = 1 Then
            Member.Custody = True
        ElseIf ComboBoxCustody.SelectedIndex = 2 Then
            Member.Custody = False
        End If

        ' Index 1 stores 8 and anything else clears the value; SetFamilyMember selects index 1
        ' when the member is marked as dead.
        If ComboBoxStatus.SelectedIndex = 1 Then
            Member.CivStatus = 8
        Else
            Member.CivStatus = Nothing
        End If

        Member.CoName = TextBoxAltAddressOther.Text
    End Sub

    Public Sub SetFamilyMember(ByVal Member As FamilyMember.DL.FamilyMemberObject)
        Me.Member = Member

        ' Captures the CPR text before it is replaced by the lookup below.
        OldId = TextBoxCpr.Text
        Dim memberPatient As Patient.DL.PatientObject = CType(PrireRel.CybeTor.Data.DataManagerFactory.PatientDataManager.GetObjectByID(Member.PatientId.ToString), Patient.DL.PatientObject)
        ' If no patient is found, TextBoxCpr keeps its previous text and Tag.
        If Not memberPatient Is Nothing Then
            TextBoxCpr.Text = Main.LORVAFENTools.MassageCPRString(memberPatient.PersonCpr)
            TextBoxCpr.Tag = memberPatient
        End If
        TextBoxRelationId.Text = Main.LORVAFENTools.MassageCPRString(Member.RelationId)
        ' An existing id is locked so it cannot change. An empty id lets the user type one, which
        ' enables the Leave lookup and the id checks in OnClosing.
        If TextBoxRelationId.Text <> "" Then
            TextBoxRelationId.ReadOnly = True
        Else
            TextBoxRelationId.ReadOnly = False
        End If
        TextBoxFirstName.Text = Member.FirstName
        TextBoxLastName.Text = Member.LastName
        TextBoxPhoneNumber.Text = Member.PhoneNumber
        TextBoxWorkPhoneNumber.Text = Member.WorkPhoneNumber
        If Not Member.RelationNote Is Nothing Then
            ' First turns CRLF into LF, then every LF into CRLF. A mixed "a\r\nb\nc" ends with
            ' CRLF throughout and no doubled CR.
            TextBoxNote.Text = Member.RelationNote.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        End If
        TextBoxMobilePhone.Text = Member.MobilePhoneNumber
        Dim count As Integer = ComboBoxType.Items.Count
        If Member.RelationType.HasValue Then
            Dim Value As String = Member.RelationType.Value.ToString
            ' Selects the type by the number as text, e.g. 3 becomes "3".
            ComboBoxType.SelectedValue = Value
        End If
        TextBoxStreetAddress.Text = Member.StreetAddress
        CheckBoxAddressProtection.Checked = Member.AddressProtection
        TextBoxZip.Text = Member.Zip
        TextBoxCity.Text = Member.City
        TextBoxCpr.ReadOnly = True

        ComboBoxCustody.SelectedIndex = 0
        If Member.Custody.HasValue Then
            If Member.Custody.GetValueOrDefault() Then
                ComboBoxCustody.SelectedIndex = 1
            Else
                ComboBoxCustody.SelectedIndex = 2
            End If
        End If

        ComboBoxStatus.SelectedIndex = 0
        If FamilyMember.FamilyMemberHelper.IsMarkedAsDead(Member) Then
            ComboBoxStatus.SelectedIndex = 1
        Else
            ComboBoxStatus.SelectedIndex = 0
        End If

        ' Without a "relationId" item, the button keeps its current state, which is disabled from
        ' the constructor.
        If Member.Items.ContainsKey("relationId") Then
            ButtonNemSMSSettings.Enabled = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "enableNemSMS")
        End If

        ' A missing CoName is shown as an empty field.
        If (Member.CoName Is Nothing) Then
            TextBoxAltAddressOther.Text = ""
        Else
            TextBoxAltAddressOther.Text = Member.CoName
        End If

    End Sub


    ''' <summary>
    ''' Launches function "M1100" with the loaded member under the key "familyMemberObject".
    ''' </summary>
    Private Sub ButtonNemSMSSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNemSMSSettings.Click
        Dim args As New FunctionArguments()
        args.Add("familyMemberObject", Member)
        Dim eventArgs As New LaunchFunctionEventAgrs("M1100", args)
        Framework.Statics.UIPLinker.LaunchUIP(eventArgs)
    End Sub

    ''' <summary>
    ''' Validation runs unless the result is Cancel. Each failed check shows its own message and
    ''' sets e.Cancel, so one attempt can show several messages.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Me.DialogResult <> DialogResult.Cancel Then
            Dim Zip As Integer = 0
            ' Non-numeric text makes CInt throw. The exception is swallowed, so Zip stays 0 and is
            ' rejected, as is "0000".
            Try
                Zip = CInt(TextBoxZip.Text)
            Catch ex As Exception

            End Try
            If Zip = 0 Then
                MsgBox("Du skal udfylde postnummer med et rigtigt postnummer")
                e.Cancel = True
            End If
            ' The id checks apply only to a newly entered id, because a loaded id is read-only.
            If Not Me.TextBoxRelationId.ReadOnly Then
                Dim CprNumber As String = TextBoxRelationId.Text.Replace("-", "")
                If ParentControl.IsIdUsedInFamilyMembers(CprNumber) Then
                    MsgBox("Det valgte id er allerede i brug.")
                    e.Cancel = True
                End If
                ' Both sides are compared without dashes, so "010203-1234" matches "0102031234".
                If (TextBoxCpr.Text.Replace("-", "").Equals(CprNumber)) Then
                    MsgBox("Det valgte id er patientens egen og kan ikke bruges.")
                    e.Cancel = True
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only an editable, non-empty id triggers the lookup, and the search uses the id with dashes
    ''' removed.
    ''' </summary>
    Private Sub TextBoxRelationId_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxRelationId.Leave
        If TextBoxRelationId.Text <> "" AndAlso Not Me.TextBoxRelationId.ReadOnly Then
            Dim FamilyDataObjectsList As PrireRel.Data.DataList = PrireRel.CybeTor.Data.DataManagerFactory.FamilyMemberDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("relationId", TextBoxRelationId.Text.Replace("-", "")))
            ' The first match supplies the contact and address fields, which are disabled. Names
            ' are copied too, but the note, type and custody are not. With no match, these fields
            ' are re-enabled for manual entry.
            If FamilyDataObjectsList.Count > 0 Then
                Dim member As FamilyMember.DL.FamilyMemberObject = CType(FamilyDataObjectsList.Item(0), FamilyMember.DL.FamilyMemberObject)
                TextBoxFirstName.Text = member.FirstName
                TextBoxLastName.Text = member.LastName
                TextBoxPhoneNumber.Text = member.PhoneNumber
                TextBoxWorkPhoneNumber.Text = member.WorkPhoneNumber
                TextBoxStreetAddress.Text = member.StreetAddress
                CheckBoxAddressProtection.Checked = member.AddressProtection
                TextBoxZip.Text = member.Zip
                TextBoxCity.Text = member.City
                TextBoxMobilePhone.Text = member.MobilePhoneNumber
                TextBoxFirstName.Enabled = False
                TextBoxLastName.Enabled = False
                TextBoxPhoneNumber.Enabled = False
                TextBoxWorkPhoneNumber.Enabled = False
                TextBoxStreetAddress.Enabled = False
                CheckBoxAddressProtection.Enabled = False
                TextBoxZip.Enabled = False
                TextBoxCity.Enabled = False
                TextBoxMobilePhone.Enabled = False
            Else
                TextBoxFirstName.Enabled = True
                TextBoxLastName.Enabled = True
                TextBoxPhoneNumber.Enabled = True
                TextBoxWorkPhoneNumber.Enabled = True
                TextBoxStreetAddress.Enabled = True
                CheckBoxAddressProtection.Enabled = True
                TextBoxZip.Enabled = True
                TextBoxCity.Enabled = True
                TextBoxMobilePhone.Enabled = True
            End If
        End If
    End Sub
End Class
