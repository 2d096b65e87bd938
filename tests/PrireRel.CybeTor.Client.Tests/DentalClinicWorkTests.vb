Imports PrireRel.CybeTor.Booking.UI
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Modules.Admin.Controls.Clinic
Imports PrireRel.CybeTor.Modules.Economy.Controls
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Patient.UI

''' <summary>
''' Rules of the dental client's patient search and patient window, free-choice invoices, clinic
''' editor and booking window (those that log in against the application-server stand-in).
''' </summary>
<TestFixture>
Public Class DentalClinicWorkTests

    <Test>
    Public Sub CheckingAFoundPatientEnablesTheActionButtons()
        Dim search As New ctrlFindPatients()
        search.Mode = ctrlFindPatients.Modes.Normal
        ' Controls are reached by name through a deep search of the control tree, so if CLV or
        ' ButtonMerge is renamed, Find returns an empty array and the (0) index throws before any
        ' assertion runs.
        Dim list As ListView = CType(search.Controls.Find("CLV", True)(0), ListView)
        Dim merge As Control = search.Controls.Find("ButtonMerge", True)(0)
        ' No login is needed because only an item's text is added, with no patient data behind it;
        ' the merge button's state can depend on nothing but the item's check mark.
        list.Items.Add(New ListViewItem("010180-1233"))

        ' One item is checked and then unchecked, giving the two cases: a checked item must enable
        ' the merge button, and no checked item must disable it again.
        list.Items(0).Checked = True
        Assert.IsTrue(merge.Enabled)
        list.Items(0).Checked = False
        Assert.IsFalse(merge.Enabled)
    End Sub

    <Test>
    Public Sub ADoubleClickOpeningAFoundPatientLeavesItsCheckBox()
        LoginTests.LogInAsAdmin()
        Dim search As New ctrlFindPatients()
        search.SetModeAndDefaultValues(ctrlFindPatients.Modes.Normal)
        Dim list As ListView = CType(search.Controls.Find("CLV", True)(0), ListView)
        ' The search control sits on a shown form, so the list has a window handle and its
        ' selection and check state behave as they do on screen.
        Using window As New Form()
            window.Controls.Add(search)
            window.Show()
            ' Add returns the new item, so it is also selected in the same statement; the
            ' double-click below acts on that selected row.
            list.Items.Add(New ListViewItem("010180-1233")).Selected = True

            ' The list ticks a double-clicked row itself (Windows and Mono) before raising DoubleClick.
            list.Items(0).Checked = True
            ' OnDoubleClick is protected on Control, so it is invoked through reflection to raise
            ' DoubleClick on the list after the tick set above; the assertion then requires the
            ' handler to have cleared that tick.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, New Object() {EventArgs.Empty})

            Assert.IsFalse(list.Items(0).Checked)
        End Using
    End Sub

    <Test>
    Public Sub TheHistoryOfAPatientCreatedInItsWindowListsItsChanges()
        LoginTests.LogInAsAdmin()
        ' Create followed by an Update with a new phone number gives the stored patient a change
        ' made after its creation, which the history tab is expected to list.
        Dim patient As PatientObject = DataManagerFactory.PatientDataManager.Create(New PatientObject With {.Cpr = "0202154236", .FirstName = "Ida", .LastName = "Holm"})
        patient.PrivatePhoneNumber = "11223344"
        patient = DataManagerFactory.PatientDataManager.Update(patient)

        ' The patient window syncs its tabs once a new patient is created, without UpdateControl.
        Using history As New ControlPatientRecordHistory()
            ' DataObjectSynced is called directly with the updated patient and without
            ' UpdateControl first, so the address history list must be filled by this call alone.
            history.DataObjectSynced(patient)
            Assert.IsNotEmpty(CType(history.Controls.Find("ListAddressHistory", True)(0), ListView).Items)
        End Using
    End Sub

    <Test>
    Public Sub ASCORReportWhileANewPatientIsOpenRaisesNoError()
        LoginTests.LogInAsAdmin()
        Main.LORVAFENPatientPluginManager = New PatientPluginManager()
        ' IsRunning is True only while FormPatient is constructed without a patient, and is
        ' cleared again before the call under test; the window stays open until the Using block
        ' ends.
        Main.IsRunning = True
        Using newPatient As New FormPatient()
            Main.IsRunning = False
            ' The SCOR registration carries just a patient id and is made while the new-patient
            ' window is still open; it must complete without throwing.
            Assert.DoesNotThrow(Sub() CType(DataManagerFactory.JournalEntryDataManager, PrireRel.Journal.JournalEntryManager).CreateSCORRegistration(New PrireRel.Journal.JournalSCORRegistrationObject With {.Patientid = 1}))
        End Using
    End Sub

    <Test>
    Public Sub APatientWhoseRiskProfileIsNotListedIsSavedWithIt()
        LoginTests.LogInAsAdmin()
        ' The server seeds no risk profiles, so profile 2 is not in the status tab's list.
        Dim patient As New PatientObject With {.Cpr = "0202154236", .FirstName = "Ida", .LastName = "Holm", .ManualEditingAllowed = True, .RiskProfile = 2}
        Main.IsRunning = True
        ' The Finally block sets IsRunning back to False even if showing or updating the tab
        ' throws, so a failure here does not leave later tests in the running state.
        Try
            Using form As New Form, status As New ControlPatientRecordStatus()
                form.Controls.Add(status)
                form.Show()
                ' UpdateControl fills the status tab from the patient and UpdateDataObject writes
                ' the tab back into the same object; because profile 2 is not in the tab's list,
                ' this round trip must still leave RiskProfile at 2.
                status.UpdateControl(patient)
                status.UpdateDataObject(patient)
            End Using
        Finally
            Main.IsRunning = False
        End Try
        Assert.AreEqual(2, patient.RiskProfile)
    End Sub

    <Test>
    Public Sub APatientWithoutOrtoStatusShownAfterOneWithItIsSavedWithout()
        LoginTests.LogInAsAdmin()
        ' An orto status code (without a term, so no ortoStatus keyword need list it); the server seeds none.
        Dim symbols As Dictionary(Of String, PrireRel.Journal.JournalSymbolObject()) = CType(GetType(PrireRel.Journal.JournalEntryManager).GetField("symbolList", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(DataManagerFactory.JournalEntryDataManager), Dictionary(Of String, PrireRel.Journal.JournalSymbolObject()))
        ' symbolList is a private dictionary read through reflection; Concat and ToArray build a
        ' new, longer array that replaces the one stored under the key, so the extra code with an
        ' empty Term exists only in this client's cache.
        symbols("tmtaa25") = symbols("tmtaa25").Concat({New PrireRel.Journal.JournalSymbolObject With {.ClassId = "TMTDFBA01", .Term = ""}}).ToArray()
        Dim patient As New PatientObject With {.Cpr = "0202154236", .FirstName = "Ida", .LastName = "Holm", .ManualEditingAllowed = True, .IsArchived = False, .PatientId = 2}
        Main.IsRunning = True
        Try
            Using form As New Form, info As New ControlPatientRecordGeneralInfo()
                form.Controls.Add(info)
                form.Show()
                ' The first patient shows an orto status, so the control holds that code; the
                ' second patient has none, and UpdateDataObject must then write Nothing back
                ' instead of keeping the value left over from the first.
                info.UpdateControl(New PatientObject With {.Cpr = "0101154231", .FirstName = "Bo", .LastName = "Holm", .ManualEditingAllowed = True, .IsArchived = False, .OrtoStatus = "TMTDFBA01"})
                info.UpdateControl(patient)
                info.UpdateDataObject(patient)
            End Using
        Finally
            Main.IsRunning = False
        End Try
        Assert.IsNull(patient.OrtoStatus)
    End Sub

    <Test>
    Public Sub APatientSavedTwiceWithoutItsClinicLogsOneDeparture()
        LoginTests.LogInAsAdmin()
        ' Everything FormPatient uses here is set up before the window is built: the plugin
        ' manager, the loaded user configuration, the UIP system, three data managers, and then
        ' the UIP modules.
        Main.LORVAFENPatientPluginManager = New PatientPluginManager()
        ' The record's tabs open their views through the UIP system, as after Main's login.
        Main.LORVAFENUserConfiguration = New Config.UserConfiguration
        Main.LORVAFENUserConfiguration.Load()
        Main.InitUIPSystem()
        DataManagerFactory.ContractInvoiceDataManager = New ContractInvoiceManager()
        DataManagerFactory.ContractDatamanager = New ContractManager()
        DataManagerFactory.HealthcareDataManager = New HealthcareManager()
        UtilityFunctions.InitUIPModules()
        ' The patient starts with preferred clinic 1, so clearing the clinic in the window is a
        ' real change, and saving it should log a departure event.
        Dim patient As PatientObject = DataManagerFactory.PatientDataManager.Create(New PatientObject With {.Cpr = "0202154236", .FirstName = "Ida", .LastName = "Holm", .PatientStatus = 1, .IsArchived = False, .ManualEditingAllowed = True, .Zip1 = 8000, .PreferredDentalClinicid = 1})
        Main.IsRunning = True
        Using window As New FormPatient(patient)
            ' The clinic removed in the window, then Gem pressed twice.
            CType(window.Controls.Find("ControlClinicSelectorPatientClinicReg", True)(0), PrireRel.CybeTor.Controls.ClinicSelector).Clinic = Nothing
            ' Save is private, so it is looked up once through reflection and invoked twice; the
            ' second save has no clinic change left, so it must not add a second departure event.
            Dim save As Reflection.MethodInfo = GetType(FormPatient).GetMethod("Save", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            save.Invoke(window, Nothing)
            save.Invoke(window, Nothing)
        End Using
        Main.IsRunning = False

        ' The filter uses both the patient's entity id and the departure event type, so the
        ' expected count of 1 ignores other patients and any other kinds of event the saves
        ' logged.
        Dim filters As New PrireRel.Data.DataFilterList
        filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("entityId", patient.EntityId))
        filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("type", CInt(PrireRel.General.PatientEventObject.EventType.atDeparture)))
        Assert.AreEqual(1, DataManagerFactory.PatientEventDataManager.GetDataList(filters).Count)
    End Sub

    <Test>
    Public Sub ANewInvoiceIsDatedToday()
        Dim header As New InvoiceHeaderControl()
        header.Invoice = New ContractInvoiceObject()
        ' Setting Invoice to a new ContractInvoiceObject must set BillingDate; only the Date part
        ' is compared, so any time of day passes.
        Assert.AreEqual(Date.Today, header.BillingDate.Date)
    End Sub

    <Test>
    Public Sub AClinicWithAnEmptyZipCodeIsNotSaved()
        ' The client set up against the stand-in server as Main does it, and its data managers.
        LoginTests.LogInAsAdmin()
        PrireRel.CybeTor.Data.DataManagerFactory.ContractDatamanager = New ContractManager()

        Using clinic As New ControlAdminClinicEdit()
            ' SetDataObject(Nothing) starts the editor with no clinic, as for a new one; an id
            ' typed with an empty zip code must make GetDataObject return Nothing instead of a
            ' clinic.
            clinic.SetDataObject(Nothing)
            clinic.Controls.Find("TextBoxId", True)(0).Text = "5"
            clinic.Controls.Find("TextBoxZip", True)(0).Text = ""

            Assert.IsNull(clinic.GetDataObject())
        End Using
    End Sub

    <Test>
    Public Sub SavingAClinicsContractsKeepsItsMinorContract()
        LoginTests.LogInAsAdmin()
        DataManagerFactory.ContractDatamanager = New ContractManager()
        ' A contract is created on the server for this test, and its id becomes the clinic's minor
        ' contract.
        Dim contract As Modules.Contract.Data.ContractObject = DataManagerFactory.ContractDatamanager.Create(New Modules.Contract.Data.ContractObject With {.Description = "Fritvalg"})
        Dim clinic As PrireRel.General.ClinicObject
        Main.IsRunning = True
        Using form As New Form
            form.Controls.Add(New ControlAdminClinicContract)
            form.Show()
            ' The first clinic shown, read again as if it held the contract, then saved as after an edit.
            Dim list As ListBox = form.Controls.Find("ListBoxClinics", True)(0)
            ' The list items are the ClinicObjects themselves, so the selected clinic is changed
            ' in memory only; nothing on the server changes until Save is clicked.
            clinic = list.SelectedItem
            clinic.MinorContractId = contract.ContractId
            Dim save As PrireRel.Controls.Button = form.Controls.Find("ButtonSave", True)(0)
            ' Setting the index to -1 and then back to 0 raises a selection change for the same
            ' clinic, so the control reads the changed object again. Save is switched off during
            ' this and on again before the click, because a disabled button ignores PerformClick.
            save.Enabled = False
            list.SelectedIndex = -1
            list.SelectedIndex = 0
            save.Enabled = True
            save.PerformClick()
        End Using
        Main.IsRunning = False

        ' Read back, and the clinic left without a minor contract again for the other tests.
        Dim stored As PrireRel.General.ClinicObject = New PrireRel.CybeTor.Clinic.DL.ClinicDataManager().GetObjectByID(clinic.ClinicId.ToString())
        ' A new ClinicDataManager reads the stored clinic back. The stored value is saved in kept,
        ' the clinic is reset and updated, and only then is the assertion made, so the reset
        ' happens even when the assertion fails.
        Dim kept As Integer? = stored.MinorContractId
        stored.MinorContractId = Nothing
        DataManagerFactory.ClinicDataManager.Update(stored)
        Assert.AreEqual(contract.ContractId, kept)
    End Sub

    <Test>
    Public Sub AProductWithAnEmptyInsuranceGrantIsNotSaved()
        LoginTests.LogInAsAdmin()
        Using form As New Form, ok As New Timer With {.Interval = 100}
            Dim products As New ControlProduct()
            Dim grid As DataGrid = CommandRoleAdminTests.ShowTab(form, products)
            ' A new product row, marked for saving, with its S. sikr. left empty.
            Dim table As DataTable = CType(grid.DataSource, DataView).Table
            ' The grid is bound to a DataView, so a row added to its underlying table shows in the
            ' grid. Every field except the insurance grant gets a value here.
            Dim product As DataRow = table.NewRow()
            product(ControlProduct.COLUMNS.ProductCode) = 1234
            product(ControlProduct.COLUMNS.ProductVersion) = 1
            product(ControlProduct.COLUMNS.Tekst) = "Tandrensning"
            product(ControlProduct.COLUMNS.Ptandel) = "100"
            table.Rows.Add(product)
            ' OK to "Et felt i kolonnen S. SIKR. er tomt."
            AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Fejl").ToList().ForEach(Sub(f) f.DialogResult = DialogResult.OK)
            ' Every 100 ms the timer sets DialogResult to OK on any open form titled Fejl. This
            ' closes the modal message so that ValidateSelectedRows can return.
            ok.Start()

            ' Validation must reject the new row; the test never saves anything.
            Assert.IsFalse(products.ValidateSelectedRows())
        End Using
    End Sub

    <Test>
    Public Sub TheBlankUserBrugereOpensWithCountsAsUnchanged()
        LoginTests.LogInAsAdmin()
        Using form As New Form
            form.Controls.Add(New PrireRel.CybeTor.ControlAdminDentist())
            ' Only the editor inside the control's panels is checked; Single() also requires that
            ' there is exactly one such editor. HasChanges must be False right after the control
            ' is shown, before anything is typed.
            form.Show()
            ' No "Vil du gemme ændringerne" when the user picks a user straight away.
            Assert.IsFalse(form.Controls(0).Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of PrireRel.CybeTor.Admin.UI.EditableDataObjectControl)()).Single().HasChanges)
        End Using
    End Sub

    <Test>
    Public Sub AfterYesToTheSaveQuestionTheClickedUserIsShownAndSelected()
        LoginTests.LogInAsAdmin()
        Using form As New Form, yes As New Timer With {.Interval = 100}
            Dim users As New PrireRel.CybeTor.ControlAdminDentist()
            form.Controls.Add(users)
            form.Show()
            ' A new user typed, the seed user clicked, and Yes to "Vil du gemme ændringerne til bruger?".
            users.Controls.Find("TextBoxId", True)(0).Text = CStr(New Random().Next(100000, 999999))
            ' Every 100 ms, any open form titled Gem gets DialogResult Yes, which answers the save
            ' question for the new user whose random six-digit id was typed above.
            AddHandler yes.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Gem").ToList().ForEach(Sub(f) f.DialogResult = DialogResult.Yes)
            yes.Start()
            ' FindIndex gives the list position of the seed user, DentistId 1, and SelectItem at
            ' that index stands in for the click. If that user were missing, the index would be
            ' -1.
            users.CLV.SelectItem(users.CLV.Objects.Cast(Of PrireRel.CybeTor.Dentist.DL.DentistObject)().ToList().FindIndex(Function(d) d.DentistId = 1))

            ' Slet deletes the selected rows.
            Assert.AreEqual(1, CType(users.CLV.SelectedDataObject, PrireRel.CybeTor.Dentist.DL.DentistObject).DentistId)
        End Using
    End Sub

    <Test>
    Public Sub ASeededBookingTypeIsSavedWithItsCategory()
        LoginTests.LogInAsAdmin()
        Using form As New Form
            Dim edit As New PrireRel.CybeTor.Admin.UI.BookingType.BookingTypeAdminEditControl()
            form.Controls.Add(edit)
            form.Show()
            ' Konsultation, one of the child-health activity types the server seeds, with category 0.
            Dim konsultation As PrireRel.Data.DataObject = DataManagerFactory.BookingTypeDataManager.GetObjectByID("600000002")
            ' The seeded Konsultation type is fetched by its id and handed to the editor; the
            ' object the editor returns must still carry category 0.
            edit.SetDataObject(konsultation)

            Assert.AreEqual(0, CType(edit.GetDataObject(), PrireRel.General.BookingTypeObject).BookingCategory)
        End Using
    End Sub

    <Test>
    Public Sub ANewBookingTakesTheDurationOfASeededType()
        LoginTests.LogInAsAdmin()
        Dim m212 As New ManageBookingUIP()
        ' startFunction with empty arguments opens the booking window for a new booking, and its
        ' MainControl holds the fields found below.
        m212.startFunction(New FunctionArguments())

        ' Konsultation, one of the child-health activity types the server seeds.
        CType(m212.MainControl.Controls.Find("ComboBoxBookingType", True)(0), ComboBox).SelectedValue = "600000002"

        ' Setting SelectedValue to the type id stands in for the user picking that type; the
        ' duration box must then show the seeded type's duration, 60.
        Assert.AreEqual("60", m212.MainControl.Controls.Find("TextBoxDuration", True)(0).Text)
    End Sub

End Class
