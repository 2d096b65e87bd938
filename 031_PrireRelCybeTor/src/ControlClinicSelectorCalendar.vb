' A user control that holds one selected clinic and shows its name, or a prompt, on its button;
' clicking the button opens the shared clinic dialog in single-select mode. Each change made
' through the Clinic property or ClinicId raises ClinicChanged with the new clinic, which may be
' Nothing.
Imports PrireRel.CybeTor.Clinic.DL
Public Class ControlClinicSelectorCalendar

    Public Event ClinicChanged(ByVal Clinic As PrireRel.General.ClinicObject)
    Private Const LABEL_NO_CLINIC = "Vælg en klinik"

    Private _Clinic As PrireRel.General.ClinicObject

    Public WriteOnly Property ClinicId() As Integer?
        Set(ByVal Value As Integer?)
            ' An empty id clears the selection; otherwise the clinic is looked up by its id
            ' converted to a string.
            If Not Value.HasValue Then
                Clinic = Nothing
            Else
                Clinic = Data.DataManagerFactory.ClinicDataManager.GetObjectByID(CStr(Value.Value))
            End If
            ' The Clinic setter above has already raised ClinicChanged, so setting an id raises it
            ' twice with the same clinic.
            RaiseEvent ClinicChanged(_Clinic)
        End Set
    End Property

    Public ReadOnly Property ClinicName() As String
        Get
            If _Clinic Is Nothing Then Return "" Else Return _Clinic.Name
        End Get
    End Property

    Public ReadOnly Property ClinicSelected() As Boolean
        Get
            If (_Clinic Is Nothing) Then Return False Else Return True
        End Get
    End Property
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Goes through the setter so the button starts out showing the prompt label.
        Me.Clinic = Nothing

    End Sub

    Public Property Clinic() As ClinicObject
        Get
            Return _Clinic
        End Get
        Set(ByVal Value As ClinicObject)
            _Clinic = Value
            If Value Is Nothing Then
                ButtonClinic.Text = LABEL_NO_CLINIC
            Else
                ButtonClinic.Text = Value.Name
            End If
            RaiseEvent ClinicChanged(_Clinic)
        End Set
    End Property

    Public Sub ShowClinicDialogue()
        ' Forced on every call, because LORVAFENClinics is shared. Cancel leaves the current clinic as
        ' it is.
        LORVAFENClinics.MultiSelect = False
        If LORVAFENClinics.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Clinic = LORVAFENClinics.SelectedClinic
        End If
    End Sub


    Private Sub ButtonClinic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClinic.Click
        ShowClinicDialogue()
    End Sub
End Class
