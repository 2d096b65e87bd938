' Lets the user pick one or more clinics, loads each clinic's non-archived patient events, shows
' them as a tree of clinics with per-type counts, opens a detail form for a chosen type and sends
' all loaded events to a print template as XML. The chosen clinics live in TextEventClinic: its
' Tag holds comma-separated clinic ids and its Text the matching comma-separated names. Every
' change to that box is saved to the configuration so that init can restore it. UpdateClinicEvents
' clears the tree and the PatientEvents table, then for each id fetches events, builds that
' clinic's tree branch and stores the list under the id. ShowEvents and PrintClinicEvents read
' back what that pass stored, so printing needs an update first.
Imports System.Xml
Imports System.IO
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Data
Imports System.Threading
Imports log4net

''' <summary>
''' Every event handler returns at once while Main.IsRunning is false, and init skips loading then,
''' so the control stays empty and inert in that state.
''' </summary>
Public Class ControlEvents
    ''' <summary>
    ''' Logger named after this class, used for load and print failures and for debug tracing of the
    ''' print data.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    '#################################################################################################################
    '### Object declarations for patient events
    '#################################################################################################################
    Dim _EventList As System.Collections.ArrayList ' filled with type clinicpatienteventobjects
    ''' <summary>
    ''' Type node currently selected in the tree; AfterSelect sets it only for nodes with a parent,
    ''' so ShowEvents can read the clinic id from Parent.Tag.
    ''' </summary>
    Dim ClinicEventTypeNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Maps clinic id to the ArrayList of its events; filled by UpdateClinicEventsThreaded, emptied
    ''' by UpdateClinicEvents, read by ShowEvents and CreatePrintEventsDocument.
    ''' </summary>
    Dim PatientEvents As New Hashtable()
    ''' <summary>
    ''' Per-type counts of the clinic most recently added to the tree; UpdateTree overwrites it for
    ''' each clinic.
    ''' </summary>
    Dim EventCounts As Hashtable = Nothing
    ''' <summary>
    ''' The patientEventType keyword, fetched on the first UpdateTree call and reused afterwards, so
    ''' later keyword changes are not seen by this control instance.
    ''' </summary>
    Dim PatientEventTypeKeyword As PrireRel.General.Keyword = Nothing
    Dim ClinicEventsUpdateThread As System.Threading.Thread = Nothing

    ''' <summary>
    ''' Fills the event-type list and restores the last saved clinic selection; no events are loaded
    ''' here, so PatientEvents stays empty until the user runs an update.
    ''' </summary>
    Private Sub init()
        If Main.IsRunning Then
            GetEventTypes()
            SetPatientEventClinics()
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        init()
    End Sub

    ''' <summary>
    ''' Loads events clinic by clinic on the calling thread. Text and Tag are split on commas and
    ''' paired by index, so both must split into the same count: for Tag "7,9" and Text "A - B,C",
    ''' entry 0 is id 7 named "A - B". Each non-empty id is queried with archived = False, its tree
    ''' branch is built and its list is stored under the id; the total label is refreshed after
    ''' every clinic.
    ''' </summary>
    Private Sub UpdateClinicEventsThreaded()

        Dim CEL As ArrayList
        Dim CL() As String = Me.TextEventClinic.Text.Split(",".ToCharArray)
        Dim CIL() As String = CStr(Me.TextEventClinic.Tag).Split(",".ToCharArray)
        Dim cnum As Integer = 0
        Dim ClinicId As String
        Dim ClinicName As String
        Dim CpCnt As Long = 0
        Dim filter As DataFilterList
        Try
            ' Buttons that would start another selection, update or show are disabled while the
            ' loop runs and Stop is enabled; they are restored after the loop.
            Me.ToolBarButtonEventClinics.Enabled = False
            Me.ToolBarButtonUpdateEvents.Enabled = False
            Me.ToolBarButtonShowEvents.Enabled = False
            Me.ToolBarButtonStop.Enabled = True

            For Each ClinicNameEntry As String In CL
                ClinicId = CIL(cnum)
                ClinicName = ClinicNameEntry
                cnum += 1

                ' An empty id, as left by splitting an empty Tag, gets a warning and is skipped
                ' with no tree branch and no entry in PatientEvents.
                If Not ClinicId.Equals("") Then

                    WorkBegin("Henter hændelser for klinik : " & ClinicName)
                    filter = New DataFilterList
                    filter.Add(New SingleFieldFilter("clinicId", ClinicId))
                    filter.Add(New SingleFieldFilter("archived", False))

                    ' ToArrayList turns the manager's result into the ArrayList form that
                    ' PatientEvents, UpdateTree and the print code all work with.
                    CEL = DataManagerFactory.PatientEventDataManager.GetDataList(filter).ToArrayList


                    WorkEnd()
                    ' The tree branch is built before the list is stored; a clinic id appearing
                    ' twice in the Tag makes the Add below throw, because the Hashtable already
                    ' holds that key.
                    UpdateTree(ClinicId, ClinicName, CEL)

                    If Not CEL Is Nothing Then
                        PatientEvents.Add(ClinicId, CEL)
                        ' CpCnt counts every fetched event, including types that UpdateTree leaves
                        ' out because the keyword does not list them, so it can exceed the sum of
                        ' the clinic totals in the tree.
                        CpCnt += CEL.Count

                    End If
                Else

                    MsgBox("Fandt klinik, " & ClinicName & ", uden klinik id. Fortsætter søgning...", _
                    MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Hændelser")
                End If

                Me.LabelEventTotalCountDsp.Text = CpCnt.ToString

            Next

            Me.TreeViewPatientEvents.Focus()

            SetStatusMessage("Færdig med at hente hændelser")
            ' With no names set, an update would have no clinic to query, so its button stays
            ' disabled.
            If Me.TextEventClinic.Text = "" Then
                ToolBarButtonUpdateEvents.Enabled = False
            Else
                ToolBarButtonUpdateEvents.Enabled = True
            End If
            ToolBarButtonEventClinics.Enabled = True
            ToolBarButtonStop.Enabled = False

        Finally
            If Not CEL Is Nothing Then CEL = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Shows the shared clinic dialog until the user either cancels, which leaves the current
    ''' selection untouched, or picks at least one clinic. The picks become the comma-separated Tag
    ''' ids and Text names, then a full update runs.
    ''' </summary>
    Private Sub ChooseEventClinics()
        Dim SelectedClinics As ArrayList
        Dim i As Integer

        ' LORVAFENClinics is a shared dialog, so the Finally block puts MultiSelect back for other
        ' callers even on Exit Sub.
        Statics.LORVAFENClinics.MultiSelect = True

        Try
            Do
                If Not Statics.LORVAFENClinics.ShowDialog() = DialogResult.OK Then Exit Sub
                SelectedClinics = Statics.LORVAFENClinics.SelectedClinics
                If SelectedClinics.Count = 0 Then Statics.LORVAFENMessageHandler.ShowMessage("Ingen kliniker valgt. Sæt hak ud for de kliniker du ønsker at finde hændelser på.", _
                "Ingen kliniker valgt", System.Windows.Forms.MessageBoxIcon.Exclamation)
            Loop Until SelectedClinics.Count > 0

            ' Names has one entry per selected clinic in the same order, so Names(i) belongs to
            ' the i-th ClinicObject in the loop below.
            Dim Names As List(Of String) = RemoveCommasInNames(SelectedClinics)

            i = 0
            Dim idlist As String = ""
            Dim namelist As String = ""
            Dim sep As String
            ' Here Tag is assigned before Text each time because the TextChanged handler saves
            ' both: clearing them saves an empty pair, and setting Tag before Text at the end
            ' saves the new ids with the new names rather than new names with old ids.
            Me.TextEventClinic.Tag = ""
            Me.TextEventClinic.Text = ""
            For Each ClinicObject As PrireRel.General.ClinicObject In SelectedClinics
                ' The separator is left out before the first entry, so two clinics with ids 7 and
                ' 9 give Tag "7,9" and Text "A,C".
                If namelist.Equals("") Then
                    sep = ""
                Else
                    sep = ","
                End If
                idlist &= sep & ClinicObject.ClinicId.ToString
                namelist &= sep & Names(i)
                i += 1

            Next
            Me.TextEventClinic.Tag = idlist
            Me.TextEventClinic.Text = namelist
            Me.UpdateClinicEvents()
        Finally
            Statics.LORVAFENClinics.MultiSelect = False
        End Try
    End Sub

    ''' <summary>
    ''' In order to display clinic names with commas in patientEventClinic textbox, we have to strip out the commas just in the
    ''' dispplay, in order to keep the control of enumeration of events intact. When communicating with the user about the
    ''' clinics we are looking up, commas will indicate a change in clinic, not within the clinic name. Therefore we replace
    ''' the commas within the clinic name, with a dash.
    ''' </summary>
    Private Function RemoveCommasInNames(ByVal list As ArrayList) As List(Of String)

        Dim newName As String = ""
        Dim names As New List(Of String)

        For Each c As General.ClinicObject In list
            ' A name like "North, East" becomes "North - East" (each comma turned into space-dash,
            ' keeping the following space), so splitting Text on commas yields exactly one piece
            ' per clinic.
            If c.Name.Contains(",") Then
                newName = c.Name.Replace(",", " -")
            Else
                newName = c.Name
            End If
            names.Add(newName)
        Next

        Return names
    End Function

    ''' <summary>
    ''' Opens a FormPatientEvents for the selected type node, passing the clinic id from the parent
    ''' node's Tag and the type value from the node's own Tag; with a clinic root or nothing
    ''' selected the field is Nothing and nothing opens.
    ''' </summary>
    Private Sub ShowEvents()
        Dim CTN As String
        Dim CTTN As String
        Dim ParentCTN As String
        Dim ParentCTTN As String
        Dim EventList As ArrayList

        If Not Me.ClinicEventTypeNode Is Nothing Then
            CTN = Me.ClinicEventTypeNode.Tag
            CTTN = Me.ClinicEventTypeNode.Text
            ParentCTN = Me.ClinicEventTypeNode.Parent.Tag
            ParentCTTN = Me.ClinicEventTypeNode.Parent.Text
            EventList = Me.PatientEvents.Item(ParentCTN)

            Dim fm As New FormPatientEvents(ParentCTN, CTN)

            fm.Show()
        End If
    End Sub
    ''' <summary>
    ''' Passes ClinicEventsUpdateThread to Tools.TerminateThread, then resets the toolbar to its
    ''' idle state and hides the network indicator whatever that call did.
    ''' </summary>
    Private Sub TerminateEventSearch()
        SetStatusMessage("Stopper hændelses søgningen...")
        Tools.TerminateThread(ClinicEventsUpdateThread)
        Me.ToolBarButtonStop.Enabled = False
        Me.ToolBarButtonUpdateEvents.Enabled = True
        Me.ToolBarButtonEventClinics.Enabled = True
        Main.LORVAFENStatusMessageHandler.ShowNetwork(False)
        SetStatusMessage("Hændelses søgning afbrudt...")
    End Sub

#Region " Event handlers and associated "

    Private Sub ToolBarPatientEvents_ButtonClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarPatientEvents.ButtonClick
        If Not Main.IsRunning Then Exit Sub
        ' Buttons are identified by their position in the toolbar: 0 choose clinics, 1 show
        ' events, 2 update, 3 stop, 4 print; reordering the toolbar buttons changes which action
        ' runs.
        Select Case Me.ToolBarPatientEvents.Buttons.IndexOf(e.Button)
            Case 0
                Me.ChooseEventClinics()
            Case 1
                Me.ShowEvents()
            Case 2
                Me.UpdateClinicEvents()
            Case 3
                Me.TerminateEventSearch()
            Case 4
                Me.PrintClinicEvents()
        End Select
    End Sub


    Private Sub ShowClinicDialogue()
        Dim tb As TextBox
        Dim Clinic As General.ClinicObject
        If Not Main.IsRunning Then Exit Sub
        Statics.LORVAFENClinics.MultiSelect = False
        If Statics.LORVAFENClinics.ShowDialog = DialogResult.OK Then
            Clinic = Statics.LORVAFENClinics.SelectedClinic
            If Not Clinic Is Nothing Then
                tb.Tag = Clinic.ClinicId
                tb.Text = Clinic.Name
            Else
                tb.Tag = 0
                tb.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter or Space in the clinic box opens the clinic chooser, which is the path that sets the
    ''' box's Text and Tag together.
    ''' </summary>
    Private Sub TextClinic_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextEventClinic.KeyDown
        Dim tb As TextBox
        If Not Main.IsRunning Then Exit Sub
        tb = CType(sender, TextBox)
        If e.KeyCode.Equals(Keys.Enter) Or e.KeyCode.Equals(Keys.Space) Then
            ChooseEventClinics()
        End If
    End Sub


    Private Sub ToolBarPatientEvents_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        If Not Main.IsRunning Then Exit Sub
        Select Case Me.ToolBarPatientEvents.Buttons.IndexOf(e.Button)
            Case 0
                ChooseEventClinics()
            Case 1
                ShowEvents()
            Case 2
                UpdateClinicEvents()
            Case 3
                TerminateEventSearch()
            Case 4
                PrintClinicEvents()
        End Select

    End Sub

    ''' <summary>
    ''' Saves the current ids (Tag) and names (Text) to the configuration on every text change, so
    ''' the selection survives a restart and init can restore it through SetPatientEventClinics.
    ''' </summary>
    Private Sub TextEventClinic_TextChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEventClinic.TextChanged

        Dim eventClinics As PatientEventClinics
        If Not Main.IsRunning Then Exit Sub
        eventClinics = New PatientEventClinics
        eventClinics.Ids = ""
        eventClinics.Names = ""
        If Not TextEventClinic Is Nothing Then
            eventClinics.Ids = Me.TextEventClinic.Tag
            eventClinics.Names = Me.TextEventClinic.Text
        End If
        Statics.LORVAFENConfiguration.SetPatientEventClinics(eventClinics)
    End Sub

    Private Sub TreeViewPatientEvents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeViewPatientEvents.KeyDown
        If Not Main.IsRunning Then Exit Sub
        If e.KeyCode.Equals(Keys.Enter) Then
            ShowEvents()
        End If
    End Sub

    ''' <summary>
    ''' Clinic nodes are roots and type nodes are their children; only a child can be shown, so
    ''' selecting a root clears the selection and disables Show.
    ''' </summary>
    Private Sub TreeViewPatientEvents_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewPatientEvents.AfterSelect
        If Not Main.IsRunning Then Exit Sub
        If Not e.Node.Parent Is Nothing Then
            Me.ClinicEventTypeNode = e.Node
            Me.ToolBarButtonShowEvents.Enabled = True
        Else
            Me.ClinicEventTypeNode = Nothing
            Me.ToolBarButtonShowEvents.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the tree, the stored event lists and the total before reloading, so nothing from a
    ''' previous selection survives into the new one.
    ''' </summary>
    Private Sub UpdateClinicEvents()
        Me.TreeViewPatientEvents.Nodes.Clear()
        Me.PatientEvents.Clear()
        Me.LabelEventTotalCountDsp.Text = "0"
        UpdateClinicEventsThreaded()
    End Sub

    Private Sub TreeViewPatientEvents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewPatientEvents.DoubleClick
        If Not Main.IsRunning Then Exit Sub
        ShowEvents()
    End Sub
#End Region

    ''' <summary>
    ''' Counts events per Type over _EventList with Integer counts; types a, b, a give {a: 2, b: 1},
    ''' and a Nothing list gives an empty table.
    ''' </summary>
    Private Function ComputeEventCounts() As Hashtable
        Dim EventType As String, EventCount As Integer
        Dim j As Integer
        Dim ht As New Hashtable()
        If Not _EventList Is Nothing Then

            For j = 0 To _EventList.Count - 1
                EventType = CType(_EventList(j), General.PatientEventObject).Type
                If ht.ContainsKey(EventType) Then
                    EventCount = CType(ht(EventType), Integer)
                    EventCount += 1
                    ht(EventType) = EventCount
                Else
                    ht.Add(EventType, 1)
                End If
            Next
        End If
        Return ht
    End Function

    ''' <summary>
    ''' Same per-type tally but over the given list and with Long counts, which UpdateTree reads
    ''' back with CType(..., Long); a Nothing list yields an empty table, so that clinic gets no
    ''' type nodes.
    ''' </summary>
    Private Function GetEventCounts(ByVal EventList As ArrayList) As Hashtable
        Dim EventType As String, EventCount As Long
        Dim j As Integer
        Dim ht As New Hashtable()
        If Not EventList Is Nothing Then

            For j = 0 To EventList.Count - 1
                EventType = CType(EventList(j), General.PatientEventObject).Type
                If ht.Contains(EventType) Then
                    EventCount = CType(ht(EventType), Long)
                    EventCount += 1
                    ht(EventType) = EventCount
                Else
                    ' Storing 1L keeps every value a boxed Long, matching the Long read in the
                    ' branch above.
                    ht(EventType) = 1L
                End If
            Next
        End If
        Return ht
    End Function

    Private Sub SavePatientEventClinics()
    End Sub

    ''' <summary>
    ''' Puts the saved ids and names back into the clinic box, Tag before Text; any failure is
    ''' logged and leaves the box as it was.
    ''' </summary>
    Private Sub SetPatientEventClinics()
        Dim ec As PatientEventClinics
        Try
            ec = Statics.LORVAFENConfiguration.GetPatientEventClinics
            Me.TextEventClinic.Tag = ec.Ids
            Me.TextEventClinic.Text = ec.Names

        Catch ex As Exception
            log.Error(ex.Message)
            log.Error(ex.StackTrace)
            log.Error("fix this code!")


        End Try
    End Sub

    ''' <summary>
    ''' Adds one root node for the clinic, then one child per event type that the patientEventType
    ''' keyword lists and that has at least one event, labelled with its count. With counts {x: 2,
    ''' y: 3} and keyword items x and y, the children read "X [2]" and "Y [3]" and the root "Clinic
    ''' [5]". Types absent from the keyword are neither shown nor added to the root total.
    ''' </summary>
    Private Sub UpdateTree(ByVal ClinicId As String, ByVal ClinicName As String, ByVal Events As ArrayList)
        Dim md As New Hashtable
        Dim ctn As System.Windows.Forms.TreeNode
        Dim etn As TreeNode
        Dim KT As String
        Dim EventTypeName As String
        Dim ts As Long = 0
        ' An empty id adds nothing, matching the skip in the caller.
        If ClinicId.Equals("") Then Exit Sub

        Me.EventCounts = Me.GetEventCounts(Events)
        Me.TreeViewPatientEvents.BeginUpdate()

        ' Add clinic to root
        ctn = New System.Windows.Forms.TreeNode(ClinicName)
        ctn.Tag = ClinicId
        ' Node additions go through the tree's Invoke so they run on the thread that owns the tree
        ' control; AddRange targets the clinic node's child collection, Add the tree's root
        ' collection.
        Dim AddRange As AddRangeDelegate = AddressOf ctn.Nodes.AddRange
        Dim Add As AddDelegate = AddressOf Me.TreeViewPatientEvents.Nodes.Add
        Me.TreeViewPatientEvents.Invoke(Add, New Object() {ctn})

        If Me.PatientEventTypeKeyword Is Nothing Then
            Me.PatientEventTypeKeyword = DataManagerFactory.KeywordDataManager.GetKeyword("patientEventType")

        End If

        Dim PatientEventTypeKeyword = Me.PatientEventTypeKeyword

        ' The keyword must have more than one item for any type node to be added; with one item or
        ' none the clinic root appears alone with total 0.
        If Not PatientEventTypeKeyword Is Nothing AndAlso PatientEventTypeKeyword.Items.Count > 1 Then
            For Each ki In PatientEventTypeKeyword.Items
                EventTypeName = ki.Text
                KT = ki.Value
                Dim i = ki.SortNo
                If KT <> "" And EventTypeName <> "" Then
                    Dim ic As Long = 0
                    If Me.EventCounts.Contains(KT) Then
                        ic = CType(Me.EventCounts(KT), Long)
                        etn = New TreeNode
                        etn.Text = EventTypeName & " [" & ic.ToString & "]"
                        etn.Tag = KT
                        Me.TreeViewPatientEvents.Invoke(AddRange, New Object() {New System.Windows.Forms.TreeNode() {etn}})
                        ts += ic
                    End If
                    md.Add(KT, etn)
                End If
            Next
        End If

        ' The total is appended after the children are built, so it sums only the counts actually
        ' shown.
        ctn.Text &= " [" & ts.ToString & "]"
        Me.TreeViewPatientEvents.ExpandAll()

        ' EndUpdate pairs with the BeginUpdate above so the tree repaints once with the whole
        ' branch.
        Me.TreeViewPatientEvents.EndUpdate()
    End Sub

    ''' <summary>
    ''' Requires at least one loaded clinic, a template path from the
    ''' multiClinicEventPrintingTemplate keyword's Default item, and an existing file at that path;
    ''' each missing piece ends with a message. The event XML is then shown through PrinterPreview
    ''' with that template.
    ''' </summary>
    Private Sub PrintClinicEvents()
        Try
            Dim FileName As String

            ' PatientEvents is empty after startup until an update has run, since init restores
            ' only the clinic names and ids.
            If PatientEvents.Keys.Count = 0 Then
                MessageBox.Show("Vælg venligst en eller flere klinikker op opdater listen.")
                Exit Sub
            End If

            FileName = PrireRel.Framework.Statics.TMCUser.TempFolder & "\PrinterMultiClinicEventData.xml"

            Dim TemplateName As String = DataManagerFactory.KeywordDataManager.GetKeyword("multiClinicEventPrintingTemplate").GetItemValue("Default")

            If TemplateName = "" Then
                MsgBox("Der er ikke angivet en skabelon. Du kan sætte hvilken skabelon du ønsker at bruge i Indstillinger->Administration")
                Exit Sub
            End If

            If Not File.Exists(TemplateName) Then
                MsgBox("Den valgte skabelon fil ( " & TemplateName & ") kunne ikke findes. Check at du har adgang til filen hvis den ligger på et netværksdrev, og prøv igen.")
                log.Warn("Unable to find the template : " & TemplateName & ". Is the share not mounted?")
                Exit Sub
            End If

            Dim doc As XmlDocument = CreatePrintEventsDocument()
            Dim pp As New PrinterPreview

            ' Failures in the preview itself get a printer-specific message; anything thrown
            ' earlier, including while building the XML, falls to the outer handler.
            Try
                pp.ShowTemplate(TemplateName, doc, True, False, Nothing, Nothing)
                pp.Show()
            Catch ex As Exception

                Statics.LORVAFENMessageHandler.ShowMessageAndError("Udskrift fejlede. Check at printeren er online og der er papir i bakken" & vbCrLf & "Fejlårsag: " & ex.Message, ex, MessageBoxIcon.Error)
                log.Error("Error during print or preview: " & ex.Message, ex)
            End Try


        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError("Udskrift fejlede. Fejlårsag: " & ex.Message, ex, MessageBoxIcon.Error)
            log.Error("Error during preparation of print ", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one event element per loaded event under a printAllClinicEvents root, walking clinics
    ''' in the order of the Tag ids paired by index with the Text names. The type is written as its
    ''' keyword text, the patient id passes through MassageCPRString, and the other fields come
    ''' straight from the event object.
    ''' </summary>
    Private Function CreatePrintEventsDocument() As XmlDocument

        Dim doc As New XmlDocument
        doc.LoadXml("<printAllClinicEvents></printAllClinicEvents>")

        Dim ev As General.PatientEventObject
        Dim node As XmlNode
        Dim e As ArrayList
        Dim Clinics() As String = Me.TextEventClinic.Text.Split(",".ToCharArray)
        Dim ClinicIds() As String = CStr(Me.TextEventClinic.Tag).Split(",".ToCharArray)
        Dim clinicId As String
        Dim clinicname As String
        Dim pekeyword = DataManagerFactory.KeywordDataManager.GetKeyword("patientEventType")
        If log.IsDebugEnabled Then
            log.Debug("Beginning assimulation of data for Printing events")
            log.Debug("==================================================")
        End If

        For i As Integer = 0 To ClinicIds.Length - 1
            clinicId = ClinicIds(i)
            clinicname = Clinics(i)
            If log.IsDebugEnabled Then log.Debug("\tCLINIC: " & clinicname & " ( id: " & clinicId & ")")
            ' The list stored under this id by the last update; every id in Tag needs one, since
            ' For Each over Nothing throws and PrintClinicEvents then reports the failure.
            e = CType(PatientEvents(clinicId), ArrayList)

            For Each ev In e
                If log.IsDebugEnabled Then log.Debug("\t\tAdding: " & ev.ToString)
                node = doc.CreateElement("event")
                doc.DocumentElement.AppendChild(node)
                Me.AddPrintEventElement(doc, node, "clinicId", clinicId)
                Me.AddPrintEventElement(doc, node, "clinicName", clinicname)
                Me.AddPrintEventElement(doc, node, "type", pekeyword.GetItemText(ev.Type))
                Me.AddPrintEventElement(doc, node, "status", ev.CurrentStateText)
                Me.AddPrintEventElement(doc, node, "entityId", ev.EntityId.Value)
                Me.AddPrintEventElement(doc, node, "patientId", Main.LORVAFENTools.MassageCPRString(ev.PatientCpr))
                Me.AddPrintEventElement(doc, node, "patientName", ev.PatientName)
                Me.AddPrintEventElement(doc, node, "setBy", ev.CurrentStateUserName)
                Me.AddPrintEventElement(doc, node, "setDate", ev.CurrentStateDate)
            Next
        Next


        Return doc

    End Function

    ''' <summary>
    ''' Appends a child element called name with value as its text; setting InnerText escapes markup
    ''' characters, so values containing &lt; or &amp; stay plain text.
    ''' </summary>
    Private Sub AddPrintEventElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As String)
        Dim node As XmlNode
        node = doc.CreateElement(name)
        node.InnerText = value
        parentNode.AppendChild(node)
    End Sub


    ''' <summary>
    ''' Fills ListEvents from the patientEventType keyword XML, whose second child node holds the
    ''' items, each with text, value and sortNo elements. Only items with both text and value are
    ''' added, as a row with the text, an empty column and the sort number, with the value kept in
    ''' the row's Tag; a non-numeric sortNo becomes -1.
    ''' </summary>
    Private Sub GetEventTypes()
        Dim doc As New XmlDocument
        Dim eta As New ArrayList
        Dim ETK As XmlNode = DataManagerFactory.KeywordDataManager.GetKeywordNode("patientEventType")
        Dim ets, ete As XmlNode
        Dim Text As String
        Dim li As ListViewItem
        Dim Value As String
        Dim sort As Integer

        ' The item container is read from ChildNodes(1), so the node needs at least two children.
        If Not ETK Is Nothing AndAlso ETK.ChildNodes.Count > 1 Then
            For Each ets In ETK.ChildNodes(1)
                Text = ""
                Value = ""
                For Each ete In ets.ChildNodes
                    If ete.Name = "text" Then Text = ete.InnerText
                    If ete.Name = "value" Then Value = ete.InnerText
                    If ete.Name = "sortNo" Then
                        If IsNumeric(ete.InnerText) Then
                            sort = ete.InnerText
                        Else
                            sort = -1
                        End If
                    End If
                Next
                If (Value <> "" And Text <> "") Then
                    li = New ListViewItem(Text)
                    li.Tag = Value
                    li.SubItems.Add("")
                    li.SubItems.Add(sort)
                    Me.ListEvents.Items.AddRange(New ListViewItem() {li})
                End If
            Next
        End If
    End Sub

#Region " Status message manipulation "

    Private Sub SetStatusMessage(ByVal s As String)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(s)
    End Sub

    ''' <summary>
    ''' Shows the wait cursor on the containing form, the given status text and the network
    ''' indicator; WorkEnd undoes all three and follows each WorkBegin in the update loop.
    ''' </summary>
    Private Sub WorkBegin(ByVal s As String)
        Me.FindForm.Cursor = Cursors.WaitCursor
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(s)
        Main.LORVAFENStatusMessageHandler.ShowNetwork(True)
    End Sub

    Private Sub WorkEnd()
        Me.FindForm.Cursor = Cursors.Arrow
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
        Main.LORVAFENStatusMessageHandler.ShowNetwork(False)
    End Sub

#End Region

#Region "Thread safeguards"

    ''' <summary>
    ''' Signatures matching TreeNodeCollection.AddRange and TreeNodeCollection.Add, used by
    ''' UpdateTree to pass those methods to Control.Invoke.
    ''' </summary>
    Private Delegate Sub AddRangeDelegate(ByVal Nodes() As System.Windows.Forms.TreeNode)
    Private Delegate Function AddDelegate(ByVal treeNode As System.Windows.Forms.TreeNode) As Integer


#End Region


End Class
