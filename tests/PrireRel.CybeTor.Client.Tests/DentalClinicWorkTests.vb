Imports PrireRel.CybeTor.Modules.Economy.Controls
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.CybeTor.Patient.UI

''' <summary>
''' Rules of the dental client's patient search and free-choice invoices.
''' </summary>
<TestFixture>
Public Class DentalClinicWorkTests

    <Test>
    Public Sub CheckingAFoundPatientEnablesTheActionButtons()
        Dim search As New ctrlFindPatients()
        search.Mode = ctrlFindPatients.Modes.Normal
        Dim list As ListView = CType(search.Controls.Find("CLV", True)(0), ListView)
        Dim merge As Control = search.Controls.Find("ButtonMerge", True)(0)
        list.Items.Add(New ListViewItem("010180-1233"))

        list.Items(0).Checked = True
        Assert.IsTrue(merge.Enabled)
        list.Items(0).Checked = False
        Assert.IsFalse(merge.Enabled)
    End Sub

    <Test>
    Public Sub ANewInvoiceIsDatedToday()
        Dim header As New InvoiceHeaderControl()
        header.Invoice = New ContractInvoiceObject()
        Assert.AreEqual(Date.Today, header.BillingDate.Date)
    End Sub

End Class
