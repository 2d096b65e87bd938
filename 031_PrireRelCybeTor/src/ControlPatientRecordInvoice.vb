''' <summary>
''' Shows a patient's invoices inside the patient screens. The interface calls push the patient into
''' InvoiceControl1, and UpdateControl also resolves the patient's private clinic for the invoice
''' header before refreshing the list.
''' </summary>
Public Class ControlPatientRecordInvoice
    Implements Patient.UI.IPatientControl

    Private Sub init()
        ' The buttons are connected to the invoice control only when Main.IsRunning is true;
        ' otherwise CI is left unset.
        If Main.IsRunning Then
            ControlInvoiceButtons1.CI = InvoiceControl1
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        init()
    End Sub

    Private Sub ControlInvoiceButtons1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlInvoiceButtons1.Load

    End Sub

    Public Sub DataObjectSynced(ByRef P As Patient.DL.PatientObject) Implements Patient.UI.IPatientControl.DataObjectSynced
        InvoiceControl1.Patient = P
        ' The invoice buttons are enabled once a synced patient has been supplied.
        ControlInvoiceButtons1.Enabled = True
    End Sub

    Public Event ContentChangedEvent(ByVal sender As Object, ByVal e As System.EventArgs) Implements Patient.UI.IPatientControl.ContentChangedEvent

    Public Event RequestGlobalRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Implements Patient.UI.IPatientControl.RequestGlobalRefresh

    Public Sub UpdateControl(ByVal P As CybeTor.Patient.DL.PatientObject) Implements CybeTor.Patient.UI.IPatientControl.UpdateControl
        InvoiceControl1.Patient = P
        Dim ci As Integer
        If P.PrivateClinicid.HasValue Then
            ci = P.PrivateClinicid.Value
        End If
        ' Without a clinic id, the header keeps whatever clinic it already had. With one, the
        ' clinic list is filtered on clinicId and the clinic is fetched by the id's string form,
        ' so 12 is looked up as "12".
        If P.PrivateClinicid.HasValue Then
            Dim dl As PrireRel.Data.DataList = Data.DataManagerFactory.ClinicDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("clinicId", ci))
            InvoiceControl1.InvoiceHeaderControl.Clinic = dl.GetDataObjectByKey(ci.ToString)
            dl = Nothing
        End If
        InvoiceControl1.RefreshListView()
    End Sub

    Public Sub UpdateDataObject(ByRef P As CybeTor.Patient.DL.PatientObject) Implements CybeTor.Patient.UI.IPatientControl.UpdateDataObject

    End Sub
End Class
