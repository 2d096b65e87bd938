' Orders InstitutionObject values by Name for sorting. Both arguments must be InstitutionObject
' instances, or DirectCast throws.
Imports PrireRel.General

Public Class InstitutionComparer
    Implements IComparer


    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim i1 As InstitutionObject = DirectCast(x, InstitutionObject)
        Dim i2 As InstitutionObject = DirectCast(y, InstitutionObject)

        Dim prefix1 As Integer = Integer.MaxValue
        Dim prefix2 As Integer = Integer.MaxValue

        ' Both prefixes hold Integer.MaxValue, so names decide the order. A Nothing name counts as
        ' "", which sorts before any non-empty name.
        If prefix1 = prefix2 Then
            Dim s1 As String = ""
            If i1.Name IsNot Nothing Then s1 = i1.Name
            Dim s2 As String = ""
            If i2.Name IsNot Nothing Then s2 = i2.Name
            Return s1.CompareTo(s2)
        Else
            Return prefix1.CompareTo(prefix2)
        End If
    End Function
End Class
