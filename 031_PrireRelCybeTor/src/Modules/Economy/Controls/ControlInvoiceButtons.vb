' Provides a row of buttons that drive invoice operations on the InvoiceControl held in CI. Each
' click handler runs guard checks in a fixed order and, when they pass, calls one method on CI.
' The order is: return silently when IsRunning is false; check the current user's accountant
' permission for create, delete, send and emergency actions; then, where a list item is needed,
' require a selection in CI's ListView. A failed permission or selection check shows an
' information box and exits.
Imports System.Windows.Forms

Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Modules.Economy.Classes

Namespace Modules.Economy.Controls
Public Class ControlInvoiceButtons
    ''' <summary>
    ''' Every handler reads this without a Nothing check, so it must be assigned before any button
    ''' is clicked. The selection is read from its ListView rather than stored here.
    ''' </summary>
    Public CI As InvoiceControl

    ''' <summary>
    ''' InitializeComponent creates the buttons whose Handles clauses connect the click handlers
    ''' below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ButtonNewInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonNewInvoice.Click
        If Not IsRunning Then
            Exit Sub
        End If
        If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
            MessageBox.Show("Kun regnskabsansvarlige og administratorer kan oprette nye regninger i systemet", "Opret faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' False selects the ordinary invoice path. The special-treatment handler below passes True
        ' to the same method.
        CI.CreateInvoice(False)
    End Sub

    Private Sub ButtonNewSpecialTreatmentInvoice_Click(sender As Object, e As EventArgs) Handles ButtonNewSpecialTreatmentInvoice.Click
        If Not IsRunning Then
            Exit Sub
        End If

        If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
            MessageBox.Show("Kun regnskabsansvarlige og administratorer kan oprette nye regninger i systemet", "Opret faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        CI.CreateInvoice(True)
    End Sub

#Region "Invoice selection"

    Private Sub ButtonShowInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonShowInvoice.Click
        If Not IsRunning Then
            Exit Sub
        End If
        ' Viewing needs only a selection, not the accountant permission.
        If CI.ListView.SelectedItems.Count = 0 Then
            MessageBox.Show("Vælg venligst den faktura der skal vises", "Vis faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        CI.OpenInvoice()
    End Sub

    Private Sub ButtonRemoveInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRemoveInvoice.Click
        If Not IsRunning Then
            Exit Sub
        End If
        If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
            MessageBox.Show("Kun regnskabsansvarlige og administratorer kan slette regninger i systemet", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If CI.ListView.SelectedItems.Count = 0 Then
            MessageBox.Show("Vælg venligst den faktura der skal slettes", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only the first selected item is checked. Its Tag must hold a ContractInvoiceObject, or
        ' the cast fails before IsEditable is read.
        If Not CType(CI.ListView.SelectedItems(0).Tag, PrireRel.CybeTor.Modules.Economy.Data.ContractInvoiceObject).IsEditable _
        Then
            MessageBox.Show("Denne faktura kan ikke slettes, da den over " & 48.ToString & " timer gammel. Eller hvis den er markeret som sendt til økonomisystemet.", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' RemoveInvoice takes no argument, so CI works on its own current selection. Declining
        ' shows a cancellation notice instead of returning silently.
        If MessageBox.Show("Er du sikker på at du ønsker at slette valgte faktura?", "Slet faktura", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            CI.RemoveInvoice()
        Else
            MessageBox.Show("Sletning af valgte faktura, er nu annulleret", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ButtonSendToFinancialSystem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSendToFinancialSystem.Click
        If Not IsRunning Then
            Exit Sub
        End If
        If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
            MessageBox.Show("Kun regnskabsansvarlige og administratorer kan afsende regninger til økonomisystemet", "Afsend faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If CI.ListView.SelectedItems.Count = 0 Then
            MessageBox.Show("Vælg venligst den faktura der ønskes afsendt til økonomisystemet", "Afsend til økonomisystem", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Like removal, sending passes no invoice and relies on CI's current selection.
        CI.SendToFinancialSystem()
    End Sub

#End Region

    Private Sub ButtonPrintInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrintInvoice.Click
        If Not IsRunning Then
            Exit Sub
        End If
        ' Printing has no permission or selection check. Which invoices are printed is left to
        ' PrintInvoices.
        CI.PrintInvoices()
    End Sub

    Private Sub ButtonEmergencyTreatment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEmergencyTreatment.Click
        If Not IsRunning Then
            Exit Sub
        End If
        If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
            MessageBox.Show("Kun regnskabsansvarlige og administratorer kan oprette regninger i systemet", "Opret regning", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' This uses the same permission guard as invoice creation, with no selection check.
        CI.EmergencyInvoice()
    End Sub

End Class
End Namespace
