Imports PrireRel.CybeTor
Imports PrireRel.CybeTor.Modules.Economy.Controls
Imports PrireRel.CybeTor.Modules.Economy.Data

''' <summary>
''' The free-choice invoice window (FormContractInvoiceLines), given its invoice before it is shown,
''' as the patient's Fritvalg tab gives it (Opret, Vis and the emergency invoice), with the client set
''' up as LoginTests sets it up. Its lines read the keywords and healthcare codes of the
''' application-server stand-in (seed user admin/admin) at APPSERVER_URL, else
''' http://127.0.0.1:8080/CYBETOR/XMLController.
''' </summary>
<TestFixture>
Public Class InvoiceWindowTests

    <Test>
    Public Sub AnInvoiceSetBeforeTheWindowIsShownIsShownWithItsLines()
        ' The client set up against the stand-in server as Main does it.
        Call New LoginTests().SetUpClient()
        PrireRel.Framework.Statics.TMCUser.Login("admin", "admin")
        PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager = New PrireRel.CybeTor.Data.KeywordManager
        PrireRel.CybeTor.Data.DataManagerFactory.HealthcareDataManager = New HealthcareManager
        Dim invoice As New ContractInvoiceObject()
        invoice.ContractInvoiceLines = New List(Of ContractInvoiceLineObject) From {
            New ContractInvoiceLineObject With {.HealthcareId = 1101, .Amount = 2, .UnitPrice = 250}}

        Using window As New FormContractInvoiceLines
            window.HeaderInfo = New InvoiceHeaderInfo With {.Invoice = invoice}
            window.Show()

            Dim grid As DataGrid = CType(window.Controls.Find("DataGridInvoiceLines", True)(0), DataGrid)
            Assert.That(grid(0, 0), [Is].EqualTo("1101"))
            Assert.That(grid(0, 1), [Is].EqualTo("2"))
        End Using
    End Sub

End Class
