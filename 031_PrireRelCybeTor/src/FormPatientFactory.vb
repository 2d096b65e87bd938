''' <summary>
''' Implements the framework's patient-form factory by wrapping the given patient object in a new
''' FormPatient.
''' </summary>
Public Class FormPatientFactory
    Implements Framework.IFormPatientFactory

    Public Function GetNewInstance(patientObject As Patient.DL.PatientObject) As Framework.IFormPatient Implements Framework.IFormPatientFactory.GetNewInstance
        Return New FormPatient(patientObject)
    End Function

End Class
