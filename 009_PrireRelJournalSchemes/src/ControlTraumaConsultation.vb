' Shows a grid with one row per tooth and one column per examination finding, and converts it to
' and from a JournalInterventionResultObject of type "TMTDBC". setAnatomiIds fills the rows and
' unlocks their finding cells. The getter emits one sub-result per filled row and finding column.
' The setter gathers the distinct anatomy ids, rebuilds the rows, places each value by its column,
' and then needs DataProvider to resolve dentist names.
Imports PrireRel.Controls
Imports PrireRel.Journal.ArcheTypes

Public Class ControlTraumaConsultation

    ''' <summary>
    ''' Index 0 is the tooth-name column, so finding column i maps to klassIds(i - 1).
    ''' </summary>
    Dim rn() As String = New String() {"", "Røntgen", "Ømhed ved tryk", "Ømhed ved percussion", "Vitalitet (el/chlorætyl/guttaperka)", "Farve (normal - gul - rød - grå)", "Løsning (1*-3*)", " Resorption (let/udtalt/total)", "Ændret roddannelse"}
    ''' <summary>
    ''' Result types in the same order as rn(1) onward; the setter finds a value's column by its
    ''' index here.
    ''' </summary>
    Dim klassIds() As String = New String() {"TMTDBC001", "TMTDBC002", "TMTDBC003", "TMTDBC004", "TMTDBC005", "TMTDBC006", "TMTDBC007", "TMTDBC008"}

    Private Sub Init()
        ' Builds 12 rows with every column locked, so only rows later filled by setAnatomiIds
        ' become editable.
        Grid1.InitGrid(12, rn)
        For i As Integer = 0 To 11
            Grid1.LockColumn(i)
        Next
        Grid1.Style = Grid.Styles.Normal

    End Sub

    Public Sub setAnatomiIds(ByVal ids As ArrayList)
        anatomiIds = ids
        ' Row k holds ids(k); column 0 stays locked and shows the tooth name.
        For k As Integer = 0 To ids.Count - 1
            For j As Integer = 1 To rn.Length - 1
                Grid1.UnLockCell(k, j)
            Next
            Grid1.GetCell(k, 0).Value = JournalHelper.CalcToothNameFromAnatomiId(CInt(ids(k)))
        Next
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Init()

    End Sub

    Private anatomiIds As ArrayList

    Private _DataProvider As IJournalSchemaDataProvider
    Public Property DataProvider() As IJournalSchemaDataProvider
        Get
            Return _DataProvider
        End Get
        Set(ByVal Value As IJournalSchemaDataProvider)
            _DataProvider = Value
        End Set
    End Property

    Public Property JournalInterventionResult() As JournalInterventionResultObject
        Get
            Dim jiro As New JournalInterventionResultObject
            jiro.ResultType = "TMTDBC"
            jiro.SubResults = New List(Of JournalInterventionResultObject)
            For j As Integer = 0 To 11
                ' Unfilled rows have no tooth name and are skipped; each filled row yields eight
                ' sub-results, including empty cells.
                If Grid1.GetCell(j, 0).Value Is Nothing Then Continue For
                Dim anatomiId As Integer = JournalHelper.CalcAnatomiIdFromToothName(Grid1.GetCell(j, 0).Value)
                For i As Integer = 1 To rn.Length - 1
                    Dim ls As New LocationStrSimple(klassIds(i - 1), Grid1.GetCell(j, i).Value, anatomiId)
                    jiro.SubResults.Add(ls.Result)
                Next i
            Next j
            Return jiro
        End Get
        Set(ByVal Value As JournalInterventionResultObject)
            If Value Is Nothing Then Throw New Exception("Null sent to ControlTraumaConsultation")
            If Value.ResultType <> "TMTDBC" Then Throw New Exception("Wrong type sent to ControlTraumaConsultation")
            If Value.SubResults Is Nothing Then Throw New Exception("Only wrapper sent to control")

            anatomiIds = New ArrayList
            For Each jiro As JournalInterventionResultObject In Value.SubResults
                ' Only sub-results of a known finding type add a tooth row.
                If Array.IndexOf(klassIds, jiro.ResultType) <> -1 Then
                    Dim anatomiId As Integer = New LocationStrSimple(jiro).AnatomiId
                    If Not anatomiIds.Contains(anatomiId) Then
                        anatomiIds.Add(anatomiId)
                    End If
                End If
            Next
            ' Sorting then reversing orders rows by descending anatomy id, e.g. 21, 11, 12 become
            ' 21, 12, 11.
            anatomiIds.Sort()
            anatomiIds.Reverse()
            setAnatomiIds(anatomiIds)

            For Each jiro As JournalInterventionResultObject In Value.SubResults
                Dim col As Integer = Array.IndexOf(klassIds, jiro.ResultType)
                Dim ls As New LocationStrSimple(jiro)
                Dim row As Integer = anatomiIds.IndexOf(ls.AnatomiId)

                ' col + 1 skips the tooth-name column; unknown types or teeth give -1 and are
                ' ignored.
                If col <> -1 AndAlso row <> -1 Then
                    Grid1.GetCell(row, col + 1).Value = ls.StringValue
                End If
            Next

            LabelDate.Text = Value.StatusDocumented
            LabelDocumentedBy.Text = DataProvider.GetDentistName(Value.StatusDocumentedBy)
            LabelDecidedBy.Text = DataProvider.GetDentistName(Value.StatusDecidedBy)

        End Set
    End Property

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        ' Closing removes the control from its parent rather than hiding it.
        Parent.Controls.Remove(Me)
    End Sub
End Class
