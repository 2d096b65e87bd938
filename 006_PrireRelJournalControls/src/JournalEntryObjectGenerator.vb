' Converts a parsed journal entry into flat JournalEntryObject records. Each record is a
' diagnosis-intervention pair, a standalone intervention, a standalone diagnosis or a free-text
' line. Parse handles a whole entry and gives each source line a negative id.
' ParseForInterventionsToOpenDiagnose attaches interventions to an existing diagnosis and rejects
' any line that carries its own diagnosis. Both methods use GenMaterialsList, which maps an
' intervention's medication specs to material records.
Imports PrireRel.Journal.Parser
Imports PrireRel.Journal.Parser.Model

Public Class JournalEntryObjectGenerator
    Dim JEO As JournalEntryObject
    Private CONST_DEFAULT_LOCATION As String = "313"
    Private CONST_DEFAULT_DIAGNOSE_CLASS_ID As String = "000000"

    ''' <summary>
    ''' Each returned record copies the existing diagnosis's DiagnosisGepjId, so all of them attach
    ''' to that diagnosis. When JE.LineList is Nothing the function reaches its end without a Return
    ''' and yields Nothing, as it also does after the message box.
    ''' </summary>
    Public Function ParseForInterventionsToOpenDiagnose(ByVal JE As PrireRel.Journal.Parser.Model.JournalEntry, ByVal ExistingDiag As JournalEntryObject) As List(Of JournalEntryObject)
        Dim JEOList As New List(Of JournalEntryObject)
        Dim JEO2 As JournalEntryObject
        Dim DiagnosisGepj = ExistingDiag.DiagnosisGepjId

        If JE.LineList IsNot Nothing Then

            For Each JL As JournalLine In JE.LineList
                ' A single diagnosis line stops the whole conversion: the message is shown, and no
                ' records from earlier lines are returned.
                If JL.Diagnosis IsNot Nothing Then
                    MsgBox("Der kan ikke angives diagnoser")
                    Return Nothing
                Else
                    JEO2 = New JournalEntryObject
                    JEO2.DiagnosisStatusDocumented = Now
                    JEO2.DiagnosisClassId = "000000"
                    JEO2.DiagnosisGepjId = DiagnosisGepj

                    If JL.Intervention IsNot Nothing Then
                        JEO2.InterventionClassId = JL.Intervention.GEPJCode

                        ' An intervention without its own location takes the location of the
                        ' diagnosis it is added to. Parse instead falls back to
                        ' CONST_DEFAULT_LOCATION.
                        If JL.Intervention.Location Is Nothing = True Then
                            JEO2.InterventionLocation = ExistingDiag.DiagnosisLocation
                        Else
                            JEO2.InterventionLocation = JL.Intervention.Location.GEPJCode
                        End If

                        If JL.Intervention.Note Is Nothing = False Then
                            JEO2.Note = JL.Intervention.Note
                        End If

                        Dim MaterialsList = GenMaterialsList(JL.Intervention)

                        If MaterialsList Is Nothing = False Then
                            JEO2.MaterialList = MaterialsList
                        End If

                    Else
                        ' A line with neither an intervention nor a diagnosis becomes a note-only
                        ' record that carries the line's own note.
                        JEO2.InterventionClassId = Nothing
                        JEO2.Note = JL.Note
                    End If

                    JEOList.Add(JEO2)
                End If
            Next
            'need to add all interventions as separate journal entries
            Return JEOList
        End If

    End Function

    ''' <summary>
    ''' Walks the lines in order and returns an empty list, not Nothing, when LineList is Nothing.
    ''' Line starts at -1 and drops by one per source line. Records from the first line get
    ''' DiagnosisGepjId -1, those from the second get -2, and so on. All records produced from the
    ''' same line share that value.
    ''' </summary>
    Public Function Parse(ByVal JE As PrireRel.Journal.Parser.Model.JournalEntry) As List(Of JournalEntryObject)
        Dim JEOList As New List(Of JournalEntryObject)
        Dim JEO As JournalEntryObject
        Dim Interv As Intervention
        Dim JL As JournalLine
        Dim Location As DentalLocation
        Dim DiagnosisLocation As DentalLocation

        Dim Line = -1
        If JE.LineList IsNot Nothing Then

            For Each JL In JE.LineList

                ' A line without a diagnosis yields either an intervention record with the
                ' placeholder diagnosis class or a free-text record.
                If JL.Diagnosis Is Nothing Then
                    JEO = New JournalEntryObject
                    If JL.Intervention Is Nothing = False Then
                        JEO.DiagnosisClassId = "000000"
                        JEO.InterventionClassId = JL.Intervention.GEPJCode
                        Location = JL.Intervention.Location

                        If Location Is Nothing Then
                            JEO.InterventionLocation = CONST_DEFAULT_LOCATION
                        Else
                            JEO.InterventionLocation = JL.Intervention.Location.GEPJCode
                        End If

                        JEO.DiagnosisGepjId = Line

                        If JL.Intervention.Note Is Nothing = False Then
                            JEO.Note = JL.Intervention.Note
                        End If

                        Dim MaterialsList = GenMaterialsList(JL.Intervention)

                        If MaterialsList Is Nothing = False Then
                            JEO.MaterialList = MaterialsList
                        End If

                        JEOList.Add(JEO)
                    Else
                        JEO.DiagnosisClassId = "TMTAR02" 'This is the symbol for generic text for input when you have no diagnosis. Should be its own separate event type, but it is not.
                        ' Free-text lines get a fixed location and keep only the line's own note.
                        JEO.DiagnosisLocation = 313
                        JEO.Note = JL.Note
                        JEO.DiagnosisGepjId = Line
                        JEOList.Add(JEO)
                    End If

                Else
                    ' A diagnosis with no interventions produces a single record. Otherwise one
                    ' record is produced per intervention, and each repeats the diagnosis class
                    ' and location.
                    If JL.Diagnosis.InterventionList Is Nothing Then
                        JEO = New JournalEntryObject
                        JEO.DiagnosisClassId = JL.Diagnosis.GEPJCode
                        If JL.Diagnosis.Location Is Nothing Then
                            JEO.DiagnosisLocation = CONST_DEFAULT_LOCATION
                        Else
                            JEO.DiagnosisLocation = JL.Diagnosis.Location.GEPJCode
                        End If

                        If JL.Diagnosis.Note Is Nothing = False Then
                            JEO.Note = JL.Diagnosis.Note
                        End If
                        JEO.DiagnosisGepjId = Line
                        JEOList.Add(JEO)
                    Else

                        For Each Interv In JL.Diagnosis.InterventionList
                            JEO = New JournalEntryObject
                            JEO.DiagnosisClassId = JL.Diagnosis.GEPJCode
                            JEO.InterventionClassId = Interv.GEPJCode
                            DiagnosisLocation = JL.Diagnosis.Location
                            Location = Interv.Location

                            If DiagnosisLocation Is Nothing Then
                                JEO.DiagnosisLocation = CONST_DEFAULT_LOCATION
                            Else
                                JEO.DiagnosisLocation = DiagnosisLocation.GEPJCode
                            End If
                            If Location Is Nothing Then
                                JEO.InterventionLocation = CONST_DEFAULT_LOCATION
                            Else
                                JEO.InterventionLocation = Location.GEPJCode
                            End If

                            ' The note is the intervention note followed directly by the diagnosis
                            ' note with no separator, so notes A and B give AB. A diagnosis note
                            ' alone becomes the whole note, because Nothing concatenates as an
                            ' empty string.
                            If Interv.Note Is Nothing = False Then
                                JEO.Note = Interv.Note
                            End If
                            If JL.Diagnosis.Note IsNot Nothing Then
                                JEO.Note = JEO.Note & JL.Diagnosis.Note
                            End If
                            Dim MaterialsList = GenMaterialsList(Interv)
                            If MaterialsList Is Nothing = False Then
                                JEO.MaterialList = MaterialsList
                            End If
                            JEO.DiagnosisGepjId = Line
                            JEOList.Add(JEO)
                        Next
                    End If
                End If
                ' Line is decremented once per source line, not once per record, so a diagnosis
                ' with three interventions still uses only one id.
                Line = Line - 1
            Next


        End If
        Return JEOList
    End Function

    ''' <summary>
    ''' Returns Nothing instead of an empty list when there are no specs, so callers set
    ''' MaterialList only when something was found. Commas in dosage amounts are replaced by dots,
    ''' so "2,5" becomes "2.5". Without a dosage, the measure and unit stay unset.
    ''' </summary>
    Private Function GenMaterialsList(ByVal Interv As Intervention) As List(Of JournalMaterialObject)
        Dim MaterialsList As New List(Of JournalMaterialObject)
        If Interv.MedSpec Is Nothing = False AndAlso Interv.MedSpec.Count > 0 Then
            For Each MedSpec As PrireRel.Journal.Parser.Model.MedSpec In Interv.MedSpec
                Dim Jmo As New JournalMaterialObject
                Jmo.DrugId = MedSpec.MedMat.GEPJCode
                If MedSpec.Dosage IsNot Nothing Then
                    Jmo.DrugMeasure = MedSpec.Dosage.Amount.Replace(",", ".")
                    Jmo.DrugUnit = MedSpec.Dosage.GEPJCode
                End If

                MaterialsList.Add(Jmo)
            Next
        Else
            Return Nothing
        End If
        Return MaterialsList
    End Function

    Private Sub ParseJournalLine(ByVal JournalEntries As ArrayList, ByVal JL As Parser.Model.JournalLine, ByVal Line As Integer)

    End Sub
End Class
