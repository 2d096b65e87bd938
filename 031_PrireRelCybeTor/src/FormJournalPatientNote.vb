' Adds one typed note to the journal of every patient passed in, under the department journal code
' of the configured default clinic. For each patient, SelectJournal finds or creates a journal
' item with that code and status "TMTABA01". AddPatientJournalNote then creates a note item
' against that journal and commits, one patient at a time. A failing patient is logged, its edit
' is cancelled and it is counted, while the loop goes on. A phrase picker can insert returned text
' into the note at the caret.
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Journal.BM.Model
Imports PrireRel.CybeTor.Journal.BM
Imports log4net

Public Class FormJournalPatientNote

    Private ReadOnly log As ILog = LogManager.GetLogger( _
            System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Set once in the constructor; each element is read as an Integer patient ID when saving.
    ''' </summary>
    Private alPatientID As ArrayList

    Public Sub New(ByVal arrPatientID As ArrayList)
        MyBase.New()

        InitializeComponent()

        alPatientID = arrPatientID

        LabelCount.Text = arrPatientID.Count.ToString

        ' With no patients, the message shows before the form appears, and closing waits for Load
        ' so the form shuts as soon as it is shown.
        If arrPatientID.Count = 0 Then
            MessageBox.Show("Du skal vælge mindst én patient fot at kunne tilføje et notat.")
            AddHandler Me.Load, Sub(s As Object, ev As EventArgs) Me.Close()
        End If

    End Sub

    Private Sub ButtonDiscardAdmJournalNote_Click(ByVal sender As Object, _
                                    ByVal e As EventArgs) _
                                    Handles ButtonDiscardPatientJournalNote.Click
        Me.Close()
    End Sub

    Private Sub AddPatientJournalNote()
        Dim cbm As ContinuationBusinessManager = Nothing
        Dim diag As DiagnoseItem = Nothing
        Dim failedCount As Integer = 0
        Dim ClinicId As Integer
        ' The clinic is looked up by the string form of the configured ID; if no clinic is found,
        ' nothing is saved for anyone.
        ClinicId = PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId
        Dim clinicObj As PrireRel.CybeTor.Clinic.DL.ClinicObject = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(ClinicId.ToString)
        If Not clinicObj Is Nothing Then

            For Each ID As Integer In alPatientID

                Try

                    cbm = BusinessManagers.continuationBusinessManager(Data.DataManagerFactory.PatientDataManager.GetObjectByID(ID.ToString))
                    ' A Nothing result skips this patient without adding to failedCount.
                    diag = SelectJournal(clinicObj.DepartmentJournal, cbm)

                    If Not diag Is Nothing Then
                        ' Edit must precede createDiagnoseItem, and the status must be set before
                        ' Commit so it is saved with the item.
                        cbm.Edit()
                        ' Create the diagnose item 
                        Dim locationDiagnose As DiagnoseItem = cbm.createDiagnoseItem( _
                            "TMTAR02", New LocationReference(313), diag)
                        locationDiagnose.Status.SKScode = "TMTABA05"

                        With locationDiagnose
                            .Status.Note = TextBoxPatientJournalNote.Text
                        End With

                        ' Commit the changes
                        cbm.Commit()

                    End If

                Catch ex As Exception
                    log.Error("Unable to add note for patient " & ID.ToString, ex)
                    failedCount += 1

                    ' Cancel runs only while an edit is still open, so a failure before Edit or
                    ' after Commit leaves the manager alone.
                    If cbm IsNot Nothing AndAlso cbm.InEditMode Then
                        cbm.Cancel()

                    End If

                End Try

            Next

            ' For example, 5 patients with 2 throwing gives a message about 2, while the other 3
            ' keep their saved notes.
            If failedCount > 0 Then
                MessageBox.Show("Notatet blev ikke gemt for " & failedCount.ToString & " patient(er).")
            End If
        Else
            MessageBox.Show("Du har ikke valgt en standard klinik!")
        End If

    End Sub

    Private Sub ButtonAddPatientJournalNote_Click(ByVal sender As Object, _
        ByVal e As EventArgs) Handles ButtonAddPatientJournalNote.Click
        LabelSave.Text = "Gemmer patient notat..."
        ' Refresh paints the status label before the synchronous save blocks the UI thread; the
        ' form closes afterwards whatever the outcome.
        Me.Refresh()
        AddPatientJournalNote()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns the first item with this code and status "TMTABA01", creating and committing one
    ''' with that status when none exists; on any exception it logs, cancels any open edit, shows a
    ''' message and returns Nothing.
    ''' </summary>
    Private Function SelectJournal(ByVal SKSKode As String, ByVal CBM As ContinuationBusinessManager) As DiagnoseItem
        Try
            If Not IsOpenDepartmentJournalExist(SKSKode, CBM) Then
                ' Get the busines manager
                CBM.Edit()

                ' Create the diagnose item 
                Dim locationDiagnose As DiagnoseItem = CBM.createDiagnoseItem( _
                    SKSKode, New LocationReference(313))
                locationDiagnose.Status.SKScode = "TMTABA01"

                ' Commit the changes
                CBM.Commit()

                Return locationDiagnose

            End If

            'for each item in continuation 
            For Each item As DiagnoseItem In CBM.Diagnoses
                If item.SKSCode = SKSKode AndAlso item.Status.SKScode = "TMTABA01" Then
                    Return item
                End If
            Next

            ' Reached only if the scan finds no match although IsOpenDepartmentJournalExist
            ' reported one.
            Return Nothing

        Catch ex As Exception
            log.Fatal("Unable to create journal with SKSCode " & SKSKode, ex)

            If CBM.InEditMode Then
                CBM.Cancel()

            End If

            MsgBox("Journalen blev ikke oprettet....", MsgBoxStyle.OkOnly)

            Return Nothing

        End Try
    End Function

    'Ny procedure design til at checke for det findes en åben Afdelingsjournal (TAND Dagens Pleje eller TAND Klinikjournal)
    Private Function IsOpenDepartmentJournalExist(ByVal SKSCode As String, ByVal CBM As ContinuationBusinessManager) As Boolean

        ' The manager reloads before scanning, so the check and the later scan in SelectJournal
        ' see current diagnoses.
        CBM.refresh(False)
        For Each item As DiagnoseItem In CBM.Diagnoses

            If item.SKSCode = SKSCode AndAlso item.Status.SKScode = "TMTABA01" Then
                Return True
            End If

        Next

        Return False

    End Function

    Private Sub buttonShowPhrases_Click(sender As Object, e As EventArgs) Handles buttonShowPhrases.Click

        Dim args As LaunchFunctionEventAgrs
        ' OnM71Return is passed as the callback, so the phrase arrives when the launched function
        ' completes.
        args = New LaunchFunctionEventAgrs("M71", True, AddressOf OnM71Return, Nothing)
        PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(args)

    End Sub

    Private Sub OnM71Return(returnValues As FunctionCompleteEventArgs)
        If returnValues.CompletionStatus = enumFunctionCompletionStatus.Successful Then
            Dim phrase As String = returnValues.ReturnValues("phrase")
            If Not String.IsNullOrEmpty(phrase) Then
                ' The phrase goes in at the caret without replacing any selection: text "abc",
                ' caret at 1 and phrase "X" give "aXbc".
                TextBoxPatientJournalNote.Text = TextBoxPatientJournalNote.Text.Insert(
                    TextBoxPatientJournalNote.SelectionStart, phrase)
            End If
        End If
    End Sub

End Class
