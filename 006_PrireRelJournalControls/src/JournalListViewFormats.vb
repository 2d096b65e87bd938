' Turns journal entries into list-view rows, plus a comparer for status history.
' JournalEntryViewFormat.Populate reads the item's Tag, which is either one entry or a collated
' group, and stores the entry it shows in the JEO field. Every column helper then reads JEO and
' looks up symbols, locations, initials and styling through the data provider. Each column
' header's text picks a display string and a sort value. Line colour and boldness are applied
' last. JournalEntryViewFormatSequenceView fills four fixed cells for a single entry, and
' ListViewStatusHistorySorter orders status objects by documented time and then by two ids
' compared as text.
Imports System.Windows.Forms
Imports System.Drawing
Public Class JournalEntryViewFormat
    Inherits PrireRel.Controls.ListViewFormat
    ''' <summary>
    ''' Joins the diagnosis-location part and the intervention-location part of a collated location
    ''' text.
    ''' </summary>
    Private Const CONST_SEPERATOR As String = "/"

    ''' <summary>
    ''' Every symbol, location, visual-metadata and initials lookup in this class goes through this
    ''' provider.
    ''' </summary>
    Private DataProvider As IJournalSchemaDataProvider
    Sub New(ByVal _DP As IJournalSchemaDataProvider)
        Me.DataProvider = _DP
    End Sub
    Private Sub handleJEO(ByRef CLVI As PrireRel.Controls.CleverListViewItem)
    End Sub
    ''' <summary>
    ''' Expects a list already sorted by anatomy id, so locations on the same whole tooth sit next
    ''' to each other. The first location of each tooth writes Focus.Laterality, and each following
    ''' one on that tooth appends only its Laterality. For example, two locations on one tooth with
    ''' focus 11 and lateralities m and d, followed by one with focus 12 and laterality o, give
    ''' "11.md,12.o". There is no As clause, so the result is typed Object.
    ''' </summary>
    Private Function collateLocationNames(ByVal AL As ArrayList)
        Dim Res As String = ""
        ' Starts at -1 so the first location opens a new group, as long as LastWholeTooth does not
        ' return -1.
        Dim lastTooth As Integer = -1
        For Each l As JournalLocationObject In AL
            If JournalHelper.LastWholeTooth(l.AnatomyId) = lastTooth Then
                Res = Res & l.Laterality
            Else
                ' A comma is written only between tooth groups, never before the first one.
                If Not Res = "" Then Res = Res & ","
                Res = Res & l.Focus & "." & l.Laterality
                lastTooth = JournalHelper.LastWholeTooth(l.AnatomyId)
            End If
        Next
        Return Res
    End Function
    ''' <summary>
    ''' Holds the entry currently being formatted. Populate sets it, and every column helper reads
    ''' it, so a helper is only meaningful after Populate has assigned it.
    ''' </summary>
    Private JEO As JournalEntryObject
    ''' <summary>
    ''' Shows "X" when the entry has at least one material, and nothing otherwise.
    ''' </summary>
    Private Function Materials() As String
        If Not (JEO.MaterialList Is Nothing) AndAlso JEO.MaterialList.Count > 0 Then
            Return "X"
        End If

        Return ""
    End Function
    ''' <summary>
    ''' When a non-empty InterventionClassId exists, only its visual metadata is used. Otherwise the
    ''' DiagnosisClassId metadata is used. The colour is applied first, and then the font is
    ''' replaced with a bold copy of the current font if the metadata asks for it.
    ''' </summary>
    Private Sub DetermineLineStyle(ByRef CLVI As PrireRel.Controls.CleverListViewItem)

        Dim diag As Boolean = True

        If Not JEO.InterventionClassId Is Nothing AndAlso Not JEO.InterventionClassId = "" Then
            diag = False
        End If

        If diag = True Then
            If Not JEO.DiagnosisClassId Is Nothing AndAlso Not JEO.DiagnosisClassId = "" Then
                Dim vismeta As JournalVisualMetaDataObject
                vismeta = DataProvider.GetJournalVisualMetaDataObject(JEO.DiagnosisClassId)
                If Not vismeta Is Nothing Then
                    If Not vismeta.ColorContinuationLine Is Nothing Then
                        Dim c As Color = Color.FromArgb(CInt(vismeta.ColorContinuationLine))
                        ' FromArgb with three components sets alpha to 255, so the stored colour
                        ' is always shown fully opaque, whatever its alpha byte held.
                        c = Color.FromArgb(CInt(c.R), CInt(c.G), CInt(c.B))
                        CLVI.ForeColor = c
                    End If

                    If vismeta.IsBoldContinuationLineSKSCode() Then
                        CLVI.Font = New System.Drawing.Font(CLVI.Font, System.Drawing.FontStyle.Bold)
                        Exit Sub
                    End If
                End If
            End If

        Else

            If Not JEO.InterventionClassId Is Nothing AndAlso Not JEO.InterventionClassId = "" Then
                Dim vismeta As JournalVisualMetaDataObject
                vismeta = DataProvider.GetJournalVisualMetaDataObject(JEO.InterventionClassId)
                If Not vismeta Is Nothing Then
                    If Not vismeta.ColorContinuationLine Is Nothing Then
                        Dim c As Color = Color.FromArgb(CInt(vismeta.ColorContinuationLine))
                        c = Color.FromArgb(CInt(c.R), CInt(c.G), CInt(c.B))
                        CLVI.ForeColor = c
                    End If

                    If vismeta.IsBoldContinuationLineSKSCode() Then
                        CLVI.Font = New System.Drawing.Font(CLVI.Font, System.Drawing.FontStyle.Bold)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Splits the note on carriage returns and joins the pieces with single spaces until a piece
    ''' containing the "=======" marker is found. Only the text before the marker is returned. Line
    ''' feeds that follow each carriage return stay in the pieces. For example, "a", CR, "b", CR,
    ''' "=======" gives "a b". Any exception yields "?".
    ''' </summary>
    Private Function Note() As String
        Dim Ret As String
        If JEO.Note.Length > 0 Then
            Try
                Dim lines As String() = JEO.Note.Split(Chr(13))
                Dim i As Integer
                Dim LineText As String = ""
                Dim LineTextContent As String = "?"
                For i = 0 To lines.GetUpperBound(0)
                    If i > 0 Then
                        LineText = LineText & " "
                    End If
                    LineTextContent = lines(i)
                    If LineTextContent.IndexOf("=======") <> -1 Then
                        ' At this point LineText ends with the space added in this pass, so one
                        ' character is cut off. If the marker is on the first line, nothing
                        ' precedes it and the result is empty.
                        Ret = If(i > 0, LineText.Substring(0, LineText.Length - 1), "")
                        Return Ret
                    Else
                        LineText = LineText & LineTextContent
                    End If
                Next
                Return LineText
            Catch ex As Exception
                Return "?"
            End Try
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Returns empty text when no intervention id is set, and "N/A" when the symbol or its term
    ''' can't be found.
    ''' </summary>
    Private Function Intervention() As String
        If JEO.InterventionClassId Is Nothing Then
            Return ""
        End If
        If JEO.InterventionClassId = "" Then
            Return ""
        End If
        Dim Symbol As JournalSymbolObject = DataProvider.GetSymbol(JEO.InterventionClassId)
        If Not Symbol Is Nothing AndAlso Not Symbol.Term Is Nothing Then
            Return Symbol.Term
        Else
            Return "N/A"
        End If
    End Function
    ''' <summary>
    ''' Falls back to the raw diagnosis id when no symbol term is found, and an empty id comes back
    ''' as empty text.
    ''' </summary>
    Private Function Diagnose() As String
        If JEO.DiagnosisClassId Is Nothing Then
            Return ""
        End If
        If Not JEO.DiagnosisClassId = "" Then
            Dim Symbol As JournalSymbolObject = DataProvider.GetSymbol(JEO.DiagnosisClassId)
            If Not Symbol Is Nothing AndAlso Not Symbol.Term Is Nothing Then
                Return Symbol.Term
            End If
        End If
        Return JEO.DiagnosisClassId
    End Function
    ''' <summary>
    ''' Returns the later of the two documented dates, or the only one that is set. When both are
    ''' missing, GetValueOrDefault gives Date's default, the minimum date.
    ''' </summary>
    Private Function NewestDate() As Date
        If JEO.DiagnosisStatusDocumented Is Nothing Then
            Return JEO.InterventionStatusDocumented.GetValueOrDefault()
        End If
        If JEO.InterventionStatusDocumented Is Nothing Then
            Return CType(JEO.DiagnosisStatusDocumented, Date)
        End If

        Dim A As Date = CType(JEO.DiagnosisStatusDocumented, Date)
        Dim B As Date = CType(JEO.InterventionStatusDocumented, Date)
        If A < B Then
            Return B
        End If

        Return A
    End Function
    ''' <summary>
    ''' Each status term must have at least three characters, or Substring throws. With one status,
    ''' its first three characters are shown. With both, the first letters are joined, so terms
    ''' "Abc…" and "Xyz…" give "A/X".
    ''' </summary>
    Private Function Status() As String
        Dim DStatus As String = ""
        If Not JEO.DiagnosisStatusClassId Is Nothing Then
            Dim Symbol As JournalSymbolObject = DataProvider.GetSymbol(JEO.DiagnosisStatusClassId)
            If Not Symbol Is Nothing Then
                DStatus = Symbol.Term.Substring(0, 3)
            End If
        End If

        Dim IStatus As String = ""
        If Not JEO.InterventionStatusClassId Is Nothing Then
            Dim Symbol As JournalSymbolObject = DataProvider.GetSymbol(JEO.InterventionStatusClassId)
            If Not Symbol Is Nothing Then
                IStatus = Symbol.Term.Substring(0, 3)
            End If
        End If

        If DStatus = "" Then
            Return IStatus
        ElseIf IStatus = "" Then
            Return DStatus
        End If

        Return DStatus.Substring(0, 1) & "/" & IStatus.Substring(0, 1)
    End Function
    ''' <summary>
    ''' A documenting id of zero skips the lookup. Equal initials are shown once, a missing one
    ''' leaves only the other, and two different ones are shown as "diagnosis/intervention".
    ''' </summary>
    Private Function Dentist() As String
        Dim DrInitials As String = ""
        If Not JEO.DiagnosisStatusDocumentedBy = CType("0", Double) Then
            DrInitials = GetDentistName(CType(JEO.DiagnosisStatusDocumentedBy, String))
            If DrInitials Is Nothing Then
                DrInitials = ""
            End If
        End If
        Dim IrInitials As String = ""
        If Not JEO.InterventionStatusDocumentedBy = CType("0", Double) Then
            IrInitials = GetDentistName(CType(JEO.InterventionStatusDocumentedBy, String))
            If IrInitials Is Nothing Then
                IrInitials = ""
            End If
        End If
        If IrInitials = DrInitials Then
            Return DrInitials
        ElseIf IrInitials = "" Then
            Return DrInitials
        ElseIf DrInitials = "" Then
            Return IrInitials
        Else
            Return DrInitials & "/" & IrInitials
        End If
    End Function
    ''' <summary>
    ''' CInt converts the text back to an integer and throws if the text is not numeric.
    ''' </summary>
    Private Function GetDentistName(ByVal dentistid As String) As String
        Return DataProvider.GetDentistInitials(CInt(dentistid))
    End Function
    ''' <summary>
    ''' L1 collects the distinct diagnosis locations. L2 collects intervention locations, and once
    ''' any of them is missing from L1, the third loop also adds the intervention locations that L1
    ''' already holds. For example, diagnoses at anatomy 1 and 2 with interventions at 2 and 3 give
    ''' L2 = {3} after the second loop and {2, 3} after the third. The result is then "L1 text/L2
    ''' text". If every intervention location is in L1, no "/" part is added.
    ''' </summary>
    Private Function LocationCollated(ByVal col As JournalEntryObjectCollated) As String
        Dim comp As LocationSorter = New LocationSorter
        Dim L1 As ArrayList = New ArrayList
        Dim savedJEO As JournalEntryObject = JEO

        ' The loop variable is the JEO field, not a local. JEO is set back to its earlier entry
        ' before this method returns, because Populate reads every other column after this call.
        For Each JEO In col.List
            Dim loc As JournalLocationObject = DataProvider.GetLocation(CStr(JEO.DiagnosisLocation))
            ' BinarySearch needs the list sorted by the same comparer, so each Add is followed by
            ' a Sort. A negative result means the anatomy id is not yet present.
            If L1.BinarySearch(loc, comp) < 0 Then
                L1.Add(loc)
                L1.Sort(comp)
            End If
        Next
        L1.Sort(comp)

        Dim RetString As String = CType(collateLocationNames(L1), String)

        Dim L2 As ArrayList = New ArrayList

        For Each JEO In col.List
            If JEO.InterventionLocation Is Nothing Then
                Continue For
            End If
            Dim loc As JournalLocationObject = DataProvider.GetLocation(CStr(JEO.InterventionLocation))
            If L1.BinarySearch(loc, comp) < 0 AndAlso L2.BinarySearch(loc, comp) < 0 Then
                L2.Add(loc)
                L2.Sort(comp)
            End If
        Next

        If L2.Count > 0 Then
            For Each JEO In col.List
                If JEO.InterventionLocation Is Nothing Then
                    Continue For
                End If
                Dim loc As JournalLocationObject = DataProvider.GetLocation(CStr(JEO.InterventionLocation))
                If L2.BinarySearch(loc, comp) < 0 Then
                    L2.Add(loc)
                    L2.Sort(comp)
                End If
            Next

            RetString += CONST_SEPERATOR & collateLocationNames(L2)
        End If

        JEO = savedJEO
        Return RetString
    End Function
    ''' <summary>
    ''' Formats one entry as "Focus Laterality". When both locations are set, they are shown once if
    ''' equal and as "diagnosis/intervention" if they differ.
    ''' </summary>
    Private Function Location() As String
        If JEO.InterventionLocation Is Nothing Then
            Return DataProvider.GetLocation(CStr(JEO.DiagnosisLocation)).Focus & " " & DataProvider.GetLocation(CStr(JEO.DiagnosisLocation)).Laterality
        ElseIf JEO.DiagnosisLocation Is Nothing Then
            Return DataProvider.GetLocation(CStr(JEO.InterventionLocation)).Focus & " " & DataProvider.GetLocation(CStr(JEO.InterventionLocation)).Laterality
        Else
            Dim boolIsNotNothingInterventionLocation As Boolean = (Not JEO.InterventionLocation Is Nothing)
            Dim boolIsNotNothingDiagnosisLocation As Boolean = (Not JEO.DiagnosisLocation Is Nothing)
            If (Not boolIsNotNothingInterventionLocation) And (Not boolIsNotNothingDiagnosisLocation) Then

                Return ""
            Else
                ' Boxing to Object makes Equals compare the two location values rather than
                ' Nullable references.
                If CType(JEO.InterventionLocation, Object).Equals(JEO.DiagnosisLocation) Then
                    Return DataProvider.GetLocation(CStr(JEO.InterventionLocation)).Focus & " " & DataProvider.GetLocation(CStr(JEO.InterventionLocation)).Laterality
                Else
                    Dim diagStr As String = DataProvider.GetLocation(CStr(JEO.DiagnosisLocation)).Focus & " " & DataProvider.GetLocation(CStr(JEO.DiagnosisLocation)).Laterality
                    Dim irStr As String = DataProvider.GetLocation(CStr(JEO.InterventionLocation)).Focus & " " & DataProvider.GetLocation(CStr(JEO.InterventionLocation)).Laterality
                    Return diagStr & "/" & irStr
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' For a collated group, the first entry in its list supplies every column except the location,
    ''' which covers the whole group.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        If CLVI.Tag.GetType Is GetType(JournalEntryObjectCollated) Then
            JEO = CType(CLVI.Tag.List.Item(0), JournalEntryObject)
        Else
            JEO = CType(CLVI.Tag, JournalEntryObject)
        End If

        Dim locationText As String
        Dim col As JournalEntryObjectCollated
        If CLVI.Tag.GetType Is GetType(JournalEntryObjectCollated) Then
            col = CType(CLVI.Tag, JournalEntryObjectCollated)
            locationText = LocationCollated(col)
        Else
            locationText = Location()
        End If
        Dim ND As Date = NewestDate()
        Dim diagnoseText As String = Diagnose()
        Dim interventionText As String = Intervention()

        Dim materialsText As String = Materials()
        Dim statusText As String = Status()
        Dim dentistText As String = Dentist()
        Dim noteText As String = Note()
        ' DisplayList holds the shown text and StortingList the per-column sort keys. Each Case
        ' adds exactly one item to each list so both stay aligned with ColumnHeaders.
        Dim DisplayList As ArrayList = New ArrayList
        Dim StortingList As ArrayList = New ArrayList

        Dim c As ColumnHeader
        For Each c In ColumnHeaders
            ' Columns are matched by their caption text. An unknown caption still adds "?" to both
            ' lists so the cell count matches the header count.
            Select Case c.Text
                Case "Dato"
                    DisplayList.Add(ND.ToString("dd-MM-yyyy"))
                    ' The sort key is the Date itself, so the column sorts by time rather than by
                    ' the dd-MM-yyyy text.
                    StortingList.Add(ND)
                Case "Ini"
                    DisplayList.Add(dentistText)
                    StortingList.Add(dentistText)
                Case "Sted"
                    DisplayList.Add(locationText)
                    ' sortLoc is 0 for a permanent tooth and 1 otherwise, which places permanent
                    ' before non-permanent at the same position.
                    Dim sortLoc As Integer = 1
                    If JournalHelper.PermanentTooth(CInt(JEO.DiagnosisLocation)) Then sortLoc = 0
                    ' The key is CalcToothIndex(whole tooth) * 1000 + (location - whole tooth) *
                    ' 100 + sortLoc, always taken from the diagnosis location. For example,
                    ' location 1234 with whole tooth 1230, tooth index 5 and a permanent tooth
                    ' gives 5000 + 400 + 0 = 5400.
                    StortingList.Add(JournalHelper.CalcToothIndex(JournalHelper.LastWholeTooth(CInt(JEO.DiagnosisLocation))) * 1000 + (CInt(JEO.DiagnosisLocation) - JournalHelper.LastWholeTooth(CInt(JEO.DiagnosisLocation))) * 100 + sortLoc)
                Case "Diagnose"
                    DisplayList.Add(diagnoseText)
                    StortingList.Add(diagnoseText)
                Case "Behandling"
                    DisplayList.Add(interventionText)
                    StortingList.Add(interventionText)
                Case "Note"
                    DisplayList.Add(noteText)
                    StortingList.Add(noteText)
                Case "Status"
                    DisplayList.Add(statusText)
                    StortingList.Add(statusText)
                Case "Mat."
                    DisplayList.Add(materialsText)
                    StortingList.Add(materialsText)
                Case Else
                    DisplayList.Add("?")
                    StortingList.Add("?")
            End Select
        Next

        CLVI.Populate(DisplayList, StortingList)

        DetermineLineStyle(CLVI)
    End Sub
    ''' <summary>
    ''' Orders locations by AnatomyId alone, so two locations with the same AnatomyId count as
    ''' duplicates in LocationCollated's searches.
    ''' </summary>
    Private Class LocationSorter
        Implements IComparer
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim J1 As JournalLocationObject = CType(x, JournalLocationObject)
            Dim J2 As JournalLocationObject = CType(y, JournalLocationObject)
            Return J1.AnatomyId.CompareTo(J2.AnatomyId)
        End Function
    End Class
End Class
''' <summary>
''' Fills four cells in a fixed order for a single entry: the diagnosis status date, the name of who
''' documented it, the diagnosis text and the intervention status term. Any part it can't resolve
''' shows "?". No sort values are passed to the item.
''' </summary>
Public Class JournalEntryViewFormatSequenceView
    Inherits PrireRel.Controls.ListViewFormat
    Private Const CONST_SEPERATOR As String = "/"
    Private DataProvider As IJournalSchemaDataProvider
    Sub New(ByVal _DP As IJournalSchemaDataProvider)
        Me.DataProvider = _DP
    End Sub
    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        Dim JEO As JournalEntryObject = CType(CLVI.Tag, JournalEntryObject)
        Dim strDato As String
        Dim DisplayList As ArrayList = New ArrayList

        'Diagnose status dato
        strDato = "?"
        If JEO.DiagnosisStatusDocumented.HasValue Then
            ' CStr formats the date with the current culture's settings.
            strDato = CStr(JEO.DiagnosisStatusDocumented.Value)
        End If
        DisplayList.Add(strDato)

        'diagnose status dokumenteret af
        Dim strDocAf As String = "?"
        strDocAf = DataProvider.GetDentistName(JEO.DiagnosisStatusDocumentedBy)
        DisplayList.Add(strDocAf)

        'Diagnose
        Dim strDiagnose As String = "?"
        If Not JEO.DiagnosisClassId Is Nothing Then
            Dim diagSymbol As JournalSymbolObject = DataProvider.GetSymbol(JEO.DiagnosisClassId)
            If Not diagSymbol Is Nothing AndAlso Not diagSymbol.Term Is Nothing Then strDiagnose = diagSymbol.Term.ToString
            ' A non-empty note replaces the diagnosis term with the note's last line, but only
            ' when a diagnosis id exists.
            If Not JEO.Note = "" Then
                strDiagnose = JournalHelper.LastLineOfNote(JEO)
            End If
        End If
        DisplayList.Add(strDiagnose)

        'status for intervention
        Dim strInterventionStatus As Object = "?"
        If Not JEO.InterventionStatusClassId Is Nothing Then
            Dim statusSymbol As JournalSymbolObject = DataProvider.GetSymbol(JEO.InterventionStatusClassId)
            If Not statusSymbol Is Nothing AndAlso Not statusSymbol.Term Is Nothing Then strInterventionStatus = statusSymbol.Term
        End If
        DisplayList.Add(strInterventionStatus)

        CLVI.Populate(DisplayList)
    End Sub
End Class
''' <summary>
''' Sorts ascending by StatusDokumenteret, then breaks ties with StatusGepjid and then
''' StatusKontekstId, both compared as text. If those ids hold numbers, text comparison puts "10"
''' before "9".
''' </summary>
Public Class ListViewStatusHistorySorter
    Implements System.Collections.IComparer
    Private _PropName As String
    Overridable Function Compare(ByVal X As Object, ByVal Y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim Jes1 As JournalEntryStatusObject
        Dim Jes2 As JournalEntryStatusObject
        Jes1 = CType(X, JournalEntryStatusObject)
        Jes2 = CType(Y, JournalEntryStatusObject)
        Dim PropValue1 As DateTime
        Dim PropValue2 As DateTime
        PropValue1 = Jes1.StatusDokumenteret
        PropValue2 = Jes2.StatusDokumenteret
        If Not PropValue1.Equals(PropValue2) Then
            Return PropValue1.CompareTo(PropValue2)
        End If
        Dim PropValue3 As String = CStr(Jes1.StatusGepjid)
        Dim PropValue4 As String = CStr(Jes2.StatusGepjid)
        If Not PropValue3.Equals(PropValue4) Then
            Return PropValue3.CompareTo(PropValue4)
        End If

        Dim PropValue5 As String = CStr(Jes1.StatusKontekstId)
        Dim PropValue6 As String = CStr(Jes2.StatusKontekstId)
        Return PropValue5.CompareTo(PropValue6)
    End Function
End Class
