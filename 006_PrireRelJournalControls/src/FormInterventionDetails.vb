' Shows one journal entry's intervention as a tree, with its materials as child nodes, and lets
' the user invalidate the selected node. setJournalEntryObject must be called first, because it
' stores the entry and data provider that the invalidate button reuses later. Each node's Tag
' holds the id that gets invalidated.
Imports PrireRel.Journal

Public Class FormInterventionDetails

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


#End Region

    Private _JEO As JournalEntryObject
    Private _DataProvider As IJournalSchemaDataProvider

#Region "Public interface"

    Public Sub setJournalEntryObject(ByVal JEO As JournalEntryObject, ByVal DataProvider As IJournalSchemaDataProvider)
        _JEO = JEO
        _DataProvider = DataProvider

        TreeViewInterventions.Nodes.Clear()

        Dim sObject As JournalSymbolObject = DataProvider.GetSymbol(_JEO.InterventionClassId)
        ' If the intervention class has no symbol, the tree stays empty, so the invalidate button
        ' has nothing to act on.
        If Not sObject Is Nothing Then
            Dim tNode As TreeNode = New TreeNode(sObject.Term)
            tNode.Tag = JEO.InterventionGepjId
            TreeViewInterventions.Nodes.Add(tNode)

            For Each jmo As JournalMaterialObject In JEO.MaterialList
                Dim tNodeM As TreeNode = New TreeNode
                Dim description As String = ""

                ' The measure is added only when a unit id is present. The text keeps a leading
                ' space: measure 5 with unit term U and drug term D gives " 5 U D".
                If Not jmo.DrugUnit Is Nothing AndAlso jmo.DrugUnit <> "" Then
                    Dim unitSymbol As JournalSymbolObject = DataProvider.GetSymbol(jmo.DrugUnit)
                    description = description & " " & jmo.DrugMeasure
                    If Not unitSymbol Is Nothing Then description = description & " " & unitSymbol.Term
                End If
                Dim drugSymbol As JournalSymbolObject = DataProvider.GetSymbol(jmo.DrugId)
                If Not drugSymbol Is Nothing Then description = description & " " & drugSymbol.Term

                tNodeM.Tag = jmo.GepjID
                tNodeM.Text = description
                tNode.Nodes.Add(tNodeM)
            Next
            ' Toggle expands the root, which starts collapsed, so the materials are visible.
            tNode.Toggle()

        End If
    End Sub
#End Region

#Region "Private methods"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

    Private Sub ButtonInvalidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInvalidate.Click
        ' Without a selected node or a Tag, the click does nothing.
        If Not (TreeViewInterventions.SelectedNode Is Nothing) Then
            Dim treeNodeTag As Object = TreeViewInterventions.SelectedNode.Tag
            If Not treeNodeTag Is Nothing Then
                Try
                    Dim GepjID As Integer = CInt(treeNodeTag)

                    ' A new entry carries only the patient, the current time and the selected id,
                    ' so root and material nodes are handled alike. The form closes only on
                    ' success; if the cast or the provider fails, a message is shown and the form
                    ' stays open.
                    Dim JEO As New JournalEntryObject()
                    JEO.PatientId = _JEO.PatientId
                    JEO.DiagnosisStatusDocumented = Now
                    JEO.InterventionGepjId = GepjID

                    _DataProvider.InvalidateGepjId(JEO)
                    Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub
#End Region


End Class
