Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Patient.UI

''' <summary>
''' The patient search (M41) is opened with the patient's whole name, as the booking window shows
''' it; the search fields take it as first and last name.
''' </summary>
<TestFixture>
Public Class PatientSearchTests

    <Test>
    Public Sub WholeNameFillsFirstAndLastName()
        ' 024 holds an empty class of the same name, so the search is taken from the client's assembly.
        Dim uip As BaseUIP = CType(Activator.CreateInstance(GetType(ctrlFindPatients).Assembly.GetType("PrireRel.CybeTor.Patient.UI.FindPatientsUIP")), BaseUIP)
        Dim args As New FunctionArguments()
        args.Add("patientName", "Anna Hansen")
        args.Add("patientCpr", "1503154028")
        uip.startFunction(args)

        Dim ctrl As Control = uip.MainControl
        Assert.AreEqual("Anna", ctrl.Controls.Find("TextPatientName", True)(0).Text)
        Assert.AreEqual("Hansen", ctrl.Controls.Find("TextPatientLastName", True)(0).Text)
        Assert.AreEqual("1503154028", ctrl.Controls.Find("TextPatientCPR", True)(0).Text)
    End Sub

    <Test>
    Public Sub AnActivationOfTheEmptyListOpensNoPatient()
        Dim uip As BaseUIP = CType(Activator.CreateInstance(GetType(ctrlFindPatients).Assembly.GetType("PrireRel.CybeTor.Patient.UI.FindPatientsUIP")), BaseUIP)
        uip.startFunction(New FunctionArguments())
        Dim list As PrireRel.Controls.ListView = CType(uip.MainControl.Controls.Find("CLV", True)(0), PrireRel.Controls.ListView)
        Dim openForms As Integer = Application.OpenForms.Count

        ' Mono activates the list on a double-click where there is no row, as in the empty list.
        GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, New Object() {EventArgs.Empty})

        Assert.That(Application.OpenForms.Count, [Is].EqualTo(openForms))
    End Sub

    <Test>
    Public Sub OKTakesTheSelectedPatientAsTheBookingWindowAsksForOne()
        LoginTests.LogInAsAdmin()
        Dim uip As BaseUIP = CType(Activator.CreateInstance(GetType(ctrlFindPatients).Assembly.GetType("PrireRel.CybeTor.Patient.UI.FindPatientsUIP")), BaseUIP)
        Dim args As New FunctionArguments()
        args.Add("selectMode", "SelectSingleAndClose")
        uip.IsCallbackRequired = True
        Main.IsRunning = True
        uip.startFunction(args)
        Main.IsRunning = False
        Dim taken As Object = Nothing
        AddHandler uip.FunctionCompleted, Sub(sender, e) taken = e.ReturnValues("patientObject")

        ' Shown in the tool dialog the booking window opens it in, with its OK button.
        Dim wrapper As New ContextWrappers.ToolContext.ToolContextWrapper()
        wrapper.WrapUIP(uip)
        Dim patient As New Patient.DL.PatientObject With {.Cpr = "0202902345", .FirstName = "Bent", .LastName = "Hansen"}
        Using window As Form = wrapper.WrapperWindow
            window.Show()
            Dim list As PrireRel.Controls.ListView = CType(uip.MainControl.Controls.Find("CLV", True)(0), PrireRel.Controls.ListView)
            list.Items.Add(New ListViewItem("010180-1233") With {.Tag = New Patient.DL.PatientObject With {.Cpr = "0101801233"}})
            list.Items.Add(New ListViewItem("020290-2345") With {.Tag = patient}).Selected = True
            window.AcceptButton.PerformClick()
        End Using

        Assert.AreSame(patient, taken)
    End Sub

    <Test>
    Public Sub AMergeWhoseLookupFailsAfterARowGivesNoData()
        LoginTests.LogInAsAdmin()
        ' Konsultation on the seed chair, then one on a chair that is no longer stored.
        Dim booked As New Booking.DL.BookingObject With {.StartTime = Date.Today.AddHours(9), .EndTime = Date.Today.AddHours(10), .PrimaryDentistId = 1, .BookingTypeId = 600000002, .ChairIds = New List(Of Integer) From {1}}
        Dim onARemovedChair As New Booking.DL.BookingObject With {.StartTime = Date.Today.AddHours(9), .EndTime = Date.Today.AddHours(10), .PrimaryDentistId = 1, .BookingTypeId = 600000002, .ChairIds = New List(Of Integer) From {999}}
        Using ok As New Timer With {.Interval = 100}
            ' OK to "Der opstod en fejl under indsamling af flette data."
            AddHandler ok.Tick, Sub() Application.OpenForms.OfType(Of FormError)().ToList().ForEach(Sub(f) f.Close())
            ok.Start()
            Assert.IsNull(New MailMerger(";", vbCrLf).GetAllMergeData({booked, onARemovedChair}, ";", vbCrLf, True))
        End Using
    End Sub

    <Test>
    Public Sub TheFrontWindowsBirthDateIntervalIsReadDayFirst()
        ' FormFront checks its Fra and Til birth dates so before it searches.
        Assert.IsTrue(Validator.IsDateBeforeOrEqual("01-02-2010", "25-12-2010"))
        Assert.IsTrue(Validator.IsDateBeforeOrEqual("02-01-2010", "01-02-2010"))
    End Sub

End Class
