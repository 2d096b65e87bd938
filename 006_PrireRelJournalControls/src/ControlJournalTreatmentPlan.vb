''' <summary>
''' Shows the treatment plan for the diagnosis in InstanceJEO as list view rows and lets the user
''' add interventions, edit them and change their status. FillTreatmentPlan loads every journal
''' entry for the patient and diagnosis from DataProvider and sorts them. It turns each intervention
''' entry into a row and keeps that entry in the row's Tag. Setting DataProvider or InstanceJEO
''' refills the list once both are set, so they can be assigned in either order. The add button,
''' item activation and status buttons all write through DataProvider and then call
''' FillTreatmentPlan to redraw from stored data.
''' </summary>
Public Class ControlJournalTreatmentPlan

    Private _DataProvider As IJournalSchemaDataProvider
    ''' <summary>
    ''' Entry of the diagnosis whose plan is shown. Its PatientId and DiagnosisGepjId choose the
    ''' entries that are listed, and its InterventionClassId marks the entry that is left out.
    ''' </summary>
    Private _InstanceJEO As JournalEntryObject

    ''' <summary>
    ''' Populerer listview med behandlingsplan
    ''' </summary>
    Private Sub FillTreatmentPlan()

        ' Returns every entry of this patient's diagnosis, including the diagnosis entry itself.
        ' DataProvider and InstanceJEO must both be set before this runs.
        Dim JEOs As JournalEntryObject() = DataProvider.GetJournalEntriesForDiagId(Me.InstanceJEO.PatientId, Me.InstanceJEO.DiagnosisGepjId)

        'sorter
        System.Array.Sort(JEOs, New ForventetStartSorter)

        ' Clearing first makes each call a full redraw, so repeated refreshes never duplicate
        ' rows.
        ListViewTreatmentPlan.Items.Clear()

        'Iterer alle journalposter
        For Each CJEO In JEOs

            'Vis kun alle undtagen diagnose-posten
            If CJEO.InterventionClassId <> "" AndAlso CJEO.InterventionClassId <> Me.InstanceJEO.InterventionClassId Then

                ' The first column holds the term of the intervention class symbol.
                Dim BehandlingsKlasseStr As String = (DataProvider.GetSymbol(CJEO.InterventionClassId).Term)
                Dim MaterialeStr As String = ""
                Dim Statusfarve As System.Drawing.Color
                Dim StatusTekst As String
                Dim ForventetStart As Date
                Dim ForventetStop As Object
                Dim ForventetStartStr As String
                Dim ForventetStopStr As String
                Dim SidstRedigeretStr As String

                'Materialer
                If Not CJEO.MaterialList Is Nothing Then
                    ' Builds a comma-separated list. A material with a unit shows as measure, unit
                    ' term and drug term, so measure 5 with unit mg and drug X gives "5 mg X". A
                    ' material without a unit shows only its drug term, so a second such material
                    ' Y makes the list "5 mg X,Y".
                    For Each MAT In CJEO.MaterialList
                        If MaterialeStr <> "" Then
                            MaterialeStr &= ","
                        End If
                        If MAT.DrugUnit <> "" Then
                            MaterialeStr &= "" & MAT.DrugMeasure & " " & (DataProvider.GetSymbolTerm(MAT.DrugUnit)) & " "
                        End If
                        MaterialeStr &= (DataProvider.GetSymbolTerm(MAT.DrugId))
                    Next
                End If

                'Forvalg til status
                Statusfarve = Drawing.Color.Black
                ' Three status ids get red, blue or green; any other id keeps the black set above.
                ' Only the status column (SubItems(2)) is coloured.
                Select Case CJEO.InterventionStatusClassId.ToString
                    Case "TMTABB05"
                        Statusfarve = Drawing.Color.Red 'Afvist
                    Case "TMTABB09"
                        Statusfarve = Drawing.Color.Blue 'Igangværende
                    Case "TMTABB10"
                        Statusfarve = Drawing.Color.Green 'Afsluttet
                End Select
                StatusTekst = DataProvider.GetSymbol(CJEO.InterventionStatusClassId).Term

                'Forventet start
                ForventetStart = Now

                'Kan være nothing hvis objektet er cache-filtret
                If CJEO.InterventionStatusExpectedStart.HasValue Then

                    ForventetStart = CJEO.InterventionStatusExpectedStart.Value

                End If

                ' The duration is counted in seconds, so 86400 puts the stop one day after the
                ' start. Without a stored start, the row shows now as the start and now plus the
                ' duration as the stop.
                ForventetStop = ForventetStart.AddSeconds(CJEO.InterventionStatusExpectedDuration)
                ' Only day, month and two-digit year are shown, so times of day are dropped.
                ForventetStartStr = Format(ForventetStart, "dd-MM-yy")
                ForventetStopStr = Format(ForventetStop, "dd-MM-yy")

                'Sidst rettet
                SidstRedigeretStr = ""
                If CJEO.InterventionStatusDocumented.HasValue Then
                    ' Joins the documented time and who documented it with " / ". The column stays
                    ' empty when there is no documented time.
                    SidstRedigeretStr = CJEO.InterventionStatusDocumented.Value & " / " & CJEO.InterventionStatusDocumentedBy
                End If

                'opret listviewitem
                Dim LVI As New ListViewItem( _
                    { _
                    BehandlingsKlasseStr, _
                    MaterialeStr, _
                    StatusTekst, _
                    ForventetStartStr, _
                    ForventetStopStr, _
                    SidstRedigeretStr _
                    })
                LVI.SubItems(2).ForeColor = Statusfarve
                ' The entry is kept on the row so the activation and status handlers can act on it
                ' directly without looking it up again.
                LVI.Tag = CJEO
                Me.ListViewTreatmentPlan.Items.Add(LVI)

            End If
        Next
    End Sub

    Public Property DataProvider As IJournalSchemaDataProvider
        Get
            Return _DataProvider
        End Get
        Set(ByVal value As IJournalSchemaDataProvider)
            _DataProvider = value
            ' The list refills only when both the provider and the entry are present, which lets
            ' either property be set first.
            If _InstanceJEO IsNot Nothing AndAlso DataProvider IsNot Nothing Then
                FillTreatmentPlan()
            End If
        End Set
    End Property

    Public Property InstanceJEO As JournalEntryObject
        Get
            Return _InstanceJEO
        End Get
        Set(ByVal value As JournalEntryObject)
            _InstanceJEO = value
            If _InstanceJEO IsNot Nothing AndAlso DataProvider IsNot Nothing Then
                FillTreatmentPlan()
            End If
        End Set
    End Property

    Private Sub ButtonBPTilfoej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBPTilfoej.Click

        ' Behandlingsforms 

        ' Opretter et JEO objekt med håndformuleret info. 

        ' Senere redigeres denne JEO i formen. 
        Dim TempJEO As New JournalEntryObject
        ' The new entry copies the diagnosis fields of the shown entry, so it belongs to the same
        ' patient and diagnosis and appears in the list after the refresh. The form fills in the
        ' intervention fields.
        TempJEO.PatientId = Me.InstanceJEO.PatientId
        TempJEO.DiagnosisGepjId = Me.InstanceJEO.DiagnosisGepjId
        TempJEO.DiagnosisLocation = Me.InstanceJEO.DiagnosisLocation
        TempJEO.DiagnosisClassId = Me.InstanceJEO.DiagnosisClassId
        TempJEO.DiagnosisStatusClassId = Me.InstanceJEO.DiagnosisStatusClassId
        TempJEO.DiagnosisStatusDecided = Me.InstanceJEO.DiagnosisStatusDecided
        TempJEO.DiagnosisStatusDecidedBy = Me.InstanceJEO.DiagnosisStatusDecidedBy
        TempJEO.DiagnosisStatusDocumented = Me.InstanceJEO.DiagnosisStatusDocumented
        TempJEO.DiagnosisStatusDocumentedBy = Me.InstanceJEO.DiagnosisStatusDocumentedBy

        'Åbner formen og fylder den med info fra den oprettede journalobjekt.
        'Opretter en ny formular.

        'Formularen konfigureres med en dataprovider.

        Dim Frm As New OrtoTreatmentDetailsForm
        Frm.DataProvider = Me.DataProvider
        Frm.JEO = TempJEO
        ' Only OK stores the entry; any other dialog result discards it.
        If Frm.ShowDialog = DialogResult.OK Then

            TempJEO = Frm.JEO

            'opdater databasen med objektet. 
            Dim LTempJEO As New List(Of JournalEntryObject)
            LTempJEO.Add(TempJEO)
            ' AddJournalEntries takes an array, so the single entry is wrapped in a list first.
            Me.DataProvider.AddJournalEntries(LTempJEO.ToArray)

            'vis data
            FillTreatmentPlan()
        End If
        ' The form is disposed whether or not the dialog ended with OK.
        Frm.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on ItemActivate and opens the first selected row's entry in the details form.
    ''' </summary>
    Private Sub ListViewTreatmentPlan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewTreatmentPlan.ItemActivate
        If Me.ListViewTreatmentPlan.SelectedItems IsNot Nothing AndAlso Me.ListViewTreatmentPlan.SelectedItems.Count > 0 Then
            Dim JEO As JournalEntryObject = Me.ListViewTreatmentPlan.SelectedItems(0).Tag

            'Åbner formen og fylder den med info fra den oprettede journalobjekt.
            'Opretter en ny formular.
            'Formularen konfigureres med en dataprovider.

            Dim Frm As New OrtoTreatmentDetailsForm
            Frm.DataProvider = Me.DataProvider
            Frm.JEO = JEO

            'Husk værdier
            Dim OldStart As Date = JEO.InterventionStatusExpectedStart.GetValueOrDefault
            Dim OldDuration As Integer = JEO.InterventionStatusExpectedDuration

            'Vis
            If Frm.ShowDialog = DialogResult.OK Then

                Dim NewJEO As JournalEntryObject = Frm.JEO

                'Må opdatere db?
                Dim DoSave As Boolean?

                'Varighed uændret: sammenlign start
                If NewJEO.InterventionStatusExpectedDuration = OldDuration Then

                    If NewJEO.InterventionStatusExpectedStart Is Nothing Then
                        DoSave = Nothing
                    Else
                        DoSave = NewJEO.InterventionStatusExpectedStart.GetValueOrDefault <> OldStart
                    End If

                    'der er ændret i varigheden på formen. gem.
                Else
                    DoSave = True
                End If

                If DoSave Then
                    ' Stores JEO, the entry taken from the row's Tag, and then redraws the list.
                    DataProvider.SetInterventionStatus(JEO)

                    'Vis bedre
                    FillTreatmentPlan()

                End If

            End If
            Frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Ændre valgte rækker til den givne status
    ''' </summary>
    ''' <param name="StatusKlassId"></param>
    ''' <remarks></remarks>
    Private Sub SetInterStatus(ByVal StatusKlassId As String)
        'redigér den valgte handling.	 
        If Me.ListViewTreatmentPlan.SelectedItems IsNot Nothing AndAlso Me.ListViewTreatmentPlan.SelectedItems.Count > 0 Then

            'Gem samme status på alle valgte interventioner
            For Each LVI As ListViewItem In Me.ListViewTreatmentPlan.SelectedItems
                ' Each selected entry gets the same status id and is stored one at a time. The
                ' list is refreshed once after the loop.
                Dim JEO As JournalEntryObject = LVI.Tag
                JEO.InterventionStatusClassId = StatusKlassId
                DataProvider.SetInterventionStatus(JEO)
            Next

            'genopfrisk præsentation
            FillTreatmentPlan()

        End If
    End Sub

    Private Sub ButtonBPStatusPlanlagt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBPStatusPlanlagt.Click

        ' Each status button passes its own fixed status class id. With no rows selected,
        ' SetInterStatus changes nothing.
        SetInterStatus("TMTABB07")

    End Sub

    Private Sub ButtonBPStatusIgang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBPStatusIgang.Click

        SetInterStatus("TMTABB09")

    End Sub

    Private Sub ButtonBPStatusAfvist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBPStatusAfvist.Click

        SetInterStatus("TMTABB05")

    End Sub

    Private Sub ButtonBPStatusPauset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBPStatusPauset.Click

        SetInterStatus("TMTABB06")

    End Sub

    Private Sub ButtonBPAfbrudt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBPAfbrudt.Click

        SetInterStatus("TMTABB08")

    End Sub

    Private Sub ButtonBPStatusGennemført_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBPStatusGennemført.Click

        SetInterStatus("TMTABB10")

    End Sub
End Class
