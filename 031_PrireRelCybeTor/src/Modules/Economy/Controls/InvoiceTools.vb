' Summarises lists of contract invoices. CollectSpecialDatesInfo walks every invoice line that
' carries a special code and turns the code into text through GetSpecialInfo. It keeps one
' SpecialInfoBag per code, taken from the invoice with the latest billing date.
' ComputeTotalExpences adds up invoice totals and the county and patient shares of their lines.
' Both functions expect an ArrayList of ContractInvoiceObject items whose line lists are filled.
Imports PrireRel.CybeTor.Data

Namespace Modules.Economy.Controls

	Public Class InvoiceTools

		''' <summary>
		''' Looks up the display text for a special code in the keyword list healthcareSpecialType.
		''' Without a keyword data manager it falls back to the code's digits. When that keyword is
		''' missing it shows a message and returns an empty string.
		''' </summary>
		Public Shared Function GetSpecialInfo(Special As Integer) As String
			Dim ret As String = ""
			If (DataManagerFactory.KeywordDataManager Is Nothing) Then
				Return Special.ToString()
			End If
			Dim kd As General.KeywordManager = DataManagerFactory.KeywordDataManager
			Dim kw As General.Keyword = kd.GetKeyword("healthcareSpecialType")
			If (kw Is Nothing) Then
				MessageBox.Show("Mangler keyword: healthcareSpecialType")
			Else
				ret = kw.GetItemText(Special.ToString())
			End If
			Return ret
		End Function

		Public Shared Function CollectSpecialDatesInfo(Invoices As ArrayList) As Dictionary(Of Integer, SpecialInfoBag)
			Dim ret As New Dictionary(Of Integer, SpecialInfoBag)
			For Each inv As Data.ContractInvoiceObject In Invoices
				Dim ils = inv.ContractInvoiceLines
				For Each il In ils
					If (il.Special.HasValue) Then
						Dim spec = il.Special.Value
						Dim specText = GetSpecialInfo(spec)
						Dim created = inv.BillingDate
						Dim sbag As New SpecialInfoBag(created, spec, specText, inv.InvoiceId, inv.GetItemString("externalInvoiceId"))
						' Ties go to the first line seen: a later line replaces the stored bag
						' only when its invoice was billed strictly later. For example, code 2 on
						' invoices billed on day 1 and on day 5 ends up pointing at the day 5
						' invoice.
						If Not (ret.ContainsKey(spec)) Then
							ret.Add(spec, sbag)
						Else
							Dim prevCreate = ret(spec).Created
							If (created > prevCreate) Then
								ret.Remove(spec)
								ret.Add(spec, sbag)
							End If
						End If
					End If
				Next
			Next
			Return ret
		End Function

		Public Shared Function ComputeTotalExpences(Invoices As ArrayList) As Double()
			' Slot 0 sums TotalPrice per invoice, slot 1 the line CountyPart values and slot 2 the
			' line PatientPart values. Invoices priced 100 and 50, with county parts 60 and 30 and
			' patient parts 40 and 20, give 150, 90 and 60.
			Dim ret(3) As Double
			For Each inv As Data.ContractInvoiceObject In Invoices
				For Each il In inv.ContractInvoiceLines
					ret(1) += il.CountyPart
					ret(2) += il.PatientPart
				Next
				ret(0) += inv.TotalPrice
			Next
			Return ret
		End Function
	End Class

	''' <summary>
	''' Carries the text for one special code together with the invoice it was last seen on.
	''' CompareTo orders bags by Created alone, so a sorted list runs oldest first, and comparing
	''' with any other type throws ArgumentException.
	''' </summary>
	Public Class SpecialInfoBag
		Implements IComparable

		Private _Created As DateTime

		Private _Special As Integer

		Private _SpecialText As String

		Private _InvoiceId As Integer

		Private _ExternalInvoiceId As String

		Private _IsConflict As Boolean = False

		Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
			If (TypeOf obj Is SpecialInfoBag) Then
				Dim other As SpecialInfoBag = CType(obj, SpecialInfoBag)
				Return Created.CompareTo(other.Created)
			Else
				Throw New ArgumentException("object is not a SpecialInfoBag")
			End If
		End Function

		Public Sub New(Created As DateTime, Special As Integer, SpecialText As String, InvoiceId As Integer, ExternalInvoiceId As String)
			Me._Created = Created
			Me._Special = Special
			Me._SpecialText = SpecialText
			Me._InvoiceId = InvoiceId
			Me._ExternalInvoiceId = ExternalInvoiceId
			Me._IsConflict = False
		End Sub

		Public Property Created As DateTime
			Get
				Return _Created
			End Get
			Set(value As DateTime)
				_Created = value
			End Set
		End Property

		Public Property Special As Integer
			Get
				Return _Special
			End Get
			Set(value As Integer)
				_Special = value
			End Set
		End Property

		Public Property IsConflict As Boolean
			Get
				Return _IsConflict
			End Get
			Set(value As Boolean)
				_IsConflict = value
			End Set
		End Property

		Public Property SpecialText As String
			Get
				Return _SpecialText
			End Get
			Set(value As String)
				_SpecialText = value
			End Set
		End Property

		Public Property InvoiceId As Integer
			Get
				Return _InvoiceId
			End Get
			Set(value As Integer)
				_InvoiceId = value
			End Set
		End Property

		Public Property ExternalInvoiceId As String
			Get
				Return _ExternalInvoiceId
			End Get
			Set(value As String)
				_ExternalInvoiceId = value
			End Set
		End Property
	End Class

End Namespace
