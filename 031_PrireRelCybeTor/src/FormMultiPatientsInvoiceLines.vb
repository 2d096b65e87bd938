' A data-entry form for creating contract invoices one patient at a time, keyed by CPR number.
' Typing a CPR number raises TextChanged, which removes any dash, offers to save pending edits,
' and then calls LookupPatientName. That method loads the patient, builds a fresh invoice and
' fills the shared HeaderInfo with totals from the patient's earlier invoices before enabling
' InvoiceLineControl1. SaveInvoice persists the invoice and resets the form for the next patient,
' and closing asks once more about unsaved edits.
Imports System.ComponentModel

Public Class FormMultiPatientsInvoiceLines
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Private Const MIN_CHARS_IN_NAME_BEFORE_SEARCH As Integer = 3
    Private Const MIN_CHARS_IN_CPR_BEFORE_SEARCH As Integer = 6

    Public HeaderInfo As New PrireRel.CybeTor.Modules.Economy.Controls.InvoiceHeaderInfo

#Region " Find patient "
    Private Sub FindPatient()

    End Sub

    Private Sub LookupPatientName()
        ' Disabled first so the line control stays unusable whenever no valid patient with a
        ' private clinic is found.
        Me.InvoiceLineControl1.Enabled = False

        ' Both checks use non-short-circuit And, so IsStringCPR also runs on empty text.
        If Me.TextBoxCpr.Text <> "" And Tools.IsStringCPR(Me.TextBoxCpr.Text) Then
            Dim pat As Patient.DL.PatientObject
            pat = Patient.BM.PatientHelper.GetPatientByCPR(Me.TextBoxCpr.Text.Replace("-", ""))
            Me.TextBoxPatientName.Text = pat.Firstname + " " + pat.Lastname
            ' An invoice is prepared only for patients with a private clinic; otherwise the
            ' control stays disabled from the first line.
            If pat.PrivateClinicid.HasValue Then
                Me.HeaderInfo.Patient = pat

                Dim _ObjBind = PrepareNewInvoice(pat.PatientId)
                ' Hent fakturaer
                Dim InvoiceArrayList As ArrayList = Data.DataManagerFactory.ContractInvoiceDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("patientId", pat.PatientId)).ToArrayList

                Me.HeaderInfo.Invoice = _ObjBind
                Me.HeaderInfo.SpecialDates = Modules.Economy.Controls.InvoiceTools.CollectSpecialDatesInfo(InvoiceArrayList)
                Me.HeaderInfo.TotalInvoiceCount = InvoiceArrayList.Count
                ' The returned values are read by position: 0 is the overall total, 1 the county
                ' share and 2 the patient share.
                Dim totalExpences = Modules.Economy.Controls.InvoiceTools.ComputeTotalExpences(InvoiceArrayList)
                Me.HeaderInfo.TotalExpences = totalExpences(0)
                Me.HeaderInfo.TotalCountyExpences = totalExpences(1)
                Me.HeaderInfo.TotalPatientExpences = totalExpences(2)

                ' HeaderInfo is assigned to the control only after every field is filled.
                Me.InvoiceLineControl1.HeaderInfo = Me.HeaderInfo

                Me.InvoiceLineControl1.Enabled = True
            Else
                MessageBox.Show("Patienten mangler en privat klinik." + vbCrLf + "Vælg venligst en privat klinik, og gem patienten", "Opret faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            Me.TextBoxPatientName.Text = ""
        End If
    End Sub
#End Region

    Private Sub TextBoxCpr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCpr.TextChanged
        ' A dashed CPR such as 6+1+4 characters is 11 long; stripping the dash gives 10. Setting
        ' Text raises TextChanged again, and that nested call does the lookup, so this call
        ' returns to avoid a second lookup after moving the caret to the end.
        If Me.TextBoxCpr.Text.Length = 11 Then
            Me.TextBoxCpr.Text = TextBoxCpr.Text.Replace("-", "")
            If Me.TextBoxCpr.Text.Length = 10 Then
                Me.TextBoxCpr.SelectionStart = Me.TextBoxCpr.Text.Length
                Return
            End If
        End If

        ' Asked before the lookup below replaces the invoice being edited.
        If Me.InvoiceLineControl1.Enabled And Me.InvoiceLineControl1.HasBeenEdited Then
            If MsgBox("Vil du gemme ændringerne først ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveInvoice()
            End If
        End If

        ' Lookup patient name
        LookupPatientName()
    End Sub

    Private Sub ButtonFindPatient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFindPatient.Click
        FindPatient()
    End Sub

    Private Function PrepareNewInvoice(PatientId As Integer) As Modules.Economy.Data.ContractInvoiceObject
        Return New Modules.Economy.Data.ContractInvoiceObject() With {.NecessaryTreatment = False, .ReportDate = Now, .PatientId = PatientId}
    End Function

    Private Sub SaveInvoice()
        ' Gem fakturalinjerne
        If Me.InvoiceLineControl1.Enabled Then
            ' The invoice is created in the data manager only when the control reports a
            ' successful save.
            If Me.InvoiceLineControl1.SaveInvoice() Then
                Dim invoice As Modules.Economy.Data.ContractInvoiceObject
                invoice = Me.InvoiceLineControl1.Invoice
                invoice = Data.DataManagerFactory.ContractInvoiceDataManager.Create(invoice)
                Me.TextBoxCpr.Select()
                ' The control is disabled before the CPR box is cleared, so the TextChanged raised
                ' by clearing skips the save prompt and just empties the name.
                Me.InvoiceLineControl1.Enabled = False
                Me.TextBoxCpr.Text = ""
                Me.TextBoxPatientName.Text = ""
                Me.InvoiceLineControl1.Clear()
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveInvoice()
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Faktura gemt")
    End Sub

    Private Sub ButtonSaveNextTreatementDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' Set before the base load runs.
        Me.InvoiceLineControl1.Header.SavePatientOnSet = True
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Escape goes through Close, so OnClosing still offers to save.
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Protected Overrides Sub OnClosing(e As CancelEventArgs)
        If Me.InvoiceLineControl1.Enabled And Me.InvoiceLineControl1.HasBeenEdited Then
            Dim result = MsgBox("Vil du gemme ændringerne først ?", MsgBoxStyle.YesNoCancel)
            ' Cancel keeps the form open; No closes it and drops the edits.
            If result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
            If result = MsgBoxResult.Yes Then
                SaveInvoice()
                ' The control stays enabled only when the save did not go through.
                e.Cancel = Me.InvoiceLineControl1.Enabled
            End If
        End If
        MyBase.OnClosing(e)
    End Sub

End Class
