' Fills one row of a contract invoice list view from the ContractInvoiceObject in the item's Tag,
' always in a fixed order of nine columns regardless of the view's headers. Invoice lines are
' resolved against the healthcare list given to the constructor. GetSpecialInfo turns each
' distinct special type into keyword text. Display values and raw values are built as two parallel
' ArrayLists and handed to the item in one call.
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.General
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports System.Windows.Forms
Imports PrireRel.CybeTor.Patient.DL

Namespace Modules.Economy.Data
    Public Class ContractInvoiceViewFormat
        Inherits ListViewFormat

        Private Const COLUMN_EXTERNAL_INVOICE_ID As Integer = 0
        Private Const COLUMN_INVOICE_ID As Integer = 1
        Private Const COLUMN_REPORTED_DATE As Integer = 2
        Private Const COLUMN_BILLING_DATE As Integer = 3
        Private Const COLUMN_TOTAL_PRICE As Integer = 4
        Private Const COLUMN_SPECIAL As Integer = 5
        Private Const COLUMN_NECESSARY_TREATMENT As Integer = 6
        Private Const COLUMN_SENDT_TO_FINANCIAL_SYSTEM As Integer = 7

        ''' <summary>
        ''' Held from the caller and read on every Populate call, so it must be assigned before the
        ''' first row is populated.
        ''' </summary>
        Private _HealthcareObjectList As DataList

        Public Sub New(ByRef HealthcareObjectList As DataList)
            _HealthcareObjectList = HealthcareObjectList
        End Sub

        ''' <summary>
        ''' Returns the plain number when no keyword manager exists. When 'healthcareSpecialType' is
        ''' missing, it shows a message box and returns an empty string. Otherwise it returns the
        ''' keyword's item text.
        ''' </summary>
        Private Function GetSpecialInfo(Special As Integer) As String
            Dim item As String = ""

            If (DataManagerFactory.KeywordDataManager Is Nothing) Then
                Return Special.ToString()
            End If

            Dim keywordsDM As PrireRel.CybeTor.Data.KeywordManager = DataManagerFactory.KeywordDataManager
            Dim specialType As Keyword = keywordsDM.GetKeyword("healthcareSpecialType")

            If specialType Is Nothing Then
                MessageBox.Show("Mangler keyword: healthcareSpecialType")
            Else
                item = specialType.GetItemText(Special.ToString())
            End If
            Return item
        End Function

        ' This is used to populate invoice data in ContractInvoiceView.
        Public Overrides Sub Populate(CLVI As PrireRel.Controls.CleverListViewItem)

            ' Values are read up front, then appended in this order: billing date, treatment date,
            ' external id, reported date, price, specials, necessary treatment, transfer date and
            ' status. The view's columns must follow this order for the cells to line up.
            Dim _invoice As ContractInvoiceObject = CLVI.Tag

            Dim sExtInvId As String = _invoice.GetItemString("externalInvoiceId")
            Dim sInvoiceId As Integer = _invoice.InvoiceId
            Dim sReportedDate As DateTime = _invoice.ReportDate
            Dim sBillingDate As DateTime = _invoice.BillingDate
            ' The price is formatted once, and the same currency string also serves as the raw
            ' value, whereas the dates keep DateTime raw values.
            Dim sTotalPrice As String = FormatCurrency(_invoice.GetItemDouble("totalPrice"))

            Dim necessaryTreatment As String = ""

            ' Convert null data to valid string data!
            Dim SendtToFinSys As String = ""
            ' Declared without a type, so it holds whatever GetItemDateTime returns. Nothing
            ' leaves the display string empty; otherwise the value is converted to DateTime and
            ' shown as a short date.
            Dim SendtToFinSysDate

            SendtToFinSysDate = _invoice.GetItemDateTime("transferDate")
            ' Check for null
            If SendtToFinSysDate IsNot Nothing Then
                Dim myDate As DateTime = DirectCast(SendtToFinSysDate, DateTime)
                SendtToFinSys = myDate.ToShortDateString()
            End If

            If _invoice.NecessaryTreatment = True Then necessaryTreatment = "X"

            Dim specialList As List(Of ContractInvoiceLineObject) = _invoice.ContractInvoiceLines
            Dim contractInvoiceLine As ContractInvoiceLineObject

            Dim healthcareObject As HealthcareObject
            Dim healthcareSpecial As Integer
            Dim specials As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)

            ' Each distinct special number is looked up once. Lines with no matching healthcare
            ' object or no Special add nothing, so an invoice without such lines ends with an
            ' empty cell.
            For Each contractInvoiceLine In specialList
                healthcareObject = _HealthcareObjectList.GetDataObjectByKey(contractInvoiceLine.HealthcareId.ToString())
                If Not healthcareObject Is Nothing Then

                    If healthcareObject.Special IsNot Nothing Then
                        healthcareSpecial = healthcareObject.Special
                        If Not specials.ContainsKey(healthcareSpecial) Then
                            specials.Add(healthcareSpecial, GetSpecialInfo(healthcareSpecial))

                        End If
                    End If
                End If
            Next

            Dim specialStr = Join(New ArrayList(specials.Values).ToArray(), ",")

            If (specialStr Is Nothing) Then
                specialStr = ""
            End If

            Dim g_displayValues As ArrayList = New ArrayList()
            Dim g_dbValues As ArrayList = New ArrayList()

            g_displayValues.Add(sBillingDate.ToShortDateString())
            g_dbValues.Add(sBillingDate)

            ' A missing treatment date shows an empty cell and stores DateTime.MinValue, while a
            ' present one stores the nullable value itself.
            If _invoice.TreatmentDate.HasValue Then
                g_displayValues.Add(_invoice.TreatmentDate.Value.ToShortDateString())
                g_dbValues.Add(_invoice.TreatmentDate)
            Else
                g_displayValues.Add("")
                g_dbValues.Add(DateTime.MinValue)
            End If
            g_displayValues.Add(sExtInvId)
            g_dbValues.Add(sExtInvId)

            g_displayValues.Add(sReportedDate.ToShortDateString())
            g_dbValues.Add(sReportedDate)

            g_displayValues.Add(sTotalPrice)
            g_dbValues.Add(sTotalPrice)

            g_displayValues.Add(specialStr)
            g_dbValues.Add(specialStr)

            g_displayValues.Add(necessaryTreatment)
            g_dbValues.Add(necessaryTreatment)

            ' The transfer date goes into both lists as short-date text, so its raw value is a
            ' string rather than a DateTime.
            g_displayValues.Add(SendtToFinSys)
            g_dbValues.Add(SendtToFinSys)

            ' Uses the same status codes '0' to '5' as the 'afs. status' column in
            ' ContractInvoiceOverviewViewFormat, chosen by EAN presence, transfer date and
            ' transaction id. Only the texts for '4' and '5' are worded differently.
            If String.IsNullOrEmpty(_invoice.ClinicDisabilityWelfareEan) Then
                g_displayValues.Add("")
                g_dbValues.Add("0")
            Else
                If _invoice.TransferDate.HasValue Then
                    Select Case _invoice.TransactionId
                        Case Nothing, "" 'empty. Not executed yet!
                            g_displayValues.Add("Afventer")
                            g_dbValues.Add("2")
                        Case "4000"
                            g_displayValues.Add("Afsendt (OK)")
                            g_dbValues.Add("3")
                        Case Else 'Error with code
                            g_displayValues.Add("Fejlet (forsøges gensendt)")
                            g_dbValues.Add("4")
                    End Select
                Else
                    If String.IsNullOrEmpty(_invoice.TransactionId) Then
                        g_displayValues.Add("Ej afsendt")
                        g_dbValues.Add("1")
                    Else
                        g_displayValues.Add("Fejlet (gensendes ikke)")
                        g_dbValues.Add("5")
                    End If
                End If


            End If

            CLVI.Populate(g_displayValues, g_dbValues)

        End Sub

    End Class

End Namespace
