' Provides a user control for entering and listing journal continuation entries for one patient.
' Typed text is parsed by the input control PI, and JEOG turns the result into journal entry
' objects. Each object is stamped with the documenter, decider, patient and parent diagnosis held
' in this control's properties, then handed to DataProvider for saving. The list view CLV shows
' entries, and its context menu, rebuilt on every popup, opens, restates, extends or prints the
' selected ones. DataProvider must be set before the buttons or saving are used, because its
' setter configures PI and every save goes through it.
Imports System.ComponentModel
Imports PrireRel.Journal.Parser
Imports PrireRel.Journal.Parser.Model

Public Class ControlJournalContinuation
    Inherits UserControl

    Friend WithEvents PI As New ParserInput
    Public WithEvents CLV As New PrireRel.Controls.ListView
    Private WithEvents CMItem As New ContextMenu
    ''' <summary>
    ''' Turns a parsed JournalEntry into the list of entry objects that ParseInput saves.
    ''' </summary>
    Private JEOG As New JournalEntryObjectGenerator
    ''' <summary>
    ''' Holds an entry dialog only while it is shown modally; it is reset to Nothing after disposal,
    ''' so the DeciderId and DocumenterId setters forward values only to an open dialog.
    ''' </summary>
    Private FJEO As FormJournalEntryOpen
    ''' <summary>
    ''' Class id given to the fallback note that ParseInput builds when parsing fails.
    ''' </summary>
    Private _DefaultNoteType As String = "TMTAR02"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        init()
    End Sub

    ''' <summary>
    ''' Places PI in the parser panel and the list view in the first tab page, so both must exist
    ''' after InitializeComponent.
    ''' </summary>
    Private Sub init()
        PI.Dock = DockStyle.Fill
        PanelParser.Controls.Add(PI)

        ButtonOK.TabIndex = 2
        PI.TabIndex = 0
        TabControlKontinuation.TabPages(0).Controls.Add(CLV)
        CLV.Dock = DockStyle.Fill
        JournalHelper.SetupCleverListViewColumnsForGeneralViewMode(CLV)
        ' Descending sort decides item order, which MoveToFirst and MoveToLast rely on when
        ' scrolling to the ends.
        CLV.Sorting = SortOrder.Descending
        CLV.HideSelection = True
    End Sub

#Region " Button Code "

    ' *********************************************************************** '
    ' *                   Need for changes approved.                        * '
    ' *                        DO NOT ALTER                                 * '
    ' *********************************************************************** '

    Private _DataProvider As IJournalSchemaDataProvider

    Public Property DataProvider As IJournalSchemaDataProvider
        Get
            Return _DataProvider
        End Get
        Set(value As IJournalSchemaDataProvider)
            ' Assigning a provider immediately configures PI through it; assigning Nothing leaves
            ' PI as last configured.
            _DataProvider = value
            If _DataProvider IsNot Nothing Then
                _DataProvider.SetupInputControl(PI)
            End If
        End Set
    End Property

    Private Sub ButtonCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCheck.Click
        ' SendKeys delivers to the focused control, so PI must take focus first or the F2 key
        ' would go elsewhere.
        PI.Focus()
        SendKeys.Send("{F2}")
    End Sub

    Private Sub ButtonTerms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTerms.Click
        ' The keystroke sent is Ctrl+B, handled by PI once it has focus.
        PI.Focus()
        SendKeys.Send("^(b)")
    End Sub

    Private Sub ButtonStdText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStdText.Click
        ' Replaces any text already typed; DataProvider must be set or this call fails.
        PI.RichTextBoxInput.Text = DataProvider.GetJournalStandardElements
    End Sub

#End Region

#Region " Context Menu Code "

    ' *********************************************************************** '
    ' *                   Need for changes approved.                        * '
    ' *                        DO NOT ALTER                                 * '
    ' *********************************************************************** '

    Private Sub TabPage3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CLV.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' The menu is shown at the click point relative to the list view, which raises Popup
            ' and rebuilds the items.
            CMItem.Show(sender, New System.Drawing.Point(e.X, e.Y))

        End If

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ParseInput(PI.RichTextBoxInput.Text)

    End Sub


    Private Sub CMItem_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMItem.Popup

        ' Items are rebuilt on every popup so their enabled state matches the current selection;
        ' clearing first stops handlers and items from piling up.
        CMItem.MenuItems.Clear()

        Dim cmi As MenuItem

        ' open
        cmi = CMItem.MenuItems.Add("&Åbn")
        cmi.DefaultItem = True
        AddHandler cmi.Click, AddressOf CLV_ItemActivate
        ' Opening works only on exactly one selected item.
        If CLV.SelectedItems.Count <> 1 Then cmi.Enabled = False

        ' diagnosis status change
        cmi = CMItem.MenuItems.Add("Af&krft diagnose")
        AddHandler cmi.Click, AddressOf ChangeDiagnoseStatus
        ' The item stays enabled only if every selected object has status class "TMTABA01"; one
        ' other status disables it.
        For Each jeo As JournalEntryObject In CLV.SelectedDataObjects

            ' only administration
            If jeo.DiagnosisStatusClassId <> "TMTABA01" Then
                cmi.Enabled = False
            End If

        Next
        If CLV.SelectedDataObjects.Count = 0 Then cmi.Enabled = False

        ' end administrative
        cmi = CMItem.MenuItems.Add("&Afslut administrativt")
        ' Shares its handler with the previous item; ChangeDiagnoseStatus tells them apart by the
        ' menu text, so both texts must match its Select Case exactly.
        AddHandler cmi.Click, AddressOf ChangeDiagnoseStatus
        For Each jeo As JournalEntryObject In CLV.SelectedDataObjects
            If jeo.DiagnosisStatusClassId <> "TMTABA01" Then
                cmi.Enabled = False
            End If
        Next
        If CLV.SelectedDataObjects.Count = 0 Then cmi.Enabled = False

        ' create intervention
        cmi = CMItem.MenuItems.Add("Tilføj intervention")
        cmi.Enabled = True
        AddHandler cmi.Click, AddressOf AddInterventionToSelected
        If CLV.SelectedDataObjects.Count = 0 Then cmi.Enabled = False
        ' Enabled only for two or more selected objects that all have status "TMTABA01" and the
        ' same DiagnosisClassId; for example three selected with one class stay enabled, while a
        ' single selection or two different classes disable it.
        If CLV.SelectedDataObjects.Count > 0 Then
            If CLV.SelectedDataObjects.Count < 2 Then
                cmi.Enabled = False
            End If
            Dim diagClassId As String = Nothing
            For Each jeo As JournalEntryObject In CLV.SelectedDataObjects
                ' A collated object is judged by its first inner entry.
                If jeo.GetType Is GetType(JournalEntryObjectCollated) Then
                    jeo = DirectCast(jeo, JournalEntryObjectCollated).List(0)
                End If

                ' administrative
                If jeo.DiagnosisStatusClassId <> "TMTABA01" Then
                    cmi.Enabled = False
                End If
                If diagClassId Is Nothing Then
                    diagClassId = jeo.DiagnosisClassId
                Else
                    If diagClassId <> jeo.DiagnosisClassId Then
                        cmi.Enabled = False
                    End If
                End If
            Next
        End If

        cmi = CMItem.MenuItems.Add("-")
        cmi = CMItem.MenuItems.Add("Vis aftale")
        cmi.Enabled = False
        ' Showing the booking is offered only for a single selected entry of class "TMTAR04", the
        ' same test ShowBookingFromJournalNote repeats.
        If CLV.SelectedDataObjects.Count = 1 AndAlso DirectCast(CLV.SelectedDataObjects(0), JournalEntryObject).DiagnosisClassId = "TMTAR04" Then
            cmi.Enabled = True
        End If
        AddHandler cmi.Click, AddressOf ShowBookingFromJournalNote

        ' print
        cmi = CMItem.MenuItems.Add("Udskriv liste")
        AddHandler cmi.Click, AddressOf PrintAsList

    End Sub

    ''' <summary>
    ''' Raised with the booking id read from a note, for the host to open that booking.
    ''' </summary>
    Public Event OpenBooking(ByVal Sender As Object, ByVal BookingId As Integer)

    Private Sub PrintAsList(ByVal sender As Object, ByVal e As EventArgs)
        CLV.Print("", "Kontinuation for " & PatientId.ToString, True, True)
    End Sub
    Private Sub ShowBookingFromJournalNote(ByVal sender As Object, ByVal e As EventArgs)

        If CLV.SelectedDataObjects.Count = 1 Then
            Dim jeo As JournalEntryObject = DirectCast(CLV.SelectedDataObjects(0), JournalEntryObject)
            If jeo.DiagnosisClassId = "TMTAR04" AndAlso jeo.Note IsNot Nothing Then
                Dim line As String
                ' The note is scanned line by line; every line labelled "BookingID:" raises the
                ' event, so a note with two such lines raises it twice.
                For Each line In jeo.Note.Split(Chr(13))
                    ' Splitting on CR leaves the LF of each CRLF pair at the start of every
                    ' following piece, so a leading LF is trimmed before the label is
                    ' matched.
                    line = line.TrimStart(Chr(10))
                    If line.StartsWith("BookingID:") Then
                        Try
                            ' Substring(11) skips the ten-character label plus one more character,
                            ' so "BookingID: 42" gives 42; a line too short or not numeric throws,
                            ' and the empty Catch skips it silently.
                            Dim BookingId As Integer = CInt(line.Substring(11).Trim)
                            RaiseEvent OpenBooking(Me, BookingId)
                        Catch ex As Exception
                        End Try
                    End If
                Next
            End If
        End If

    End Sub

#End Region

    ' *********************************************************************** '
    ' *                   Need for changes approved.                        * '
    ' *                        DO NOT ALTER                                 * '
    ' *********************************************************************** '

    Private Sub PI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PI.KeyDown
        ' Ctrl+Enter in the input does the same as the OK button.
        If e.Control AndAlso e.KeyCode = Keys.Enter Then
            ButtonOK_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub CLV_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles CLV.ItemActivate
        If CLV.FocusedItem IsNot Nothing Then
            ' The focused item's Tag is passed as the entry to open, so it is expected to hold a
            ' JournalEntryObject.
            OpenJournalEntry(CLV.FocusedItem.Tag)
        End If
    End Sub

    Private Sub AddInterventionToSelected(ByVal sender As Object, ByVal e As EventArgs)
        Dim jeoc As New JournalEntryObjectCollated
        ' Collated selections are flattened, so the dialog receives one collated object listing
        ' every underlying entry.
        For Each jeo As JournalEntryObject In CLV.SelectedDataObjects
            If jeo.GetType Is GetType(JournalEntryObjectCollated) Then
                Dim jeoc2 As JournalEntryObjectCollated
                jeoc2 = DirectCast(jeo, JournalEntryObjectCollated)
                jeoc.List.AddRange(jeoc2.List)
            Else
                jeoc.List.Add(jeo)
            End If
        Next
        FJEO = New FormJournalEntryOpen(PatientId, jeoc, DeciderId, DocumenterId, DataProvider)
        ' Shown without an owner, unlike OpenJournalEntry, which passes Me.
        FJEO.ShowDialog()
        FJEO.Dispose()
        FJEO = Nothing
    End Sub

    Private Sub ChangeDiagnoseStatus(ByVal sender As Object, ByVal e As EventArgs)

        If CLV.SelectedDataObjects.Count = 0 Then Exit Sub

        Dim newStatus As String
        ' The new status is chosen by the clicked item's text; any other text returns without a
        ' change.
        Select Case DirectCast(sender, MenuItem).Text
            Case "Af&krft diagnose"
                newStatus = "TMTABA02"
            Case "&Afslut administrativt"
                newStatus = "TMTABA04"
            Case Else
                Exit Sub
        End Select

        ' The whole selection is passed, collated objects included, and the provider applies the
        ' status.
        DataProvider.ChangeStatusOnDiagnose(CLV.SelectedDataObjects, newStatus)

    End Sub

    Private Sub OpenJournalEntry(ByVal JEO As JournalEntryObject)
        FJEO = New FormJournalEntryOpen(PatientId, JEO, DeciderId, DocumenterId, DataProvider)
        ' Modal, so FJEO is cleared only after the dialog closes.
        FJEO.ShowDialog(Me)
        FJEO.Dispose()
        FJEO = Nothing
    End Sub

    Public Property PatientId As Integer?

    Public Property DeciderId As Integer
        Get
            Return _DeciderId
        End Get
        Set(value As Integer)
            _DeciderId = value
            ' Keeps an open entry dialog in step with the new decider.
            If FJEO IsNot Nothing Then
                FJEO.DeciderId = value
            End If
        End Set
    End Property

    Public Property DocumenterId As Integer
        Get
            Return _DocumenterId
        End Get
        Set(value As Integer)
            _DocumenterId = value
            If FJEO IsNot Nothing Then
                FJEO.DocumenterId = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Logger named after the declaring type.
    ''' </summary>
    Public ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private _DeciderId As Integer
    Private _DocumenterId As Integer
    ''' <summary>
    ''' Zero means no parent diagnosis; any other value is set as DiagnosisParentDiagnose on every
    ''' saved entry.
    ''' </summary>
    Private _parentDiagGepjId As Integer = 0

    Public Property ParentDiagGepjId As Integer
        Get
            Return _parentDiagGepjId
        End Get
        Set(value As Integer)
            _parentDiagGepjId = value
        End Set
    End Property

    ''' <summary>
    ''' PI.ParseInput takes no argument, so s only gates the call and supplies the note text of the
    ''' extra entries.
    ''' </summary>
    Public Sub ParseInput(s As String)
        log.Debug("SOMEONE DECIDE WHAT TO DO ABOUT ASSISTANT HERE !!!")
        If s.Length = 0 Then
            Exit Sub
        End If

        Dim JE As JournalEntry
        Try
            ' A parse exception switches to the fallback below and always ends the method,
            ' whatever the user answers.
            JE = PI.ParseInput
        Catch ex As Exception
            ' Only Yes saves; No and Cancel both leave the text in the input.
            If MsgBox("Der opstod et problem med genkendelsen af teksten, vil du gemme det hele som note?", MsgBoxStyle.YesNoCancel, "Gem som note") = MsgBoxResult.Yes Then

                ' The fallback saves two entries carrying the whole text: one of DefaultNoteType
                ' with DiagnosisGepjId "-1" and one of class "TMTAR01" with "-99999", both at
                ' location 313 and dated now.
                Dim tmpCol As New List(Of JournalEntryObject)
                Dim tmpJEO As JournalEntryObject
                tmpJEO = New JournalEntryObject
                tmpJEO.DiagnosisStatusDocumented = Now
                tmpJEO.DiagnosisClassId = DefaultNoteType
                tmpJEO.Note = s
                tmpJEO.DiagnosisGepjId = "-1"
                tmpJEO.DiagnosisLocation = 313

                tmpCol.Add(tmpJEO)
                tmpJEO = New JournalEntryObject
                tmpJEO.DiagnosisStatusDocumented = Now
                tmpJEO.DiagnosisClassId = "TMTAR01"
                tmpJEO.Note = s
                tmpJEO.DiagnosisGepjId = "-99999"
                tmpJEO.DiagnosisLocation = 313
                tmpCol.Add(tmpJEO)

                ' Both fallback entries get the same people, parent and patient stamping as the
                ' parsed path.
                For Each tmpJEO In tmpCol
                    tmpJEO.InterventionStatusDocumentedBy = DocumenterId
                    tmpJEO.DiagnosisStatusDocumentedBy = DocumenterId
                    tmpJEO.InterventionStatusDecidedBy = DeciderId
                    tmpJEO.DiagnosisStatusDecidedBy = DeciderId

                    If _parentDiagGepjId <> 0 Then
                        tmpJEO.DiagnosisParentDiagnose = _parentDiagGepjId
                    End If

                    If PatientId.HasValue Then
                        tmpJEO.PatientId = PatientId.Value
                    End If


                Next

                ' The input is cleared only when the provider returns a result, so the text
                ' survives a failed save.
                If DataProvider.AddJournalEntries(tmpCol.ToArray) IsNot Nothing Then
                    PI.RichTextBoxInput.Text = ""
                End If

            End If
            Exit Sub
        End Try

        ' Nothing or an empty list means nothing is saved, and the input text is kept.
        Dim col As List(Of JournalEntryObject) = JEOG.Parse(JE)
        If col Is Nothing Then
            log.Debug("nothing parsed")
            Exit Sub
        End If
        If col.Count = 0 Then
            log.Debug("nothing parsed")
            Exit Sub
        End If

        ' Adds one "TMTAR01" entry holding the raw text to the parsed entries, matching the second
        ' fallback entry but without a documented time.
        Dim jeoR As New JournalEntryObject
        jeoR.DiagnosisClassId = "TMTAR01"
        jeoR.Note = s
        jeoR.DiagnosisGepjId = "-99999"
        jeoR.DiagnosisLocation = 313
        col.Add(jeoR)
        ' Each entry, the added one included, is stamped before saving; the patient id is set only
        ' when PatientId has a value.
        For Each jeo As JournalEntryObject In col
            jeo.InterventionStatusDocumentedBy = DocumenterId
            jeo.DiagnosisStatusDocumentedBy = DocumenterId
            jeo.InterventionStatusDecidedBy = DeciderId
            jeo.DiagnosisStatusDecidedBy = DeciderId

            If PatientId.HasValue Then
                jeo.PatientId = PatientId.Value
            End If

            If _parentDiagGepjId <> 0 Then
                jeo.DiagnosisParentDiagnose = _parentDiagGepjId
            End If
        Next

        ' As in the fallback, clearing depends on the provider returning a result.
        If DataProvider.AddJournalEntries(col.ToArray) IsNot Nothing Then
            PI.RichTextBoxInput.Text = ""
        End If

    End Sub

    Public Property DefaultNoteType As String
        Get
            Return _DefaultNoteType
        End Get
        Set(value As String)
            _DefaultNoteType = value
        End Set
    End Property

    ''' <summary>
    ''' Scrolls the last item in the current sort order into view; an empty list does nothing.
    ''' </summary>
    Public Sub MoveToLast()
        If CLV.Items.Count > 0 Then
            CLV.EnsureVisible(CLV.Items.Count - 1)
        End If
    End Sub
    ''' <summary>
    ''' Scrolls the first item into view; an empty list does nothing.
    ''' </summary>
    Public Sub MoveToFirst()
        If CLV.Items.Count > 0 Then
            CLV.EnsureVisible(0)
        End If
    End Sub

End Class
