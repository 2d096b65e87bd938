Imports PrireRel.General

Public Class InstitutionViewFormatAdmin
    Inherits PrireRel.Controls.ListViewFormat

    ''' <summary>
    ''' Fills columns in the order id, name, short name, sort order. The Tag must be an
    ''' InstitutionObject, or the cast throws.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)

        Dim InstitutionObj As InstitutionObject = DirectCast(DirectCast(CLVI, ListViewItem).Tag, InstitutionObject)

        Dim Temp As New ArrayList

        Temp.Add(InstitutionObj.InstitutionId.ToString)
        Temp.Add(InstitutionObj.Name)
        Temp.Add(InstitutionObj.ShortName)

        Dim strSortOrder As String = InstitutionObj.SortOrder

        Temp.Add(strSortOrder)
        CLVI.Populate(Temp)
    End Sub
End Class
