' Criteria object for healthcare searches, tagged "healthcareCriteria", with a whenDate item key
' that HealthcareDateFilter fills.
Imports PrireRel.CybeTor.Modules.Healthcare.Data

Public Class HealthcareCriteria
    Inherits HealthcareObject

    Public Const XMLTAG_ENTITY_CRITERIA As String = "healthcareCriteria"

    Public Const ITEM_WHEN_DATE As String = "whenDate"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function EntityTag() As String
        Return XMLTAG_ENTITY_CRITERIA
    End Function

End Class
