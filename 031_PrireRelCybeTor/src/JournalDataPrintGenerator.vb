' Turns a list of journal entry objects into an XML document for printing. PrepareDataForPrint
' looks up the patient of the first entry and appends, under one root, a patient node, a clinic
' node and then the journal sections built by CreateJournalEntriesNode. That method writes every
' entry, then one diagnosis and one intervention element per distinct id, then the status history
' of those entries, split into diagnosis statuses and intervention statuses. Terms, locations and
' status history come from the journal entry data manager, and initials come from the dentist data
' manager. Lookups that find nothing write empty text, "Ukendt" or "?".
Imports PrireRel.Journal

Public Class JournalDataPrintGenerator
    Inherits DataPrintGenerator


    ''' <summary>
    ''' Callers get Nothing here rather than a schema document.
    ''' </summary>
    Public Overrides Function GetSchema() As System.Xml.XmlDocument
        Return Nothing
    End Function

    ''' <summary>
    ''' The patient is taken from the first entry alone. Every entry in Data is then written under
    ''' that patient, and their own PatientId values are not compared.
    ''' </summary>
    Public Overrides Function PrepareDataForPrint(ByVal Data As System.Collections.ArrayList, ByVal FP As FormProgress) As System.Xml.XmlDocument
        Dim Xdoc As New Xml.XmlDocument
        ' An empty list shows a message and returns a document with no root element at all.
        If Data.Count > 0 Then
            Dim JEO As JournalEntryObject = Data(0)
            ' A Nothing first entry returns the same rootless document, but without a message.
            If Not JEO Is Nothing Then
                ' Everything below is appended to this root in a fixed order: patient, then
                ' clinic, then the five journal sections.
                Xdoc.LoadXml("<PatientJournalDataSet></PatientJournalDataSet>")
                Dim Parent As Xml.XmlNode = Xdoc.CreateElement("PatientJournalDataSet")
                Dim pid = JEO.PatientId
                Dim PatientObj As Patient.DL.PatientObject = Patient.BM.PatientHelper.GetPatient(pid)
                If Not PatientObj Is Nothing Then
                    Dim PatientNode As Xml.XmlNode = CreatePatientNode(Xdoc, PatientObj)
                    Xdoc.DocumentElement.AppendChild(PatientNode)
                    Dim ClinicNode As Xml.XmlNode = CreateClinicNode(Xdoc)
                    Xdoc.DocumentElement.AppendChild(ClinicNode)
                    CreateJournalEntriesNode(Data, Xdoc, Xdoc.DocumentElement)
                Else
                    ' The document keeps only its empty root, so the printout has neither clinic
                    ' nor journal data.
                    MessageBox.Show("Fejl: Patient '" & pid.ToString & "' blev ikke fundet!")
                End If

            End If

        Else
            MessageBox.Show("Ingen journal-linier fundet!")
        End If

        Return Xdoc

    End Function

    ''' <summary>
    ''' The three patient fields are wrapped in an element named "parent", which the caller appends
    ''' under the root.
    ''' </summary>
    Protected Function CreatePatientNode(ByVal doc As System.Xml.XmlDocument, ByVal Patient As Patient.DL.PatientObject) As Xml.XmlNode

        Dim ParentNode As Xml.XmlNode = doc.CreateElement("parent")
        AddPrintElement(doc, ParentNode, "patientId", Patient.PatientId)
        AddPrintElement(doc, ParentNode, "firstName", Patient.Firstname)
        AddPrintElement(doc, ParentNode, "lastName", Patient.Lastname)
        Return ParentNode
    End Function

    Protected Function CreateClinicNode(ByVal doc As System.Xml.XmlDocument) As Xml.XmlNode
        Dim ci As Clinic.DL.ClinicObject = Statics.LORVAFENConfiguration.GetDefaultClinic
        ' "Ukendt" stands in when no default clinic is configured, so the name element is always
        ' present.
        Dim ClinicName As String = "Ukendt"
        If Not ci Is Nothing Then
            ClinicName = CType(ci, General.ClinicObject).Name
        End If

        Dim ParentNode As Xml.XmlNode = doc.CreateElement("clinic")
        AddPrintElement(doc, ParentNode, "name", ClinicName)

        Return ParentNode
    End Function

    ''' <summary>
    ''' Filters the dentist list by id. When a match is found, it returns Initials, or the first
    ''' three characters of Name if Initials is Nothing. With no match it returns "Ukendt", which
    ''' the status code below turns into "?".
    ''' </summary>
    Private Function GetDentistInitials(ByVal dentistid As String) As String
        Dim retStr As String
        Dim DDC As PrireRel.Data.DataList = CType(PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager, PrireRel.Data.DataManager).GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("dentistId", dentistid))
        If DDC.Count > 0 Then
            Dim DO1 As Dentist.DL.DentistObject = DDC(dentistid)
            If CType(DO1, General.DentistObject).Initials Is Nothing Then
                retStr = CType(DO1, General.DentistObject).Name.Substring(0, 3)
            Else
                retStr = CType(DO1, General.DentistObject).Initials
            End If
        Else
            retStr = "Ukendt"
        End If
        Return retStr
    End Function


#Region "Helper"

    ''' <summary>
    ''' Writes five sibling sections under parent, in this order: journalEntries, Diagnoses,
    ''' Interventions, DiagnoseStatuses, InterventionStatuses.
    ''' </summary>
    Private Sub CreateJournalEntriesNode(ByVal Data As System.Collections.ArrayList, ByVal doc As Xml.XmlDocument, ByVal parent As Xml.XmlNode)
        Dim JEM As JournalEntryManager = PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager

        ' journalEntries
        Dim JEN As Xml.XmlNode = doc.CreateElement("journalEntries")
        ' Both dictionaries keep the first entry seen for each id, and intervention id 0 is never
        ' stored. Example: diagnosis ids 5, 5, 7 with intervention ids 0, 9, 9 give DIADict {5:
        ' first entry, 7: third entry} and INTDict {9: second entry}.
        Dim DIADict As New Generic.Dictionary(Of Integer, JournalEntryObject)
        Dim INTDict As New Generic.Dictionary(Of Integer, JournalEntryObject)
        For Each JEO As JournalEntryObject In Data
            Dim JE As Xml.XmlNode = doc.CreateElement("journalEntry")

            Dim noteText As String = ""

            ' A Nothing note still produces an empty Note element, so every journalEntry has the
            ' same shape.
            If Not JEO.Note Is Nothing Then
                noteText = TrimNote(JEO.Note)
            End If

            AddPrintElement(doc, JE, "DiagnoseId", JEO.DiagnosisGepjId)
            ' An id of 0 means the entry has no intervention, so the InterventionId element is
            ' left out. DiagnoseId and Note are always written.
            If JEO.InterventionGepjId <> 0 Then
                AddPrintElement(doc, JE, "InterventionId", JEO.InterventionGepjId)
            End If
            AddPrintElement(doc, JE, "Note", noteText)
            If DIADict.ContainsKey(JEO.DiagnosisGepjId) = False Then
                DIADict.Add(JEO.DiagnosisGepjId, JEO)
            End If
            If Not JEO.InterventionGepjId = 0 AndAlso INTDict.ContainsKey(JEO.InterventionGepjId) = False Then
                INTDict.Add(JEO.InterventionGepjId, JEO)
            End If

            JEN.AppendChild(JE)
        Next
        parent.AppendChild(JEN)

        'Diagnoses
        JEN = doc.CreateElement("Diagnoses")
        ' Location and term are taken from the first entry with each diagnosis id. A failed lookup
        ' writes an empty string instead of dropping the element.
        For Each JEO As JournalEntryObject In DIADict.Values
            Dim diageng As Xml.XmlNode = doc.CreateElement("diagnose")
            Dim diaLoc As JournalLocationObject = JEM.GetLocation(JEO.DiagnosisLocation)
            Dim diaLoc_str As String = ""
            If Not diaLoc Is Nothing Then
                diaLoc_str = diaLoc.ToString
            End If
            Dim diaTxt_str As String = ""
            Dim diaTxt As JournalSymbolObject = JEM.GetSymbol(JEO.DiagnosisClassId)
            If Not diaTxt Is Nothing Then
                diaTxt_str = diaTxt.Term
            End If

            AddPrintElement(doc, diageng, "diagGepjId", JEO.DiagnosisGepjId)
            AddPrintElement(doc, diageng, "diagLokation", diaLoc_str)
            AddPrintElement(doc, diageng, "diagBegreb", diaTxt_str)
            JEN.AppendChild(diageng)
        Next
        parent.AppendChild(JEN)

        'Interventions
        JEN = doc.CreateElement("Interventions")
        For Each JEO As JournalEntryObject In INTDict.Values
            Dim InterEng As Xml.XmlNode = doc.CreateElement("intervention")
            Dim InterTxt As JournalSymbolObject = JEM.GetSymbol(JEO.InterventionClassId)
            Dim InterLoc As JournalLocationObject = JEM.GetLocation(JEO.InterventionLocation)

            Dim MList As String = ""
            ' Without a material list, the materialList element is written empty.
            If Not JEO.MaterialList Is Nothing Then
                MList = GetMaterialsString(JEO.MaterialList.ToArray)
            End If
            Dim InterLocStr As String = ""
            If Not InterLoc Is Nothing Then
                InterLocStr = InterLoc.ToString
            End If

            Dim InterTxtStr As String = ""
            If Not InterTxt Is Nothing Then
                InterTxtStr = InterTxt.Term
            End If

            AddPrintElement(doc, InterEng, "interventGepjId", JEO.InterventionGepjId)
            AddPrintElement(doc, InterEng, "interventBegreb", InterTxtStr)
            AddPrintElement(doc, InterEng, "interventLokation", InterLocStr)
            AddPrintElement(doc, InterEng, "materialList", MList)

            JEN.AppendChild(InterEng)
        Next
        parent.AppendChild(JEN)

        ' diagnose and intervention statusses
        Dim JEListeForDiagnoseStatusser As New List(Of JournalEntryObject)

        ' The entries of both dictionaries are passed to GetStatusHistory, each entry once. The one
        ' status list is then split below by whether StatusGepjid is a diagnosis id or an
        ' intervention id. An id found in both dictionaries is written in both sections.
        JEListeForDiagnoseStatusser.AddRange(INTDict.Values)
        ' Intervention entries come first in the list, followed by diagnosis entries not already
        ' in it.
        For Each DJEO As JournalEntryObject In DIADict.Values
            If Not JEListeForDiagnoseStatusser.Contains(DJEO) Then
                JEListeForDiagnoseStatusser.Add(DJEO)
            End If
        Next
        JEN = doc.CreateElement("DiagnoseStatuses")

        ' SL is read by both loops below, and any status whose StatusGepjid is in neither
        ' dictionary is not written.
        Dim SL() As JournalEntryStatusObject = JEM.GetStatusHistory(JEListeForDiagnoseStatusser.ToArray)
        For Each SO As JournalEntryStatusObject In SL
            If DIADict.ContainsKey(SO.StatusGepjid) Then
                Dim DSE As Xml.XmlNode = doc.CreateElement("diagnoseStatus")
                Dim diaSOaf_str As String = ""
                Dim diaSOd_str As String = ""
                Dim diaSOA_str As String = ""
                Dim diaSOad_str As String = ""
                ' The documenter is always looked up. An unknown dentist is shown as "?" rather
                ' than "Ukendt".
                diaSOaf_str = GetDentistInitials(SO.StatusDokumenteretAf)
                If diaSOaf_str.Equals("Ukendt") Then
                    diaSOaf_str = "?"
                End If
                diaSOd_str = SO.StatusDokumenteret
                ' A decider id of 0 means no decision, so both the decided-by and decided-date
                ' elements stay empty.
                If SO.StatusBesluttetAf <> 0 Then
                    diaSOA_str = GetDentistInitials(SO.StatusBesluttetAf)
                    If diaSOA_str.Equals("Ukendt") Then
                        diaSOA_str = "?"
                    End If
                    diaSOad_str = SO.StatusBesluttet
                End If

                ' The status text is the term of the StatusArt symbol, or empty when the symbol is
                ' not found.
                Dim diaTxt As JournalSymbolObject = JEM.GetSymbol(SO.StatusArt)
                Dim diaTxt_str As String = ""
                If Not diaTxt Is Nothing Then
                    diaTxt_str = diaTxt.Term
                End If


                AddPrintElement(doc, DSE, "diagnoseId", SO.StatusGepjid)
                AddPrintElement(doc, DSE, "kontekstId", SO.StatusKontekstId)
                AddPrintElement(doc, DSE, "diagnoseStatusText", diaTxt_str)
                AddPrintElement(doc, DSE, "diagnoseStatusDocumentedBy", diaSOaf_str)
                AddPrintElement(doc, DSE, "diagnoseStatusDocumentedDate", diaSOd_str)
                AddPrintElement(doc, DSE, "diagnoseStatusDecidedBy", diaSOA_str)
                AddPrintElement(doc, DSE, "diagnoseStatusDecidedDate", diaSOad_str)

                JEN.AppendChild(DSE)
            End If
        Next
        parent.AppendChild(JEN)

        JEN = doc.CreateElement("InterventionStatuses")
        ' This loop mirrors the diagnosis status loop, but filters on INTDict and uses
        ' intervention element names.
        For Each SO As JournalEntryStatusObject In SL
            If INTDict.ContainsKey(SO.StatusGepjid) Then
                Dim ISE As Xml.XmlNode = doc.CreateElement("interventionStatus")
                Dim interSOaf_str As String = ""
                Dim interSOd_str As String = ""
                Dim interSOA_str As String = ""
                Dim interSOad_str As String = ""
                interSOaf_str = GetDentistInitials(SO.StatusDokumenteretAf)
                If interSOaf_str.Equals("Ukendt") Then
                    interSOaf_str = "?"
                End If
                interSOd_str = SO.StatusDokumenteret
                If SO.StatusBesluttetAf <> 0 Then
                    interSOA_str = GetDentistInitials(SO.StatusBesluttetAf)
                    If interSOA_str.Equals("Ukendt") Then
                        interSOA_str = "?"
                    End If
                    interSOad_str = SO.StatusBesluttet
                End If

                Dim interTxt As JournalSymbolObject = JEM.GetSymbol(SO.StatusArt)
                Dim interTxt_str As String = ""
                If Not interTxt Is Nothing Then
                    interTxt_str = interTxt.Term
                End If

                AddPrintElement(doc, ISE, "interventionId", SO.StatusGepjid)
                AddPrintElement(doc, ISE, "kontekstId", SO.StatusKontekstId)
                AddPrintElement(doc, ISE, "interventionStatusText", interTxt_str)
                AddPrintElement(doc, ISE, "interventionStatusDocumentedBy", interSOaf_str)
                AddPrintElement(doc, ISE, "interventionStatusDocumentedDate", interSOd_str)
                AddPrintElement(doc, ISE, "interventionStatusDecidedBy", interSOA_str)
                AddPrintElement(doc, ISE, "interventionStatusDecidedDate", interSOad_str)

                JEN.AppendChild(ISE)
            End If
        Next
        parent.AppendChild(JEN)


    End Sub

    ''' <summary>
    ''' All four arguments must be non-Nothing because Length is read on each. The separator grows
    ''' as parts are added. Example: "A", "B", "m", "n" gives "A / B m", then " ", CRLF, "Note(r):",
    ''' CRLF, "n". With only a note, the result starts directly with CRLF "Note(r):".
    ''' </summary>
    Private Function CreateDiagInterDisplay(ByVal diagTxt As String, ByVal interTxt As String, ByVal materials As String, ByVal noteTxt As String) As String
        Dim retStr As New System.Text.StringBuilder
        Dim Sep As String = ""
        If diagTxt.Length > 0 Then
            retStr.Append(diagTxt)
            Sep = " "
        End If
        If interTxt.Length > 0 Then
            If Sep.Length > 0 Then Sep = " / "
            retStr.Append(Sep)
            Sep = " "
            retStr.Append(interTxt)

            If materials.Length > 0 Then
                retStr.Append(" ")
                retStr.Append(materials)
            End If
        End If
        If noteTxt.Length > 0 Then
            retStr.Append(Sep)
            Sep = vbCrLf & "Note(r):" & vbCrLf
            retStr.Append(Sep)
            retStr.Append(noteTxt)
        End If
        Return retStr.ToString
    End Function

    ''' <summary>
    ''' Each material contributes " measure unit" when it has a unit, then " drug term", and items
    ''' are separated by ", ". Example: measure 2 with unit term "ml" and drug "X", then drug "Y"
    ''' with no unit, gives " 2 ml X,  Y", with a leading space and a double space.
    ''' </summary>
    Private Function GetMaterialsString(ByVal MaterialList As JournalMaterialObject()) As String
        Dim retStr As String = ""
        For Each M As JournalMaterialObject In MaterialList
            If Not retStr = "" Then retStr &= ", "
            Dim JEM As PrireRel.Journal.JournalEntryManager = Data.DataManagerFactory.JournalEntryDataManager
            ' Both the Nothing check and the empty check are needed before the unit symbol is
            ' looked up.
            If Not M.DrugUnit Is Nothing AndAlso Not M.DrugUnit = "" Then
                retStr &= (" " & M.DrugMeasure & " " & JEM.GetSymbol(M.DrugUnit).Term)
            End If
            retStr &= (" " & JEM.GetSymbol(M.DrugId).Term)
        Next
        Return retStr
    End Function

    Private Function GetStatus(ByVal JEO As JournalEntryObject) As String
        Dim JEM As PrireRel.Journal.JournalEntryManager = Data.DataManagerFactory.JournalEntryDataManager
        Dim diagStatusstr = ""
        ' The ContainsKey guard makes an unknown class id yield an empty string instead of
        ' reaching GetSymbol.
        If Not JEO.DiagnosisStatusClassId Is Nothing AndAlso JEM.Symbols.ContainsKey(JEO.DiagnosisStatusClassId) Then
            diagStatusstr = JEM.GetSymbol(JEO.DiagnosisStatusClassId).Term
        End If
        Dim interStatusstr = ""
        If Not JEO.InterventionStatusClassId Is Nothing AndAlso JEM.Symbols.ContainsKey(JEO.InterventionStatusClassId) Then
            interStatusstr = JEM.GetSymbol(JEO.InterventionStatusClassId).Term
        End If
        ' With both statuses present, only the first three characters of each are joined. Example:
        ' "Planned" and "Done" give "Pla/Don".
        If diagStatusstr = "" Then
            Return interStatusstr
        ElseIf interStatusstr = "" Then
            Return diagStatusstr
        Else
            Return diagStatusstr.Substring(0, 3) & "/" & interStatusstr.Substring(0, 3)
        End If
    End Function

    ''' <summary>
    ''' Note must not be Nothing, since Length is read outside the Try. The note is split on CR, and
    ''' the lines are walked from the end while line keeps the later line. At the last line
    ''' containing "=======", that later line is returned minus its first character, which is the LF
    ''' left over from CRLF text. Example: "Head", CR LF "=======", CR LF "Text", CR LF "More"
    ''' returns "Text". With no marker, or a marker on the final line, the result is "?".
    ''' </summary>
    Private Function GetNote(ByVal JEO As JournalEntryObject) As String
        If JEO.Note.Length > 0 Then
            Try
                Dim tmpArray = JEO.Note.Split(ControlChars.Cr)
                Dim ix As Integer
                Dim line As String
                For ix = tmpArray.GetUpperBound(0) To 0 Step -1
                    If tmpArray(ix).IndexOf("=======") <> -1 Then
                        Return line.Substring(1)
                    Else
                        line = tmpArray(ix)
                    End If
                Next
                Return "?"
            Catch ex As Exception
                Return "?"
            End Try
        End If
        Return ""
    End Function

    ''' <summary>
    ''' In VB, a Nothing note compares equal to "", so it is returned unchanged. Replace makes a
    ''' single non-overlapping pass. Three CRLFs in a row therefore become two, and a run of 25 "="
    ''' leaves 5.
    ''' </summary>
    Private Function TrimNote(ByVal Note As String) As String
        If Note <> "" Then
            Note = Note.Replace("====================", "")
            Note = Note.Replace(vbCrLf & vbCrLf, vbCrLf)
        End If
        Return Note
    End Function

#End Region

End Class
