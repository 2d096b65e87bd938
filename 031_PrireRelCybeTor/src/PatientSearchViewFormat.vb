' Fills a patient row of the search result list with values chosen by the text of each column
' header.
Imports Microsoft.VisualBasic
Imports System.Collections
Imports PrireRel.Controls

Public Class PatientSearchViewFormat
    Inherits PrireRel.Controls.ListViewFormat

    Public Sub New()

        MyBase.New()

    End Sub

    Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)

        Dim Patient As Patient.DL.PatientObject

        Dim Items As New ArrayList
        Dim Header As System.Windows.Forms.ColumnHeader

        Patient = CType(CLVI.Tag, Patient.DL.PatientObject)

        ' Iterate through ColumnHeaders
        For Each Header In ColumnHeaders
            ' Headers are matched case-insensitively on their text; an unrecognised header adds
            ' nothing to Items, so Items then has fewer entries than there are columns.
            Select Case Header.Text.ToLower
                Case "cpr"
                    Items.Add(Main.LORVAFENTools.MassageCPRString((Patient.Cpr)))
                Case "fornavn"
                    Items.Add(Patient.Firstname)
                Case "efternavn"
                    Items.Add(Patient.Lastname)
            End Select
        Next

        ' Populate CleverListViewItem
        CLVI.Populate(Items)

    End Sub

End Class
