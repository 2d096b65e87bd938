' Fills one list view row for a journal entry with three columns: the intervention term, a summary
' of materials and the status term. Populate stores the row's Tag as the current entry in JEO, and
' the three private builders read that entry. Each builder turns class ids into display terms
' through the schema data provider J.
Imports PrireRel.CybeTor
Public Class InterventionViewFormat
    Inherits PrireRel.Controls.ListViewFormat

    Private Const CONST_SEPERATOR As String = "/"

    Private J As IJournalSchemaDataProvider = Nothing
    Private JEO As JournalEntryObject
    Sub New(ByVal DataProvider As IJournalSchemaDataProvider)
        J = DataProvider
    End Sub

    ''' <summary>
    ''' Builds a comma-separated list of materials. Each item is the measure and unit, included only
    ''' when DrugUnit is non-empty, followed by the drug term. Unknown ids are shown as ?id?.
    ''' Example: measure 5 with unit term mg and drug term X gives " 5 mg X". Every item starts with
    ''' a space.
    ''' </summary>
    Private Function Materials() As String
        Materials = ""
        If JEO.MaterialList Is Nothing = False Then
            For Each Jmo As JournalMaterialObject In JEO.MaterialList
                If Materials <> "" Then Materials &= ", "
                If Jmo.DrugUnit Is Nothing = False AndAlso Jmo.DrugUnit <> "" Then
                    If J.GetSymbol(Jmo.DrugUnit) Is Nothing = False Then
                        Materials &= " " & Jmo.DrugMeasure & " " & J.GetSymbol(Jmo.DrugUnit).Term
                    Else
                        Materials &= " " & Jmo.DrugMeasure & " ?" & Jmo.DrugUnit & "?"
                    End If
                End If
                If J.GetSymbol(Jmo.DrugId) Is Nothing = False Then
                    Materials &= " " & J.GetSymbol(Jmo.DrugId).Term
                Else
                    Materials &= " ?" & Jmo.DrugId & "?"
                End If
            Next
        End If
    End Function

    Private Function Intervention() As String
        ' A Nothing or empty id leaves the column empty. An id with no symbol, or a symbol with no
        ' term, shows N/A.
        If JEO.InterventionClassId Is Nothing Then
            Intervention = ""
        ElseIf JEO.InterventionClassId = "" Then
            Intervention = ""
        Else
            Dim JSO As JournalSymbolObject = J.GetSymbol(JEO.InterventionClassId)
            If JSO IsNot Nothing = True AndAlso JSO.Term Is Nothing = False Then
                Intervention = JSO.Term
            Else
                Intervention = "N/A"
            End If
        End If
    End Function

    Private Function Status() As String
        Status = ""
        If JEO.InterventionStatusClassId Is Nothing = False Then
            Dim SO As JournalSymbolObject = J.GetSymbol(JEO.InterventionStatusClassId)
            If SO Is Nothing = False Then
                Status = SO.Term
            End If
        End If
    End Function
    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        JEO = CLVI.Tag
        Dim S As New ArrayList()

        S.Add(Intervention())
        S.Add(Materials())
        S.Add(Status())
        CLVI.Populate(S)
    End Sub

End Class
