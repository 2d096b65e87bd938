Imports System.Xml
Imports PrireRel.General
Imports PrireRel.Data
Imports PrireRel.Data.Criteria

Namespace Modules.Economy.Data
    ''' <summary>
    ''' Supplies two matching halves of contract invoice printing: GetSchema describes an invoice
    ''' table with a nested line table, and PrepareDataForPrint fills that shape from
    ''' ContractInvoiceObject items.
    ''' </summary>
    Public Class ContractInvoicePrintDataGenerator
        Inherits DataPrintGenerator

        ''' <summary>
        ''' Holds no state, so every call to either method builds a fresh XmlDocument and calls can
        ''' be repeated freely.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' These field names and types describe the elements written by PrepareDataForPrint. A
        ''' field renamed here must also be renamed there, and the reverse.
        ''' </summary>
        Public Overrides Function GetSchema() As XmlDocument

            ' A new document per call means callers can alter the returned schema without
            ' affecting later calls.
            Dim Schema As XmlDocument = New XmlDocument()
            Dim RootNode As XmlNode = AddSchemaHeaderElement(Schema, "InvoiceDataset")

            ' RootNode is reassigned to the new invoice table node, so each field added after this
            ' line is declared under the invoice table rather than the header.
            RootNode = AddSchemaTableField("invoice", RootNode)
            AddSchemaStrField("account", RootNode)
            AddSchemaDateField("actualTransactionDate", RootNode)
            AddSchemaDateField("billingDate", RootNode)
            AddSchemaStrField("clinicContractorId", RootNode)
            AddSchemaIntField("clinicCountyCode", RootNode)
            AddSchemaStrField("clinicExternalVendorId", RootNode)
            AddSchemaStrField("clinicFaxNumber", RootNode)
            AddSchemaStrField("clinicId", RootNode)
            AddSchemaStrField("clinicName", RootNode)
            AddSchemaStrField("clinicPhoneNumber", RootNode)
            AddSchemaStrField("clinicStreetAddress", RootNode)
            AddSchemaStrField("clinicVatId", RootNode)
            AddSchemaStrField("clinicZip", RootNode)
            AddSchemaStrField("description", RootNode)
            AddSchemaStrField("externalInvoiceId", RootNode)
            ' Both tables declare an invoiceId, so each line also carries the id of its invoice
            ' alongside the nesting.
            AddSchemaIntField("invoiceId", RootNode)
            AddSchemaIntField("necessaryTreatment", RootNode)
            AddSchemaStrField("patientId", RootNode)
            AddSchemaStrField("paymentId", RootNode)
            AddSchemaDateField("reportDate", RootNode)
            ' Fields declared with AddSchemaDblField here are written with AddDblElement in
            ' PrepareDataForPrint, for example totalPrice and, in the line table, correction,
            ' countyPart, patientPart and unitPrice.
            AddSchemaDblField("totalPrice", RootNode)
            AddSchemaStrField("transactionId", RootNode)
            AddSchemaStrField("transactionLineId", RootNode)
            AddSchemaDateField("transferDate", RootNode)
            AddSchemaDateField("treatmentDate", RootNode)

            ' The line table is declared from the invoice table node. This matches the line
            ' elements appended inside each invoice element.
            RootNode = AddSchemaTableField("line", RootNode)
            AddSchemaDblField("amount", RootNode)
            AddSchemaDblField("correction", RootNode)
            AddSchemaDblField("countyPart", RootNode)
            ' The line table reuses the name description; each name only has to be unique within
            ' its own table.
            AddSchemaStrField("description", RootNode)
            AddSchemaStrField("groupId", RootNode)
            AddSchemaStrField("healthcareId", RootNode)
            AddSchemaIntField("invoiceId", RootNode)
            AddSchemaIntField("lineId", RootNode)
            AddSchemaDblField("patientPart", RootNode)
            AddSchemaStrField("special", RootNode)
            AddSchemaDblField("unitPrice", RootNode)
            AddSchemaStrField("warnings", RootNode)

            ' The returned document holds the header, the invoice table and the line table nested
            ' inside it, because RootNode was moved down twice.
            Return Schema
        End Function

        ''' <summary>
        ''' Builds one invoice element per object in Data, each holding its line elements. Every
        ''' item in Data must be a ContractInvoiceObject, or the typed loop throws
        ''' InvalidCastException.
        ''' </summary>
        Public Overrides Function PrepareDataForPrint(Data As ArrayList, FP As FormProgress) As XmlDocument
            ' Invoice elements are appended under this root element through DocumentElement, in
            ' the order the items appear in Data.
            Dim Document As XmlDocument = New XmlDocument()
            Document.LoadXml("<InvoiceDataSet></InvoiceDataSet>")

            ' An empty Data list yields a document holding only the empty root element, and StepIt
            ' is never called.
            For Each CI As ContractInvoiceObject In Data

                ' CreateElement only makes the node; it stays outside the document until the
                ' append at the end of the loop body.
                Dim InvoiceNode As XmlNode = Document.CreateElement("invoice")

                ' A True result ends the build. The document is returned with the invoices
                ' finished so far, and the current one is dropped because it has not been appended
                ' yet.
                If FP.StepIt = True Then
                    Return Document
                End If

                ' Invoice fields are written in the same alphabetical order as they are declared
                ' in GetSchema, which keeps the two methods easy to compare.
                AddPrintElement(Document, InvoiceNode, "account", CI.Account)
                AddDateElement(Document, InvoiceNode, "actualTransactionDate", CI.ActualTransactionDate)
                AddDateElement(Document, InvoiceNode, "billingDate", CI.BillingDate)
                AddPrintElement(Document, InvoiceNode, "clinicContractorId", CI.ClinicContractorId)
                AddPrintElement(Document, InvoiceNode, "clinicCountyCode", CI.ClinicCountyCode)
                AddPrintElement(Document, InvoiceNode, "clinicExternalVendorId", CI.ClinicExternalVendorId)
                AddPrintElement(Document, InvoiceNode, "clinicFaxNumber", CI.ClinicFaxnumber)
                AddPrintElement(Document, InvoiceNode, "clinicId", CI.ClinicId)
                AddPrintElement(Document, InvoiceNode, "clinicName", CI.ClinicName)
                AddPrintElement(Document, InvoiceNode, "clinicPhoneNumber", CI.ClinicPhonenumber)
                AddPrintElement(Document, InvoiceNode, "clinicStreetAddress", CI.ClinicStreetaddress)
                AddPrintElement(Document, InvoiceNode, "clinicVatId", CI.ClinicVatId)
                AddPrintElement(Document, InvoiceNode, "clinicZip", CI.ClinicZip)
                AddPrintElement(Document, InvoiceNode, "description", CI.Description)
                AddPrintElement(Document, InvoiceNode, "externalInvoiceId", CI.ExternalInvoiceId)
                AddPrintElement(Document, InvoiceNode, "invoiceId", CI.InvoiceId)
                ' Unlike its neighbours, this field goes through the general AddElement call with
                ' an extra False argument.
                AddElement(Document, InvoiceNode, "necessaryTreatment", CI.NecessaryTreatment, False)
                AddPrintElement(Document, InvoiceNode, "patientId", CI.PatientId)
                AddPrintElement(Document, InvoiceNode, "paymentId", CI.PaymentId)
                AddDateElement(Document, InvoiceNode, "reportDate", CI.ReportDate)
                AddDblElement(Document, InvoiceNode, "totalPrice", CI.TotalPrice)
                AddPrintElement(Document, InvoiceNode, "transactionId", CI.TransactionId)
                AddPrintElement(Document, InvoiceNode, "transactionLineId", CI.TransactionLineId)
                AddDateElement(Document, InvoiceNode, "transferDate", CI.TransferDate)
                AddDateElement(Document, InvoiceNode, "treatmentDate", CI.TreatmentDate)

                ' An invoice with no lines still gets its element, just without line children.
                For Each LI As ContractInvoiceLineObject In CI.ContractInvoiceLines
                    ' Each line gets its own element built from Document, so it can be appended to
                    ' the invoice node of the same document.
                    Dim LineNode As XmlNode = Document.CreateElement("line")
                    AddPrintElement(Document, LineNode, "amount", LI.Amount)
                    AddDblElement(Document, LineNode, "correction", LI.Correction)
                    AddDblElement(Document, LineNode, "countyPart", LI.CountyPart)
                    AddPrintElement(Document, LineNode, "description", LI.Description)
                    AddPrintElement(Document, LineNode, "groupId", LI.GroupId)
                    AddPrintElement(Document, LineNode, "healthcareId", LI.HealthcareId)
                    AddPrintElement(Document, LineNode, "invoiceId", LI.InvoiceId)
                    AddPrintElement(Document, LineNode, "lineId", LI.LineId)
                    AddDblElement(Document, LineNode, "patientPart", LI.PatientPart)
                    AddPrintElement(Document, LineNode, "special", LI.Special)
                    AddDblElement(Document, LineNode, "unitPrice", LI.UnitPrice)
                    AddPrintElement(Document, LineNode, "warnings", LI.Warnings)
                    ' The line is attached to the invoice node while that node is still outside
                    ' the document tree.
                    InvoiceNode.AppendChild(LineNode)
                Next


                ' The invoice is appended only after all its lines, so a document returned early
                ' never holds a half-filled invoice.
                Document.DocumentElement.AppendChild(InvoiceNode)
            Next
            ' Reached only when StepIt returned False for every item, so the document holds one
            ' invoice element per item in Data.
            Return Document
        End Function
    End Class
End Namespace
