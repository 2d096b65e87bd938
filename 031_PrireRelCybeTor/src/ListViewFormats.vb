' Two list-view formats fill a CleverListViewItem from the clinic object held in its Tag. The
' first matches columns by header text and passes display strings together with raw values. The
' second ignores the headers and fills seven text values in a fixed order.
Imports PrireRel.Utils
Imports PrireRel.General
Imports PrireRel.Controls

Public Class ClinicAdminViewFormat : Inherits ListViewFormat

    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        Dim Clinic As Clinic.DL.ClinicObject = CType(CLVI.Tag, Clinic.DL.ClinicObject)
        Dim item As New ArrayList
        Dim data As New ArrayList
        ' Values are appended in the view's column order, and headers other than "Id" or "Navn"
        ' add nothing, so the lists can be shorter than the column count.
        For Each col As ColumnHeader In Me.ColumnHeaders
            If col.Text.Equals("Id") Then
                item.Add(Clinic.ClinicId.ToString())
                data.Add(Clinic.ClinicId)
            ElseIf col.Text.Equals("Navn") Then
                item.Add(Clinic.Name)
                data.Add(Clinic.Name)
            End If
        Next
        CLVI.Populate(item, data)
    End Sub

End Class

Public Class ExternalVendorViewFormat : Inherits ListViewFormat

    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        Dim clinic As ClinicObject = CType(CLVI.Tag, Clinic.DL.ClinicObject)

        Dim id As String = clinic.ExternalVendorId
        Dim name As String = clinic.Name
        Dim address As String = clinic.StreetAddress
        Dim zip As String = clinic.Zip.ToString()
        Dim city As String = clinic.City
        Dim contractorId As String = clinic.ContractorId
        Dim vatId As String = clinic.VatId

        Dim columnItems As New ArrayList
        ' Order must match the view's columns: id, name, address, zip, city, contractor, VAT.
        columnItems.Add(id)
        columnItems.Add(name)
        columnItems.Add(address)
        columnItems.Add(zip)
        columnItems.Add(city)
        columnItems.Add(contractorId)
        columnItems.Add(vatId)

        CLVI.Populate(columnItems)
    End Sub

End Class
