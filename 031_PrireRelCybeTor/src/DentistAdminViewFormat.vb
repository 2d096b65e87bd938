''' <summary>
''' Fills a list row from the DentistObject held in the item's Tag, matching headers by exact text.
''' An "Id" header gets the dentist id and a "Navn" header gets the name, each as display text plus
''' raw value. Any other header adds nothing, so both lists follow only the matched headers' order.
''' </summary>
Public Class DentistAdminViewFormat
    Inherits PrireRel.Controls.ListViewFormat

    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        Dim di As PrireRel.CybeTor.Dentist.DL.DentistObject = CType(CLVI.Tag, PrireRel.CybeTor.Dentist.DL.DentistObject)

        Dim column_items As New ArrayList
        Dim column_obj As New ArrayList
        For Each ch As ColumnHeader In Me.ColumnHeaders
            If (ch.Text.Equals("Id")) Then
                column_items.Add(di.DentistId.ToString)
                column_obj.Add(di.DentistId)
            End If
            If (ch.Text.Equals("Navn")) Then
                column_items.Add(di.Name)
                column_obj.Add(di.Name)
            End If
        Next
        CLVI.Populate(column_items, column_obj)
    End Sub
End Class
