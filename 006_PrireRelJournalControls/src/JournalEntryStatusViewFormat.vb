' Fills one list view row for a status record with the documented time, the initials of the
' decider and the documenter, a description of the item the status refers to, and the term for the
' status kind. The item is found by matching StatusGepjid against the diagnosis, intervention and
' material ids of the entries passed to the constructor.
Imports System.Collections.Generic
Public Class JournalEntryStatusViewFormat
    Inherits PrireRel.Controls.ListViewFormat
    Private _DataProvider As IJournalSchemaDataProvider
    Private _JEOS() As JournalEntryObject

    Public Sub New(ByVal DataProvider As IJournalSchemaDataProvider, ByVal JEOS() As JournalEntryObject)
        MyBase.New()
        _DataProvider = DataProvider
        _JEOS = JEOS
    End Sub
    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        Dim JEOS As JournalEntryStatusObject = DirectCast(CLVI.Tag, JournalEntryStatusObject)
        CLVI.Text = JEOS.StatusDokumenteret
        ' Only the decider's initials are upper-cased, and " / " separates the two sets of
        ' initials.
        CLVI.SubItems.Add(_DataProvider.GetDentistInitials(JEOS.StatusBesluttetAf).ToString.ToUpper() & " / " & _DataProvider.GetDentistInitials(JEOS.StatusDokumenteretAf))

        Dim Compressed As String = ""

        ' The first matching entry wins. A material match shows every material of that entry
        ' joined by commas, not just the matched one. An entry that matches nothing sets the text
        ' to ?, so ? remains when no entry matches. An empty entry array leaves the text empty.
        For Each JEO As JournalEntryObject In _JEOS
            If JEOS.StatusGepjid = JEO.DiagnosisGepjId Then
                Compressed = _DataProvider.GetSymbolTerm(JEO.DiagnosisClassId)
                Exit For
            End If
            If JEOS.StatusGepjid = JEO.InterventionGepjId Then
                Compressed = _DataProvider.GetSymbolTerm(JEO.InterventionClassId)
                Exit For
            End If
            Dim MList As List(Of JournalMaterialObject) = JEO.MaterialList
            If MList IsNot Nothing AndAlso MList.Count > 0 Then
                For Each JMO As JournalMaterialObject In MList
                    If JEOS.StatusGepjid = JMO.GepjID Then
                        Dim C As String = ""
                        For Each JMO1 As JournalMaterialObject In JEO.MaterialList
                            If C <> "" Then C &= ","
                            If JMO1.DrugUnit <> "" Then
                                C &= JMO1.DrugMeasure & " " & _DataProvider.GetSymbolTerm(JMO1.DrugUnit) & " "
                            End If
                            C &= _DataProvider.GetSymbolTerm(JMO1.DrugId)
                        Next
                        Compressed = C
                        GoTo ExitFor
                    End If
                Next
            End If
            Compressed = "?"
        Next
ExitFor:
        CLVI.SubItems.Add(Compressed)
        CLVI.SubItems.Add(_DataProvider.GetSymbolTerm(JEOS.StatusArt))
    End Sub

End Class
