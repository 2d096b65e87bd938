' Lets a user preview and then add an administrative note to the department journal of each
' patient event passed in. The constructor loads the default clinic and fills the text box with
' one line per event from ResolveNote. The add button walks the same events: for each patient it
' gets a continuation manager, and SelectJournal finds or creates an open department journal item
' using IsOpenDepartmentJournalExist. It then writes a child note item between Edit and Commit. A
' failure for one patient is logged, any open edit is cancelled, a message is shown, and the loop
' goes on with the next event.
Imports PrireRel.General
Imports PrireRel.CybeTor.Journal.BM
Imports PrireRel.Interfaces

Public Class FormJournalAdmNote

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Dim patientEventObjects As List(Of PatientEventObject)
    Dim noteType As EnumNoteType
    Enum EnumNoteType
        EventArchiving = 1
        ''' <summary>
        ''' Gets the value 2 implicitly, because EventArchiving is 1.
        ''' </summary>
        EventStatusChange
    End Enum
    Dim clinic As Clinic.DL.ClinicObject

    Public Sub New(alPatientEvents As List(Of PatientEventObject), noteType As EnumNoteType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        patientEventObjects = alPatientEvents
        Me.noteType = noteType

        ' The clinic may come back as Nothing, which is checked below. Disabling the button then
        ' matters because the click handler reads clinic.DepartmentJournal.
        clinic = Data.DataManagerFactory.ClinicDataManager.GetObjectByID(Configuration.Statics.TMCGeneralConfig.DefaultClinicId.Value.ToString())

        For Each pe In patientEventObjects
            ' Uses the same ResolveNote text that the click handler saves, for example
            ' "CPR:<tab>Afviklet hændelsen 'X'." for an archived event. Edits made in the text box
            ' are not what gets saved.
            TextBoxAdmJournalNote.Text &= pe.PatientCpr & ":" & vbTab & ResolveNote(pe, noteType) & vbCrLf
        Next

        If clinic Is Nothing Then
            MessageBox.Show("Du har ikke valgt en standard klinik, og kan derfor ikke tilføje journalnotater(ne).")
            ButtonAddAdmJournalNote.Enabled = False
        End If
    End Sub

    Private Sub ButtonAddAdmJournalNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddAdmJournalNote.Click
        For Each pe In patientEventObjects
            Dim cbm As ContinuationBusinessManager = Nothing
            Try
                cbm = Journal.BM.BusinessManagers.continuationBusinessManager(Data.DataManagerFactory.PatientDataManager.GetObjectByID(pe.EntityId.ToString()))
                ' SelectJournal may run its own Edit and Commit to create the journal before the
                ' Edit below. If it returns Nothing, this patient is skipped without a message.
                Dim objToUseForNote As Journal.BM.Model.DiagnoseItem = SelectJournal(clinic.DepartmentJournal, cbm)
                If objToUseForNote IsNot Nothing Then
                    cbm.Edit()
                    ' Creates the note as a child of the department journal item. Its status and
                    ' text are set before Commit.
                    With cbm.createDiagnoseItem("TMTAR03", New Journal.BM.Model.LocationReference(313), objToUseForNote)
                        .Status.SKScode = "TMTABA05"
                        .Status.Note = ResolveNote(pe, noteType)
                    End With
                    cbm.Commit()
                End If
            Catch ex As Exception
                log.Error("Unable to add journal note for patient event " & pe.EntityId.ToString(), ex)
                ' cbm is still Nothing if getting the manager threw, and Cancel is only valid
                ' while an edit is open.
                If cbm IsNot Nothing AndAlso cbm.InEditMode Then
                    cbm.Cancel()
                End If
                MsgBox("Journalnotatet blev ikke tilføjet for " & pe.PatientCpr & ".")
            End Try
        Next
    End Sub

    Private Function ResolveNote(pe As PatientEventObject, noteType As EnumNoteType) As String
        ' Fetched on every call, although only the status-change case reads it.
        Dim pet As Keyword = Data.DataManagerFactory.KeywordDataManager.GetKeyword("patientEventType")
        Select Case noteType
            Case EnumNoteType.EventArchiving
                If pe.Archived Then
                    Return "Afviklet hændelsen '" & pe.CurrentStateText & "'."
                Else
                    Return "Genindsat hændelsen '" & pe.CurrentStateText & "'."
                End If
            Case EnumNoteType.EventStatusChange
                ' Turns the numeric event type into display text through the keyword list.
                Return "Opdateret '" & pet.GetItemText(pe.Type.ToString) & "'-hændelsen til status '" & pe.CurrentStateText & "'."
            Case Else
                Return "Uspecificeret opdatering af hændelsen '" & pe.CurrentStateText & "'."
        End Select
    End Function

    Private Function SelectJournal(ByVal SKSKode As String, ByVal CBM As Journal.BM.ContinuationBusinessManager) As Journal.BM.Model.DiagnoseItem
        Try
            'Get the specialty to find the department and create
            'a continuation for that department

            If Not IsOpenDepartmentJournalExist(SKSKode, CBM) Then
                CBM.Edit()
                'Hvis afdelingsjournalen ikke findes endnu, opretter vi den fra bunden 
                Dim newDiag As Journal.BM.Model.DiagnoseItem = CBM.createDiagnoseItem(SKSKode, New Journal.BM.Model.LocationReference(313))
                newDiag.Status.SKScode = "TMTABA01"
                CBM.Commit()
                Return newDiag
            Else
                'Hvis afdelingsjournalen findes fortsætter vi i den 
                For Each diag As Journal.BM.Model.DiagnoseItem In CBM.Diagnoses
                    ' Uses the same match as IsOpenDepartmentJournalExist: the department code
                    ' with the open status TMTABA01.
                    If diag.SKSCode = SKSKode AndAlso diag.Status.SKScode = "TMTABA01" Then
                        Return diag
                    End If
                Next
                Return Nothing
            End If
        Catch ex As Exception
            log.Fatal("Unable to create journal with SKSCode " & SKSKode, ex)
            ' Cancels only an edit started in this method. Returning Nothing makes the caller skip
            ' the note.
            If CBM.InEditMode Then
                CBM.Cancel()
            End If
            MsgBox("Journalen blev ikke oprettet....")
            Return Nothing
        End Try
    End Function

    Private Function IsOpenDepartmentJournalExist(ByVal SKSCode As String, ByVal CBM As Journal.BM.ContinuationBusinessManager) As Boolean
        ' Reloads the manager's data before scanning, so a journal created for an earlier event is
        ' found.
        CBM.refresh(False)
        For Each diag As Journal.BM.Model.DiagnoseItem In CBM.Diagnoses
            If diag.SKSCode = SKSCode AndAlso diag.Status.SKScode = "TMTABA01" Then
                'Afdelingsjournal er oprettet
                Return True
            End If
        Next
        Return False
    End Function

End Class
