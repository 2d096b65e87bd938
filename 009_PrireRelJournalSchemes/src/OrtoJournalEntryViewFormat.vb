''' <summary>
''' Builds one ListView row that summarizes a journal entry. AsLVItem calls one private formatter
''' per column, puts the results into the row in display order and tags the row with the entry. JEO
''' and DataProvider must be set before AsLVItem is called, because the formatters read the entry
''' and look up symbol terms and locations through the provider. When a diagnosis value and an
''' intervention value are both present and differ, the column shows them joined by "/".
''' </summary>
Public Class OrtoJournalEntryViewFormat

    Const CONST_SEPERATOR As String = "/"

    Public JEO As JournalEntryObject
    Public DataProvider As IJournalSchemaDataProvider

    Private LVI As System.Windows.Forms.ListViewItem

    Public Function AsLVItem() As System.Windows.Forms.ListViewItem
        Dim strDate As String = ""
        ' The Date from NewestDate becomes text through implicit conversion. If neither documented
        ' date is set, the date column stays empty.
        If JEO.DiagnosisStatusDocumented.HasValue OrElse JEO.InterventionStatusDocumented.HasValue Then strDate = NewestDate()
        Dim strDiagnose As String = Diagnose()
        Dim strIntervention As String = Intervention()
        Dim strLoc As String = Location()
        Dim strMaterials As String = Materials()
        Dim strStatus As String = Status()
        Dim strDentist As String = Dentist()
        Dim strNote As String = Note()

        ' This array fixes the column order, which differs from the order in which the values were
        ' computed above.
        LVI = New System.Windows.Forms.ListViewItem(New String() _
            {strDate, strLoc, strDiagnose, strIntervention, strNote, strDentist, strStatus, strMaterials})

        DetermineLineStyle()
        ' Putting the entry in Tag lets code that handles the row get back the source object.
        LVI.Tag = JEO

        Return LVI
    End Function

    Private Function Materials() As String
        ' The column shows only "X" as a marker. A list that is Nothing or empty gives "".
        If (Not JEO.MaterialList Is Nothing AndAlso JEO.MaterialList.Count > 0) Then
            Return "X"

        End If

        Return ""
    End Function

    Private Sub DetermineLineStyle()
    End Sub

    Private Function Note() As String
        ' Note has to be non-null, because Length is read before the Try.
        If (JEO.Note.Length > 0) Then
            Try
                Dim lines() As String = JEO.Note.Split(vbCr)
                Dim nextLine As String
                ' Walking backwards, nextLine ends up as the line just after the last "=======" line,
                ' so only that first line of the latest section is shown. With no separator, or on
                ' any error, the result is "?".
                For i As Integer = lines.GetUpperBound(0) To 0 Step -1
                    Dim l As String = lines(i)
                    If (l.IndexOf("=======") <> -1) Then
                        ' Splitting on vbCr leaves the vbLf of a CRLF at the start of each
                        ' following line, and Substring(1) removes it. For example,
                        ' "a"+CRLF+"======="+CRLF+"first" gives "first". If the separator is on
                        ' the last line, nextLine is still Nothing, and the Catch returns "?".
                        Return nextLine.Substring(1)
                    Else
                        nextLine = l
                    End If
                Next
                Return "?"

            Catch ex As Exception
                Return "?"
            End Try
        Else
            Return ""
        End If
    End Function

    Private Function Intervention() As String
        ' A missing or empty id gives "". An unknown symbol, or one with no term, gives "N/A".
        If (JEO.InterventionClassId Is Nothing OrElse JEO.InterventionClassId = "") Then Return ""

        Dim sym As JournalSymbolObject = DataProvider.GetSymbol(JEO.InterventionClassId)

        If Not (sym Is Nothing) AndAlso Not (sym.Term Is Nothing) Then
            Return sym.Term
        Else
            Return "N/A"
        End If
    End Function

    Private Function Diagnose() As String
        ' Unlike Intervention, this falls back to the raw id when the symbol or its term is
        ' missing. An empty id returns itself, which is "".
        If (JEO.DiagnosisClassId Is Nothing) Then Return ""

        If (JEO.DiagnosisClassId <> "") Then
            Dim sym As JournalSymbolObject = DataProvider.GetSymbol(JEO.DiagnosisClassId)
            If Not (sym Is Nothing) AndAlso Not (sym.Term Is Nothing) Then
                Return sym.Term
            Else
                Return JEO.DiagnosisClassId
            End If
        Else
            Return JEO.DiagnosisClassId
        End If
    End Function


    ''' <summary>
    ''' Returns whichever date is set, or the later one if both are set. When the two dates are
    ''' equal, the diagnosis date is returned. AsLVItem calls this only when at least one date has a
    ''' value.
    ''' </summary>
    Private Function NewestDate() As Date

        If Not JEO.DiagnosisStatusDocumented.HasValue Then
            Return JEO.InterventionStatusDocumented
        End If

        If Not JEO.InterventionStatusDocumented.HasValue Then
            Return JEO.DiagnosisStatusDocumented
        End If

        Dim statusdate As Date = JEO.DiagnosisStatusDocumented
        Dim intervdate As Date = JEO.InterventionStatusDocumented

        If (statusdate < intervdate) Then
            Return intervdate
        Else
            Return statusdate
        End If
    End Function



    Private Function Status() As String
        Dim dp As IJournalSchemaDataProvider = DataProvider

        Dim diagstatus As String = ""
        ' Only the first three characters of each status term are kept, so Substring requires each
        ' term to be at least three characters long.
        If Not (JEO.DiagnosisStatusClassId Is Nothing OrElse dp.GetSymbol(JEO.DiagnosisStatusClassId) Is Nothing) Then diagstatus = dp.GetSymbol(JEO.DiagnosisStatusClassId).Term.Substring(0, 3)

        Dim intervstatus As String = ""
        If Not (JEO.InterventionStatusClassId Is Nothing OrElse dp.GetSymbol(JEO.InterventionStatusClassId) Is Nothing) Then intervstatus = dp.GetSymbol(JEO.InterventionStatusClassId).Term.Substring(0, 3)

        If (diagstatus = "") Then
            Return intervstatus
        ElseIf (intervstatus = "") Then
            Return diagstatus
        Else
            ' When both statuses are present, the result is their first letters joined. For
            ' example, "Abc" and "Xyz" give "A/X".
            Return diagstatus.Substring(0, 1) & CONST_SEPERATOR & intervstatus.Substring(0, 1)
        End If

    End Function

    Private Function Dentist() As String

        Dim diagname As String = ""
        ' The id "0" counts as no dentist.
        If (JEO.DiagnosisStatusDocumentedBy <> "0") Then
            diagname = GetDentistName(JEO.DiagnosisStatusDocumentedBy)
        End If

        Dim intervName As String = ""
        If (JEO.InterventionStatusDocumentedBy <> "0") Then
            intervName = GetDentistName(JEO.InterventionStatusDocumentedBy)
        End If

        ' Equal names are shown once. GetDentistName returns "?" for every id, so any set id shows
        ' as "?".
        If (intervName = diagname) Then
            Return diagname
        Else
            If (intervName = "") Then
                Return diagname
            ElseIf (diagname = "") Then
                Return intervName
            Else
                Return diagname & CONST_SEPERATOR & intervName
            End If
        End If

    End Function

    Private Function GetDentistName(ByVal dentistid As String) As String
        Return "?"
    End Function


    Private Function Location() As String
        Dim dp As IJournalSchemaDataProvider = DataProvider

        ' Each location is shown as its Focus and Laterality separated by a space. If only one
        ' location is present, that one is used. Equal locations are shown once, and different
        ' ones are shown as diagnosis/intervention.
        If Not JEO.InterventionLocation.HasValue And Not JEO.DiagnosisLocation.HasValue Then
            Return ""
        ElseIf Not JEO.InterventionLocation.HasValue Then
            Return dp.GetLocation(JEO.DiagnosisLocation).Focus & " " & dp.GetLocation(JEO.DiagnosisLocation).Laterality
        ElseIf Not JEO.DiagnosisLocation.HasValue Then
            Return dp.GetLocation(JEO.InterventionLocation).Focus & " " & dp.GetLocation(JEO.InterventionLocation).Laterality
        End If

        Dim ReturnTekst As String
        ' Equals on the Nullable values compares the underlying values, and both are known to be
        ' set at this point.
        If JEO.InterventionLocation.Equals(JEO.DiagnosisLocation) Then
            ReturnTekst = dp.GetLocation(JEO.InterventionLocation).Focus & " " & dp.GetLocation(JEO.InterventionLocation).Laterality
        Else
            Dim diagLoc As String = dp.GetLocation(JEO.DiagnosisLocation).Focus & " " & dp.GetLocation(JEO.DiagnosisLocation).Laterality
            Dim intervLoc As String = dp.GetLocation(JEO.InterventionLocation).Focus & " " & dp.GetLocation(JEO.InterventionLocation).Laterality
            ReturnTekst = diagLoc & CONST_SEPERATOR & intervLoc
        End If
        Return ReturnTekst

    End Function

End Class
