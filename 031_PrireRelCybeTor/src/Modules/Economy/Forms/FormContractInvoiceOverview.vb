' Lets the user browse contract invoices in a date window and act on them through one embedded
' InvoiceControl1. The two date pickers feed the control's IntervalStartFilter and
' IntervalEndFilter, which must be set before RefreshListView reloads the list. Removing, sending
' to the financial system and creating invoices first require PermissionManager.IsAccountant for
' the current user. Showing and printing skip that check. Each button handler only validates and
' then delegates the actual work to the control.
#Region "Imports statements"
Imports PrireRel.Data.BusinessEntities
Imports PrireRel.Data
Imports PrireRel.Framework
Imports PrireRel.Framework.Framework.Utility
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.CybeTor.Modules.Economy.Controls
Imports log4net
Imports PrireRel.CybeTor.Data.Utility
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Modules.CareTaking.Controls
#End Region

Namespace Modules.Economy.Forms
    Public Class FormContractInvoiceOverview
        Inherits FormMainBase

#Region "Members"
#End Region

#Region "Constructor"
        Public Sub New()
            InitializeComponent()
        End Sub
#End Region

#Region "Methods"
#End Region

#Region "Event handlers"
        ''' Event handler for form load
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            ' When Main.IsRunning is false, the pickers keep their initial values and the list is
            ' not loaded.
            If Main.IsRunning Then
                'Change default interval
                Dim d As New TimeSpan(31, 0, 0, 0)
                ' The window runs 31 days either side of the current moment, time of day included.
                ' Loaded at 14:00, it spans from 14:00 thirty-one days earlier to 14:00 thirty-one
                ' days later, 62 days in all.
                DateTimePickerFromDate.Value = Now.Subtract(d)
                DateTimePickerToDate.Value = Now.Add(d)

                ' The control filters by its own properties, so these must be copied in before
                ' RefreshListView. The update button repeats the same order.
                InvoiceControl1.IntervalStartFilter = DateTimePickerFromDate.Value
                InvoiceControl1.IntervalEndFilter = DateTimePickerToDate.Value
                'Loads fra dato and til dato.

                InvoiceControl1.RefreshListView()
            End If
        End Sub
        ''' <summary>
        ''' Re-applies the user's picked dates as they stand; nothing here checks that the start
        ''' precedes the end.
        ''' </summary>
        Private Sub ButtonUpdateView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdateView.Click
            InvoiceControl1.IntervalStartFilter = DateTimePickerFromDate.Value
            InvoiceControl1.IntervalEndFilter = DateTimePickerToDate.Value
            InvoiceControl1.RefreshListView()
        End Sub
        ''' <summary>
        ''' The empty-selection guard runs first, so OpenInvoice is only reached when at least one
        ''' row is selected.
        ''' </summary>
        Private Sub ButtonShowInvoice_Click(sender As Object, e As EventArgs) Handles ButtonShowInvoice.Click
            ' Opens invoice for closer look
            If InvoiceControl1.ListView.SelectedItems.Count = 0 Then
                MessageBox.Show("Vælg venligst den faktura der skal vises", "Vis faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                InvoiceControl1.OpenInvoice()
            End If
        End Sub
        ''' <summary>
        ''' Checks run in a fixed order: permission, then selection, then editability. Only the
        ''' first selected row is examined, and its Tag must hold a ContractInvoiceObject for the
        ''' cast to succeed.
        ''' </summary>
        Private Sub ButtonRemoveInvoice_Click(sender As Object, e As EventArgs) Handles ButtonRemoveInvoice.Click
            'We only remove databases records and not completed invoices
            ' Check user permissions
            If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
                MessageBox.Show("Kun regnskabsansvarlige og administratorer kan slette regninger i systemet", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf InvoiceControl1.ListView.SelectedItems.Count = 0 Then
                MessageBox.Show("Vælg venligst den faktura der skal slettes", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Not CType(InvoiceControl1.ListView.SelectedItems(0).Tag, ContractInvoiceObject).IsEditable() Then
                MessageBox.Show("Denne faktura kan ikke slettes, da den over " & 48.ToString & " timer gammel. Eller hvis den er markeret som sendt til økonomisystemet.", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Removal happens only on Yes. Any other answer shows the cancellation notice and
                ' leaves the invoice in place.
                If MessageBox.Show("Er du sikker på at du ønsker at slette valgte faktura?", "Slet faktura", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    InvoiceControl1.RemoveInvoice()
                Else
                    MessageBox.Show("Sletning af valgte faktura, er nu annulleret", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End Sub
        ''' <summary>
        ''' Uses the same permission and selection guards as removal but has no editability test, so
        ''' the control alone decides what happens to the selection.
        ''' </summary>
        Private Sub ButtonSendToFinancialSystem_Click(sender As Object, e As EventArgs) Handles ButtonSendToFinancialSystem.Click
            'We put invoices to the financial system (export them)
            ' Check user permissions
            If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
                MessageBox.Show("Kun regnskabsansvarlige og administratorer kan overføre regninger til økonomisystemet", "Overfør faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf InvoiceControl1.ListView.SelectedItems.Count = 0 Then
                MessageBox.Show("Vælg venligst den faktura der er sendt til økonomisystemet", "Sendt til økonomisystem", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                InvoiceControl1.SendToFinancialSystem()
            End If
        End Sub
        ''' <summary>
        ''' The False argument marks an ordinary invoice. The special-treatment button passes True
        ''' to the same method.
        ''' </summary>
        Private Sub ButtonNewInvoice_Click(sender As Object, e As EventArgs) Handles ButtonNewInvoice.Click
            If PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
                InvoiceControl1.CreateInvoice(False)
            Else
                MessageBox.Show("Kun regnskabsansvarlige og administratorer kan oprette nye regninger i systemet", "Opret faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub
        Private Sub ButtonNewSpecialTreatmentInvoice_Click(sender As Object, e As EventArgs) Handles ButtonNewSpecialTreatmentInvoice.Click
            If PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
                InvoiceControl1.CreateInvoice(True)
            Else
                MessageBox.Show("Kun regnskabsansvarlige og administratorer kan oprette nye regninger i systemet", "Opret faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub
        ''' <summary>
        ''' Printing has no permission or selection guard here; PrintInvoices handles whatever the
        ''' control holds.
        ''' </summary>
        Private Sub ButtonPrintInvoice_Click(sender As Object, e As EventArgs) Handles ButtonPrintInvoice.Click
            InvoiceControl1.PrintInvoices()
        End Sub
#End Region

    End Class
End Namespace
