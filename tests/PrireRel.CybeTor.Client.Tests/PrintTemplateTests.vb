Imports System.Text.RegularExpressions
Imports PrireRel.CybeTor.Modules.Economy.Data

''' <summary>
''' The print templates the client ships in Config/, laid out as PrintManager lays out an XSLT
''' template (PrintTools.PrintXslt) from its data generator's document.
''' </summary>
<TestFixture>
Public Class PrintTemplateTests

    <Test>
    Public Sub AnInvoicePrintsWithItsLines()
        Dim invoice As New ContractInvoiceObject With {.ExternalInvoiceId = "1001"}
        invoice.ContractInvoiceLines = New List(Of ContractInvoiceLineObject) From {
            New ContractInvoiceLineObject With {.HealthcareId = 1101, .Amount = 2, .Description = "Undersøgelse", .UnitPrice = 262.5}}
        Dim data As Xml.XmlDocument
        Using progress As New FormProgress()
            data = New ContractInvoicePrintDataGenerator().PrepareDataForPrint(New ArrayList From {invoice}, progress)
        End Using

        Dim page As String = Transform(data.InnerXml, "InvoiceDataRecord.xslt")

        Assert.That(page, Does.Contain("<h2>Faktura 1001</h2>"))
        Assert.That(page, Does.Contain("<td>1101</td><td>2</td><td>Undersøgelse</td><td>262.5</td>"))
    End Sub

    <Test>
    Public Sub TheDataCardShowsThePhoneTheRecordStores()
        Dim page As String = Transform("<PatientDataset><patient><privatePhoneNumber>86111111</privatePhoneNumber></patient></PatientDataset>", "PatientDataRecord.xslt")

        Assert.That(page, Does.Contain("<td>Telefon</td><td>86111111</td>"))
    End Sub

    ''' <summary>The page of the template in Config/, without the indentation written between tags.</summary>
    Private Function Transform(data As String, template As String) As String
        Dim page As String = PrireRel.Framework.PrintTools.TransformXmlToHtml(data, Path.Combine(TestContext.CurrentContext.TestDirectory, "Config", template))
        Return Regex.Replace(page, ">\s+<", "><")
    End Function

End Class
