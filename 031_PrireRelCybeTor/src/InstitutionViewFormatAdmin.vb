' Fills a list row with an institution's id, name, short name and sort order, in that column
' order.
Imports PrireRel.General

Public Class InstitutionViewFormatAdmin
    Inherits PrireRel.Controls.ListViewFormat

    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)

        ' The row's Tag must hold an InstitutionObject, or the cast throws.
        Dim InstitutionObj As InstitutionObject = DirectCast(DirectCast(CLVI, ListViewItem).Tag, InstitutionObject)

        Dim columnValues As New ArrayList

        columnValues.Add(InstitutionObj.InstitutionId.ToString)
        columnValues.Add(InstitutionObj.Name)
        columnValues.Add(InstitutionObj.ShortName)

        Dim strSortOrder As String = InstitutionObj.SortOrder

        columnValues.Add(strSortOrder)
        CLVI.Populate(columnValues)
    End Sub
End Class
