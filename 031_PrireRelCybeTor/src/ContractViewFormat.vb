''' <summary>
''' Blanks each list item's text and fills in no column values.
''' </summary>
Public Class ContractViewFormat
    Inherits PrireRel.Controls.ListViewFormat

    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)

        CLVI.Text = ""
    End Sub
End Class
