' A tabbed patient-record user control that orders its tab pages at startup and loads the
' relations, history and events tabs lazily on first selection. When the patient data is synced,
' it checks the chosen notification recipients for missing contact details and shows one combined
' warning box. It also launches the messages function into its own tab once, and forwards file
' uploads to the document-store child control.
Option Explicit On

Imports PrireRel.Framework
Imports PrireRel.CybeTor.Framework
Imports System.Windows.Forms


Public Class ControlPatientRecord
    Inherits System.Windows.Forms.UserControl
    Implements PrireRel.CybeTor.Patient.UI.IPatientControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Init()

    End Sub

#End Region

#Region " Public Events "

    Public Event ContentChangedEvent As EventHandler Implements PrireRel.CybeTor.Patient.UI.IPatientControl.ContentChangedEvent
    Public Event RequestGlobalRefresh As EventHandler Implements PrireRel.CybeTor.Patient.UI.IPatientControl.RequestGlobalRefresh

#End Region

#Region " Private Variables "

    ''' <summary>
    ''' Stays True until Init has added the tab pages, so selection changes raised while pages are
    ''' added do not trigger data loading; if Main.IsRunning is False it never clears.
    ''' </summary>
    Private InitMode As Boolean = True

    ''' <summary>
    ''' One-shot flags: each lazily loaded tab calls GetData only the first time it is selected and
    ''' is not reloaded afterwards.
    ''' </summary>
    Private GotRel As Boolean = False
    Private GotHis As Boolean = False
    Private GotEvents As Boolean = False

    ''' <summary>
    ''' Id of the launched messages function; while it is Guid.Empty, UpdateControl has not launched
    ''' it yet.
    ''' </summary>
    Private messageUip As Guid = Guid.Empty
#End Region

#Region " Private Methods "

    Private Sub Init()
        If Main.IsRunning Then
            'Initialisering af Patienttab frame
            With TabPatient
                ' Clearing and re-adding fixes the tab order, so FocusTab indices map as 0 =
                ' treatment status through 8 = messages.
                .TabPages.Clear()
                .TabPages.Add(TabPagePatientTreatmentstatus)
                .TabPages.Add(TabPagePatientPersonalInfo)
                .TabPages.Add(TabPagePatientStatus)
                .TabPages.Add(TabPagePatientBelongsTo)
                .TabPages.Add(TabPagePatientRelations)
                .TabPages.Add(TabPagePatientHistory)
                .TabPages.Add(TabPagePatientEvents)
                .TabPages.Add(TabPagePatientDocumentStore)
                .TabPages.Add(TabPagePatientMessages)
            End With
            ' Links the mobile-phone box on the personal-info tab with the one shown on the
            ' general-info control.
            Tools.TextBoxSynchronization.Synchronize(
                ControlPatientRecordPersonalInfo1.TextBoxPatientMobilePhone,
                ControlPatientRecordGeneralInfo1.TextBoxMobileShow)
            InitMode = False
        End If
    End Sub

#End Region

#Region " Public Methods "
    Private Sub ControlPatientRecord_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Main.IsRunning Then

        End If
    End Sub

    Public Function FormPatient() As FormPatient
        ' Returns Nothing when the control has no parent form, and the cast throws if the parent
        ' form is of another type.
        Return CType(ParentForm, FormPatient)
    End Function

    Public Sub FocusTab(ByVal TabIndex As Integer)
        ' Any exception from setting the index, such as an out-of-range value, is swallowed, so an
        ' invalid index leaves the current tab selected.
        Try
            TabPatient.SelectedIndex = TabIndex
        Catch ex As Exception
        End Try
    End Sub

    Public Sub UpdateDataObject(ByRef P As Patient.DL.PatientObject) Implements Patient.UI.IPatientControl.UpdateDataObject


    End Sub

    Public Sub UpdateTabPatientContent()
        ' Only the currently selected tab is considered, so a tab that is never opened is never
        ' loaded.
        If TabPatient.SelectedTab Is TabPagePatientRelations AndAlso GotRel = False Then
            Me.ControlPatientRecordRelations1.GetData()
            GotRel = True
        End If

        If TabPatient.SelectedTab Is TabPagePatientHistory AndAlso GotHis = False Then
            Me.ControlPatientRecordHistory1.GetData()
            GotHis = True
        End If

        If TabPatient.SelectedTab Is TabPagePatientEvents AndAlso GotEvents = False Then
            Me.ControlPatientRecordEvents1.GetData()
            GotEvents = True
        End If

    End Sub

#End Region

#Region " Raise event "

    Private Sub TabPatient_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPatient.SelectedIndexChanged
        ' Ignores selection changes during designer use and during Init's tab setup.
        If Main.IsRunning AndAlso Not InitMode Then
            UpdateTabPatientContent()
        End If
    End Sub

#End Region

#Region "Move to control library"

    ''' <summary>
    ''' Set textbox read only.
    ''' </summary>
    Public Shared Sub SetControlReadOnly(ByVal o As Object, ByVal OnlyRead As Boolean)
        ' Calls are late-bound on Object: ReadOnly is only set when the runtime type name ends in
        ' ".TextBox", while the cursor is set for any object passed in.
        If o.GetType().ToString().EndsWith(".TextBox") Then o.ReadOnly = OnlyRead
        If OnlyRead Then
            o.Cursor = Cursors.No
        Else
            o.Cursor = Cursors.IBeam
        End If

    End Sub

#End Region

    Public Sub DataObjectSynced(ByRef P As Patient.DL.PatientObject) Implements Patient.UI.IPatientControl.DataObjectSynced
        ' No check is done when InductionMediaid has no value or equals 2 or 12. For other values,
        ' bit 8 selects the SMS check and bit 4 the digital-post check, so 13 runs both and 8 runs
        ' only the SMS check.
        If P.InductionMediaid Is Nothing OrElse P.InductionMediaid.Value = 2 OrElse P.InductionMediaid.Value = 12 Then
            Return
        End If
        ' Family members are loaded once and reused by both checks to match recipient CPR numbers.
        Dim familyMembers = CType(Data.DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(P.PatientId), FamilyMember.DL.FamilyMemberObject())
        Dim missingNemSms As New List(Of String)
        Dim missingDigitalPost As New List(Of String)

        Dim patientCpr As String = P.Cpr
        ' Keeps the four recipient fields that are non-empty or equal to the patient's CPR;
        ' entries equal to P.Cpr are treated as the patient in both loops.
        Dim notInCpr = (From s In {P.NotificationRecipient, P.PrimaryDKALRecipient, P.SecondaryDKALRecipient, P.ThirdDKALRecipient} Where Not String.IsNullOrEmpty(s) Or patientCpr.Equals(s))

        If (P.InductionMediaid.Value And 8) <> 0 Then
            For Each person In notInCpr
                If Not P.Cpr = person Then
                    ' Recipients that match no family member give Nothing and are skipped without
                    ' a warning.
                    Dim relative = (From x In familyMembers Where person.Equals(FamilyMember.FamilyMemberHelper.GetFamilyMemberCpr(x))).FirstOrDefault()

                    If relative IsNot Nothing AndAlso Not relative.HasNemSMS AndAlso String.IsNullOrEmpty(relative.MobilePhoneNumber) Then
                        missingNemSms.Add(FamilyMember.FamilyMemberHelper.GetFamilyRelationType(relative) & ": " _
                                          & relative.FullName & " (" & Global.PrireRel.Framework.Formatter.MassageCPRString(FamilyMember.FamilyMemberHelper.GetFamilyMemberCpr(relative)) & ")")
                    End If
                Else
                    If Not P.HasNemSMS AndAlso String.IsNullOrEmpty(P.MobilePhonenumber) Then
                        missingNemSms.Add("Patient: " & P.PersonFullName & " (" & Global.PrireRel.Framework.Formatter.MassageCPRString(P.Cpr) & ")")
                    End If
                End If
            Next
        End If

        ' The digital-post check only covers recipients who are the patient or a sibling. A
        ' sibling's own patient record is looked up by RelationId to read its digital-post flag
        ' and e-mail.
        If (P.InductionMediaid.Value And 4) <> 0 Then
            For Each person In notInCpr
                If Not P.Cpr = person Then
                    Dim relative = (From x In familyMembers Where person.Equals(FamilyMember.FamilyMemberHelper.GetFamilyMemberCpr(x))).FirstOrDefault()

                    If relative IsNot Nothing AndAlso relative.IsSibling Then
                        Dim siblingPatient = Patient.BM.PatientHelper.GetPatientByCPR(relative.RelationId)
                        If siblingPatient IsNot Nothing AndAlso Not siblingPatient.HasDigitalPost AndAlso String.IsNullOrEmpty(siblingPatient.Email) Then
                            missingDigitalPost.Add(FamilyMember.FamilyMemberHelper.GetFamilyRelationType(relative) & ": " _
                                & siblingPatient.PersonFullName & " (" & Global.PrireRel.Framework.Formatter.MassageCPRString(siblingPatient.Cpr) & ")")
                        End If
                    End If
                Else
                    If Not P.HasDigitalPost AndAlso String.IsNullOrEmpty(P.Email) Then
                        missingDigitalPost.Add("Patient: " & P.PersonFullName & " (" & Global.PrireRel.Framework.Formatter.MassageCPRString(P.Cpr) & ")")
                    End If
                End If
            Next
        End If
        ' One message box lists both groups, with the SMS block first and a blank line between the
        ' blocks when both are present.
        If missingNemSms.Any OrElse missingDigitalPost.Any Then
            Dim warning = ""
            If missingNemSms.Any Then
                warning &= "Du har valgt at advisere flg. personer, hvorpå der mangler enten mobilnummer eller NemSMS angivelse for at der kan sendes besked:" &
                    vbCrLf & vbCrLf & String.Join(vbCrLf, missingNemSms.ToArray())
            End If
            If missingDigitalPost.Any Then
                If warning.Length > 0 Then warning &= vbCrLf & vbCrLf
                warning &= "Du har valgt at advisere flg. personer, hvorpå der mangler enten E-mail eller Digital Post angivelse for at der kan sendes besked:" &
                    vbCrLf & vbCrLf & String.Join(vbCrLf, missingDigitalPost.ToArray())
            End If

            MsgBox(warning, MsgBoxStyle.Exclamation, "Manglende kontaktoplysninger")
        End If

    End Sub

    Public Sub UpdateControl(P As Patient.DL.PatientObject) Implements Patient.UI.IPatientControl.UpdateControl
        ' The function is launched only once, with the patient passed on the first call; later
        ' calls do not pass newer patient objects to it.
        If messageUip = Guid.Empty Then
            Dim funArgs = New FunctionArguments()
            funArgs.Add("entityObject", P)
            ' The "F4600" function is shown inside the messages tab page, which is set as its
            ' viewport.
            Dim launchEventAgrs As New LaunchFunctionEventAgrs("F4600", funArgs)
            launchEventAgrs.ViewPort = TabPagePatientMessages
            messageUip = Framework.Statics.UIPLinker.LaunchUIP(launchEventAgrs)
        End If
    End Sub

    Public Sub uploadFile(filename As String)
        ' Delegates the upload to the document-store tab's control.
        ControlPatientRecordDocumentStore1.uploadFile(filename)
    End Sub
End Class
