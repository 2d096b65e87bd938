''' <summary>
''' A criteria object whose GetNewInstance makes another InstitutionCriteria.
''' </summary>
Public Class InstitutionCriteria
    Inherits PrireRel.CybeTor.Institution.DL.InstitutionObject

    Public Overrides Function GetNewInstance() As PrireRel.Data.DataObject
        Return New InstitutionCriteria()
    End Function
End Class
