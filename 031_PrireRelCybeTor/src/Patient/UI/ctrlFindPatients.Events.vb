' Drives the patient search control's interaction: search-field focus and checks, keyboard
' shortcuts, actions on the result list and the journal-term filter. Every action reads its
' patients through CheckedOrSelectedPatients, where checked rows win over selected ones.
' RecalcButtons runs again after each selection or check change and after a merge, so button
' states follow the list. Enter and Escape are caught in ProcessDialogKey and ProcessKeyPreview
' before the child controls see them. Mode decides whether activating a row opens patients or
' hands them to the host through PatientsSelectedEvent and RequestClose, and the journal chooser
' started through UIPLinker answers in JournalItemCallback.
Imports PrireRel.CybeTor.Framework
Imports PrireRel.Journal
Imports PrireRel.CybeTor.Patient.DL

Namespace Patient.UI
Partial Public Class ctrlFindPatients
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents ButtonBook As PrireRel.Controls.Button
    Friend WithEvents ButtonMerge As PrireRel.Controls.Button

    ''' <summary>
    ''' Only Normal, SelectMultipleAndClose and SelectSingleAndClose have a branch in
    ''' CLV_ItemActivate, so activating a row in ChooseMultiSearchMode does nothing there.
    ''' </summary>
    Enum Modes
        Normal
        SelectSingleAndClose
        SelectMultipleAndClose
        ChooseMultiSearchMode
    End Enum

    Enum DoSearch
        Yes = 1
        No = 0
    End Enum

    Public Delegate Sub PatientsSelectedEventEventHandler(Patients As List(Of PatientObject))
    Public Delegate Sub RequestCancelEventHandler()
    Public Delegate Sub RequestCloseEventHandler()

    ''' <summary>
    ''' These events only notify the host; Close and Cancel raise them and leave the actual closing
    ''' to whoever handles them.
    ''' </summary>
    Public Event RequestClose As RequestCloseEventHandler
    Public Event RequestCancel As RequestCancelEventHandler


    ''' <summary>
    ''' Checked rows take priority: with 2 rows checked and 5 selected, the 2 checked patients are
    ''' returned and the selection is ignored. With nothing checked or selected, the list is empty.
    ''' </summary>
    Public ReadOnly Property CheckedOrSelectedPatients As List(Of PatientObject)
        Get
            Dim LPO As New List(Of PatientObject)

            If CLV.CheckedItems.Count > 0 Then
                For Each LVI As ListViewItem In CLV.CheckedItems
                    ' Checked items give their patient through Tag, while selected rows come from
                    ' SelectedObjects, so both paths expect a PatientObject.
                    LPO.Add(LVI.Tag)
                Next
            Else 'use the selected items
                For Each p As PatientObject In CLV.SelectedObjects
                    LPO.Add(p)
                Next
            End If

            Return LPO
        End Get
    End Property

    Private Sub CheckSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSelectAll.CheckedChanged
        If CheckSelectAll.Checked Then
            CLV.CheckAllItems()
        Else
            CLV.UnCheckAllItems()
        End If
    End Sub

    Private Sub CreateMergeFile(Patients As IEnumerable(Of PatientObject))

        ' The buttons are disabled while the merge file is built, and the Finally block restores
        ' them even when CreateMergeFile throws. RecalcButtons recomputes their state from the
        ' list instead of restoring what was enabled before.
        DisableButtons()

        Try
            Dim ptList As New List(Of Integer)
            For Each p As PatientObject In Patients
                ptList.Add(p.PatientId)
            Next
            MailMergeUtil.CreateMergeFile(ptList, Nothing)
        Finally
            RecalcButtons()
        End Try
    End Sub

    Public Sub ButtonMerge_Click(sender As Object, e As EventArgs) Handles ButtonMerge.Click
        Merge(CheckedOrSelectedPatients)
    End Sub

    Public Sub Merge(patients As IEnumerable(Of PatientObject))
        Using f As New FormQueryPrintOrMerge(True)
            ' A cancelled dialog, or OK with no radio button checked, does nothing. Only the merge
            ' branch goes through CreateMergeFile and its button lock; the other three get the
            ' patients directly.
            If f.ShowDialog() = DialogResult.OK Then
                If f.RadioButtonMerge.Checked Then
                    CreateMergeFile(patients)
                ElseIf f.RadioButtonPrint.Checked Then
                    MailMergeUtil.PrintPatients(patients)
                ElseIf f.RadioButtonExportToXMLFile.Checked Then
                    MailMergeUtil.PatientExportToXMLFile(patients)
                ElseIf f.RadioButtonDigitalPost.Checked Then
                    MailMergeUtil.LaunchMergeToDigitalPost(patients)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Only TextClass uses this handler. When the search options are invalid, focus is put back and
    ''' the text selected, so the user can't leave the field until it is corrected.
    ''' </summary>
    Private Sub Generic_Leave(sender As Object, e As EventArgs) Handles _
        TextClass.Leave

        If Not IsSearchOptionsValid() Then
            sender.focus()
            sender.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Selecting all text on entry lets new typing replace the old criterion.
    ''' </summary>
    Private Sub Generic_Enter(sender As Object, e As EventArgs) Handles _
        TextPatientName.Enter,
        TextPatientCPR.Enter,
        TextPatientLastName.Enter,
        TextBoxAddress.Enter,
        TextBoxZipCode.Enter,
        TextBoxPhone.Enter,
        TextBoxEmail.Enter,
        TextClass.Enter,
        TextBoxAgeFrom.Enter,
        TextBoxAgeTo.Enter

        sender.focus()
        sender.SelectAll()
    End Sub

    Private Sub DateField_Leave(sender As Object, e As EventArgs) Handles _
        TextBoxAgeFrom.Leave,
        TextBoxAgeTo.Leave

        ' The age fields are rewritten by MassageDateString only when the options are valid;
        ' otherwise focus stays in the field, as in Generic_Leave.
        If IsSearchOptionsValid() Then
            sender.text = LORVAFENTools.MassageDateString(sender.text)
        Else
            sender.focus()
            sender.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this runs when entering TextBoxAgeTo. An empty upper bound is prefilled
    ''' from TextBoxAgeFrom, giving a single-value range the user can overwrite.
    ''' </summary>
    Private Sub TextAgeFrom_Enter(sender As Object, e As EventArgs) Handles _
        TextBoxAgeTo.Enter

        If TextBoxAgeTo.Text = "" Then
            TextBoxAgeTo.Text = TextBoxAgeFrom.Text
            sender.selectall()
        End If

    End Sub

    Private Sub OpenPatient(Patient As PatientObject)
        Dim ptList As New List(Of PatientObject)
        ptList.Add(Patient)

        OpenPatients(ptList)
    End Sub

    Private Sub OpenPatients(Patients As List(Of PatientObject))

        ' An empty list shows an informational message instead of opening anything; OpenPatient
        ' always passes one item, so this is reached from the multi-patient paths.
        If Patients.Count = 0 Then
            Statics.LORVAFENMessageHandler.ShowMessage(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_NO_PATIENT_SELECTED"), vbCrLf), Statics.LORVAFENResourcePool.GetString("WTL_NO_PATIENT_SELECTED"), MessageBoxIcon.Information)
            Exit Sub
        End If

        ' More than five patients needs confirmation, with the count formatted into the question:
        ' 6 asks, 5 opens at once. Answering No opens none of them.
        If Patients.Count > 5 Then
            If MsgBox(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_PATIENT_SEARCH_TOO_MANY"), Patients.Count), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        For Each patient As PatientObject In Patients
            ShowPatient(patient)
        Next
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ButtonBook_Click(sender As Object, e As EventArgs) Handles ButtonBook.Click
        Dim patients As List(Of PatientObject) = CheckedOrSelectedPatients
        ' With one patient, the booking function is launched through UIPLinker with the patient as
        ' its "patientObject" argument. With several, a non-modal FormMultiBooking gets them all
        ' together with the clinic chosen in the clinic selector.
        If patients.Count = 0 Then Exit Sub

        If patients.Count = 1 Then
            'Book a appointment. UIPLinker and all that...
            Dim Arguments As New FunctionArguments
            Arguments.Add("patientObject", patients.Item(0))
            Dim LF As New LaunchFunctionEventAgrs("M212", Arguments)
            PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(LF)
        Else
            'Book multiple patients for a single appointment

            Dim f As New FormMultiBooking(patients, ControlClinicSelectorClinic.Clinic)
            f.Show()
        End If

    End Sub

    Private Sub ButtonAddAdmJournalNote_Click(sender As Object, e As EventArgs) Handles ButtonAddPatientJournalNote.Click
        ' Only patient ids are passed to the note form. The form opens even when nothing is
        ' checked or selected, and it is modal, so it is disposed as soon as it closes.
        Dim Patients As New ArrayList
        For Each patient As PatientObject In CheckedOrSelectedPatients
            Patients.Add(patient.PatientId)
        Next
        Dim f As New FormJournalPatientNote(Patients)
        f.ShowDialog()
        f.Dispose()
        Patients = Nothing

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Moves focus into the newly shown tab, to its first selectable control including nested
        ' ones, regardless of TabStop and without wrapping.
        Me.TabControl1.SelectNextControl(Me.TabControl1.SelectedTab, True, False, True, False)
    End Sub

    Private WriteOnly Property Text As String

        Set(Value As String)
        End Set
    End Property

    Private Sub Close()
        RaiseEvent RequestClose()
    End Sub

    Private Sub Cancel()
        RaiseEvent RequestCancel()
    End Sub

    Private Sub CLV_ItemActivate(sender As Object, e As EventArgs) Handles CLV.ItemActivate
        ' SelectMultipleAndClose raises the selection event without calling Close, while
        ' SelectSingleAndClose sends only the activated row, ignoring checks, and then requests
        ' closing.
        Select Case Mode
            Case Modes.Normal
                OpenPatient(CLV.SelectedDataObject)
            Case Modes.SelectMultipleAndClose
                RaiseEvent PatientsSelectedEvent(CheckedOrSelectedPatients)
            Case Modes.SelectSingleAndClose
                Dim l As New List(Of PatientObject)
                l.Add(CLV.SelectedDataObject)
                RaiseEvent PatientsSelectedEvent(l)
                Close()
        End Select

    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' Returning True marks Enter as handled, so MyBase.ProcessDialogKey and any default button
        ' never see it; every other key goes on to the base class.
        If keyData = Keys.Enter Then
            If Me.ActiveControl Is CLV Then
                If Mode = Modes.Normal Then
                    OpenPatient(CLV.SelectedDataObject)
                Else
                    ' Outside Normal mode, Enter on the list goes through the open-patients button
                    ' handler instead of opening the selected row directly.
                    ButtonOpenPatients_Click(Nothing, Nothing)
                End If
                Return True
            ElseIf Me.ActiveControl Is TextPatientCPR Or Me.ActiveControl Is TextPatientName Or Me.ActiveControl Is TextClass Or Me.ActiveControl Is TextBoxPhone Or Me.ActiveControl Is TextBoxEmail Or Me.ActiveControl Is ComboBoxPatientStatus Or Me.ActiveControl Is CleverComboSchool Or Me.ActiveControl Is TextPatientLastName Then
                ButtonSearch_Click(Nothing, Nothing)
                Return True
            ElseIf Me.ActiveControl Is TextBoxAgeFrom Then
                ' The age fields need the same check-and-normalize step as DateField_Leave before
                ' searching, because pressing Enter doesn't fire Leave.
                If IsSearchOptionsValid() Then
                    TextBoxAgeFrom.Text = LORVAFENTools.MassageDateString(TextBoxAgeFrom.Text)
                    ButtonSearch_Click(Nothing, Nothing)
                Else
                    TextBoxAgeFrom.Focus()
                    TextBoxAgeFrom.SelectAll()
                End If
                Return True
            ElseIf Me.ActiveControl Is TextBoxAgeTo Then
                If IsSearchOptionsValid() Then
                    TextBoxAgeTo.Text = LORVAFENTools.MassageDateString(TextBoxAgeTo.Text)
                    ButtonSearch_Click(Nothing, Nothing)
                Else
                    TextBoxAgeTo.Focus()
                    TextBoxAgeTo.SelectAll()
                End If
                Return True
            End If
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Private Sub ButtonJournalSearch_Click(sender As Object, e As EventArgs) Handles ButtonJournalSearch.Click
        ' The chooser is launched with JournalItemCallback as its completion callback; the chosen
        ' code comes back in ReturnValues.
        Dim LFEA As New LaunchFunctionEventAgrs("M72", True, AddressOf JournalItemCallback)
        PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(LFEA)

    End Sub

    Private Sub JournalItemCallback(E As FunctionCompleteEventArgs)
        ' Unsuccessful completion, or a RawCode with no matching symbol, leaves the current filter
        ' untouched.
        If E.CompletionStatus = enumFunctionCompletionStatus.Successful Then
            Dim RawCode As String = E.ReturnValues.Item("RawCode")
            Dim JSO As JournalSymbolObject = Data.DataManagerFactory.JournalEntryDataManager.GetSymbol(RawCode)
            If JSO IsNot Nothing Then
                TextBoxJournalSearch.Text = JSO.Term
                ' The chosen symbol object is kept in Tag, and the key-up handler clears it
                ' together with the text.
                TextBoxJournalSearch.Tag = JSO
                Dim TJEM As JournalEntryManager = Data.DataManagerFactory.JournalEntryDataManager
                ' DataSource is cleared before Items.Clear because WinForms won't let the Items of
                ' a bound ComboBox be changed.
                ComboBoxJournalSearch.DataSource = Nothing
                ComboBoxJournalSearch.Items.Clear()
                Dim L As New List(Of JournalStatusCode)
                ' The first entry always has an empty value. A term found in the diagnosis parser
                ' gets four status codes, one in the intervention or material-unit parsers gets
                ' ten, one in both gets all fourteen, and one in neither gets only this entry.
                L.Add(New JournalStatusCode("Alle", ""))
                'Diagnosis
                If TJEM.ParserDiagnoses.ContainsKey(JSO.Term) Then
                    L.Add(New JournalStatusCode("TMTABA01"))
                    L.Add(New JournalStatusCode("TMTABA02"))
                    L.Add(New JournalStatusCode("TMTABA05"))
                    L.Add(New JournalStatusCode("TMTABA04"))
                End If
                'InterventionUnit
                If TJEM.ParserInterventions.ContainsKey(JSO.Term) OrElse TJEM.ParserMaterialUnits.ContainsKey(JSO.Term) Then
                    L.Add(New JournalStatusCode("TMTABB01"))
                    L.Add(New JournalStatusCode("TMTABB02"))
                    L.Add(New JournalStatusCode("TMTABB03"))
                    L.Add(New JournalStatusCode("TMTABB04"))
                    L.Add(New JournalStatusCode("TMTABB05"))
                    L.Add(New JournalStatusCode("TMTABB06"))
                    L.Add(New JournalStatusCode("TMTABB07"))
                    L.Add(New JournalStatusCode("TMTABB08"))
                    L.Add(New JournalStatusCode("TMTABB09"))
                    L.Add(New JournalStatusCode("TMTABB10"))
                End If

                ' "Display" and "Value" are the property names of JournalStatusCode, used as the
                ' combo's display and value members.
                PrireRel.Framework.Populator.Populate(ComboBoxJournalSearch, New ArrayList(L.ToArray), "Display", "Value", False, Nothing)
                ComboBoxJournalSearch.Enabled = True
            End If
        End If
    End Sub

    Private Sub TextBoxJournalSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBoxJournalSearch.KeyUp
        ' Delete or Backspace drops the whole journal filter at once instead of editing the text:
        ' Tag is cleared, the placeholder text is shown and the status combo is emptied and
        ' disabled.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            TextBoxJournalSearch.Tag = Nothing
            TextBoxJournalSearch.Text = "Ikke valgt"
            ComboBoxJournalSearch.DataSource = Nothing
            ComboBoxJournalSearch.Items.Clear()
            ComboBoxJournalSearch.Enabled = False
        End If
        ' Enter or Space reopens the journal chooser, so the field is re-chosen and never typed
        ' into.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
            ButtonJournalSearch_Click(Nothing, Nothing)
        End If

    End Sub


    Private Class JournalSearchComparer
        Implements IComparer

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim JPSO1 As JournalPatientSearchObject = CType(x, JournalPatientSearchObject)
            Dim JPSO2 As JournalPatientSearchObject = CType(y, JournalPatientSearchObject)
            ' Orders journal search results by EntityId; the casts throw if either argument is not
            ' a JournalPatientSearchObject.
            Return JPSO1.EntityId.CompareTo(JPSO2.EntityId)
        End Function
    End Class

    Private Sub ButtonNewSearch_Click(sender As Object, e As EventArgs) Handles ButtonNewSearch.Click
        ClearFields()
    End Sub

    Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
        ' When IsRunning is false, the base ProcessKeyPreview is not called and the function
        ' returns its default value, False.
        If IsRunning Then
            ' Masking with Keys.KeyCode strips the modifier bits from WParam, so Shift+Escape
            ' still compares equal to Keys.Escape.
            Dim keyCode As Keys = CType(CInt(m.WParam.ToInt64()) And Keys.KeyCode, Keys)  ' The keycode 

            ' Only messages whose Msg is &H100 and whose key code is Escape raise RequestClose;
            ' the key still goes on to the base preview afterwards.
            If m.Msg = &H100 And keyCode = Keys.Escape Then
                Close()
            End If
            ProcessKeyPreview = MyBase.ProcessKeyPreview(m)
        End If
    End Function

    Private Sub ButtonCreateRangedBooking_Click(sender As Object, e As EventArgs) Handles ButtonCreateRangedBooking.Click
        If CLV.SelectedItems.Count > 0 Then
            Dim Arguments As New FunctionArguments
            ' Only the first selected row is used; checked rows are ignored here, unlike the other
            ' action buttons.
            Arguments.Add("PatientObject", CLV.SelectedObjects(0))
            Dim LF As New LaunchFunctionEventAgrs("M4201", Arguments)
            PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(LF)
        End If

    End Sub

    Private Sub DisableButtons()
        ButtonMerge.Enabled = False
        ButtonOpenPatients.Enabled = False
        ButtonBook.Enabled = False
        ButtonAddPatientJournalNote.Enabled = False
        ButtonSearch.Enabled = False
        ButtonCreateRangedBooking.Enabled = False
        ButtonNewSearch.Enabled = False
        ButtonJournalSearch.Enabled = False
        CheckSelectAll.Enabled = False
    End Sub

    ''' <summary>
    ''' No button state is kept between calls: the three search buttons are always enabled and the
    ''' rest are recomputed. Example: with results but nothing checked or selected, only those three
    ''' and, if the list shows checkboxes, CheckSelectAll are enabled.
    ''' </summary>
    Private Sub RecalcButtons()
        ButtonSearch.Enabled = True
        ButtonNewSearch.Enabled = True
        ButtonJournalSearch.Enabled = True
        ButtonOpenPatients.Enabled = False
        ButtonAddPatientJournalNote.Enabled = False
        ButtonBook.Enabled = False
        ButtonCreateRangedBooking.Enabled = False
        ButtonMerge.Enabled = False
        CheckSelectAll.Enabled = False

        If CLV.Items.Count > 0 And CLV.CheckBoxes Then
            CheckSelectAll.Enabled = True
        End If

        ' One checked row or one selected data object is enough to enable all five action buttons.
        If CLV.CheckedItems.Count > 0 Or CLV.SelectedDataObject IsNot Nothing Then
            ButtonAddPatientJournalNote.Enabled = True
            ButtonBook.Enabled = True
            ButtonCreateRangedBooking.Enabled = True
            ButtonMerge.Enabled = True
            ButtonOpenPatients.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A row selected or checked after the search enables the action buttons, as RecalcButtons says.
    ''' </summary>
    Private Sub CLV_SelectionChanged(sender As Object, e As EventArgs) Handles CLV.SelectedIndexChanged, CLV.ItemChecked
        RecalcButtons()
    End Sub

    ''' <summary>
    ''' Wraps a code with its display text for the status combo; the one-argument constructor looks
    ''' the display text up through GetSymbolTerm.
    ''' </summary>
    Private Class JournalStatusCode
        ''' <summary>
        ''' Each instance fetches its own JournalEntryDataManager when constructed, before either
        ''' constructor body runs.
        ''' </summary>
        Private J As JournalEntryManager = Data.DataManagerFactory.JournalEntryDataManager

        Public Sub New(Display As String, value As String)
            _Display = Display
            _Value = value
        End Sub

        Public Sub New(value As String)
            _Display = getCorrectCode(value)
            _Value = value
        End Sub

        Public Property Display As String
        Public Property Value As String

        Private Function getCorrectCode(s As String) As String
            Return J.GetSymbolTerm(s)
        End Function

    End Class

    Private Sub CheckBoxBookingTypeCategory_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBookingTypeCategory.CheckedChanged
        ' The two booking filters exclude each other. Checking this box resets the type combo to
        ' its first item and unchecks CheckBoxBookingType, whose handler then disables the type
        ' combo.
        If CType(sender, CheckBox).Checked Then
            ComboBoxBookingType.SelectedIndex = 0
            CheckBoxBookingType.Checked = False
            ComboBoxBookingCategory.Enabled = True
        Else
            ComboBoxBookingCategory.Enabled = False
        End If

    End Sub

    Private Sub CheckBoxBookingType_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBookingType.CheckedChanged
        ' Mirrors the category handler: the category combo is reset to its first item and
        ' CheckBoxBookingTypeCategory unchecked, which disables the category combo through its own
        ' handler.
        If CType(sender, CheckBox).Checked Then
            ComboBoxBookingCategory.SelectedIndex = 0
            CheckBoxBookingTypeCategory.Checked = False
            ComboBoxBookingType.Enabled = True
        Else
            ComboBoxBookingType.Enabled = False
        End If
    End Sub


    Private Sub CheckBoxWithoutBookings_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxWithoutBookings.CheckedChanged
        ' The booking type and category filters can only be used while this box is checked.
        If CType(sender, CheckBox).Checked Then
            CheckBoxBookingType.Enabled = True
            CheckBoxBookingTypeCategory.Enabled = True

        Else
            CheckBoxBookingType.Enabled = False
            CheckBoxBookingTypeCategory.Enabled = False
            ' Unchecking both boxes here also runs their handlers, which disable both combos.
            CheckBoxBookingType.Checked = False
            CheckBoxBookingTypeCategory.Checked = False
        End If
    End Sub
End Class
End Namespace
