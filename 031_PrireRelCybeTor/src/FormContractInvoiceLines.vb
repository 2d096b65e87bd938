' Hosts an invoice line editor for one contract invoice and decides whether the user may save it.
' Assigning HeaderInfo drives the setup: it picks the patient, creates an empty invoice when the
' header has none, applies the invoice's editability and hands the header to InvoiceLineControl.
' Saving, importing lines and the prompt on cancel all go through that control, and each is gated
' on the current user being an accountant. Callers must assign HeaderInfo before the form is
' cancelled, because the cancel path reads the invoice without a null check.
Imports PrireRel.Data
Imports PrireRel.Framework.Statics
Imports PrireRel.CybeTor.Modules.Economy.Data

Public Class FormContractInvoiceLines
    Inherits Form

#Region "Properties and variables"

#Region "int Invoice"
    Private _Invoice As ContractInvoiceObject
    ''' <summary>
    ''' Invoice as a property
    ''' </summary>
    Public Property Invoice() As ContractInvoiceObject
        Get
            Return _Invoice
        End Get
        Set(ByVal Value As ContractInvoiceObject)
            ' This setter only ever disables editing, so a later editable invoice does not turn
            ' the control or OK button back on; Value must not be Nothing because IsEditable is
            ' read directly.
            _Invoice = Value
            If Not _Invoice.IsEditable Then
                InvoiceLineControl.Disable = True
                ButtonOK.Enabled = False
            End If
        End Set
    End Property
#End Region

#Region "int Patient"
    Private _Patient As Patient.DL.PatientObject
    ''' <summary>
    ''' Patient
    ''' </summary>
    Protected Property Patient() As Patient.DL.PatientObject
        Get
            Return _Patient
        End Get
        Set(ByVal Value As Patient.DL.PatientObject)
            _Patient = Value
        End Set
    End Property
#End Region

#Region "int HasBeenEdited"
    Private _HasBeenEdited As Boolean = False

    Public Property HasBeenEdited() As Boolean
        Get
            ' The flag is sticky: once the control reports an edit, the result stays True even if
            ' the control later reports False.
            If Not _HasBeenEdited Then
                _HasBeenEdited = InvoiceLineControl.HasBeenEdited
            End If
            Return _HasBeenEdited
        End Get
        Set(ByVal Value As Boolean)
            _HasBeenEdited = Value
        End Set
    End Property
#End Region

#Region "int HeaderInfo"
    Private _HeaderInfo As Modules.Economy.Controls.InvoiceHeaderInfo
    ''' <summary>
    ''' HeaderInfo
    ''' </summary>
    Public Property HeaderInfo() As Modules.Economy.Controls.InvoiceHeaderInfo
        Get
            Return _HeaderInfo
        End Get
        Set(ByVal Value As Modules.Economy.Controls.InvoiceHeaderInfo)
            _HeaderInfo = Value

            If Not _HeaderInfo Is Nothing Then
                Patient = _HeaderInfo.Patient()
                ' Creating the invoice here means Invoice is never Nothing once a non-null
                ' HeaderInfo is set, which the cancel handler relies on.
                If _HeaderInfo.Invoice Is Nothing Then
                    _HeaderInfo.Invoice = New Modules.Economy.Data.ContractInvoiceObject()
                End If
                Invoice = _HeaderInfo.Invoice
                ' The invoice is applied before the header reaches the control, so any disabling
                ' has already happened when the control receives it.
                InvoiceLineControl.HeaderInfo = _HeaderInfo
            End If
        End Set
    End Property
#End Region

#End Region

#Region "Methods and functions"

    Private Sub FormContractInvoiceLines_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Main.IsRunning Then
            If Not PermissionManager.IsAccountant(TMCUser) Then
                ButtonOK.Enabled = False
                ButtonOK.Visible = False
                Text += " (Data kan ikke ændres. Bruger er ikke regnskabsansvarlig)"
            End If

            ' This runs after the permission check and overwrites its Enabled value; for
            ' non-accountants the button still stays hidden because Visible is left False.
            ButtonOK.Enabled = (_Invoice Is Nothing OrElse _Invoice.IsEditable) AndAlso InvoiceLineControl.InvoiceHeaderControl.IsValid()
        End If
    End Sub

    Private IntervalFilter As ContractInvoiceIntervalFilter = New ContractInvoiceIntervalFilter(Today, Today)
    Private _ContractInvoiceList As DataList
    Private Sub ButtonImportInvoiceLines_Click(sender As Object, e As EventArgs) Handles ButtonImportInvoiceLines.Click
        If PermissionManager.IsAccountant(TMCUser) Then
            Dim frmList As FormContractInoviceList = New FormContractInoviceList
            frmList.ctrlInvoices.Patient = InvoiceLineControl.Patient()
            frmList.ctrlInvoices.RefreshListView()
            ' ShowDialog blocks, so the selection is read only after the list form closes.
            frmList.ShowDialog(Me)
            For Each Inv As ContractInvoiceObject In frmList.ctrlInvoices.ListViewInvoices.SelectedObjectsOfType(Of ContractInvoiceObject)()
                InvoiceLineControl.UpdateDataGrid(Inv, False)
            Next
            ' Computed values are recalculated once, after every selected invoice's lines have
            ' been added, rather than once per invoice.
            InvoiceLineControl.ProcessComputedValues()
            frmList.Dispose()
        End If
    End Sub
#End Region

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If PermissionManager.IsAccountant(TMCUser) Then
            If Not InvoiceLineControl.SaveInvoice() Then
                ' Setting None keeps the form open after a failed save, so the user can correct
                ' the lines and try again.
                Me.DialogResult = DialogResult.None
            Else
                Me.DialogResult = DialogResult.OK
            End If

        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' And rather than AndAlso means HasBeenEdited is always read, which polls the control even
        ' when the invoice is not editable.
        Dim boolFaktLines As Boolean = Me._Invoice.IsEditable And Me.HasBeenEdited
        If boolFaktLines And PermissionManager.IsAccountant(TMCUser) Then
            ' If the user answers No, or nothing was edited, DialogResult is not set here.
            If MessageBox.Show("Du har valgt at lukke dette vindue. Ønsker du at gemme dine ændringer?", "Gem ændringer", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                If Not InvoiceLineControl.SaveInvoice() Then
                    Me.DialogResult = DialogResult.None
                Else
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End If


    End Sub
End Class
