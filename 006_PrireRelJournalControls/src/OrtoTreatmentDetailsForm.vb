' A dialog for viewing and editing one treatment entry, a JournalEntryObject. Assigning JEO sets
' the new/existing flag, enables controls by whether the entry has an intervention class, and
' fills the fields through the data provider's symbol lookups. Because of that, DataProvider
' should be set before JEO whenever the entry has a class id or materials. The create button
' parses the typed text into a single intervention that replaces the current entry. The OK button
' writes the expected start and duration from the date pickers back to the entry.
Imports PrireRel.Journal
Imports PrireRel.Journal.Parser.Model

Public Class OrtoTreatmentDetailsForm
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Private isNew As Boolean

    Private _DataProvider As IJournalSchemaDataProvider

    Public Property JEO() As JournalEntryObject
        Get
            Return _JEO
        End Get
        Set(ByVal JEO As JournalEntryObject)

            _JEO = JEO
            ' In VB, comparing Nothing with "" gives True, so an entry whose class id is either
            ' null or empty counts as new.
            If _JEO.InterventionClassId = "" Then

                Me.isNew = True

            Else

                Me.isNew = False

            End If
            ' Assigning an entry rebuilds the whole GUI at once; FillFromJEO then looks up terms
            ' through DataProvider.
            SetupGUIWithJEO(_JEO)

        End Set

    End Property

    Public Property DataProvider() As IJournalSchemaDataProvider
        Get
            Return _DataProvider
        End Get
        Set(ByVal value As IJournalSchemaDataProvider)
            _DataProvider = value

            ' Configures the parsing text box that ParseInput later reads through its own
            ' ParseInput call.
            _DataProvider.SetupInputControl(TextBoxTreatment)
        End Set
    End Property

    Private Sub FillFromJEO(ByVal JEO As JournalEntryObject)

        If JEO.InterventionClassId <> "" Then

            TextBoxTreatmentName.Text = DataProvider.GetSymbol(JEO.InterventionClassId).Term
            If JEO.InterventionStatusClassId IsNot Nothing Then
                LabelStatus.Text = DataProvider.GetSymbol(JEO.InterventionStatusClassId).Term
            End If

        End If

        ListViewMaterials.Items.Clear()

        If JEO.MaterialList IsNot Nothing Then
            For Each material As JournalMaterialObject In JEO.MaterialList

                Dim mat As String = DataProvider.GetSymbolTerm(material.DrugId)

                If material.DrugUnit <> "" Then
                    ' Puts the amount and the unit term before the drug term, for example measure
                    ' "2", unit term "mg" and drug term "X" give "2 mg X".
                    mat = material.DrugMeasure & " " & DataProvider.GetSymbolTerm(material.DrugUnit) & " " & mat
                End If

                ListViewMaterials.Items.Add(New ListViewItem(New String() {mat, "-"}))

            Next
        End If


        If JEO.InterventionStatusDocumented.HasValue Then

            LabelStatusDate.Text = JEO.InterventionStatusDocumented.Value _
            & " / " & JEO.DiagnosisStatusDocumentedBy

        End If

        ' With no stored start the current time is used. The end is the start plus the stored
        ' duration in seconds, so 10:00 with 3600 gives 11:00.
        Dim expectedStart As DateTime = Now
        If JEO.InterventionStatusExpectedStart.HasValue Then
            expectedStart = JEO.InterventionStatusExpectedStart.Value
        End If
        Dim expectedEnd As DateTime = Now
        expectedEnd = expectedStart.AddSeconds(JEO.InterventionStatusExpectedDuration)
        DateTimePickerExpectedStart.Value = expectedStart
        DateTimePickerExpectedEnd.Value = expectedEnd

    End Sub

    Private Sub SetupGUIWithJEO(ByVal JEO As JournalEntryObject)
        TextBoxTreatmentName.Enabled = False
        ' An entry that already has a class locks the treatment input and opens material entry. A
        ' new entry offers only the create button.
        If JEO.InterventionClassId <> "" Then
            TextBoxTreatment.Enabled = False
            ButtonAddMaterial.Enabled = True
            TextBoxMaterials.Enabled = True
            ButtonCrt.Enabled = False
        Else

            ButtonCrt.Enabled = True
            ButtonAddMaterial.Enabled = False
            TextBoxMaterials.Enabled = False
        End If
        TextBoxTreatment.Select()
        TextBoxTreatment.Focus()
        FillFromJEO(JEO)
    End Sub

    Private Sub ParseInput()

        Dim journalEntry As JournalEntry
        Try
            journalEntry = TextBoxTreatment.ParseInput()
        Catch ex As Parser.Exceptions.JournalRecognitionException
            MsgBox("Input kunne ikke genkendes! Prøv igen og tryk F2 for at få hjælp.")
            Return
        Catch ex As Exception
            MsgBox("Input kunne ikke genkendes! Prøv igen og tryk F2 for at få hjælp.")
            Return
        End Try
        Dim journalEntryObjectGenerator As New JournalEntryObjectGenerator

        Dim lstJEO As List(Of JournalEntryObject)
        ' The generator gets both the parsed text and the current entry. A result with more than
        ' one intervention is rejected, and _JEO stays unchanged.
        lstJEO = journalEntryObjectGenerator.ParseForInterventionsToOpenDiagnose(journalEntry, _JEO)

        If lstJEO IsNot Nothing Then
            If lstJEO.Count > 1 Then
                MsgBox("Du kan kun angive een intervention, med valgfrit antal materialer")
                Return
            End If

            _JEO = lstJEO(0)

            ' Gives the parsed intervention a fixed status class id before it is shown again.
            _JEO.InterventionStatusClassId = "TMTABB03"

            FillFromJEO(_JEO)
        End If

    End Sub

    Private _JEO As JournalEntryObject

    Private Sub ButtonCrt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCrt.Click

        ParseInput()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        _JEO.InterventionStatusExpectedStart = DateTimePickerExpectedStart.Value
        Dim dur As System.TimeSpan = DateTimePickerExpectedEnd.Value.Subtract(DateTimePickerExpectedStart.Value)
        ' Stores the gap between the pickers in whole seconds, so 10:00 to 11:30 gives 5400. CInt
        ' rounds any fraction of a second.
        _JEO.InterventionStatusExpectedDuration = CInt(dur.TotalSeconds)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DateTimePickerExpectedStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerExpectedStart.ValueChanged

        ' Moves the end forward with the start, so a later start does not leave the end before it.
        If Me.DateTimePickerExpectedEnd.Value < Me.DateTimePickerExpectedStart.Value Then
            Me.DateTimePickerExpectedEnd.Value = Me.DateTimePickerExpectedStart.Value
        End If


    End Sub
End Class
