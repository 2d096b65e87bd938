' Filters contract invoice searches. The criteria object reuses every invoice item key and adds an
' interval start and end. Each filter writes its values into a criteria object through
' SetCriteriaValues and can also test a loaded invoice with IsIncluded.
Namespace Modules.Economy.Data

	Public Class ContractInvoiceCriteria
		Inherits ContractInvoiceObject

		Public Const XMLTAG_ENTITY_CRITERIA As String = "contractInvoiceCriteria"

		Public Const ITEM_INTERVAL_START As String = "intervalStart"
		Public Const ITEM_INTERVAL_END As String = "intervalEnd"

		Public Overrides Function EntityTag() As String
			Return XMLTAG_ENTITY_CRITERIA
		End Function
	End Class


	Public Class ContractInvoiceDummyFilter
		Inherits PrireRel.Data.Filters.DataFilter

		Public Overrides Sub SetCriteriaValues(ByRef Criteria As PrireRel.Data.DataObject)
			Dim filt As ContractInvoiceCriteria = Criteria
			filt.SetItem("Placeholdervalue", "")
		End Sub

		Public Overrides Function IsIncluded(DataObj As PrireRel.Data.DataObject) As Boolean
			Return True
		End Function
	End Class

	Public Class ContractInvoiceIntervalFilter
		Inherits PrireRel.Data.Filters.DataFilter

		Public _StartDate As DateTime
		Public _EndDate As DateTime

		Public Sub New()
		End Sub

		''' <summary>
		''' Criteria must actually be a ContractInvoiceCriteria, since the assignment converts it to
		''' that type.
		''' </summary>
		Public Overrides Sub SetCriteriaValues(ByRef Criteria As PrireRel.Data.DataObject)
			Dim c As ContractInvoiceCriteria = Criteria
			c.SetItem(ContractInvoiceCriteria.ITEM_INTERVAL_START, _StartDate)
			c.SetItem(ContractInvoiceCriteria.ITEM_INTERVAL_END, _EndDate)
		End Sub

		''' <summary>
		''' Widens the interval to whole days by rebuilding each date as text, with the start at
		''' 00:00:00 and the end at 23:59:59. Bounds on day 3 and day 5, at any time of day,
		''' therefore cover everything from the start of day 3 to the last second of day 5.
		''' </summary>
		Public Sub New(StartDate As DateTime, EndDate As DateTime)
			StartDate = DateTime.Parse((StartDate.Year & "-" & StartDate.Month & "-" & StartDate.Day & "T00:00:00"))
			EndDate = DateTime.Parse((EndDate.Year & "-" & EndDate.Month & "-" & EndDate.Day & "T23:59:59"))
			_StartDate = StartDate
			_EndDate = EndDate
		End Sub

		Public Overrides Function IsIncluded(DataObj As PrireRel.Data.DataObject) As Boolean
			' Both bounds are inclusive, and only BillingDate is tested, not the report, treatment
			' or payment dates.
			Dim invoice As ContractInvoiceObject = DataObj
			Dim d = invoice.BillingDate
			If d >= _StartDate And d <= _EndDate Then
				Return True
			End If
			Return False
		End Function
	End Class

End Namespace
