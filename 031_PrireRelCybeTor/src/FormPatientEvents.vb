' Shows the non-archived patient events of one event type, optionally limited to one clinic, in
' the CLV list view and acts on the rows the user selects. The constructor builds a filtered data
' list and binds it, and the update button rebuilds the same filters from the event type combo.
' Status changes and archiving stamp the current user's initials and the time on each event, save
' it through the patient event data manager, and then offer an administrative journal note for the
' saved events that belong to a patient. A context menu enables the Digital Post actions only when
' every selected event has the Digital Post type, using the NemSMS helper created in the
' constructor. Printing turns the selected rows' displayed texts into XML and passes it to a
' template preview.
Imports PrireRel.CybeTor.Patient.BM
Imports System.Xml
Imports System.IO
Imports log4net
Imports PrireRel.NemSMS.BM

Public Class FormPatientEvents
    Inherits FormMainBase

    ''' <summary>
    ''' Logger named after the declaring type, which is this form.
    ''' </summary>
    Private ReadOnly log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Const IS_EDITED_COLUMN As Integer = 5

    ''' <summary>
    ''' Declared WithEvents so DL_DataListChanged runs when the list changes; it is assigned in the
    ''' constructor and bound to CLV.
    ''' </summary>
    Private WithEvents DL As PrireRel.Data.DataList


    ''' <summary>
    ''' The context menu items are created in the constructor, and ContextMenuHandler sets their
    ''' Enabled state each time the menu pops up.
    ''' </summary>
    Private menuItemOpenDocument As System.Windows.Forms.MenuItem
    Private menuItemSetStatus As System.Windows.Forms.MenuItem
    Private menuItemAssignPatient As System.Windows.Forms.MenuItem

    Private menuItemReply As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Expects ListViewItems, because CreateEvenPrintDocument reads their sub-item texts. It stops
    ''' with a message when nothing is selected, when the "eventPrintingTemplate" keyword has no
    ''' "Default" value, or when that template file does not exist, so the preview only opens with a
    ''' usable template.
    ''' </summary>
    Private Sub PrintEventList(ByRef ItemList As ArrayList)

        If ItemList.Count = 0 Then
            MessageBox.Show("Vælg venligst de hændelser, der skal udskrives.")
            Return
        End If

        ' The event type name is the combo's visible text, and the clinic name is empty when the
        ' form was opened without a clinic.
        Dim printprofile As XmlDocument = CreateEvenPrintDocument(ItemList, CType(Me.ComboBoxEventType, System.Windows.Forms.ComboBox).Text, If(_clinic Is Nothing, "", _clinic.Name))

        ' Get the template from the versions settings
        Dim templateFile = Data.DataManagerFactory.KeywordDataManager.GetKeyword("eventPrintingTemplate").GetItemValue("Default")
        If templateFile = "" Then
            MsgBox("Der er ikke angivet en skabelon. Du kan sætte hvilken skabelon du ønsker at bruge i Indstillinger->Administration")
            Return
        End If

        ' Checking the path first means an unreachable network share gives a clear message and a
        ' log warning instead of an error inside the preview.
        If Not System.IO.File.Exists(templateFile) Then
            MsgBox("Den valgte skabelon fil ( " & templateFile & ") kunne ikke findes. Check at du har adgang til filen hvis den ligger på et netværksdrev, og prøv igen.")
            log.Warn("Unable to locate template file : " & templateFile & ". Is the share not mounted? ")
            Return
        End If


        ' Errors while loading the template into the preview are caught, shown to the user and
        ' logged; the preview window itself is shown without blocking.
        Dim pv As New PrinterPreview
        Try
            pv.ShowTemplate(templateFile, printprofile, True, False, Nothing, Nothing)
            pv.Show()
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError("Udskrift fejlede. Check at printeren er online og der er papir i bakken" & vbNewLine & "Fejlårsag: " & ex.Message, ex, MessageBoxIcon.Error)
            log.Error("Error during printing of events. : " & ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Builds a printeventdata root holding one eventType element (name, clinicName), followed by
    ''' one event element per row. Each event takes sub-items 0 to 4 in column order as status,
    ''' patientId, patientName, setBy and date. For example, two selected rows give a root with
    ''' three children: eventType and two events. Each row must have at least five sub-items, and
    ''' the mapping depends on the column order of the bound view format.
    ''' </summary>
    Private Function CreateEvenPrintDocument(ByVal ItemList As ArrayList, ByVal EventType As String, ByVal ClinicName As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.LoadXml("<printeventdata></printeventdata>")

        Dim rootNode As XmlNode = doc.CreateElement("eventType")
        doc.DocumentElement.AppendChild(rootNode)
        AddPrintEventElement(doc, rootNode, "name", EventType)
        AddPrintEventElement(doc, rootNode, "clinicName", ClinicName)


        Dim eventTypeNode As XmlNode

        For Each li As ListViewItem In ItemList


            eventTypeNode = doc.CreateElement("event")

            AddPrintEventElement(doc, eventTypeNode, "status", li.SubItems(0).Text)
            AddPrintEventElement(doc, eventTypeNode, "patientId", li.SubItems(1).Text)
            AddPrintEventElement(doc, eventTypeNode, "patientName", li.SubItems(2).Text)
            AddPrintEventElement(doc, eventTypeNode, "setBy", li.SubItems(3).Text)
            AddPrintEventElement(doc, eventTypeNode, "date", li.SubItems(4).Text)

            doc.DocumentElement.AppendChild(eventTypeNode)

        Next

        Return doc
    End Function

    ''' <summary>
    ''' Setting InnerText escapes the value, so row texts containing &lt; or &amp; are stored as
    ''' text, not markup.
    ''' </summary>
    Private Sub AddPrintEventElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As String)
        Dim node As XmlNode = doc.CreateElement(name)
        node.InnerText = value
        parentNode.AppendChild(node)
    End Sub

    ''' <summary>
    ''' Archives the selected events. It looks up the current user's dentist record for the
    ''' initials, requires a selection, warns when Digital Post events are not yet in the document
    ''' store, and asks for confirmation with the count. It then marks each event archived and saves
    ''' it. The journal note form opens only for events that were saved and have a patient.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click

        Dim myDentist As Dentist.DL.DentistObject

        myDentist = CType(PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId), Dentist.DL.DentistObject)

        Dim CheckedItems As ArrayList = Me.CLV.SelectedDataObjects
        Dim dos As New System.Collections.Generic.List(Of PrireRel.General.PatientEventObject)

        If CheckedItems.Count = 0 Then
            Framework.Statics.MessageHandler.ShowMessage(Statics.LORVAFENResourcePool.GetString("MSG_NO_PATIENTEVENT_SELECTED"), Statics.LORVAFENResourcePool.GetString("WTL_REMOVE_PATIENTEVENTS"), MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A separate helper instance is created here; the other handlers use the nemSMSHelper
        ' field.
        Dim nsbh As PrireRel.CybeTor.NemSMS.BM.NemSMSHelper = New PrireRel.CybeTor.NemSMS.BM.NemSMSHelper()

        ' Check if we should archive any events that hasn't been saved to the DocumentStore yet
        If Not (nsbh.AllDigitalPostEventsAreSavedToDocumentStore(CheckedItems.OfType(Of PrireRel.General.PatientEventObject)())) Then
            If Not (MessageBox.Show("Du er ved at afvikle Digital Post hændelser, som endnu ikke er gemt i dokumentskabet. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                Exit Sub
            End If
        End If

        If MessageBox.Show(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_REMOVE_PATIENTEVENTS"), CheckedItems.Count.ToString), Statics.LORVAFENResourcePool.GetString("WTL_REMOVE_PATIENTEVENTS"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Afvikler hændelser...")
            For Each PE As PrireRel.General.PatientEventObject In CheckedItems
                PE.Archived = True
                PE.CurrentStateDate = Now
                PE.CurrentStateUserName = myDentist.Initials
                ' An event is collected for the journal note only when Update returned an object
                ' and the event has a patient. Events without a patient are still archived.
                If ((Not Data.DataManagerFactory.PatientEventDataManager.Update(PE) Is Nothing) And PE.EntityId.HasValue) Then
                    dos.Add(PE)
                End If
            Next
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("")

            ' If no event qualified, no journal note dialog is shown.
            If dos.Count > 0 Then
                Dim jan As New FormJournalAdmNote(dos, FormJournalAdmNote.EnumNoteType.EventArchiving)
                jan.ShowDialog()
            End If

        End If
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonPrintSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintSelection.Click
        ' Copies the selected ListViewItems rather than the data objects, so the printout shows
        ' the texts as displayed in the list.
        Dim c As New System.Collections.ArrayList(Me.CLV.SelectedItems)
        PrintEventList(c)
    End Sub

    ''' <summary>
    ''' Nothing when the form is opened without a clinic id. The clinic filter is then left out, and
    ''' refreshTitle falls back to its fixed title.
    ''' </summary>
    Private _clinic As PrireRel.CybeTor.Clinic.DL.ClinicObject

    ''' <summary>
    ''' Shared by the status, context menu, open document and reply handlers.
    ''' </summary>
    Private nemSMSHelper As NemSMS.BM.NemSMSHelper

    ''' <summary>
    ''' The event type combo must be populated before its SelectedValue is set. The filters (clinic
    ''' if given, type, not archived) must be built before the list is fetched, and the list must be
    ''' bound before the context menu is attached.
    ''' </summary>
    Public Sub New(ByVal clinicId As Integer?, ByVal EventTypeId As Integer)

        ' This call is required by the Windows Form Designer.

        InitializeComponent()

        If clinicId.HasValue Then
            _clinic = CType(PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(clinicId.Value.ToString), PrireRel.CybeTor.Clinic.DL.ClinicObject)
        End If

        nemSMSHelper = New NemSMS.BM.NemSMSHelper

        ' Add any initialization after the InitializeComponent() call.
        Data.DataManagerFactory.KeywordDataManager.Populate("patientEventType", Me.ComboBoxEventType, Nothing)
        ' The value is set as a string, so the combo's keyword values are matched as text; for
        ' example, type 3 selects the entry whose value is "3".
        Me.ComboBoxEventType.SelectedValue = EventTypeId.ToString

        Dim fl As New PrireRel.Data.DataFilterList
        ' The same three filters are rebuilt in ButtonUpdateEvents_Click, which takes the type
        ' from the combo instead of the constructor argument.
        If Not _clinic Is Nothing Then fl.Add(New PrireRel.Data.Filters.SingleFieldFilter("clinicId", _clinic.ClinicId))
        fl.Add(New PrireRel.Data.Filters.SingleFieldFilter("type", EventTypeId))
        fl.Add(New PrireRel.Data.Filters.SingleFieldFilter("archived", False))

        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Henter hændelser")
        DL = Data.DataManagerFactory.PatientEventDataManager.GetDataList(fl)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("")

        log.Debug("formpatient events got " & DL.Count.ToString & " events from the server or cache")

        Me.CLV.Bind(DL, New PrireRel.CybeTor.Patient.UI.PatientEventsViewFormat())
        Dim cm As New System.Windows.Forms.ContextMenu


        Me.CLV.ContextMenu = cm

        ' Set status is the menu's default item and reuses the button's click handler.
        menuItemSetStatus = New MenuItem("&Sæt status", AddressOf Me.ButtonSetStatus_Click)
        menuItemSetStatus.DefaultItem = True
        menuItemAssignPatient = New MenuItem("&Tilknyt patient", AddressOf Me.ButtonAssignPatient_Click)
        menuItemReply = New MenuItem("Sva&r", AddressOf MenuItemReply_Click)
        menuItemOpenDocument = New MenuItem("Åbn d&okument(er)", AddressOf MenuItemOpenDocument_Click)

        cm.MenuItems.Add(menuItemSetStatus)
        ' A "-" entry adds a separator line between set status and the Digital Post actions.
        cm.MenuItems.Add("-")
        cm.MenuItems.Add(Me.menuItemOpenDocument)
        cm.MenuItems.Add(Me.menuItemReply)

        cm.MenuItems.Add(Me.menuItemAssignPatient)

        ' Recomputing the enabled states on every popup keeps them in step with the current
        ' selection.
        AddHandler cm.Popup, AddressOf Me.ContextMenuHandler


    End Sub

    Private Sub FormPatientEvents_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.refreshTitle()
    End Sub

    ''' <summary>
    ''' When _clinic is Nothing or the combo has no selected item, building the title throws; the
    ''' exception is caught and a fixed title is used.
    ''' </summary>
    Private Sub refreshTitle()
        Try
            Me.Text = Statics.LORVAFENResourcePool.GetString("WTL_APP_NAME") & Statics.LORVAFENResourcePool.GetString("WTL_PATIENT_EVENT_LIST") & Me._clinic.Name & "/" & CType(Me.ComboBoxEventType, System.Windows.Forms.ComboBox).SelectedItem.ToString
        Catch ex As Exception
            Me.Text = "Hændelsesliste"
        End Try

    End Sub

    ''' <summary>
    ''' Returns the patient ids of the selected events that have one; events without a patient are
    ''' skipped and duplicates are kept. For example, three selected events, two for patient 12 and
    ''' one unassigned, give [12, 12]. Each id is boxed as an Integer, so callers can iterate it as
    ''' Integer.
    ''' </summary>
    Private Function GetPatientIds() As ArrayList
        Dim PatientIds As New ArrayList
        For Each PE As General.PatientEventObject In Me.CLV.SelectedDataObjects
            If PE.EntityId.HasValue Then
                PatientIds.Add(PE.EntityId)
            End If
        Next

        Return PatientIds
    End Function

    ''' <summary>
    ''' Requires a selection, then loads each patient by id, dropping ids that return no patient,
    ''' and hands the list to ctrlFindPatients.Merge. If the selected events have no patients, Merge
    ''' receives an empty list.
    ''' </summary>
    Private Sub CreateMergeFile()

        If Me.CLV.SelectedDataObjects.Count = 0 Then
            Framework.Statics.MessageHandler.ShowMessage(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_NO_PATIENT_SELECTED"), vbNewLine), Statics.LORVAFENResourcePool.GetString("WTL_NO_PATIENT_SELECTED"), MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim l As ArrayList = GetPatientIds()

        Dim cList As New Generic.List(Of PrireRel.CybeTor.Patient.DL.PatientObject)
        For Each id As Integer In l
            Dim po As Patient.DL.PatientObject = CType(Data.DataManagerFactory.PatientDataManager.GetObjectByID(id.ToString()), Patient.DL.PatientObject)
            If Not po Is Nothing Then
                cList.Add(po)
            End If
        Next


        Dim p As New Patient.UI.ctrlFindPatients()
        p.Merge(cList)


    End Sub

    ''' <summary>
    ''' Lets the user pick a status, and optionally archive, for all selected events, stamping the
    ''' initials and time like ButtonDelete_Click does. A journal note is offered for the saved
    ''' events that have a patient.
    ''' </summary>
    Private Sub ButtonSetStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSetStatus.Click

        Dim myDentist As Dentist.DL.DentistObject

        myDentist = CType(PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId), Dentist.DL.DentistObject)

        Dim CheckedItems As ArrayList = Me.CLV.SelectedDataObjects


        Dim dos As New System.Collections.Generic.List(Of PrireRel.General.PatientEventObject)
        If CheckedItems.Count = 0 Then
            Framework.Statics.MessageHandler.ShowMessage(Statics.LORVAFENResourcePool.GetString("MSG_NO_PATIENTEVENT_SELECTED"), Statics.LORVAFENResourcePool.GetString("WTL_STATUS_PATIENTEVENTS"), MessageBoxIcon.Information)
            Exit Sub
        End If


        Dim fes As New FormEventStatus

        ' When the lookup cannot be set up for the current event type, control passes to the
        ' free-text status editor for the first selected event.
        If Not fes.SetEventIdForLookup(CType(Me.ComboBoxEventType, System.Windows.Forms.ComboBox).SelectedValue) Then
            Me.CLV_ItemActivate(Me, e)
            Exit Sub
        End If

        Dim newStatus As String

        If fes.ShowDialog() = DialogResult.OK Then
            ' First check if there is any events with this type that we want to archive that hasn't been saved to
            ' the dokument store yet
            If fes.GetDeleteOption() And Not (nemSMSHelper.AllDigitalPostEventsAreSavedToDocumentStore(CheckedItems.OfType(Of PrireRel.General.PatientEventObject)())) Then
                If Not (MessageBox.Show("Du er ved at afvikle Digital Post hændelser, som endnu ikke er gemt i dokumentskabet. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                    Exit Sub
                End If
            End If


            newStatus = fes.GetStatus()

            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Opdaterer hændelser...")
            For Each PE As General.PatientEventObject In CheckedItems

                PE.CurrentStateText = newStatus
                PE.CurrentStateDate = Now
                PE.CurrentStateUserName = myDentist.Initials
                ' Archived follows the dialog's delete option, so the same action can either
                ' update the status or archive.
                PE.Archived = fes.GetDeleteOption

                If ((Not Data.DataManagerFactory.PatientEventDataManager.Update(PE) Is Nothing) And PE.EntityId.HasValue) Then
                    dos.Add(PE)
                End If

            Next
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("")

            If dos.Count > 0 Then
                Dim jan As New FormJournalAdmNote(dos, FormJournalAdmNote.EnumNoteType.EventStatusChange)
                jan.ShowDialog()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Tells apart an empty selection from a selection where no event has a patient, and asks for
    ''' confirmation before opening more than five patients. For example, six selected events with
    ''' patients prompt first. Duplicate ids count toward the limit and open the same patient again.
    ''' </summary>
    Private Sub ButtonOpenPatient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpenPatient.Click
        Dim id As ArrayList = Me.GetPatientIds()

        If id.Count = 0 Then
            If Me.CLV.SelectedDataObjects.Count = 0 Then
                Framework.Statics.MessageHandler.ShowMessage(Statics.LORVAFENResourcePool.GetString("MSG_NO_PATIENTEVENT_SELECTED"), Statics.LORVAFENResourcePool.GetString("WTL_STATUS_PATIENTEVENTS"), MessageBoxIcon.Information)
                Exit Sub
            End If

            Framework.Statics.MessageHandler.ShowMessage("Ingen af de valgte hændelser er tilknyttet en patient", "Advarsel", MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If id.Count > 5 Then
            If MessageBox.Show("Du vil blive åbnet mere end 5 stamkort, vil du fortsætte?", "Åbn patient", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        For Each pid As Integer In id
            ' Ids that return no patient are skipped silently.
            Dim p As Patient.DL.PatientObject = Patient.BM.PatientHelper.GetPatient(pid)
            If Not p Is Nothing Then
                Main.ShowPatient(p)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets the enabled state of each menu item from the selection. For example, two Digital Post
    ''' events, one with a patient and one without, enable open document and assign patient, disable
    ''' reply (two are selected and not all have a patient), and enable set status. Any non-Digital
    ''' Post event stops the loop and disables the three Digital Post items. An empty selection
    ''' leaves only the flag nothingSelected to disable them.
    ''' </summary>
    Private Sub ContextMenuHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim dentalEventTypeId As Integer = nemSMSHelper.EventTypeIdForDigitalPost

        Dim allEventsAreOfTypeDigitalPost As Boolean = True
        Dim allEventsAreRelatedToPatient As Boolean = True
        Dim nothingSelected As Boolean = False


        ' The query is lazy, so Any, For Each and Count each enumerate the current selection
        ' again.
        Dim SelectedEvents As IEnumerable(Of General.PatientEventObject) = CLV.SelectedDataObjects.OfType(Of General.PatientEventObject)()

        If Not SelectedEvents.Any() Then
            ' Nothing selected
            nothingSelected = True
        Else

            For Each pe As General.PatientEventObject In SelectedEvents
                If (pe.Type <> dentalEventTypeId) Then
                    ' Not a DigitalPost event
                    allEventsAreOfTypeDigitalPost = False
                    Exit For
                End If

                If (allEventsAreRelatedToPatient And (Not pe.EntityId.HasValue)) Then
                    ' Event hasn't been assigned to a patient yet
                    allEventsAreRelatedToPatient = False
                End If
            Next
        End If

        ' Using And and not AndAlso because And forces evaluation of all terms


        Me.menuItemOpenDocument.Enabled = (allEventsAreOfTypeDigitalPost And (Not nothingSelected))
        Me.menuItemAssignPatient.Enabled = (allEventsAreOfTypeDigitalPost And (Not allEventsAreRelatedToPatient) And (Not nothingSelected))
        Me.menuItemReply.Enabled = (allEventsAreOfTypeDigitalPost And (SelectedEvents.Count() = 1) And allEventsAreRelatedToPatient And Not nothingSelected)
        Me.menuItemSetStatus.Enabled = (Not nothingSelected)


    End Sub

    ''' <summary>
    ''' Asks once whether to overwrite when any selected event already has a patient, lets the user
    ''' pick a single patient, then sets that patient on every selected event and saves it. No
    ''' journal note is created here, and the result of Update is not checked.
    ''' </summary>
    Private Sub ButtonAssignPatient_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        ' Check if we should overwrite anything
        For Each pe As General.PatientEventObject In Me.CLV.SelectedDataObjects
            If (pe.EntityId.HasValue) Then
                If System.Windows.Forms.DialogResult.Yes <> MessageBox.Show("En eller flere hændelser er allerede tilknyttet en patient. Hvis du fortsætter vil du ændre disse hændelser. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo) Then
                    Exit Sub
                End If
                ' Leaving the loop after the first assigned event means the question is asked at
                ' most once.
                Exit For
            End If

        Next

        ' OK - now assign a patient
        Dim f As New FormFindPatients(Patient.UI.ctrlFindPatients.Modes.SelectSingleAndClose)
        ' SelectedPatientObject is read before the form is disposed; the cancel path disposes it
        ' before returning.
        f.ShowDialog(Me.FindForm)
        If f.DialogResult <> DialogResult.OK Then
            f.Dispose()
            MessageBox.Show("Ingen patient valgt.")
            Exit Sub
        End If
        Dim po As Patient.DL.PatientObject = f.SelectedPatientObject
        f.Dispose()

        For Each pe As General.PatientEventObject In Me.CLV.SelectedDataObjects
            pe.EntityId = po.EntityId
            Data.DataManagerFactory.PatientEventDataManager.Update(pe)
        Next


    End Sub

    Private Sub CheckBoxSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSelectAll.CheckedChanged
        ' Focus moves back to the list so the changed selection is visible.
        If Me.CheckBoxSelectAll.Checked Then
            Me.CLV.SelectAll()
            Me.CLV.Focus()
        Else
            Me.CLV.DeselectAllItems()
            Me.CLV.Focus()
        End If
    End Sub

    Private Sub ButtonMergePatients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMergePatients.Click
        CreateMergeFile()
    End Sub

    ''' <summary>
    ''' Collects EntityId for every selected event, including Nothing for unassigned ones, so the
    ''' count equals the selection size.
    ''' </summary>
    Private Sub ButtonAddAdmJournalNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddAdmJournalNote.Click
        Dim ids As New ArrayList
        For Each pe As General.PatientEventObject In Me.CLV.SelectedDataObjects
            ids.Add(pe.EntityId)
        Next
        If ids.Count = 0 Then
            Framework.Statics.MessageHandler.ShowMessage("Funktionen kan ikke udføres uden der er valgt nogen hændelser.", "Tilføj notat", System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim fjpn As New FormJournalPatientNote(ids)
        fjpn.ShowDialog()
    End Sub


    Private Sub DL_DataListChanged(ByVal sender As Object, ByVal args As PrireRel.Data.DataListChangedEventArgs) Handles DL.DataListChanged
        ' Shows the number of list view items in the status bar after each data list change.
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(Statics.LORVAFENResourcePool.GetString("INFO_COUNT") & Me.CLV.Items.Count)
    End Sub

    ''' <summary>
    ''' Edits the free-text status of the first selected event only, stamping the initials and time.
    ''' The journal note form opens whenever the event has a patient, and its list holds the event
    ''' only if Update returned an object.
    ''' </summary>
    Private Sub CLV_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CLV.ItemActivate
        Dim myDentist As Dentist.DL.DentistObject

        myDentist = CType(PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId), Dentist.DL.DentistObject)


        If Not Me.CLV.SelectedDataObjects.Count = 0 Then
            Dim PE As PrireRel.General.PatientEventObject = CType(Me.CLV.SelectedDataObjects.Item(0), PrireRel.General.PatientEventObject)

            Dim PEs As New Generic.List(Of PrireRel.General.PatientEventObject)
            Dim FormGenericStringEditor As New FormGenericStringEditor("Status tekst", PE.CurrentStateText)

            If FormGenericStringEditor.ShowDialog(Me) = DialogResult.OK Then
                PE.CurrentStateText = FormGenericStringEditor.TextBox.Text
                PE.CurrentStateDate = Now
                PE.CurrentStateUserName = myDentist.Initials

                If (Not Data.DataManagerFactory.PatientEventDataManager.Update(PE) Is Nothing) Then
                    PEs.Add(PE)
                End If


                If PE.EntityId.HasValue Then
                    Dim jan As New FormJournalAdmNote(PEs, FormJournalAdmNote.EnumNoteType.EventStatusChange)
                    jan.ShowDialog()
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the filters from the combo's current type, replaces the bound list's filters and
    ''' refreshes it, then updates the title to the newly chosen type.
    ''' </summary>
    Private Sub ButtonUpdateEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdateEvents.Click

        Dim fl As New PrireRel.Data.DataFilterList
        If Not _clinic Is Nothing Then fl.Add(New PrireRel.Data.Filters.SingleFieldFilter("clinicId", _clinic.ClinicId))
        fl.Add(New PrireRel.Data.Filters.SingleFieldFilter("type", Me.ComboBoxEventType.SelectedValue))
        fl.Add(New PrireRel.Data.Filters.SingleFieldFilter("archived", False))

        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Henter hændelser")
        CLV.DataList.Filters = fl
        CLV.DataList.Refresh()
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
        refreshTitle()
    End Sub


    ''' <summary>
    ''' Acts on the first selected event. The second argument tells the helper whether that event
    ''' has a patient.
    ''' </summary>
    Private Sub MenuItemOpenDocument_Click()

        Dim pe As PrireRel.General.PatientEventObject = (From o As PrireRel.General.PatientEventObject In CLV.SelectedDataObjects.OfType(Of General.PatientEventObject) Select o).FirstOrDefault()

        If Not (pe Is Nothing) Then
            nemSMSHelper.OpenAndSaveDocumentsFromEvent(pe, pe.EntityId.HasValue)
        End If

    End Sub

    ''' <summary>
    ''' Replies only for the first selected event, and only when it has a patient, matching the
    ''' reply item's enable rule.
    ''' </summary>
    Private Sub MenuItemReply_Click()
        Dim pe As PrireRel.General.PatientEventObject = (From o As PrireRel.General.PatientEventObject In CLV.SelectedDataObjects.OfType(Of General.PatientEventObject) Select o).FirstOrDefault()

        If Not ((pe Is Nothing) Or (Not pe.EntityId.HasValue)) Then
            nemSMSHelper.LaunchEditorReplyToDigitalPostEvent(pe)
        End If

    End Sub


    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Prints the list view itself, with the user name and a title built from the event type
        ' text, using the configured preview setting for lists.
        CLV.Print(PrireRel.Framework.Statics.TMCUser.UserName, "Hændelsesliste  - " & CType(Me.ComboBoxEventType, System.Windows.Forms.ComboBox).Text, Statics.LORVAFENConfiguration.PrinterPreviewLists, True)
    End Sub


End Class
