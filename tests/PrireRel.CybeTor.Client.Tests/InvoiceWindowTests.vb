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

    <Test>
    Public Sub ACorrectionTypedInALineIsInItsTotalOnceTheNextLineIsChosen()
        LoginTests.LogInAsAdmin()
        PrireRel.CybeTor.Data.DataManagerFactory.HealthcareDataManager = New HealthcareManager
        Dim invoice As New ContractInvoiceObject()
        invoice.ContractInvoiceLines = New List(Of ContractInvoiceLineObject) From {
            New ContractInvoiceLineObject With {.HealthcareId = 1101, .Amount = 1, .UnitPrice = 250},
            New ContractInvoiceLineObject With {.HealthcareId = 1101, .Amount = 1, .UnitPrice = 250}}
        Dim clinic As Clinic.DL.ClinicObject = CType(PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID("1"), Clinic.DL.ClinicObject)

        Using window As New FormContractInvoiceLines
            window.HeaderInfo = New InvoiceHeaderInfo With {.Invoice = invoice, .Clinic = clinic,
                .Patient = New Patient.DL.PatientObject With {.Cpr = "0303154236", .PrivateClinicid = 1}}
            window.Show()

            ' A correction of 15 typed in the first line's Korrektion, then the second line chosen.
            Dim grid As DataGrid = CType(window.Controls.Find("DataGridInvoiceLines", True)(0), DataGrid)
            grid.CurrentCell = New DataGridCell(0, 4)
            grid(0, 4) = "15"
            grid.CurrentCell = New DataGridCell(1, 4)

            ' Ialt of the line left: amount times price plus the correction.
            Assert.That(grid(0, 7), [Is].EqualTo(FormatNumber(CDbl(grid(0, 3)) + 15, 2)))
        End Using
    End Sub

End Class
