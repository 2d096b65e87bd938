' Implements a journal schema as a WinForms user control: it turns the main page's text boxes,
' check boxes, date pickers and two per-tooth grids into one JournalInterventionResultObject tree
' keyed by class ids, and it rebuilds the page from such a tree. The host calls
' SetSchemaDataProvider and SetInstanceJournalEntry first, because FillContinuation reads both
' DataProvider and InstanceJEO. It then calls SetJournalEntryResultObjects to load and
' GetJournalEntryResultObjects to collect what should be saved. MainFormChanged is set by change
' handlers bound across all nested controls, and it decides whether the main page is returned
' again. Each "TMTDBC" result becomes a disabled ControlTraumaConsultation stacked in
' PanelConsultations, and only consultations added since the last load are returned for saving.
Imports PrireRel.Journal.ArcheTypes
Imports PrireRel.Journal.Controls
Imports PrireRel.Controls
Imports PrireRel.Journal
Imports PrireRel.Data
Imports PrireRel.Controls.ExtListView

Public Class TraumaSchema
    Inherits UserControl
    Implements IJournalSchema

    ''' <summary>
    ''' Declared to satisfy the interface; nothing in this class raises it.
    ''' </summary>
    Public Event CreateBooking As CreateBookingEventHandler Implements IJournalSchema.CreateBooking

    ''' <summary>
    ''' InitializeComponent must run first, because init configures the grids and binds change
    ''' handlers on the controls it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        init()
    End Sub

    ' Handler for our OutOfSyncDelegate
    ' This method is called when our data becomes out of sync with the server
    Private Sub HandleOutOfSync(Key As String) Handles DataProvider.DataOutOfSyncEvent
        ' Update us since our data got out of sync
        FillContinuation()
    End Sub

    ''' <summary>
    ''' As a WithEvents field, assigning it in SetSchemaDataProvider hooks HandleOutOfSync to the
    ''' provider's DataOutOfSyncEvent, so the continuation list reloads whenever the provider
    ''' reports stale data.
    ''' </summary>
    Private WithEvents DataProvider As IJournalSchemaDataProvider


    ' These are the class ids used by the columns of our location grids
    ' This means we give these Ids and their value to the datamanager,
    ' does not have much to do with what we display
    Dim gridUndersoegelseKlassIds() As String = {"TMTDBAC008", "TMTDBAC009", "TMTDBAC010", "TMTDBAC011", "TMTDBAC012",
                                                "TMTDBAC013", "TMTDBAC014", "TMTDBAC015", "TMTDBAC016", "TMTDBAC017",
                                                "TMTDBAC018", "TMTDBAC019", "TMTDBAC020", "TMTDBAC021", "TMTDBAC022"}
    ''' <summary>
    ''' An id's position in each array plus one gives its grid column, because column 0 holds the
    ''' tooth name: index 0 maps to column 1. The examination array has 15 ids and this one has 11,
    ''' and both getMainPageResult and populateMainPage rely on this mapping.
    ''' </summary>
    Dim gridTreatmentKlassIds() As String = {"TMTDBAB005", "TMTDBAB006", "TMTDBAB007", "TMTDBAB008", "TMTDBAB009",
                                             "TMTDBAB010", "TMTDBAB011", "TMTDBAB012", "TMTDBAB013", "TMTDBAB014", "TMTDBAB015"}

    ''' <summary>
    ''' Builds a top-level object carrying InterventionId, with one sub-result per field, each
    ''' produced by an archetype wrapper whose Result is appended. ResultType and the status fields
    ''' are filled in afterwards by GetJournalEntryResultObjects.
    ''' </summary>
    Private Function getMainPageResult(InterventionId As String) As JournalInterventionResultObject
        Dim arche As ArcheTypeResult

        Dim toplevel As New JournalInterventionResultObject()
        toplevel.InterventionId = InterventionId
        toplevel.SubResults = New List(Of JournalInterventionResultObject)
        ' Text fields are stored even when empty, so every string field yields a sub-result on
        ' each save.
        arche = New StrSimple("TMTDBA001", TextBoxSted.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBA002", TextBoxHvordan.Text)
        toplevel.SubResults.Add(arche.Result)
        ' Only the first radio button is stored; populateMainPage checks the other button when the
        ' value is False.
        arche = New BinarySimple("TMTDBA003", RadioButtonSkadenSketMindre.Checked)
        toplevel.SubResults.Add(arche.Result)
        ' The calendar day comes from the date picker and the hours, minutes and seconds from the
        ' time picker. For example, any day combined with a time picker at 14:05:30 gives that day
        ' at 14:05:30, with milliseconds dropped.
        Dim skadeDato As DateTime = New DateTime(DateTimePickerDate.Value.Year, DateTimePickerDate.Value.Month, DateTimePickerDate.Value.Day, DateTimePickerTime.Value.Hour, DateTimePickerTime.Value.Minute, DateTimePickerTime.Value.Second)
        arche = New DateSimple("TMTDBA004", skadeDato)
        toplevel.SubResults.Add(arche.Result)

        ' Undersoegelse
        arche = New StrSimple("TMTDBAC001", TextBoxBloeddelsskade.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAC002", TextBoxKaebeFractur.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAC003", TextBoxOkklusionHoejre.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAC005", TextBoxOkklusionVenstre.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAC006", TextBoxOkklusionFront.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAC007", TextBoxOverbid.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAC004", TextBoxPladsforhold.Text)
        toplevel.SubResults.Add(arche.Result)

        'Forsikring
        arche = New AddressSimple("TMTDBAA001", TextBoxForsikingNavn.Text, TextBoxForsikringAdresse.Text, "0000", TextBoxForsikringTlf.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAA002", TextBoxPoliceNr.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAA003", TextBoxSkadeNr.Text)
        toplevel.SubResults.Add(arche.Result)
        ' Both dates are optional and are written only when their check box is ticked.
        ' populateMainPage ticks the box only when the sub-result is present, so an absent id
        ' loads back as unticked.
        If CheckBoxAnmeldt.Checked Then
            arche = New DateSimple("TMTDBAA004", DateTimePickerAnmeldt.Value)
            toplevel.SubResults.Add(arche.Result)
        End If
        If CheckBoxBekraeftet.Checked Then
            arche = New DateSimple("TMTDBAA005", DateTimePickerBekraeftet.Value)
            toplevel.SubResults.Add(arche.Result)
        End If
        arche = New BinarySimple("TMTDBAA006", CheckBoxKopiTilHjemmet.Checked)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAA007", TextBoxErstatning.Text)
        toplevel.SubResults.Add(arche.Result)

        ' behandling
        arche = New StrSimple("TMTDBAB001", TextBoxHospital.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAB002", TextBoxPenicillin.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAB003", TextBoxTetanus.Text)
        toplevel.SubResults.Add(arche.Result)
        arche = New StrSimple("TMTDBAB004", TextBoxDentaleDiagnoser.Text)
        toplevel.SubResults.Add(arche.Result)

        ' Bemaerkninger
        arche = New StrSimple("TMTDBAB016", TextBoxNoter.Text)
        toplevel.SubResults.Add(arche.Result)

        'grids
        Dim gridLine As Integer = 0
        ' Walks grid rows 0 to 12, skipping a row whose tooth cell is Nothing. For a named row,
        ' the tooth name is converted to an anatomy id once and attached to every cell of both
        ' grids in that row. This relies on GridTreatment's row holding the same tooth, which
        ' AddTooth ensures by filling the same row in both grids.
        While gridLine <= 12
            If Not GridUndersoegelse.GetCell(gridLine, 0).Value Is Nothing Then
                Dim ThisToothIdLocation As Integer = JournalHelper.CalcAnatomiIdFromToothName(GridUndersoegelse.GetCell(gridLine, 0).Value)
                For i As Integer = 0 To gridUndersoegelseKlassIds.Length - 1
                    ' Column i + 1 is read for id i, so i = 0 reads column 1. Cells are emitted
                    ' whatever they hold, so each named row adds 15 + 11 = 26 sub-results.
                    Dim thisValue As String = GridUndersoegelse.GetCell(gridLine, i + 1).Value
                    Dim ArcheVal As LocationStrSimple
                    ArcheVal = New LocationStrSimple(gridUndersoegelseKlassIds(i), thisValue, ThisToothIdLocation)
                    toplevel.SubResults.Add(ArcheVal.Result)
                Next
                For i As Integer = 0 To gridTreatmentKlassIds.Length - 1
                    Dim thisValue As String = GridTreatment.GetCell(gridLine, i + 1).Value
                    Dim ArcheVal As LocationStrSimple
                    ArcheVal = New LocationStrSimple(gridTreatmentKlassIds(i), thisValue, ThisToothIdLocation)
                    toplevel.SubResults.Add(ArcheVal.Result)
                Next
            End If
            gridLine += 1
        End While

        Return toplevel
    End Function

    ''' <summary>
    ''' Holds the last main-page tree loaded. Nothing means no main page was loaded, which makes
    ''' GetJournalEntryResultObjects build one.
    ''' </summary>
    Private MainPageJIRO As JournalInterventionResultObject
    ''' <summary>
    ''' Set to True by any bound control's change event. It is cleared after loading, so filling
    ''' controls from code does not count as an edit.
    ''' </summary>
    Private MainFormChanged As Boolean = False


    ''' <summary>
    ''' Rebuilds the main page from a stored tree. Change handlers are unbound while controls are
    ''' set, so loading neither raises ContentChanged nor marks the page changed; they are rebound
    ''' at the end.
    ''' </summary>
    Private Sub populateMainPage(MPJIRO As JournalInterventionResultObject)
        BindChangeHandlers(False)

        ' The optional dates start hidden and unticked; only their sub-results turn them back on.
        DateTimePickerAnmeldt.Visible = False
        CheckBoxAnmeldt.Checked = False

        DateTimePickerBekraeftet.Visible = False
        CheckBoxBekraeftet.Checked = False

        Dim thisRes As JournalInterventionResultObject

        Dim teeth As New ArrayList
        Dim gridUnderSoegelses As New ArrayList
        Dim gridTreatments As New ArrayList

        ' A single pass over the tree: the Select routes scalar ids to controls, while the checks
        ' below collect grid cells independently. Ids matched by neither are ignored, and fields
        ' absent from the tree keep whatever they held before.
        For Each thisRes In MPJIRO.SubResults
            Select Case thisRes.ResultType
                Case "TMTDBA001"
                    TextBoxSted.Text = (New StrSimple(thisRes)).StringValue

                Case "TMTDBA002"
                    TextBoxHvordan.Text = (New StrSimple(thisRes)).StringValue

                Case "TMTDBA003"
                    If (New BinarySimple(thisRes)).BinaryValue = True Then
                        RadioButtonSkadenSketMindre.Checked = True
                    Else
                        RadioButtonSkadenSketMere.Checked = True
                    End If

                Case "TMTDBA004"
                    ' Both pickers receive the full value and each shows its own part, which
                    ' reverses the split made in getMainPageResult.
                    Dim dtVal As DateTime = (New DateSimple(thisRes)).DateValue
                    DateTimePickerDate.Value = dtVal
                    DateTimePickerTime.Value = dtVal


                Case "TMTDBAC001"
                    TextBoxBloeddelsskade.Text = (New StrSimple(thisRes)).StringValue

                Case "TMTDBAC002"
                    TextBoxKaebeFractur.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAC003"
                    TextBoxOkklusionHoejre.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAC005"
                    TextBoxOkklusionVenstre.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAC006"
                    TextBoxOkklusionFront.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAC007"
                    TextBoxOverbid.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAC004"
                    TextBoxPladsforhold.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAA001"
                    Dim value As AddressSimple = New AddressSimple(thisRes)
                    TextBoxForsikingNavn.Text = value.Name
                    TextBoxForsikringAdresse.Text = value.Address
                    TextBoxForsikringTlf.Text = value.PhoneNumber

                Case "TMTDBAA002"
                    TextBoxPoliceNr.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAA003"
                    TextBoxSkadeNr.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAA004"
                    DateTimePickerAnmeldt.Value = (New DateSimple(thisRes)).DateValue
                    DateTimePickerAnmeldt.Visible = True
                    CheckBoxAnmeldt.Checked = True
                Case "TMTDBAA005"
                    DateTimePickerBekraeftet.Value = (New DateSimple(thisRes)).DateValue
                    DateTimePickerBekraeftet.Visible = True
                    CheckBoxBekraeftet.Checked = True
                Case "TMTDBAA006"
                    CheckBoxKopiTilHjemmet.Checked = (New BinarySimple(thisRes)).BinaryValue
                Case "TMTDBAA007"
                    TextBoxErstatning.Text = (New StrSimple(thisRes)).StringValue

                Case "TMTDBAB001"
                    TextBoxHospital.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAB002"
                    TextBoxPenicillin.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAB003"
                    TextBoxTetanus.Text = (New StrSimple(thisRes)).StringValue
                Case "TMTDBAB004"
                    TextBoxDentaleDiagnoser.Text = (New StrSimple(thisRes)).StringValue

                Case "TMTDBAB016"
                    TextBoxNoter.Text = (New StrSimple(thisRes)).StringValue

            End Select

            ' NB: Aggregates  - two screens, both uses the same DB tables etc.
            ' We "separate" the Undersoegelses and the "Treatments" by converting
            ' each result to their respective datatype, then afterwards we assign these
            ' to their respective grids

            If Array.IndexOf(gridUndersoegelseKlassIds, thisRes.ResultType) <> -1 Then
                ' Each anatomy id enters teeth once, so a tooth with cells in both grids gets a
                ' single row.
                Dim arcResult = New LocationStrSimple(thisRes)
                If Not teeth.Contains(arcResult.AnatomiId) Then teeth.Add(arcResult.AnatomiId)
                gridUnderSoegelses.Add(arcResult)
            End If

            If Array.IndexOf(gridTreatmentKlassIds, thisRes.ResultType) <> -1 Then
                Dim arcResult = New LocationStrSimple(thisRes)
                If Not teeth.Contains(arcResult.AnatomiId) Then teeth.Add(arcResult.AnatomiId)
                gridTreatments.Add(arcResult)
            End If

        Next

        ' Sorting and then reversing orders the rows by descending anatomy id; for example, ids
        ' 21, 11, 22 become 22, 21, 11. Because initGrids cleared the grids and AddTooth fills
        ' empty rows top-down, a tooth's row index equals its position in this list.
        teeth.Sort()
        teeth.Reverse()

        For Each AnatomiId As Integer In teeth
            AddTooth(JournalHelper.CalcToothNameFromAnatomiId(AnatomiId))
        Next

        ' The row comes from the tooth's position in teeth and the column from the id's index plus
        ' one. For example, the third treatment id for the tooth at position 1 lands in row 1,
        ' column 3.
        For Each arcResult As LocationStrSimple In gridTreatments
            Dim lineNumber As Integer =
                    teeth.IndexOf(arcResult.AnatomiId)
            Dim colNumber As Integer =
                    Array.IndexOf(Of String)(gridTreatmentKlassIds,
                        arcResult.Result.ResultType) + 1
            GridTreatment.GetCell(lineNumber, colNumber).Value = arcResult.StringValue
        Next

        For Each arcResult As LocationStrSimple In gridUnderSoegelses
            Dim lineNumber As Integer = teeth.IndexOf(arcResult.AnatomiId)
            Dim colNumber As Integer = Array.IndexOf(Of String)(gridUndersoegelseKlassIds, arcResult.Result.ResultType) + 1
            GridUndersoegelse.GetCell(lineNumber, colNumber).Value = arcResult.StringValue
        Next

        ' Loading a tree also reloads the related journal entries.
        FillContinuation()
        BindChangeHandlers(True)
        ' Cleared after rebinding, so the loaded state counts as unchanged.
        MainFormChanged = False
    End Sub


    ''' <summary>
    ''' Fetches the entries under the instance's parent diagnosis for the instance's patient, so
    ''' InstanceJEO and DataProvider must already be set. Notes of entries classed "TMTAR01" are
    ''' joined, each followed by CRLF, into the free-text box. All other entries are collated and
    ''' shown in the list view.
    ''' </summary>
    Private Sub FillContinuation()
        ' Fill in continuation
        Dim jeos As JournalEntryObject() = DataProvider.GetJournalEntriesForParentDiagId(InstanceJEO.PatientId, InstanceJEO.DiagnosisGepjId)
        Dim freeTextFromOldDB As New Text.StringBuilder
        Dim theRest As New List(Of JournalEntryObject)
        For Each jeo As JournalEntryObject In jeos
            If jeo.DiagnosisClassId <> "TMTAR01" Then
                theRest.Add(jeo)
            Else
                freeTextFromOldDB.Append(jeo.Note)
                freeTextFromOldDB.Append(vbCrLf)
            End If
        Next
        ' Thats the easy part - all free text entries, now get the rest
        Dim RestArray = JournalHelper.CollateEntries(theRest.ToArray)
        ControlJournalContinuation1.CLV.Populate(RestArray, New JournalEntryViewFormat(DataProvider))
        ControlJournalContinuation1.TextBoxJournalLinesFreeText.Text = freeTextFromOldDB.ToString
    End Sub


    ''' <summary>
    ''' Clears both grids and calls LockColumn on columns 0 to 12 again, as init does. Cells are
    ''' unlocked only for rows that AddTooth fills.
    ''' </summary>
    Private Sub initGrids()
        GridUndersoegelse.ClearValues()
        GridTreatment.ClearValues()
        For i As Integer = 0 To 12
            GridUndersoegelse.LockColumn(i)
            GridTreatment.LockColumn(i)
        Next
    End Sub


    ''' <summary>
    ''' Returns the main page only when it was edited or never loaded, stamped "TMTDBA" with the
    ''' decider and documenter ids, followed by results from consultations added since the last
    ''' load. Loaded consultations are never returned, so with no edits and no new consultations the
    ''' list is empty.
    ''' </summary>
    Public Function GetJournalEntryResultObjects(InterventionId As Integer) As List(Of JournalInterventionResultObject) Implements IJournalSchema.GetJournalEntryResultObjects
        Dim retLst As New List(Of JournalInterventionResultObject)

        If MainFormChanged OrElse MainPageJIRO Is Nothing Then
            Dim thisRes As JournalInterventionResultObject
            thisRes = getMainPageResult(InterventionId)
            thisRes.ResultType = "TMTDBA"
            thisRes.StatusDecidedBy = _DeciderId
            thisRes.StatusDocumentedBy = _DocumenterId
            retLst.Add(thisRes)
        End If

        ' Each new consultation's result takes this intervention id, overwriting any value it
        ' held.
        For Each ctc As ControlTraumaConsultation In NewControlsSinceLast
            Dim thisRes As JournalInterventionResultObject
            thisRes = ctc.JournalInterventionResult
            thisRes.InterventionId = InterventionId
            retLst.Add(thisRes)
        Next

        Return retLst
    End Function


    ''' <summary>
    ''' Loads a saved set. It removes and disposes every consultation control, shrinking the height
    ''' by 200 for each, and resets the grids. It then takes a "TMTDBA" entry as the main page and
    ''' creates one disabled consultation per "TMTDBC" entry, in list order; other types are
    ''' ignored.
    ''' </summary>
    Public Sub SetJournalEntryResultObjects(Value As List(Of JournalInterventionResultObject)) Implements IJournalSchema.SetJournalEntryResultObjects
        NewControlsSinceLast.Clear()
        Dim ctlcoll As New ArrayList
        ' The controls are copied into an ArrayList first, because removing them while iterating
        ' the live collection would change it mid-loop.
        ctlcoll.AddRange(PanelConsultations.Controls)
        For Each ctrl As Control In ctlcoll
            PanelConsultations.Controls.Remove(ctrl)
            Me.Height -= 200
            ctrl.Dispose()
        Next

        initGrids()
        MainPageJIRO = Nothing

        Dim thisRes As JournalInterventionResultObject
        For Each thisRes In Value
            ' If several "TMTDBA" entries appear, the last one wins.
            If thisRes.ResultType = "TMTDBA" Then MainPageJIRO = thisRes
            If thisRes.ResultType = "TMTDBC" Then
                Dim newC As New ControlTraumaConsultation
                newC.Dock = DockStyle.Top

                newC.DataProvider = DataProvider

                PanelConsultations.Controls.Add(newC)
                ' This 200-pixel growth per consultation matches the shrink applied when the
                ' controls are removed.
                Me.Height += 200

                Dim i As Integer = 0
                ' After each add, TabIndex is renumbered to collection order 0, 1, 2 and so on.
                For Each ctrl As Control In PanelConsultations.Controls
                    ctrl.TabIndex = i
                    i += 1
                Next

                newC.JournalInterventionResult = thisRes
                ' Loaded consultations are read-only and are not put in NewControlsSinceLast, so a
                ' later save does not return them.
                newC.Enabled = False
            End If
        Next
        If MainPageJIRO IsNot Nothing Then populateMainPage(MainPageJIRO)
        ' Also cleared when the set has no main page.
        MainFormChanged = False
    End Sub

    Public ReadOnly Property Control As UserControl Implements IJournalSchema.Control
        Get
            Return Me
        End Get
    End Property


    ''' <summary>
    ''' One-time setup called from the constructor. Each header array starts with an empty entry for
    ''' the tooth column: the examination grid gets 16 headers (tooth plus 15 ids) and the treatment
    ''' grid 12 (tooth plus 11). Both InitGrid calls pass 13, the same count as rows 0 to 12 walked
    ''' elsewhere.
    ''' </summary>
    Private Sub init()
        Dim gridUheaders(15) As String
        gridUheaders(0) = "" ' Den namevalue skal være "" da det første værdi ikke ønskes
        gridUheaders(1) = "Aplasi (0)"
        gridUheaders(2) = "Exarticulation"
        gridUheaders(3) = "Roddannelse (1-5)"
        gridUheaders(4) = " mm intrusion"
        gridUheaders(5) = " mm extrusion"
        gridUheaders(6) = " mm facial dislokation"
        gridUheaders(7) = " mm oral dislokation"
        gridUheaders(8) = "Kronefractur (1-5)"
        gridUheaders(9) = "Krone-rodfractur (1-2)"
        gridUheaders(10) = "Rodfractur (1-3)"
        gridUheaders(11) = "Løsning (1*-3*)"
        gridUheaders(12) = "Vitalitet"
        gridUheaders(13) = "Farve "
        gridUheaders(14) = "Ømhed ved tryk"
        gridUheaders(15) = "Ømhed ved percussion"

        GridUndersoegelse.InitGrid(13, gridUheaders)
        GridUndersoegelse.Style = Grid.Styles.GridStyle

        Dim gridTheaders(11) As String
        gridTheaders(0) = ""
        gridTheaders(1) = "Extraktion"
        gridTheaders(2) = "Reimplantation"
        gridTheaders(3) = "Transplantation"
        gridTheaders(4) = "Reponering"
        gridTheaders(5) = "Fixation"
        gridTheaders(6) = "Aflastning"
        gridTheaders(7) = "Pulpabehandling:"
        gridTheaders(8) = "Beskyttelseskappe"
        gridTheaders(9) = "NUVAFIL/composite"
        gridTheaders(10) = "Beslibning"
        gridTheaders(11) = "Medikam. behandling"

        GridTreatment.InitGrid(13, gridTheaders)
        GridTreatment.Style = Grid.Styles.GridStyle


        For i As Integer = 0 To 12
            GridUndersoegelse.LockColumn(i)
            GridTreatment.LockColumn(i)
        Next

        ' AddTooth later stores whatever text the combo box holds.
        ComboBoxToothSelector.Items.AddRange(JournalHelper.ToothNames)

        ' Handlers are bound here once; populateMainPage unbinds and rebinds them around loading.
        BindChangeHandlers(True)
    End Sub


    ''' <summary>
    ''' Adds a new consultation. Its labels get today's date and the decider and documenter names
    ''' appended, and it receives the anatomy ids of every named examination row in row order. It is
    ''' tracked in NewControlsSinceLast so the next save returns it. ContentChanged is raised
    ''' directly without setting MainFormChanged, so a new consultation alone does not cause the
    ''' main page to be saved again.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim NewCC As New ControlTraumaConsultation
        NewCC.Dock = DockStyle.Top
        NewCC.DataProvider = DataProvider

        NewCC.LabelDate.Text = NewCC.LabelDate.Text & Now.Date
        NewCC.LabelDecidedBy.Text = NewCC.LabelDecidedBy.Text & _DeciderName
        NewCC.LabelDocumentedBy.Text = NewCC.LabelDocumentedBy.Text & _DocumenterName

        ' Her overfører vi tænderne!
        Dim toothIds As New ArrayList
        For i As Integer = 0 To 12
            If GridUndersoegelse.GetCell(i, 0).Value IsNot Nothing Then
                toothIds.Add(JournalHelper.CalcAnatomiIdFromToothName(GridUndersoegelse.GetCell(i, 0).Value))
            End If
        Next
        NewCC.setAnatomiIds(toothIds)

        NewControlsSinceLast.Add(NewCC)
        PanelConsultations.Controls.Add(NewCC)
        Me.Height += 200

        Dim j As Integer = 0
        For Each ctrl As Control In PanelConsultations.Controls
            ctrl.TabIndex = j
            j += 1
        Next
        RaiseEvent ContentChanged(Nothing, Nothing)
    End Sub

    Public Event ContentChanged(sender As Object, e As EventArgs) Implements IJournalSchema.ContentChanged

    Private _DeciderId As String ' Holds the id of the person that decided the diagnosis
    Private _DeciderName As String ' Holds the name of the person that decided the diagnosis
    Private _DocumenterId As String ' Holds the current logged in personid
    Private _DocumenterName As String ' Holds the name of the person that documented the diagnosis
    ''' <summary>
    ''' Cleared on each load; GetJournalEntryResultObjects returns only these consultations.
    ''' </summary>
    Private NewControlsSinceLast As New ArrayList ' Holds the new consultations
    ''' <summary>
    ''' Set by SetInstanceJournalEntry; FillContinuation reads its patient and parent diagnosis ids.
    ''' </summary>
    Private InstanceJEO As JournalEntryObject

    ''' <summary>
    ''' The getter returns a new empty list. The setter ignores Nothing or empty input; otherwise it
    ''' appends the first entry's DiagnosisStatusClassId to Label1, so repeated sets keep appending.
    ''' </summary>
    Public Property Data As List(Of JournalEntryObject) Implements IJournalSchema.Data
        ' used only to set diagnose
        Set(value As List(Of JournalEntryObject))
            If value Is Nothing OrElse value.Count = 0 Then Exit Property

            Dim thisJEO As JournalEntryObject = value(0)
            Label1.Text &= thisJEO.DiagnosisStatusClassId.ToString
        End Set
        Get
            Return New List(Of JournalEntryObject)
        End Get
    End Property

    ''' <summary>
    ''' Also forwarded to the continuation control, as DocumenterId is below.
    ''' </summary>
    Public WriteOnly Property DeciderId As Integer Implements IJournalSchema.DeciderId
        Set(value As Integer)
            _DeciderId = value
            ControlJournalContinuation1.DeciderId = _DeciderId
        End Set
    End Property
    Public WriteOnly Property DeciderName As String Implements IJournalSchema.DeciderName
        Set(value As String)
            _DeciderName = value
        End Set
    End Property
    Public WriteOnly Property DocumenterId As Integer Implements IJournalSchema.DocumenterId
        Set(value As Integer)
            _DocumenterId = value
            ControlJournalContinuation1.DocumenterId = _DocumenterId
        End Set
    End Property
    Public WriteOnly Property DocumenterName As String Implements IJournalSchema.DocumenterName
        Set(value As String)
            _DocumenterName = value
        End Set
    End Property

    Public ReadOnly Property Title As String Implements IJournalSchema.Title
        Get
            Return "Traumejournal"
        End Get
    End Property

    ''' <summary>
    ''' Each call builds a new template entry with fixed location and class ids.
    ''' </summary>
    Public ReadOnly Property JournalEntryObject As JournalEntryObject Implements IJournalSchema.JournalEntryObject
        Get
            Dim jeo As New JournalEntryObject
            jeo.DiagnosisLocation = 313 ' Venstre overkæbe
            jeo.DiagnosisClassId = "DZ009B" ' Lille (Simpel) ufuldstændig fracture
            jeo.InterventionLocation = 313 ' Venstre overkæbe
            jeo.InterventionClassId = "AUX32" ' Traumebehandling
            Return jeo
        End Get
    End Property


    ''' <summary>
    ''' Collects the history up to the selected result: every "TMTDBC" whose StatusDocumented is not
    ''' greater than the selected one's, in list order, followed by the last qualifying "TMTDBA".
    ''' For example, with selected status 5, consultations at 3, 5 and 7, and main pages at 2 and 4,
    ''' the result is consultations 3 and 5, then the main page at 4.
    ''' </summary>
    Public Function GetWantedJournalInterventionResultTrees(SelectedJournalInterventionResultObject As JournalInterventionResultObject, AllSelectedJournalInterventionResultObject As List(Of JournalInterventionResultObject)) As List(Of JournalInterventionResultObject) Implements IJournalSchema.GetWantedJournalInterventionResultTrees
        Dim TraumaResultList As New List(Of JournalInterventionResultObject)
        Dim CurrentTraumaInterventionResultObject As JournalInterventionResultObject
        For Each iro As JournalInterventionResultObject In AllSelectedJournalInterventionResultObject
            If iro.ResultType = "TMTDBC" AndAlso
        iro.StatusDocumented <= SelectedJournalInterventionResultObject.StatusDocumented Then
                TraumaResultList.Add(iro)
            End If
            If iro.ResultType = "TMTDBA" AndAlso
        iro.StatusDocumented <= SelectedJournalInterventionResultObject.StatusDocumented Then
                CurrentTraumaInterventionResultObject = iro
            End If
        Next
        TraumaResultList.Add(CurrentTraumaInterventionResultObject)
        Return TraumaResultList
    End Function

    ''' <summary>
    ''' Writes the tooth into the first row whose name cell is Nothing or empty, in both grids. It
    ''' unlocks that row's value cells: 15 in the examination grid and 11 in the treatment grid. If
    ''' all 13 rows are taken, the call changes nothing.
    ''' </summary>
    Private Sub AddTooth(tooth As String)
        For j As Integer = 0 To 12
            If GridUndersoegelse.GetCell(j, 0).Value Is Nothing OrElse
      GridUndersoegelse.GetCell(j, 0).Value = "" Then
                GridUndersoegelse.GetCell(j, 0).Value = tooth
                For i As Integer = 1 To gridUndersoegelseKlassIds.Length
                    GridUndersoegelse.UnLockCell(j, i)
                Next
                GridTreatment.GetCell(j, 0).Value = tooth
                For i As Integer = 1 To gridTreatmentKlassIds.Length
                    GridTreatment.UnLockCell(j, i)
                Next
                GridUndersoegelse.Refresh()
                GridTreatment.Refresh()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The combo box is reselected so another tooth can be picked straight away.
    ''' </summary>
    Private Sub ButtonSelectTeeth_Click(sender As Object, e As EventArgs) Handles ButtonSelectTeeth.Click
        AddTooth(ComboBoxToothSelector.Text)
        ComboBoxToothSelector.Select()
    End Sub

    ''' <summary>
    ''' Recurses through the control tree, attaching or detaching FireContentChanged on four control
    ''' types. Types are compared exactly, so subclasses of these types are not matched. Binding
    ''' twice without unbinding would attach the handler twice.
    ''' </summary>
    Private Sub BindNested(Controls As Control.ControlCollection, doit As Boolean)
        For Each ctl As Control In Controls
            If ctl.[GetType]() Is GetType(PrireRel.Controls.TextBox) Then
                If doit Then
                    AddHandler DirectCast(ctl, PrireRel.Controls.TextBox).TextChanged, AddressOf FireContentChanged
                Else
                    RemoveHandler DirectCast(ctl, PrireRel.Controls.TextBox).TextChanged, AddressOf FireContentChanged
                End If
            End If
            If ctl.[GetType]() Is GetType(PrireRel.Controls.DateTimePicker) Then
                If doit Then
                    AddHandler DirectCast(ctl, PrireRel.Controls.DateTimePicker).ValueChanged, AddressOf FireContentChanged
                Else
                    RemoveHandler DirectCast(ctl, PrireRel.Controls.DateTimePicker).ValueChanged, AddressOf FireContentChanged
                End If
            End If
            If ctl.[GetType]() Is GetType(System.Windows.Forms.RadioButton) Then
                If doit Then
                    AddHandler DirectCast(ctl, System.Windows.Forms.RadioButton).CheckedChanged, AddressOf FireContentChanged
                Else
                    RemoveHandler DirectCast(ctl, System.Windows.Forms.RadioButton).CheckedChanged, AddressOf FireContentChanged
                End If
            End If
            If ctl.[GetType]() Is GetType(PrireRel.Controls.CheckBox) Then
                If doit Then
                    AddHandler DirectCast(ctl, PrireRel.Controls.CheckBox).CheckedChanged, AddressOf FireContentChanged
                Else
                    RemoveHandler DirectCast(ctl, PrireRel.Controls.CheckBox).CheckedChanged, AddressOf FireContentChanged
                End If
            End If
            ' Containers are searched too, including consultation controls present at binding
            ' time, so edits inside them also mark the main page changed.
            If ctl.Controls.Count > 0 Then BindNested(ctl.Controls, doit)
        Next
    End Sub

    Private Sub BindChangeHandlers(Optional ByVal [Bind] As Boolean = True)
        BindNested(Me.Controls, [Bind])
    End Sub

    ''' <summary>
    ''' Marks the main page as changed and forwards the event with the original sender.
    ''' </summary>
    Public Sub FireContentChanged(Sender As Object, e As EventArgs)
        MainFormChanged = True
        RaiseEvent ContentChanged(Sender, e)
    End Sub



    ''' <summary>
    ''' Gives a display name per top-level result type; Nothing or an unknown type yields "?".
    ''' </summary>
    Public Function GetSkemaTypeName(jiro As JournalInterventionResultObject) As String Implements IJournalSchema.GetSkemaTypeName
        If jiro Is Nothing Then Return "?"
        Select Case jiro.ResultType
            Case "TMTDBA"
                Return "Traumejournal - forside"
            Case "TMTDBC"
                Return "Traumejournal - kontrol"
            Case Else
                Return "?"
        End Select
    End Function


    ''' <summary>
    ''' The same provider is shared with the continuation and treatment plan controls. It must be
    ''' set before any load, because FillContinuation calls it.
    ''' </summary>
    Public Sub SetSchemaDataProvider(provider As IJournalSchemaDataProvider) Implements IJournalSchema.SetSchemaDataProvider
        DataProvider = provider
        ControlJournalContinuation1.DataProvider = DataProvider
        ControlJournalContinuation1.DefaultNoteType = "TMTAR06"
        ControlJournalTreatmentPlan1.DataProvider = DataProvider

    End Sub


    ''' <summary>
    ''' Passes the instance's parent diagnosis and patient ids on to the continuation control, and
    ''' the instance itself to the treatment plan.
    ''' </summary>
    Public Sub SetInstanceJournalEntry(JEO As JournalEntryObject) Implements IJournalSchema.SetInstanceJournalEntry
        InstanceJEO = JEO
        ControlJournalContinuation1.ParentDiagGepjId = JEO.DiagnosisGepjId
        ControlJournalContinuation1.PatientId = JEO.PatientId
        ControlJournalTreatmentPlan1.InstanceJEO = InstanceJEO
    End Sub

    Public ReadOnly Property SchemaType As System.Type Implements IJournalSchema.SchemaType
        Get
            Return [GetType]()
        End Get
    End Property

    ''' <summary>
    ''' Keeps the date picker visible only while the box is ticked; populateMainPage also sets
    ''' Visible directly.
    ''' </summary>
    Private Sub CheckBoxAnmeldt_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBoxAnmeldt.CheckStateChanged
        If CheckBoxAnmeldt.CheckState = Windows.Forms.CheckState.Checked Then
            DateTimePickerAnmeldt.Visible = True
        Else
            DateTimePickerAnmeldt.Visible = False
        End If
    End Sub

    Private Sub CheckBoxBekraeftet_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBoxBekraeftet.CheckStateChanged
        If CheckBoxBekraeftet.CheckState = Windows.Forms.CheckState.Checked Then
            DateTimePickerBekraeftet.Visible = True
        Else
            DateTimePickerBekraeftet.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The interface's Dispose simply calls the base control's Dispose.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IJournalSchema.Dispose
        MyBase.Dispose()
    End Sub
End Class
