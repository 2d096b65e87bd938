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

End Class
