' Shows one open journal diagnosis, or a collated group of diagnosis entries, together with its
' interventions. The user can add interventions by parsing typed text, append notes, change or
' complete the diagnosis status, invalidate it and view its status history. The constructor stores
' the provider, entry and user ids, then Init builds the intervention list and parser input and
' fills the form through SetFormData. Nearly every method branches on whether InstanceJEO is a
' JournalEntryObjectCollated; if so, the first list item supplies the shown fields and writes go
' once per distinct DiagnosisGepjId. While attached, the provider's DataOutOfSyncEvent refetches
' InstanceJEO and redraws the form, so several write paths detach it first.
Imports log4net
Imports PrireRel.Journal.Parser
Imports PrireRel.CybeTor
Imports PrireRel.Journal.Parser.Model
Imports PrireRel.Journal.Parser.Exceptions
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.Data.Filters

Partial Public Class FormJournalEntryOpen

#Region "Class Variables"

    ''' <summary>
    ''' Filled by SetFormData with the diagnosis' intervention rows; activating a row opens its
    ''' details in OnInterventionListClick.
    ''' </summary>
    Private WithEvents CLV As New PrireRel.Controls.ListView
    ''' <summary>
    ''' Placed in GroupBoxParser by InitParser; ParseInput reads its RichTextBoxInput.
    ''' </summary>
    Private PI As New ParserInput

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on JEM_DataOutOfSyncEvent follows whichever
    ''' provider is assigned through the property.
    ''' </summary>
    Private WithEvents _DataProvider As IJournalSchemaDataProvider

    Public Property DataProvider() As IJournalSchemaDataProvider
        Get
            Return _DataProvider
        End Get
        Set(ByVal value As IJournalSchemaDataProvider)
            _DataProvider = value
            ' Each non-Nothing provider gets PI through SetupInputControl; the constructor assigns
            ' the provider before Init adds PI to the form.
            If Not _DataProvider Is Nothing Then
                DataProvider.SetupInputControl(PI)
            End If
        End Set
    End Property

    ''' <summary>
    ''' SetFormData and ButtonComplete_Click read PatientId.Value, so those paths need it set;
    ''' ParseInput checks HasValue before saving.
    ''' </summary>
    Private PatientId As Integer?

    ''' <summary>
    ''' Either a single entry or a JournalEntryObjectCollated whose List holds several entries;
    ''' RefreshInstanceJEO replaces it with a freshly fetched object.
    ''' </summary>
    Private InstanceJEO As JournalEntryObject
    ''' <summary>
    ''' Turns a parsed journal entry into entry objects for one diagnosis in ParseInput.
    ''' </summary>
    Private JEOG As New JournalEntryObjectGenerator
    ''' <summary>
    ''' Stays Nothing until set; ParseInput then refuses to parse and asks for a practitioner.
    ''' </summary>
    Private _DeciderId As String
    Private _DocumenterId As String
    Public Property DeciderId() As Integer
        Get
            Return _DeciderId
        End Get
        Set(ByVal value As Integer)
            _DeciderId = value
        End Set
    End Property
    Public Property DocumenterId() As Integer
        Get
            Return _DocumenterId
        End Get
        Set(ByVal value As Integer)
            _DocumenterId = value
        End Set
    End Property

    ' <summary>
    ' Stores all Current JEO's when OpenView is open and old Data is displayed.
    ' </summary>
    Private CurrentJEOS() As JournalEntryObject

    Public ReadOnly log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Refetches InstanceJEO from the provider by diagnosis id. For a collated list with ids 5, 5,
    ''' 7 it makes two GetData calls, for 5 and 7, and puts the concatenated results into a new
    ''' collated object. For a single entry with no rows returned, it closes the form and leaves
    ''' InstanceJEO unchanged.
    ''' </summary>
    Private Function RefreshInstanceJEO()
        If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
            Dim JEOG As ArrayList = New ArrayList
            Dim CollatedJEOLiteral As JournalEntryObjectCollated = DirectCast(InstanceJEO, JournalEntryObjectCollated)
            For Each JEO As JournalEntryObject In CollatedJEOLiteral.List
                ' This local JEOG shadows the generator field and holds only distinct diagnosis
                ' ids.
                If Not JEOG.Contains(JEO.DiagnosisGepjId) Then JEOG.Add(JEO.DiagnosisGepjId)
            Next

            Dim ALJEO As New ArrayList
            For Each GEPJId As Integer In JEOG
                Dim newjeos As JournalEntryObject() = DataProvider.GetData(PatientId.ToString, New SingleFieldFilter("diagGepjId", GEPJId))
                ' A Nothing result for an id is skipped, so that diagnosis drops out of the new
                ' list.
                If Not newjeos Is Nothing Then ALJEO.AddRange(newjeos)
            Next

            InstanceJEO = New JournalEntryObjectCollated
            DirectCast(InstanceJEO, JournalEntryObjectCollated).List = ALJEO
        Else
            Dim list() As JournalEntryObject = DataProvider.GetData(PatientId.ToString, New SingleFieldFilter("diagGepjId", InstanceJEO.DiagnosisGepjId))
            If list Is Nothing OrElse list.Length = 0 Then
                Me.Close()
                Exit Function
            End If
            InstanceJEO = list(0)
        End If
    End Function

	''' <summary>
	''' Order matters: DataProvider and InstanceJEO must be set before Me.Text, because Diagnose
	''' reads both. Init runs last, once the user ids are stored.
	''' </summary>
	Public Sub New(ByVal PatientId As Integer?, ByVal JEO As JournalEntryObject, ByVal DeciderId As String, ByVal DocumenterId As String, ByVal DataProv As IJournalSchemaDataProvider)
		MyClass.New()
        DataProvider = DataProv
        InstanceJEO = JEO
        Me.PatientId = PatientId
		Me.Text = "Diagnose : " & Me.Diagnose
		Me._DeciderId = DeciderId
        Me._DocumenterId = DocumenterId

        Init()
    End Sub


    ''' <summary>
    ''' InitView must add the list columns before SetFormData populates the list.
    ''' </summary>
    Private Sub Init()
        ButtonForceDiagClose.Text = "&Afslut administrativt"
        ButtonCancelDiagnose.Text = "Af&krft diagnose"

        InitView()
        InitParser()
        SetFormData()
	End Sub

	''' <summary>
	''' Joins the locations, which must already be sorted by AnatomyId, into one string. A location
	''' whose LastWholeTooth equals the previous one adds only its Laterality; otherwise a new
	''' comma-separated group starts with Focus and a dot. Example: two locations on the same tooth
	''' with Focus "16" and Lateralities "m" and "o", then one with Focus "17" and Laterality "d",
	''' give "16.mo,17.d".
	''' </summary>
	Private Function collateLocationNames(ByVal AL As ArrayList)
		Dim S As String = ""
		Dim lastTooth As Integer = -1
		For Each JLO As JournalLocationObject In AL
			If JournalHelper.LastWholeTooth(JLO.AnatomyId) = lastTooth Then
				'Combine
				S &= JLO.Laterality
			Else
				If S <> "" Then S &= ","
				S &= JLO.Focus & "."
				S &= JLO.Laterality
				lastTooth = JournalHelper.LastWholeTooth(JLO.AnatomyId)
			End If
		Next
		Return S
	End Function
	''' <summary>
	''' Builds the title from the first entry's diagnosis symbol term, or "N/A" when the symbol is
	''' missing. A single entry adds " i tand" with its focus, plus " flade" with its laterality
	''' when that is non-empty. A collated entry adds the collated string of its distinct locations.
	''' </summary>
	Private Function Diagnose() As String
		Dim JS As JournalSymbolObject
		Dim JEO As JournalEntryObject

        If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
            JEO = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(0)
        Else
            JEO = InstanceJEO
        End If


        JS = DataProvider.GetSymbol(JEO.DiagnosisClassId)
        Dim strDiagnose As String
        If Not JS Is Nothing Then
            strDiagnose = JS.Term
        Else
            strDiagnose = "N/A"
        End If

        Dim LS As LocationSorter = New LocationSorter

        If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
            Dim locations As New ArrayList
            For Each JEO2 As JournalEntryObject In DirectCast(InstanceJEO, JournalEntryObjectCollated).List
                ' DiagnosisLocation is read with .Value, so every collated entry needs a location.
                Dim JLO As JournalLocationObject = DataProvider.GetLocation(JEO2.DiagnosisLocation.Value)
                ' BinarySearch needs a list sorted by the same comparer, so locations is resorted after
                ' every add. Locations with an AnatomyId already present are skipped.
                If locations.BinarySearch(JLO, LS) < 0 Then
                    locations.Add(JLO)
                    locations.Sort(LS)
                End If
            Next
            locations.Sort(LS)
            strDiagnose &= " " & collateLocationNames(locations)
        Else
            Dim locationName As String
            Dim JLO As JournalLocationObject = DataProvider.GetLocation(JEO.DiagnosisLocation.Value)

            locationName = " i tand " & JLO.Focus
            If JLO.Laterality <> "" Then
                locationName &= " flade " & JLO.Laterality
            End If
            strDiagnose &= locationName
        End If

        Return strDiagnose
    End Function

    ''' <summary>
    ''' Only the first selected row is shown. The details form is modal and is disposed once it
    ''' closes.
    ''' </summary>
    Private Sub OnInterventionListClick(ByVal Sender As Object, ByVal e As EventArgs) Handles CLV.ItemActivate
        Dim JEO As JournalEntryObject = Nothing
        If CLV.SelectedItems.Count > 0 Then
            JEO = DirectCast(CLV.SelectedItems(0).Tag, JournalEntryObject)
            Dim FIO As New FormInterventionDetails
            FIO.setJournalEntryObject(JEO, DataProvider)
            FIO.ShowDialog()
            FIO.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the labels, note and intervention list and sets which buttons are enabled. It also
    ''' sets CurrentJEOS, which ButtonShowHistory_Click passes to the history lookup.
    ''' </summary>
    Private Sub SetFormData()
        Dim JEO As JournalEntryObject

        If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
            JEO = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(0)
        Else
            JEO = InstanceJEO
        End If


        LabelDiagnoseTitle.Text = Me.Diagnose
        ' The status line combines the status term, the documented timestamp and the dentist's
        ' name, with "Ukendt" when the name is unknown.
        LabelDiagnoseStatusTitle.Text = DataProvider.GetSymbol(JEO.DiagnosisStatusClassId).Term & " " & JEO.DiagnosisStatusDocumented.Value & " af " & GetDentistName(JEO.DiagnosisStatusDocumentedBy)
        TextBoxNotes.Text = JEO.Note

        Dim filterList As DataFilterList = New DataFilterList()
        Dim not_filter As SingleFieldNotFilter

        Dim eff_filter As SingleFieldFilter
        Dim tempArray() As JournalEntryObject


		' For a collated entry, rows are fetched once per distinct diagnosis id and combined.
		' CurrentJEOS then holds those fetched rows, while the single-entry branch stores only
		' InstanceJEO in it.
		If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
            Dim tempAL As ArrayList = New ArrayList
            Dim AL As List(Of JournalEntryObject) = New List(Of JournalEntryObject)
			For i As Integer = 0 To DirectCast(InstanceJEO, JournalEntryObjectCollated).List.Count - 1
                Dim JEO2 As JournalEntryObject = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(i)
				If Not tempAL.Contains(JEO2.DiagnosisGepjId) Then
                    not_filter = New SingleFieldNotFilter("interventKlassId", Nothing)
                    ' A fresh filter list is made for each id so filters from the previous id do
                    ' not pile up.
                    filterList = New DataFilterList
                    filterList.Add(not_filter)
                    eff_filter = New SingleFieldFilter("diagGepjId", JEO2.DiagnosisGepjId)
                    filterList.Add(eff_filter)

                    AL.AddRange(DataProvider.GetData(PatientId.Value, filterList))

                    tempAL.Add(JEO2.DiagnosisGepjId)
                End If
            Next
            CurrentJEOS = AL.ToArray

            CLV.Populate(AL, New InterventionViewFormat(DataProvider))

            tempArray = AL.ToArray
        Else
            not_filter = New SingleFieldNotFilter("interventKlassId", Nothing)
            filterList.Add(not_filter)
            eff_filter = New SingleFieldFilter("diagGepjId", InstanceJEO.DiagnosisGepjId)
            filterList.Add(eff_filter)


            tempArray = DataProvider.GetData(PatientId.Value, filterList)


            CLV.Populate(tempArray, New InterventionViewFormat(DataProvider))

            Dim COL As New List(Of JournalEntryObject)
            COL.Add(InstanceJEO)
            CurrentJEOS = COL.ToArray
        End If
        CLV.AutoSizeColumns()


		' Any of these three diagnosis status codes makes the form read-only; all other codes
		' enable the editing controls again.
		If JEO.DiagnosisStatusClassId = "TMTABA05" Or JEO.DiagnosisStatusClassId = "TMTABA04" Or JEO.DiagnosisStatusClassId = "TMTABA02" Then
			SetFormReadOnly(True)
		Else
			SetFormReadOnly(False)
		End If

		' Complete is disabled here when the first entry has no intervention class, and nothing
		' below enables it again.
		If JEO.InterventionClassId Is Nothing OrElse JEO.InterventionClassId = "" Then
			ButtonComplete.Enabled = False
		End If

        ' Stays True only when every fetched row has an intervention class and none has status
        ' "TMTABB09". An empty result also leaves it True, which disables Complete. Any "TMTABB09"
        ' row also checks the keep-open box and locks it.
        Dim allInterventionsAreCompleted As Boolean = True
        For Each JournalEntryObjectTempVar As JournalEntryObject In tempArray
            If Not JournalEntryObjectTempVar.InterventionClassId Is Nothing Then
                If JournalEntryObjectTempVar.InterventionStatusClassId = "TMTABB09" Then
                    CheckBoxKeepOpen.Checked = True
                    CheckBoxKeepOpen.Enabled = False
					allInterventionsAreCompleted = False
                End If
            Else
				allInterventionsAreCompleted = False
			End If
        Next

        If allInterventionsAreCompleted Then
            ButtonComplete.Enabled = False
        End If

    End Sub

    Private Sub SetFormReadOnly(ByVal yes As Boolean)

        ' Notes can be appended even when the form is read-only.
        ButtonAppendNote.Enabled = True

        If yes Then
            CheckBoxKeepOpen.Enabled = False
            ButtonParse.Enabled = False
            ButtonForceDiagClose.Enabled = False
            ButtonCancelDiagnose.Enabled = False
        Else
            CheckBoxKeepOpen.Enabled = True
            ButtonParse.Enabled = True
            ButtonForceDiagClose.Enabled = True
            ButtonCancelDiagnose.Enabled = True
        End If

    End Sub
    Private Function GetDentistName(ByVal dentistid As String) As String
        Dim defaultname As String = "Ukendt"
        Dim name As String = DataProvider.GetDentistName(dentistid)
        ' Falls back to "Ukendt" when the provider returns Nothing.
        If Not name Is Nothing Then Return name Else Return defaultname
    End Function

    Private Sub InitView()
        GroupBoxInterventions.Controls.Add(CLV)
        CLV.Dock = DockStyle.Fill
        Dim ch As New System.Windows.Forms.ColumnHeader
        ch.Text = "Intervention"
        CLV.Columns.Add(ch)

        ch = New System.Windows.Forms.ColumnHeader
        ch.Text = "Materialer"
        CLV.Columns.Add(ch)

        ch = New System.Windows.Forms.ColumnHeader
        ch.Text = "Status"
        CLV.Columns.Add(ch)

    End Sub

	Private Sub InitParser()
		GroupBoxParser.Controls.Add(PI)
		PI.Dock = DockStyle.Fill

    End Sub

    Private Sub ButtonParse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonParse.Click
        ' An empty input box does nothing.
        If PI.RichTextBoxInput.Text.Length > 0 Then
            ParseInput()
        End If
    End Sub

    ''' <summary>
    ''' Parses the input text into interventions for the first diagnosis, and for a collated entry
    ''' for each other distinct diagnosis too. Parsed entries without an intervention class become
    ''' notes, and the keep-open box decides their status. The rest is saved in one Create call.
    ''' </summary>
    Private Sub ParseInput()
        log.Debug("SOMEONE DECIDE WHAT TO DO ABOUT ASSISTANT HERE !!!")
        If _DeciderId Is Nothing Then
            MsgBox("Der skal vlges en behandler")
        Else
            Dim JE As JournalEntry
            Try
                JE = PI.ParseInput()
            Catch ex As JournalRecognitionException
                MsgBox("Input kunne ikke genkendes! Prøv igen og tryk F2 for at få hjælp.")
                Exit Sub
            Catch ex As Exception
                MsgBox("Der opstod en fejl ved læsning af input!")
                Exit Sub
            End Try

            Dim JEO As JournalEntryObject
            If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
                JEO = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(0)
            Else
                JEO = InstanceJEO
            End If


            ' An id of 0 is treated as a missing diagnosis and nothing is saved.
            If JEO.DiagnosisGepjId = 0 Then
                MsgBox("Der opstod en intern fejl - en diagnose mangler.")
                Exit Sub
            End If
            Dim AL As List(Of JournalEntryObject) = JEOG.ParseForInterventionsToOpenDiagnose(JE, JEO)
            ' The other diagnoses are parsed only when the first one produced entries.
            If (AL IsNot Nothing) AndAlso AL.Count <> 0 Then
                If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
                    Dim AL2 As ArrayList = New ArrayList
                    AL2.Add(JEO.DiagnosisGepjId)
                    ' Starts at index 1 because AL2 already holds the first entry's id. With ids
                    ' 5, 5, 7 only the entry with 7 is parsed again.
                    For i As Integer = 1 To DirectCast(InstanceJEO, JournalEntryObjectCollated).List.Count - 1
                        Dim JEO2 As JournalEntryObject = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(i)
                        If Not AL2.Contains(JEO2.DiagnosisGepjId) Then
                            AL.AddRange(JEOG.ParseForInterventionsToOpenDiagnose(JE, JEO2))
                            AL2.Add(JEO2.DiagnosisGepjId)
                        End If
                    Next
                End If

                ' Removal happens in a second loop because a List(Of T) cannot be changed while
                ' For Each walks it.
                Dim AL_remove As New ArrayList
                For Each JEO_temp As JournalEntryObject In AL
                    If JEO_temp.InterventionClassId Is Nothing Then
                        Me.AppendNoteToDiagnosis(JEO_temp.Note)
                        AL_remove.Add(JEO_temp)
                    End If
                Next
                For Each JEO_temp As JournalEntryObject In AL_remove
                    AL.Remove(JEO_temp)
                Next
                ' With keep-open checked, every parsed intervention is saved with status
                ' "TMTABB09".
                If CheckBoxKeepOpen.Checked = True Then
                    For Each JEO_temp As JournalEntryObject In AL
                        If Not JEO_temp.InterventionClassId Is Nothing Then
                            JEO_temp.InterventionStatusClassId = "TMTABB09"
                        End If
                    Next
                End If
                ' The input is cleared only when a patient id exists and Create returns
                ' non-Nothing, so text that failed to save stays for another try.
                If PatientId.HasValue AndAlso Not DataProvider.Create(AL.ToArray(), PatientId.Value, _DocumenterId, _DeciderId) Is Nothing Then
                    PI.RichTextBoxInput.Text = ""
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Orders JournalLocationObject items by AnatomyId. Diagnose uses it both to sort and for
    ''' BinarySearch, so both agree on the order.
    ''' </summary>
    Private Class LocationSorter
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim JLO1 As JournalLocationObject = x
            Dim JLO2 As JournalLocationObject = y
            Return JLO1.AnatomyId.CompareTo(JLO2.AnatomyId)
        End Function
    End Class

    Private Sub FormJournalEntryOpen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub ButtonForceDiagClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonForceDiagClose.Click
        ' "TMTABA04" is one of the codes that make SetFormData switch to read-only.
        SetNewStatusOnDiagnose("TMTABA04")
    End Sub

    ''' <summary>
    ''' For a collated entry, every list item, including several with the same diagnosis id, goes to
    ''' the provider in one call.
    ''' </summary>
    Private Sub SetNewStatusOnDiagnose(ByVal Status As String)
        Dim JEOList As New ArrayList
        If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
            JEOList.AddRange(DirectCast(InstanceJEO, JournalEntryObjectCollated).List)
        Else
            JEOList.Add(InstanceJEO)
        End If
        DataProvider.ChangeStatusOnDiagnose(JEOList, Status)
    End Sub

    Private Sub ButtonCancelDiagnose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancelDiagnose.Click
        ' "TMTABA02" is also one of the read-only codes checked in SetFormData.
        SetNewStatusOnDiagnose("TMTABA02")
    End Sub

#Region "Add document on diagnosis"

    Private Sub ButtonAppendNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAppendNote.Click
        ' An empty note is rejected; after a successful append the input box is cleared.
        If TextBoxNoteInput.Text <> "" Then
            AppendNoteToDiagnosis(TextBoxNoteInput.Text)
            TextBoxNoteInput.Text = ""
        Else
            MsgBox("Udfyld note feltet først.")
        End If

    End Sub

    ''' <summary>
    ''' Saves the note as a clone stamped with the current time and the decider and documenter ids:
    ''' one clone for a single entry, or one per distinct diagnosis id for a collated entry.
    ''' </summary>
    Private Sub AppendNoteToDiagnosis(ByVal note As String)
        Dim newJEO As JournalEntryObject = InstanceJEO
        If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
            Dim doneDiagnosisIds As New ArrayList

            ' Detached so the provider's event does not refresh the form once per saved note; the
            ' handler is attached again after the loop.
            RemoveHandler DataProvider.DataOutOfSyncEvent, AddressOf JEM_DataOutOfSyncEvent
            For i As Integer = 0 To DirectCast(InstanceJEO, JournalEntryObjectCollated).List.Count - 1
                Dim JEO As JournalEntryObject = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(i)

                If Not doneDiagnosisIds.Contains(JEO.DiagnosisGepjId) Then
                    Dim newJEObj As JournalEntryObject = DirectCast(JEO.Clone(), JournalEntryObject)

                    newJEObj.DiagnosisStatusDecided = DateTime.Now
                    newJEObj.DiagnosisStatusDocumented = DateTime.Now

                    newJEObj.DiagnosisStatusDecidedBy = _DeciderId
                    newJEObj.DiagnosisStatusDocumentedBy = _DocumenterId

                    newJEObj.Note = note
                    DataProvider.AddJournalNoteToDiag(newJEObj)
                    doneDiagnosisIds.Add(JEO.DiagnosisGepjId)
                End If
            Next
            AddHandler DataProvider.DataOutOfSyncEvent, AddressOf JEM_DataOutOfSyncEvent

            ' The collated branch refreshes itself because its handler was detached during the
            ' writes. The single-entry branch redraws only through DataOutOfSyncEvent.
            RefreshInstanceJEO()
            SetFormData()
        Else
            newJEO = CType(InstanceJEO.Clone, JournalEntryObject)

            newJEO.DiagnosisStatusDecided = DateTime.Now
            newJEO.DiagnosisStatusDocumented = DateTime.Now

            newJEO.DiagnosisStatusDecidedBy = _DeciderId
            newJEO.DiagnosisStatusDocumentedBy = _DocumenterId

            newJEO.Note = TextBoxNoteInput.Text
            newJEO.Note = note
            DataProvider.AddJournalNoteToDiag(newJEO)
        End If
    End Sub

    Private Sub JEM_DataOutOfSyncEvent(ByVal Key As String) Handles _DataProvider.DataOutOfSyncEvent
		' Only events whose key equals this form's patient id trigger a refetch and redraw.
		If PatientId.ToString = Key Then
			RefreshInstanceJEO()
			SetFormData()
		End If
	End Sub

#End Region

	Private Sub ButtonInvalidateAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonInvalidateAll.Click
		Dim response As MsgBoxResult
		response = MsgBox("Vil du markere denne diagnose, samt alle påførte interventioner og materialer som en fejlindtastning?" & vbCrLf & "Hvis du svarer 'Ja' vil diagnosen ikke længere være synlig på patienten", MsgBoxStyle.YesNoCancel)
		' Only Yes acts; No and Cancel leave everything unchanged.
		If response = MsgBoxResult.Yes Then
            If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
                Dim doneDiagnosisIds As New ArrayList

                RemoveHandler DataProvider.DataOutOfSyncEvent, AddressOf JEM_DataOutOfSyncEvent
                For i As Integer = 0 To DirectCast(InstanceJEO, JournalEntryObjectCollated).List.Count - 1
                    Dim JEO As JournalEntryObject = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(i)

                    ' Every collated item gets a new documented time, but InvalidateGepjId runs
                    ' once per distinct diagnosis id.
                    JEO.DiagnosisStatusDocumented = Now

                    If Not doneDiagnosisIds.Contains(JEO.DiagnosisGepjId) Then
                        DataProvider.InvalidateGepjId(JEO)
                        doneDiagnosisIds.Add(JEO.DiagnosisGepjId)
                    End If
                Next
            Else
                Dim JEO As JournalEntryObject

                JEO = CType(InstanceJEO.Clone, JournalEntryObject)
                JEO.DiagnosisStatusDocumented = Now

                RemoveHandler DataProvider.DataOutOfSyncEvent, AddressOf JEM_DataOutOfSyncEvent

                DataProvider.InvalidateGepjId(JEO)

            End If
            ' Setting DialogResult on a form shown with ShowDialog closes it.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub ButtonShowHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonShowHistory.Click
        Dim JSEOs As JournalEntryStatusObject()
        ' Looks up history for the rows that SetFormData last stored in CurrentJEOS.
        JSEOs = _DataProvider.GetStatusHistory(CurrentJEOS)

        If JSEOs IsNot Nothing Then

            Dim showStatus As New FormJournalEntryStatusList

            Array.Sort(JSEOs, New ListViewStatusHistorySorter)
            ' Sorting is turned off so the list keeps the order from Array.Sort.
            showStatus.CleverListViewMain.Sorting = SortOrder.None
            showStatus.CleverListViewMain.Populate(JSEOs, New JournalEntryStatusViewFormat(_DataProvider, CurrentJEOS))
            Try
                showStatus.ShowDialog(Me)
			Catch ex As Exception
                MsgBox("Der opstod et problem med visning af historik" & Chr(13) & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, marks each diagnosis and each of its interventions still in status
    ''' "TMTABB09" as completed, in one SetStatus call, then closes the form with OK.
    ''' </summary>
    Private Sub ButtonComplete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonComplete.Click
        Dim result As MsgBoxResult
        result = MsgBox("Vil du markere diagnosen samt alle interventioner som gennemført?", MsgBoxStyle.YesNoCancel)
        If result = MsgBoxResult.Yes Then

            Dim DiagnoseIdList As New ArrayList
            Dim InterventionIdList As New ArrayList

            RemoveHandler DataProvider.DataOutOfSyncEvent, AddressOf JEM_DataOutOfSyncEvent

            If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
                Dim JEO As JournalEntryObject = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(0)
            Else
                Dim JEO As JournalEntryObject = InstanceJEO
            End If

            Dim filterList As DataFilterList = New DataFilterList()
            Dim not_filter As SingleFieldNotFilter

            Dim eff_filter As SingleFieldFilter
            Dim tempArray() As JournalEntryObject

            ' Same fetch as in SetFormData: rows are collected once per distinct diagnosis id.
            If InstanceJEO.GetType Is GetType(JournalEntryObjectCollated) Then
                Dim tempAL As ArrayList = New ArrayList
                Dim AL As List(Of JournalEntryObject) = New List(Of JournalEntryObject)
                For i As Integer = 0 To DirectCast(InstanceJEO, JournalEntryObjectCollated).List.Count - 1
                    Dim JEO3 As JournalEntryObject = DirectCast(InstanceJEO, JournalEntryObjectCollated).List(i)
                    If Not tempAL.Contains(JEO3.DiagnosisGepjId) Then
                        not_filter = New SingleFieldNotFilter("interventKlassId", Nothing)
                        filterList = New DataFilterList
                        filterList.Add(not_filter)
                        eff_filter = New SingleFieldFilter("diagGepjId", JEO3.DiagnosisGepjId)
                        filterList.Add(eff_filter)

                        AL.AddRange(DataProvider.GetData(PatientId.Value, filterList))

                        tempAL.Add(JEO3.DiagnosisGepjId)
                    End If
                Next
                tempArray = AL.ToArray
            Else
                not_filter = New SingleFieldNotFilter("interventKlassId", Nothing)
                filterList.Add(not_filter)
                eff_filter = New SingleFieldFilter("diagGepjId", InstanceJEO.DiagnosisGepjId)
                filterList.Add(eff_filter)
                tempArray = DataProvider.GetData(PatientId.Value, filterList)
            End If

            Dim AL2 As ArrayList = New ArrayList
            For Each JournalEntryObjectTempVar As JournalEntryObject In tempArray

                Dim tempJEO As JournalEntryObject
                ' The first row for each diagnosis id yields one diagnosis-status clone with code
                ' "TMTABA05" and a cleared documented time.
                If Not DiagnoseIdList.Contains(JournalEntryObjectTempVar.DiagnosisGepjId) Then

                    tempJEO = New JournalEntryObject
                    tempJEO = CType(JournalEntryObjectTempVar.Clone, JournalEntryObject)
                    tempJEO.DiagnosisStatusClassId = "TMTABA05"
                    tempJEO.DiagnosisStatusDocumented = Nothing
                    tempJEO.InterventionGepjId = 0 'SIC !!!
                    AL2.Add(tempJEO)

                    DiagnoseIdList.Add(JournalEntryObjectTempVar.DiagnosisGepjId)

                End If
                If Not JournalEntryObjectTempVar.InterventionClassId Is Nothing Then
                    If JournalEntryObjectTempVar.InterventionStatusClassId = "TMTABB09" Then
                        ' Each distinct intervention id in "TMTABB09" yields one clone with
                        ' DiagnosisGepjId 0, the current decider and status "TMTABB10".
                        If Not InterventionIdList.Contains(JournalEntryObjectTempVar.InterventionGepjId) Then

                            tempJEO = New JournalEntryObject
                            tempJEO = CType(JournalEntryObjectTempVar.Clone, JournalEntryObject)
                            tempJEO.DiagnosisGepjId = 0
                            tempJEO.DiagnosisStatusDocumented = Nothing
                            tempJEO.DiagnosisStatusDecidedBy = _DeciderId

                            tempJEO.InterventionStatusClassId = "TMTABB10"

                            AL2.Add(tempJEO)

                            InterventionIdList.Add(JournalEntryObjectTempVar.InterventionGepjId)

                        End If
                    End If
                End If

            Next


            DataProvider.SetStatus(AL2)

            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Focus starts in the note box and moves to the parser input when ButtonParse is enabled,
    ''' which SetFormReadOnly allows only when the form is not read-only.
    ''' </summary>
    Private Sub FormJournalEntryOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.ActiveControl = TextBoxNoteInput
		TextBoxNoteInput.Focus()
		log.Debug(Me.ActiveControl.Name)

        If Not PI Is Nothing Then
            If ButtonParse.Enabled = True AndAlso Not PI.RichTextBoxInput Is Nothing Then
                Me.ActiveControl = PI.RichTextBoxInput
                PI.RichTextBoxInput.Focus()
            End If
        End If
    End Sub
End Class
