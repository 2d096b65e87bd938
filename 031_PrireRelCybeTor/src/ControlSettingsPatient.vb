' Settings panel for patient search and the patient card's booking range: LoadItems copies the
' stored configuration into the status combo and two text boxes, and SaveItems writes them back,
' using fixed defaults when a range value fails to convert.
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Data

Public Class ControlSettingsPatient
    Implements ISettingsControl

    Public Sub New()
        InitializeComponent()
        ' The status list is filled only for an authenticated user; otherwise the constructor
        ' leaves it unpopulated.
        If PrireRel.Framework.Statics.TMCUser IsNot Nothing AndAlso PrireRel.Framework.Statics.TMCUser.Authenticated Then
            CType(DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).Populate("patientStatus", ComboBoxStatus, "")
        End If
    End Sub


#Region "ISettingsControl iplementation"

    Public ReadOnly Property Subject() As String Implements CybeTor.ISettingsControl.Subject
        Get
            Return "Patient"
        End Get
    End Property
    Public Sub LoadItems() Implements CybeTor.ISettingsControl.LoadItems
        ComboBoxStatus.SelectedValue = Statics.LORVAFENConfiguration.PatientSearchDefaultStatus
        TextBoxShowOnlyBookingsTo.Text = Statics.LORVAFENConfiguration.PatientCardShowBookingsTo
        TextBoxShowOnlyBookingsFrom.Text = Statics.LORVAFENConfiguration.PatientCardShowBookingsFrom

    End Sub
    Public Sub SaveItems() Implements CybeTor.ISettingsControl.SaveItems
        ' Mirrors the constructor's guard, so the stored status is left unchanged when the combo
        ' was not populated.
        If PrireRel.Framework.Statics.TMCUser.Authenticated Then
            Statics.LORVAFENConfiguration.PatientSearchDefaultStatus = ComboBoxStatus.SelectedValue
        End If
        Try
            ' CInt throws on empty or non-numeric text, so "abc" falls back to 6, while "7.6"
            ' rounds to 8.
            Statics.LORVAFENConfiguration.PatientCardShowBookingsFrom = CInt(TextBoxShowOnlyBookingsFrom.Text)
        Catch ex As Exception
            Statics.LORVAFENConfiguration.PatientCardShowBookingsFrom = 6
        End Try
        Try
            ' Same fallback pattern: an invalid value here becomes 18.
            Statics.LORVAFENConfiguration.PatientCardShowBookingsTo = CInt(TextBoxShowOnlyBookingsTo.Text)
        Catch ex As Exception
            Statics.LORVAFENConfiguration.PatientCardShowBookingsTo = 18
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The empty override never calls MyBase.OnLoad, so Load event handlers are not raised for this
    ''' control.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
    End Sub

End Class
