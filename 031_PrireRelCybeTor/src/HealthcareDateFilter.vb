' A data filter holding a date, which it writes into a HealthcareCriteria under the whenDate item
' when criteria values are set.
Imports PrireRel.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Data

Public Class HealthcareDateFilter
    Inherits Filters.DataFilter

    Public _WhenDate As String

    Public Sub New()
    End Sub

    Public Overrides Sub SetCriteriaValues(ByRef Criteria As DataObject)
        ' DirectCast throws InvalidCastException unless Criteria is a HealthcareCriteria.
        DirectCast(Criteria, HealthcareCriteria).SetItem(HealthcareCriteria.ITEM_WHEN_DATE, _WhenDate)
    End Sub

    Public Sub New(ByVal WhenDate As Date)
        ' The Date becomes text through Visual Basic's implicit conversion, so its format follows
        ' the current culture.
        _WhenDate = WhenDate
    End Sub

    Public Overrides Function IsIncluded(ByVal DataObj As DataObject) As Boolean
        Dim O As HealthcareObject = DirectCast(DataObj, HealthcareObject)
        Return False
    End Function
End Class
