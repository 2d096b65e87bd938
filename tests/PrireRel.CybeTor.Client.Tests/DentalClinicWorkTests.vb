Imports PrireRel.CybeTor.Booking.UI
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Modules.Admin.Controls.Clinic
Imports PrireRel.CybeTor.Modules.Economy.Controls
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.CybeTor.Patient.UI

''' <summary>
''' Rules of the dental client's patient search, free-choice invoices, clinic editor and booking
''' window (the last two against the application-server stand-in).
''' </summary>
<TestFixture>
Public Class DentalClinicWorkTests

    <Test>
    Public Sub CheckingAFoundPatientEnablesTheActionButtons()
        Dim search As New ctrlFindPatients()
        search.Mode = ctrlFindPatients.Modes.Normal
        Dim list As ListView = CType(search.Controls.Find("CLV", True)(0), ListView)
        Dim merge As Control = search.Controls.Find("ButtonMerge", True)(0)
        list.Items.Add(New ListViewItem("010180-1233"))

        list.Items(0).Checked = True
        Assert.IsTrue(merge.Enabled)
        list.Items(0).Checked = False
        Assert.IsFalse(merge.Enabled)
    End Sub

    <Test>
    Public Sub ANewInvoiceIsDatedToday()
        Dim header As New InvoiceHeaderControl()
        header.Invoice = New ContractInvoiceObject()
        Assert.AreEqual(Date.Today, header.BillingDate.Date)
    End Sub

    <Test>
    Public Sub AClinicWithAnEmptyZipCodeIsNotSaved()
        ' The client set up against the stand-in server as Main does it, and its data managers.
        Call New LoginTests().SetUpClient()
        PrireRel.Framework.Statics.TMCUser.Login("admin", "admin")
        PrireRel.CybeTor.Framework.UtilityFunctions.SetupDataManagerFactory(True)
        PrireRel.CybeTor.Data.DataManagerFactory.ContractDatamanager = New ContractManager()

        Using clinic As New ControlAdminClinicEdit()
            clinic.SetDataObject(Nothing)
            clinic.Controls.Find("TextBoxId", True)(0).Text = "5"
            clinic.Controls.Find("TextBoxZip", True)(0).Text = ""

            Assert.IsNull(clinic.GetDataObject())
        End Using
    End Sub

    <Test>
    Public Sub ANewBookingTakesTheDurationOfASeededType()
        Call New LoginTests().SetUpClient()
        PrireRel.Framework.Statics.TMCUser.Login("admin", "admin")
        PrireRel.CybeTor.Framework.UtilityFunctions.SetupDataManagerFactory(True)
        Dim m212 As New ManageBookingUIP()
        m212.startFunction(New FunctionArguments())

        ' Konsultation, one of the child-health activity types the server seeds.
        CType(m212.MainControl.Controls.Find("ComboBoxBookingType", True)(0), ComboBox).SelectedValue = "600000002"

        Assert.AreEqual("60", m212.MainControl.Controls.Find("TextBoxDuration", True)(0).Text)
    End Sub

End Class
