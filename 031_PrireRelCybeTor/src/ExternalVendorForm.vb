''' <summary>
''' Lets the user pick an external vendor and save it as a clinic. On load, vendors from the
''' DefaultExternalVendorList provider become clinic objects of the external vendor type, numbered
''' 1, 2, 3 by list position, and fill the list view. Saving takes the first selected clinic and
''' gives it the highest id from 1000 to 9999 that the clinic list holds no item for. It then looks
''' up clinics with the same external vendor id: if any exist and the user agrees, the first is
''' overwritten under its id, otherwise a new clinic is created. Any error, including no selection,
''' shows a message.
''' </summary>
Public Class ExternalVendorForm : Inherits PrireRel.CybeTor.Controls.FormSuper

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        
    End Sub

    Private Sub ListViewExternals_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewExternals.SelectedIndexChanged

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Dim ExternalVendorProvider As New PrireRel.CybeTor.IExternalVendor.ExternalVendorProvider(Application.StartupPath, "DefaultExternalVendorList")
        Dim ExternalVendorList As ArrayList = ExternalVendorProvider.GetExternalVendors
        Dim ExternalClinicList As New ArrayList
        Dim newClinic As CybeTor.Clinic.DL.ClinicObject

        'New code to handle external vendors
        Dim i As Integer = 1
        For Each vendor As CybeTor.IExternalVendor.ExternalVendor In ExternalVendorList
            newClinic = New CybeTor.Clinic.DL.ClinicObject
            newClinic.ExternalVendorId = vendor.ID
            newClinic.Name = vendor.Name
            newClinic.StreetAddress = vendor.Address
            newClinic.Zip = vendor.Zip
            newClinic.City = vendor.City
            newClinic.ContractorId = vendor.ContractorId
            newClinic.VatId = vendor.CVR
            newClinic.ClinicId = i
            newClinic.Type = PrireRel.General.ClinicType.externalVendor
            newClinic.CountyCode = vendor.CountyCode
            ExternalClinicList.Add(newClinic)
            i += 1
        Next

        ListViewExternals.Populate(ExternalClinicList, New ExternalVendorViewFormat)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Close (cancel)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim NewClinic As CybeTor.Clinic.DL.ClinicObject
            Dim Clinic As CybeTor.Clinic.DL.ClinicObject = CType(ListViewExternals.SelectedItems(0).Tag, CybeTor.Clinic.DL.ClinicObject)
            Dim Clinics As PrireRel.Data.DataList

            ' Find an non existing clinicId (e.g. last_clinic_id+x)
            Clinics = Data.DataManagerFactory.ClinicDataManager.GetDataList()
            For cid As Integer = 1000 To 9999
                NewClinic = CType(Clinics.Item(cid), CybeTor.Clinic.DL.ClinicObject)
                If NewClinic Is Nothing Then
                    Clinic.ClinicId = cid
                End If
            Next

            Clinics = Data.DataManagerFactory.ClinicDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("externalVendorId", Clinic.ExternalVendorId))

            If (Clinics.Count > 0) Then
                'Clinic already contained in clinic table. Ask to overwrite it with 'anew' clinic
                If MsgBox("Der er allerede en klinik i CybeTor med samme kreditornummer (" & Clinic.ExternalVendorId & "). Ønsker du at overskrive den eksisterende med den nye?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    NewClinic = Clinics.First
                    Clinic.ClinicId = NewClinic.ClinicId
                    Clinic = Data.DataManagerFactory.ClinicDataManager.Update(Clinic)
                End If
            Else
                ' The external vendor is not contained in the clinic table. Create it!
                Clinic = Data.DataManagerFactory.ClinicDataManager.Create(Clinic)
            End If


        Catch ex As Exception
            MsgBox("Klinikken kunne ikke tilføjes: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


End Class
