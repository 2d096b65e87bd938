' Holds one contract invoice as a DataObject whose typed properties read and write the Items store
' under the ITEM_ keys, keyed by the invoice id alone. Child entries tagged contractInvoiceLine
' become ContractInvoiceLineObject instances, which the invoiceLines property returns as a list.
' IsEditable combines the EAN, payment, report and transfer data to decide whether the invoice may
' still change. BillingDate is the date that the interval filter and the special-code summary
' depend on.
Imports PrireRel.Data

Namespace Modules.Economy.Data

	Public Class ContractInvoiceObject
		Inherits DataObject

		Public Const XMLTAG_ENTITY As String = "contractInvoice"

		Public Const ITEM_INVOICE_ID As String = "invoiceId"
		Public Const ITEM_EXTERNAL_INVOICE_ID As String = "externalInvoiceId"
		Public Const ITEM_PATIENT_ID As String = "patientId"
		Public Const ITEM_CLINIC_ID As String = "clinicId"
		Public Const ITEM_TOTAL_PRICE As String = "totalPrice"
		Public Const ITEM_REPORT_DATE As String = "reportDate"
		Public Const ITEM_BILLING_DATE As String = "billingDate"
		Public Const ITEM_TRANSFER_DATE As String = "transferDate"
		Public Const ITEM_TREATMENT_DATE As String = "treatmentDate"
		Public Const ITEM_NECESSARY_TREATMENT As String = "necessaryTreatment"
		Public Const ITEM_DESCRIPTION As String = "description"
		Public Const ITEM_CLINIC_NAME As String = "clinicName"
		Public Const ITEM_CLINIC_STREETADDRESS As String = "clinicStreetAddress"
		Public Const ITEM_CLINIC_COUNTY_CODE As String = "clinicCountyCode"
		Public Const ITEM_CLINIC_ZIP As String = "clinicZip"
		Public Const ITEM_CLINIC_PHONENUMBER As String = "clinicPhoneNumber"
		Public Const ITEM_CLINIC_FAXNUMBER As String = "clinicFaxNumber"
		Public Const ITEM_CLINIC_VAT_ID As String = "clinicVatId"
		Public Const ITEM_CLINIC_CONTRACTOR_ID As String = "clinicContractorId"
		Public Const ITEM_CONTRACT_INVOICE_LINES As String = "invoiceLines"
		Public Const ITEM_ACCOUNT As String = "account"
		Public Const ITEM_PAYMENTID As String = "paymentId"
		Public Const ITEM_CLINIC_EXTERNAL_VENDOR_ID As String = "clinicExternalVendorId"
		Public Const ITEM_TRANSACTION_ID As String = "transactionId"
		Public Const ITEM_TRANSACTION_LINE_ID As String = "transactionLineId"
		Public Const ITEM_ACTUAL_TRANSACTION_DATE As String = "actualTransactionDate"
		Public Const ITEM_PAYMENT_DATE As String = "paymentDate"
		Public Const ITEM_FISCAL_YEAR As String = "fiscalYear"
		Public Const ITEM_CLINIC_DISABILITY_WELFARE_EAN As String = "clinicDisabilityWelfareEAN"

		''' <summary>
		''' The key is the invoice id as text. The setter stores the given string unchanged, and
		''' InvoiceId converts it back with CInt.
		''' </summary>
		Public Overrides Property UniqueKey As String
			Get
				Return Items(ITEM_INVOICE_ID).ToString()
			End Get
			Set(value As String)
				Items(ITEM_INVOICE_ID) = value
			End Set
		End Property

		Public Overrides ReadOnly Property KeyTags As String()
			Get
				Return {ITEM_INVOICE_ID}
			End Get
		End Property

		Public Overrides Function EntityTag() As String
			Return XMLTAG_ENTITY
		End Function

		''' <summary>
		''' Applies two rule sets. An invoice with a disability welfare EAN stays editable exactly
		''' until a payment id is recorded, whatever its dates. Any other invoice is editable when
		''' it has no report date. Otherwise it is editable only while it has no transfer date and
		''' less than 48 hours have passed since reporting.
		''' </summary>
		Public Function IsEditable() As Boolean
			If Not String.IsNullOrEmpty(ClinicDisabilityWelfareEan) Then
				Return String.IsNullOrEmpty(PaymentId)
			End If
			' When GetItemDateTime returns Nothing for the report date, the transfer and age
			' checks are skipped and the invoice counts as editable.
			Dim createdObj = GetItemDateTime(ITEM_REPORT_DATE)
			If createdObj Is Nothing Then Return True
			Dim created As DateTime = createdObj
			Dim transObj = GetItemDateTime(ITEM_TRANSFER_DATE)
			' A recorded transfer date locks the invoice no matter how recently it was reported.
			If transObj IsNot Nothing Then Return False
			' The cut-off is inclusive and measured against local time. An invoice reported at
			' 10:00 can be edited until just before 10:00 two days later and is locked from that
			' moment on.
			If created.AddHours(48) <= DateTime.Now Then Return False
			Return True
		End Function

		''' <summary>
		''' Returns the object to fill for a child element, chosen by tag name. Only the
		''' contractInvoiceLine tag is recognised, and every other tag gets Nothing.
		''' </summary>
		Public Overrides Function GetChildObject(ChildTagName As String) As PrireRel.Data.DataObject
			Select Case ChildTagName
				Case ContractInvoiceLineObject.XMLTAG_ENTITY
					Return New ContractInvoiceLineObject()
				Case Else
			End Select
			Return Nothing
		End Function

		''' <summary>
		''' CInt converts a text value, such as one written through UniqueKey, and reads a Nothing
		''' item as 0.
		''' </summary>
		<DataObject.DatabaseField("invoiceId")> _
		Public Property InvoiceId() As Integer
			Get
				Return CInt(Items(ITEM_INVOICE_ID))
			End Get
			Set(value As Integer)
				Items(ITEM_INVOICE_ID) = value
			End Set
		End Property

		<DataObject.DatabaseField("externalInvoiceId")> _
		Public Property ExternalInvoiceId() As String
			Get
				Return CStr(Items(ITEM_EXTERNAL_INVOICE_ID))
			End Get
			Set(value As String)
				Items(ITEM_EXTERNAL_INVOICE_ID) = value
			End Set
		End Property

		<DataObject.DatabaseField("patientId")> _
		Public Property PatientId() As Integer
			Get
				Return CInt(Items(ITEM_PATIENT_ID))
			End Get
			Set(value As Integer)
				Items(ITEM_PATIENT_ID) = value
			End Set
		End Property

		''' <summary>
		''' IsEditable reads this for invoices with an EAN: a Nothing or empty payment id keeps them
		''' editable, and any other value locks them.
		''' </summary>
		<DataObject.DatabaseField("paymentId")> _
		Public Property PaymentId() As String
			Get
				Return CStr(Items(ITEM_PAYMENTID))
			End Get
			Set(value As String)
				Items(ITEM_PAYMENTID) = value
			End Set
		End Property

		<DataObject.DatabaseField("account")> _
		Public Property Account() As String
			Get
				Return CStr(Items(ITEM_ACCOUNT))
			End Get
			Set(value As String)
				Items(ITEM_ACCOUNT) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicId")> _
		Public Property ClinicId() As Integer
			Get
				Return CInt(Items(ITEM_CLINIC_ID))
			End Get
			Set(value As Integer)
				Items(ITEM_CLINIC_ID) = value
			End Set
		End Property

		''' <summary>
		''' ComputeTotalExpences adds this unchanged into slot 0, separately from the county and
		''' patient line parts.
		''' </summary>
		<DataObject.DatabaseField("totalPrice")> _
		Public Property TotalPrice() As Double
			Get
				Return CDbl(Items(ITEM_TOTAL_PRICE))
			End Get
			Set(value As Double)
				Items(ITEM_TOTAL_PRICE) = value
			End Set
		End Property

		''' <summary>
		''' IsEditable reads the report date through GetItemDateTime rather than through this
		''' property and starts its 48 hour window from it.
		''' </summary>
		<DataObject.DatabaseField("reportDate")> _
		Public Property ReportDate() As DateTime
			Get
				Return CDate(Items(ITEM_REPORT_DATE))
			End Get
			Set(value As DateTime)
				Items(ITEM_REPORT_DATE) = value
			End Set
		End Property

		''' <summary>
		''' ContractInvoiceIntervalFilter compares this date against its bounds.
		''' CollectSpecialDatesInfo uses it as the Created value that decides which invoice is kept
		''' for each special code.
		''' </summary>
		<DataObject.DatabaseField("billingDate")> _
		Public Property BillingDate() As DateTime
			Get
				Return CDate(Items(ITEM_BILLING_DATE))
			End Get
			Set(value As DateTime)
				Items(ITEM_BILLING_DATE) = value
			End Set
		End Property

		''' <summary>
		''' Returns a Nullable without value when the item is Nothing. Any value makes IsEditable
		''' return False for invoices without an EAN.
		''' </summary>
		<DataObject.DatabaseField("transferDate")> _
		Public Property TransferDate() As Nullable(Of DateTime)
			Get
				Return Items(ITEM_TRANSFER_DATE)
			End Get
			Set(value As Nullable(Of DateTime))
				Items(ITEM_TRANSFER_DATE) = value
			End Set
		End Property

		<DataObject.DatabaseField("treatmentDate")> _
		Public Property TreatmentDate() As Nullable(Of DateTime)
			Get
				Return Items(ITEM_TREATMENT_DATE)
			End Get
			Set(value As Nullable(Of DateTime))
				Items(ITEM_TREATMENT_DATE) = value
			End Set
		End Property

		<DataObject.DatabaseField("necessaryTreatment")> _
		Public Property NecessaryTreatment() As Boolean
			Get
				Return CBool(Items(ITEM_NECESSARY_TREATMENT))
			End Get
			Set(value As Boolean)
				Items(ITEM_NECESSARY_TREATMENT) = value
			End Set
		End Property

		<DataObject.DatabaseField("description")> _
		Public Property Description() As String
			Get
				Return CStr(Items(ITEM_DESCRIPTION))
			End Get
			Set(value As String)
				Items(ITEM_DESCRIPTION) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicName")> _
		Public Property ClinicName() As String
			Get
				Return CStr(Items(ITEM_CLINIC_NAME))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_NAME) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicStreetAddress")> _
		Public Property ClinicStreetaddress() As String
			Get
				Return CStr(Items(ITEM_CLINIC_STREETADDRESS))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_STREETADDRESS) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicCountyCode")> _
		Public Property ClinicCountyCode() As Integer
			Get
				Return CInt(Items(ITEM_CLINIC_COUNTY_CODE))
			End Get
			Set(value As Integer)
				Items(ITEM_CLINIC_COUNTY_CODE) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicZip")> _
		Public Property ClinicZip() As Integer
			Get
				Return CInt(Items(ITEM_CLINIC_ZIP))
			End Get
			Set(value As Integer)
				Items(ITEM_CLINIC_ZIP) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicPhoneNumber")> _
		Public Property ClinicPhonenumber() As String
			Get
				Return CStr(Items(ITEM_CLINIC_PHONENUMBER))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_PHONENUMBER) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicFaxNumber")> _
		Public Property ClinicFaxnumber() As String
			Get
				Return CStr(Items(ITEM_CLINIC_FAXNUMBER))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_FAXNUMBER) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicVatId")> _
		Public Property ClinicVatId() As String
			Get
				Return CStr(Items(ITEM_CLINIC_VAT_ID))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_VAT_ID) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicContractorId")> _
		Public Property ClinicContractorId() As String
			Get
				Return CStr(Items(ITEM_CLINIC_CONTRACTOR_ID))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_CONTRACTOR_ID) = value
			End Set
		End Property

		''' <summary>
		''' Returns the list stored under invoiceLines unchanged. ComputeTotalExpences and
		''' CollectSpecialDatesInfo loop over it directly, so it must hold a list before either is
		''' called.
		''' </summary>
		<DataObject.DatabaseField("invoiceLines")> _
		Public Property ContractInvoiceLines() As List(Of ContractInvoiceLineObject)
			Get
				Return Items(ITEM_CONTRACT_INVOICE_LINES)
			End Get
			Set(value As List(Of ContractInvoiceLineObject))
				Items(ITEM_CONTRACT_INVOICE_LINES) = value
			End Set
		End Property

		<DataObject.DatabaseField("clinicExternalVendorId")> _
		Public Property ClinicExternalVendorId() As String
			Get
				Return CStr(Items(ITEM_CLINIC_EXTERNAL_VENDOR_ID))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_EXTERNAL_VENDOR_ID) = value
			End Set
		End Property

		<DataObject.DatabaseField("transactionId")> _
		Public Property TransactionId() As String
			Get
				Return CStr(Items(ITEM_TRANSACTION_ID))
			End Get
			Set(value As String)
				Items(ITEM_TRANSACTION_ID) = value
			End Set
		End Property

		<DataObject.DatabaseField("transactionLineId")> _
		Public Property TransactionLineId() As String
			Get
				Return CStr(Items(ITEM_TRANSACTION_LINE_ID))
			End Get
			Set(value As String)
				Items(ITEM_TRANSACTION_LINE_ID) = value
			End Set
		End Property

		<DataObject.DatabaseField("actualTransactionDate")> _
		Public Property ActualTransactionDate() As Nullable(Of DateTime)
			Get
				Return Items(ITEM_ACTUAL_TRANSACTION_DATE)
			End Get
			Set(value As Nullable(Of DateTime))
				Items(ITEM_ACTUAL_TRANSACTION_DATE) = value
			End Set
		End Property

		<DataObject.DatabaseField("paymentDate")> _
		Public Property PaymentDate() As Nullable(Of DateTime)
			Get
				Return Items(ITEM_PAYMENT_DATE)
			End Get
			Set(value As Nullable(Of DateTime))
				Items(ITEM_PAYMENT_DATE) = value
			End Set
		End Property

		<DataObject.DatabaseField("fiscalYear")> _
		Public Property FiscalYear() As Integer
			Get
				Return CInt(Items(ITEM_FISCAL_YEAR))
			End Get
			Set(value As Integer)
				Items(ITEM_FISCAL_YEAR) = value
			End Set
		End Property

		''' <summary>
		''' A non-empty value switches IsEditable from the date rules to the payment-id rule.
		''' </summary>
		<DataObject.DatabaseField("clinicDisabilityWelfareEAN")> _
		Public Property ClinicDisabilityWelfareEan() As String
			Get
				Return CStr(Items(ITEM_CLINIC_DISABILITY_WELFARE_EAN))
			End Get
			Set(value As String)
				Items(ITEM_CLINIC_DISABILITY_WELFARE_EAN) = value
			End Set
		End Property


		Public Sub Print()
			Throw New NotImplementedException("print invoice not implemented")
		End Sub

	End Class


End Namespace
