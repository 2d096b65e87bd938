' Settings page that copies client options between its form controls and the shared
' LORVAFENConfiguration object. LoadItems fills the controls from the configuration, and SaveItems
' writes back whatever the controls hold, so the controls need to have been filled by LoadItems
' first. The default-clinic selector is filled only for an authenticated user; otherwise it is
' disabled, and SaveItems then leaves the stored clinic alone. Event handlers keep the update-URL
' controls and the check-for-updates button in step with the auto-update box and the URL text.
Imports PrireRel.CybeTor.JournalControls

Public Class ControlSettingsClient
    Implements ISettingsControl

    Private CheckForProgramUpdatesThread As Threading.Thread = Nothing

    Public Sub New()

        ' Dette kald er påkrævet af designeren.
        InitializeComponent()

        ' Tilføj eventuel initialisering efter InitializeComponent().

    End Sub

    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Klient"
        End Get
    End Property

    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        ' AndAlso short-circuits, so Authenticated is never read on a null user. The selector's
        ' Enabled state set here is what SaveItems tests later.
        If PrireRel.Framework.Statics.TMCUser IsNot Nothing AndAlso PrireRel.Framework.Statics.TMCUser.Authenticated Then
            ControlClinicSelector1.ClinicId = Statics.LORVAFENConfiguration.DefaultClinicId
        Else
            ControlClinicSelector1.Enabled = False
        End If
        TextBoxUpdateURL.Text = Statics.LORVAFENConfiguration.GetUpdateURL
        If Statics.LORVAFENConfiguration.ShouldAutoUpdate Then
            CheckBoxAutoUpdate.Checked = True
        Else
            CheckBoxAutoUpdate.Checked = False
        End If
        CheckBoxLimitDefaultClinic.Checked = Statics.LORVAFENConfiguration.LimitDefaultClinic
        CheckBoxLimitDefaultHomeCounty.Checked = Statics.LORVAFENConfiguration.LimitDefaultHomeCounty

        ' This repeats CheckBoxAutoUpdate_CheckedChanged because assigning Checked the value it
        ' already has raises no CheckedChanged event, so the handler alone might leave the URL
        ' controls in the wrong state.
        If Not CheckBoxAutoUpdate.Checked Then
            Me.TextBoxUpdateURL.Enabled = False
            Me.LabelUpdateURL.Enabled = False
        Else
            Me.TextBoxUpdateURL.Enabled = True
            Me.LabelUpdateURL.Enabled = True
        End If

        CheckBoxAlternateIcon.Checked = Statics.LORVAFENConfiguration.UseAlternateIcon
        TextBoxUndoCount.Text = CStr(Statics.LORVAFENConfiguration.UndoCount)
    End Sub

    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        Statics.LORVAFENConfiguration.SetUpdateURL(TextBoxUpdateURL.Text)
        Statics.LORVAFENConfiguration.SetShouldAutoUpdate(CheckBoxAutoUpdate.Checked)
        Statics.LORVAFENConfiguration.LimitDefaultClinic = CheckBoxLimitDefaultClinic.Checked
        Statics.LORVAFENConfiguration.LimitDefaultHomeCounty = CheckBoxLimitDefaultHomeCounty.Checked

        Dim Clinic As PrireRel.General.ClinicObject
        Clinic = New PrireRel.General.ClinicObject
        If Not ControlClinicSelector1.Enabled Then
            ' A disabled selector was never loaded, so the stored default clinic is kept.
        ElseIf ControlClinicSelector1.Clinic Is Nothing Then
            ' Clearing the selection stores Nothing as the default clinic id.
            Statics.LORVAFENConfiguration.DefaultClinicId = Nothing
        Else
            ' CType throws InvalidCastException if the selector holds an object that is not a
            ' ClinicObject.
            Statics.LORVAFENConfiguration.DefaultClinicId = CType(ControlClinicSelector1.Clinic, PrireRel.General.ClinicObject).ClinicId
        End If

        Statics.LORVAFENConfiguration.UseAlternateIcon = CheckBoxAlternateIcon.Checked
        ' Empty or non-numeric text keeps the stored undo count.
        Dim UndoCountValue As Integer
        ' "12" stores 12, and "-3" also parses and is stored as it stands, since no range is
        ' checked here.
        If Integer.TryParse(TextBoxUndoCount.Text, UndoCountValue) Then
            Statics.LORVAFENConfiguration.UndoCount = UndoCountValue
        End If
    End Sub

    Private Sub CheckBoxAutoUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAutoUpdate.CheckedChanged
        ' Disabling is visual only, because SaveItems saves the URL text whatever this box's
        ' state.
        If Not CheckBoxAutoUpdate.Checked Then
            Me.TextBoxUpdateURL.Enabled = False
            Me.LabelUpdateURL.Enabled = False
        Else
            Me.TextBoxUpdateURL.Enabled = True
            Me.LabelUpdateURL.Enabled = True
        End If
    End Sub

    Private Sub TextBoxUpdateURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxUpdateURL.TextChanged
        ' Clearing the URL field disables the check-for-updates button until text is entered
        ' again.
        If TextBoxUpdateURL.Text.Equals("") Then
            ButtonCheckForUpdates.Enabled = False
        Else
            ButtonCheckForUpdates.Enabled = True
        End If
    End Sub

    Private Sub CheckBoxUseClinic_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLimitDefaultClinic.CheckedChanged

    End Sub

End Class
