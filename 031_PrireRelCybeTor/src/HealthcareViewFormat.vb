' Fills a list view row from the HealthcareObject in the row's Tag with healthcare id, group id,
' special and description, in that column order.
Imports PrireRel.Controls

Public Class HealthcareViewFormat
	Inherits ListViewFormat

	Public Sub New()
		MyBase.New()
	End Sub

	Public Overloads Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
        Dim O As PrireRel.CybeTor.Modules.Healthcare.Data.HealthcareObject
		' DirectCast throws InvalidCastException if the Tag holds any other type.
		O = DirectCast(CLVI.Tag, PrireRel.CybeTor.Modules.Healthcare.Data.HealthcareObject)

		Dim HealthcareId As Integer
		Dim HealthcareGroupId As String
		Dim SpecialValue As String
		Dim Description As String

		HealthcareId = O.HealthcareId
		HealthcareGroupId = O.GroupId.ToString
        SpecialValue = O.Special.ToString
        Description = O.Description


        Dim S As New ArrayList
		S.Add(HealthcareId)
		S.Add(HealthcareGroupId)
		S.Add(SpecialValue)
		S.Add(Description)

		CLVI.Populate(S)

	End Sub
End Class
