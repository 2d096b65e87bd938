' Hosts a document store inside a patient control. UpdateControl launches function "M100" with the
' patient object, shows it in this control, and keeps the Guid it returns. uploadFile passes a
' file name to that launched instance through an environment-change notification, so it relies on
' UpdateControl having run first.
Imports PrireRel.CybeTor.Patient.UI
Imports PrireRel.CybeTor.Framework

Public Class ControlPatientRecordDocumentStore
        Implements PrireRel.CybeTor.Patient.UI.IPatientControl

    Public Event ContentChangedEvent As EventHandler Implements PrireRel.CybeTor.Patient.UI.IPatientControl.ContentChangedEvent
    Public Event RequestGlobalRefresh As EventHandler Implements PrireRel.CybeTor.Patient.UI.IPatientControl.RequestGlobalRefresh
    ''' <summary>
    ''' Set by UpdateControl for each non-null patient, and replaced by each later call, so uploads
    ''' go to the latest launch.
    ''' </summary>
    Private docStoreGuid As Guid

    Public Sub DataObjectSynced(ByRef P As PrireRel.CybeTor.Patient.DL.PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.DataObjectSynced
    End Sub

    Public Sub UpdateControl(ByVal P As PrireRel.CybeTor.Patient.DL.PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.UpdateControl
        If P IsNot Nothing Then
            Dim fargs As New FunctionArguments
            fargs.Add("patientObject", P)
            Dim ev As New LaunchFunctionEventAgrs("M100", fargs)
            ev.ViewPort = Me
            docStoreGuid = Framework.Statics.UIPLinker.LaunchUIP(ev)
            Me.DockPadding.Left = -4
            Me.DockPadding.Right = 2
            Me.DockPadding.Top = 15
            Me.DockPadding.Bottom = 0
        Else
            ' A null patient launches nothing and leaves docStoreGuid as it was.
            MsgBox("Patienten blev ikke fundet!")
        End If
    End Sub

    Public Sub UpdateDataObject(ByRef P As PrireRel.CybeTor.Patient.DL.PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.UpdateDataObject
    End Sub

    Public Sub uploadFile(ByVal filename As String)
        Dim fargs As New FunctionArguments
        fargs.Add("filename", filename)
        Framework.Statics.UIPLinker.NotifyEnvironmentChange(docStoreGuid, fargs)
    End Sub

End Class
