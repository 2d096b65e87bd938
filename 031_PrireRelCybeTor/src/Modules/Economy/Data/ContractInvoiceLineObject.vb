' Maps one line of a contract invoice onto the DataObject item store. Every property reads and
' writes Items under a constant key and converts to its typed value on read. Each DatabaseField
' attribute names a field equal to that key. A line is identified by its invoice id and line id
' together, as both KeyTags and UniqueKey show. ContractInvoiceObject creates these objects for
' child entries tagged contractInvoiceLine.
Imports PrireRel.Data

Namespace Modules.Economy.Data

	Public Class ContractInvoiceLineObject
		Inherits PrireRel.Data.DataObject

		Public Const XMLTAG_ENTITY As String = "contractInvoiceLine"

		Public Const ITEM_INVOICE_ID As String = "invoiceId"
		Public Const ITEM_LINE_ID As String = "lineId"
		Public Const ITEM_DESCRIPTION As String = "description"
		Public Const ITEM_AMOUNT As String = "amount"
		Public Const ITEM_UNIT_PRICE As String = "unitPrice"
		Public Const ITEM_CORRECTION As String = "correction"
		Public Const ITEM_HEALTHCARE_ID As String = "healthcareId"
		Public Const ITEM_SPECIAL As String = "special"
		Public Const ITEM_WARNINGS As String = "warnings"
		Public Const ITEM_PATIENT_PART As String = "patientPart"
		Public Const ITEM_COUNTY_PART As String = "countyPart"
		Public Const ITEM_GROUP_ID As String = "groupId"

		Public Overrides Property UniqueKey As String
			Get
				Return Items(ITEM_INVOICE_ID).ToString() & "#" & Items(ITEM_LINE_ID).ToString()
			End Get
			Set(value As String)
				' Splits at the first '#' only and stores both parts as strings, which the integer
				' getters convert back with CInt. A value without '#' has no second part, so the
				' line-id assignment fails.
				Items(ITEM_INVOICE_ID) = value.Split({"#"c}, 2)(0)
				Items(ITEM_LINE_ID) = value.Split({"#"c}, 2)(1)
			End Set
		End Property

		Public Overrides ReadOnly Property KeyTags As String()
			Get
				Return {ITEM_INVOICE_ID, ITEM_LINE_ID}
			End Get
		End Property

		Public Overrides Function EntityTag() As String
			Return XMLTAG_ENTITY
		End Function

		''' <summary>
		''' Like the other Integer and Double getters here, this one reads a Nothing item as 0.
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

		<DataObject.DatabaseField("lineId")> _
		Public Property LineId() As Integer
			Get
				Return CInt(Items(ITEM_LINE_ID))
			End Get
			Set(value As Integer)
				Items(ITEM_LINE_ID) = value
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

		<DataObject.DatabaseField("amount")> _
		Public Property Amount() As Integer
			Get
				Return CInt(Items(ITEM_AMOUNT))
			End Get
			Set(value As Integer)
				Items(ITEM_AMOUNT) = value
			End Set
		End Property

		<DataObject.DatabaseField("unitPrice")> _
		Public Property UnitPrice() As Double
			Get
				Return CDbl(Items(ITEM_UNIT_PRICE))
			End Get
			Set(value As Double)
				Items(ITEM_UNIT_PRICE) = value
			End Set
		End Property

		<DataObject.DatabaseField("correction")> _
		Public Property Correction() As Double
			Get
				Return CDbl(Items(ITEM_CORRECTION))
			End Get
			Set(value As Double)
				Items(ITEM_CORRECTION) = value
			End Set
		End Property

		<DataObject.DatabaseField("healthcareId")> _
		Public Property HealthcareId() As Integer
			Get
				Return CInt(Items(ITEM_HEALTHCARE_ID))
			End Get
			Set(value As Integer)
				Items(ITEM_HEALTHCARE_ID) = value
			End Set
		End Property

		''' <summary>
		''' Unlike the plain Integer getters, this returns a Nullable without value when the item is
		''' Nothing. CollectSpecialDatesInfo relies on this, testing HasValue to skip lines without
		''' a special code.
		''' </summary>
		<DataObject.DatabaseField("special")> _
		Public Property Special() As Nullable(Of Integer)
			Get
				Return Items(ITEM_SPECIAL)
			End Get
			Set(value As Nullable(Of Integer))
				Items(ITEM_SPECIAL) = value
			End Set
		End Property

		<DataObject.DatabaseField("warnings")> _
		Public Property Warnings() As String
			Get
				Return CStr(Items(ITEM_WARNINGS))
			End Get
			Set(value As String)
				Items(ITEM_WARNINGS) = value
			End Set
		End Property

		''' <summary>
		''' PatientPart and CountyPart are the per-line shares that ComputeTotalExpences sums into
		''' slots 2 and 1.
		''' </summary>
		<DataObject.DatabaseField("patientPart")> _
		Public Property PatientPart() As Double
			Get
				Return CDbl(Items(ITEM_PATIENT_PART))
			End Get
			Set(value As Double)
				Items(ITEM_PATIENT_PART) = value
			End Set
		End Property

		<DataObject.DatabaseField("countyPart")> _
		Public Property CountyPart() As Double
			Get
				Return CDbl(Items(ITEM_COUNTY_PART))
			End Get
			Set(value As Double)
				Items(ITEM_COUNTY_PART) = value
			End Set
		End Property

		<DataObject.DatabaseField("groupId")> _
		Public Property GroupId() As Integer
			Get
				Return CInt(Items(ITEM_GROUP_ID))
			End Get
			Set(value As Integer)
				Items(ITEM_GROUP_ID) = value
			End Set
		End Property

	End Class

End Namespace
