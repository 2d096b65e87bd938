' Shows one patient's events in a checkable list, lets the user edit their state text in place,
' archive or reopen checked events, and filter the list by archive state through a three-item
' menu. The host first calls UpdateControl to set the patient id and enable the control, because
' GetData does nothing while the control is disabled. DataObjectSynced reloads the list on each
' sync after the first. When the patient has just become archived, it also changes future bookings
' and offers to archive open events. Label edits are tracked by a flag and written back through
' SavePatientEvents before the next reload or when the handle is destroyed.
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.Data
Imports PrireRel.CybeTor.Journal
Imports PrireRel.CybeTor.Patient.UI
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.General
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.Data.Filters

Public Class ControlPatientRecordEvents
    Inherits System.Windows.Forms.UserControl
    Implements IPatientControl

    Private HasBeenUpdated As Boolean = False
    ''' <summary>
    ''' Archive state seen at the previous sync; only a change from False to True triggers the
    ''' booking and event handling.
    ''' </summary>
    Private OldIsArchived As Boolean
    Private PatientId As Integer
    Private PatientEventTypeKeyword As Keyword = Nothing
    ''' <summary>
    ''' Last list loaded by GetData and bound to ListView1; it stays Nothing when no show-menu item
    ''' is checked.
    ''' </summary>
    Private DL As DataList

    Private Sub Init()
        ' The Main.IsRunning guard keeps this setup out of the designer; the control starts
        ' disabled so GetData ignores calls until UpdateControl has supplied a patient id.
        If Main.IsRunning Then
            Enabled = False
            ListView1.SetColumnType(ColumnDateUpdated, GetType(Date))
            ListView1.ListViewFormat = New PatientRecordPatientEventsViewFormat
            ListView1.AllowColumnReorder = False
            ListView1.AllowColumnToggling = False
            ListView1.CheckBoxes = True
        End If

    End Sub

    Public Sub New()
        MyBase.New()

        'Dette kald er påkrævet af Windows Form-designeren.
        InitializeComponent()

        'Tilføj evt. initialiseringer efter InitializeComponent()
        Init()
    End Sub

#Region " Patient Control Stuff "

    Public Sub UpdateControl(ByVal P As PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.UpdateControl
        If Main.IsRunning Then
            ' PatientId is what GetData and the archive prompt filter on; the list is not reloaded
            ' here, only on the next sync or menu choice.
            PatientId = P.PatientId
            Enabled = True
        End If
    End Sub

    Public Sub UpdateDataObject(ByRef P As PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.UpdateDataObject
        If Main.IsRunning Then
        End If
    End Sub

    Public Event ContentChangedEvent As EventHandler Implements IPatientControl.ContentChangedEvent
    Public Event RequestGlobalRefresh As EventHandler Implements IPatientControl.RequestGlobalRefresh

#End Region

#Region " Patient Events "

    Private UserSelectedColumn As Integer

    ''' <summary>
    ''' Set by a label edit and cleared by GetData just before it saves.
    ''' </summary>
    Private EventsHasBeenModified As Boolean = False

    Private Sub ListEvents_AfterLabelEdit1(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListView1.AfterLabelEdit
        ' A cancelled edit gives a Nothing label, and VB compares Nothing as an empty string, so
        ' cancelled and emptied edits are both ignored. Checking the row is what makes
        ' SavePatientEvents write it, and it also makes the row a target for the archive and
        ' reopen buttons.
        If e.Label <> Nothing Then

            CType(sender, System.Windows.Forms.ListView).Items.Item(e.Item).Checked = True
            EventsHasBeenModified = True

        End If
    End Sub

    Public Sub DataObjectSynced(ByRef P As PatientObject) Implements IPatientControl.DataObjectSynced

        ' The first sync only sets the flag and stores the archive state. OldIsArchived is not
        ' read and the list is not loaded
        ' until the second call.
        If HasBeenUpdated Then

            ' An already archived patient, or one being unarchived, skips this block.
            If Not OldIsArchived And P.IsArchived() Then

                Main.LORVAFENStatusMessageHandler.SetStatusMessage("Grundet arkivering, skiftes der nu status på fremtidige aftaler...")

                Dim BL As DataList = CybeTor.Data.DataManagerFactory.BookingDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("patientId", P.PatientId))
                For Each B As Booking.DL.BookingObject In BL.ToArrayList
                    ' Only bookings starting after now get status 900; past bookings are left
                    ' unchanged, and each changed booking is saved separately.
                    If B.StartTime > Now() Then
                        B.Status = 900
                        CybeTor.Data.DataManagerFactory.BookingDataManager.Update(B)
                    End If
                Next

                Main.LORVAFENStatusMessageHandler.SetStatusMessage("")

                Dim Filters As New DataFilterList
                ' Uses the PatientId field set by UpdateControl, not P.PatientId as the booking
                ' query does.
                Filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("entityId", PatientId))
                Filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("archived", False))

                Dim PatientEventsDL As DataList = CybeTor.Data.DataManagerFactory.PatientEventDataManager.GetDataList(Filters)
                If PatientEventsDL.Count > 0 Then

                    If MessageBox.Show("Patienten er arkiveret, ønsker du at afvikle åbne hændelser?", "Hændelser", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        If PatientEventsDL.Count = 1 Then
                            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Afvikler 1 hændelse...")
                        Else
                            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Afvikler " & PatientEventsDL.Count & " hændelser...")
                        End If
                        Dim PatientEventsAL As ArrayList = PatientEventsDL.ToArrayList
                        For Each PE As PatientEventObject In PatientEventsAL
                            PE.Archived = True
                            CybeTor.Data.DataManagerFactory.PatientEventDataManager.Update(PE)
                        Next
                        Main.LORVAFENStatusMessageHandler.SetStatusMessage("")

                    End If

                End If

            End If

            OldIsArchived = P.IsArchived

            ' The reload runs on each sync after the first, whether or not the archive state
            ' changed.
            GetData()

        End If

        OldIsArchived = P.IsArchived
        HasBeenUpdated = True

    End Sub

    Private Sub ToolBarPatientEvents_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarPatientEvents.ButtonClick
        If Main.IsRunning Then
            ' Button 0 cycles the show filter, 1 archives the checked rows and 2 reopens them.
            Select Case ToolBarPatientEvents.Buttons.IndexOf(e.Button)
                Case 0
                    For Each MI As MenuItem In ContextMenuPatientEventsButtonShow.MenuItems
                        If MI.Checked Then
                            Dim D As Menu.MenuItemCollection = ContextMenuPatientEventsButtonShow.MenuItems
                            ' Moves to the next of three menu items, wrapping around: a checked
                            ' item at index 2 gives (2+1) Mod 3 = 0. If no item is checked,
                            ' nothing happens.
                            Dim Index As Integer = (D.IndexOf(MI) + 1) Mod 3
                            Console.WriteLine(Index)
                            MenuItemPatientEventsShow_Click(D(Index), Nothing)
                            Exit Sub
                        End If
                    Next
                Case 1
                    ArchivePatientEvents(True)
                Case 2
                    ArchivePatientEvents(False)
            End Select
        End If
    End Sub

    Private Sub ArchivePatientEvents(ByVal Archive As Boolean)

        Dim JournalEntryManager As PrireRel.CybeTor.Journal.BM.Backend.JournalEntryManager = Data.DataManagerFactory.JournalEntryDataManager
        Dim DentistDataManager As DentistDataManager = Data.DataManagerFactory.DentistDataManager
        ' The initials stamped on each event come from the TMC user, while the journal notes below
        ' use the current decider's dentist record.
        Dim ReportingDentist As Dentist.DL.DentistObject = DentistDataManager.GetObjectById(PrireRel.Framework.Statics.TMCUser.UserId.ToString())
        Dim OneFound As Boolean = False

        Dim P As CleverListViewItem
        Dim PE As PatientEventObject
        Dim EventArray As New ArrayList
        ' Every checked row is written, including rows checked by a label edit, and its current
        ' text becomes the state text.
        For Each P In ListView1.CheckedItems
            PE = P.Tag
            PE.CurrentStateText = P.Text
            PE.Archived = Archive
            PE.CurrentStateDate = Now()
            PE.CurrentStateUserName = ReportingDentist.Initials()
            Data.DataManagerFactory.PatientEventDataManager.Update(PE)

            EventArray.Add(PE)

            OneFound = True
        Next

        If OneFound Then
            ' Add notes if user wants
            GetData()

            ' Setting 3 ends without notes, 2 adds notes without asking because its empty case
            ' continues past the Select, and any other value asks the user.
            Select Case Statics.LORVAFENConfiguration.JournalDefaultActionOnAddAdmJournalNote
                Case 2
                Case 3
                    Exit Sub
                Case Else
                    If MessageBox.Show(Me, "Vil du oprette administrative notater omkring de afviklede hændelser?", "Opret administrativt notat", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                        Exit Sub
                    End If
            End Select

            Dim CurrentDentist As Dentist.DL.DentistObject = Data.DataManagerFactory.DentistDataManager.GetObjectById(PrireRel.Framework.Statics.CurrentDecider.UserId.ToString())

            JournalHelper.AddEventNotes(EventArray, PrireRel.Framework.Statics.TMCUser, CurrentDentist)

        End If

    End Sub

    Private Sub SavePatientEvents()

        Dim SaveOccur As Boolean = False

        Dim P As CleverListViewItem
        Dim PE As PatientEventObject
        ' Only checked rows are saved; each one's text is copied to CurrentStateText and its
        ' archive state is left as it is.
        For Each P In ListView1.Items
            If P.Checked Then

                PE = P.Tag
                PE.CurrentStateText = P.Text
                Data.DataManagerFactory.PatientEventDataManager.Update(PE)

                SaveOccur = True

            End If
        Next

        If SaveOccur Then
            GetData()
        End If

    End Sub

    Public Sub GetData()
        If Enabled Then

            If EventsHasBeenModified Then
                ' The flag is cleared before saving because SavePatientEvents calls GetData again;
                ' clearing it first stops that nested call from saving a second time.
                EventsHasBeenModified = False
                SavePatientEvents()
            End If

            If DL IsNot Nothing Then
                DL = Nothing
            End If

            If PatientEventTypeKeyword Is Nothing Then
                PatientEventTypeKeyword = Data.DataManagerFactory.KeywordDataManager.GetKeyword("patientEventType")
            End If

            Dim MI As MenuItem
            ' Each checked item replaces DL, so with several checked the last one wins; with none,
            ' DL stays Nothing and the list is bound to Nothing.
            For Each MI In ContextMenuPatientEventsButtonShow.MenuItems

                If MI.Checked Then

                    Dim Filters As New DataFilterList
                    Filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("entityId", PatientId))
                    ' The filter is chosen by the lowercased first three characters of the item
                    ' text, so each item text needs at least three characters. An unmatched prefix
                    ' filters by patient only, as "all" does.
                    Select Case MI.Text.ToLower.Substring(0, 3)
                        Case "all"
                            ' Don't add anything
                        Case "nye"
                            Filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("archived", False))
                        Case "afv"
                            Filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("archived", True))
                        Case Else

                    End Select

                    DL = Data.DataManagerFactory.PatientEventDataManager.GetDataList(Filters)

                End If

            Next

            ListView1.DataList = DL

            If ListView1.Items.Count = 0 Then
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("Fandt ingen hændelser")
            Else
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("Fandt " & ListView1.Items.Count.ToString() & "  hændelse(r)")
            End If

        End If
    End Sub

    Private Sub MenuItemPatientEventsShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPatientEventsShowArchived.Click, MenuItemPatientEventsShowNew.Click, MenuItemPatientEventsShowAll.Click

        ' Unchecks every show item and then checks the chosen one, so exactly one stays checked;
        ' the toolbar cycle calls this with a menu item and Nothing for e.
        Dim MI As MenuItem = CType(sender, MenuItem)

        If Main.IsRunning Then
            For Each M As MenuItem In ContextMenuPatientEventsButtonShow.MenuItems
                M.Checked = False
            Next
            MI.Checked = True

            ToolBarPatientEventsButtonShow.Text = "Vis " & LCase(MI.Text)

            GetData()

        End If

    End Sub

    ''' <summary>
    ''' Label edits are written when the list is reloaded or the handle is destroyed, and every checked row is saved,
    ''' not only the edited ones.
    ''' </summary>
    Private Sub ControlPatientRecordEvents_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        If EventsHasBeenModified Then
            SavePatientEvents()
        End If
    End Sub

#End Region

    End Class
