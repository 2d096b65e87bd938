' Fills a list view row from the HealthcareObject kept in the row's Tag, showing its healthcareId
' and description items as text.
Imports PrireRel.CybeTor.Modules.Healthcare.Data

Public Class HealthcareEditViewFormat
    Inherits PrireRel.Controls.ListViewFormat

    Public Sub New()
        MyBase.new()
    End Sub

    Public Overloads Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        Dim O As HealthcareObject
        ' Tag is assigned without a cast, so it must hold a HealthcareObject or this line fails at
        ' run time.
        O = CLVI.Tag

        Dim HealthcareId As String
        Dim Description As String

        HealthcareId = O.GetItemString("healthcareId")
        Description = O.GetItemString("description")

        Dim S As New ArrayList
        ' Add order sets column order: id first, then description.
        S.Add(HealthcareId)
        S.Add(Description)

        CLVI.Populate(S)

    End Sub
End Class
