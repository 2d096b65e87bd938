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

End Class
