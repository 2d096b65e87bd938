' A user control that lists a patient's family relations in a checkable list view and lets the
' user create, edit and remove family members through an editor dialog. UpdateControl enables the
' control, stores the patient id and subscribes to that patient's entity-relation list. GetData
' then rebuilds the list from the family-member helper and records per-relation address protection
' in a dictionary shared with the list's view format. Every successful create, edit, remove or
' address reveal calls GetData again. The Filling flag marks programmatic list changes so the
' check handlers ignore them; only sibling rows can be checked, and checking one writes the
' sibling's booking inclusion.
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Patient.UI
Imports PrireRel.CybeTor.Patient.BM
Imports PrireRel.CybeTor.Data
Imports PrireRel.Data.Filters
Imports PrireRel.Data

Partial Public Class ControlPatientRecordRelations
	Inherits UserControl
    Implements PrireRel.CybeTor.Patient.UI.IPatientControl

    ''' <summary>
    ''' Maps each relation id to whether its address is hidden. GetData adds a key only when it is
    ''' missing, so a value switched to False by ShowHiddenAddress survives later reloads. This same
    ''' instance is handed to the list view format when the format is first created.
    ''' </summary>
    Public FamilyMemberAddressProtection As New System.Collections.Generic.Dictionary(Of String, Boolean)

    Private PatientId As Integer

    ''' <summary>
    ''' Returns at once while the control is disabled, which is how init leaves it until
    ''' UpdateControl enables it.
    ''' </summary>
    Public Sub GetData()
        'Obtain all family members based on patientId
        If Me.Enabled = False Then Return
        ' Set before the list is rebuilt so ItemCheck and ItemChecked do not treat populating
        ' checks as user edits. The Finally block resets it even when the fill fails.
        Me.Filling = True
        Try
            If Me.Enabled Then
                ' Edit and remove stay disabled unless at least one relation is found below.
                ToolBarButtonEditRelation.Enabled = False
                ToolBarButtonRemoveRelation.Enabled = False
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("Henter relationer, vent venligst...")
                Dim fms As New Generic.List(Of FamilyMember.DL.FamilyMemberObject)
                'Adds family members exclusing siblings with no adress or different address than patient
                Dim familyMembers = FamilyMember.FamilyMemberHelper.FindPatientFamilyMembersExcludingSiblingsWithNoAdressOrDifferentAddressThanPatient(PatientId)
                If familyMembers IsNot Nothing Then fms.AddRange(familyMembers)

                ' The patient is reloaded on every fetch and is compared against each family
                ' member's address in ShouldProtectAddress.
                Patient = DataManagerFactory.PatientDataManager.GetObjectByID(CStr(PatientId))

                'We need to rebuild the list here.
                ListPatientRelation.SuspendLayout()
                ' Cleared before the count check, so a patient with no relations ends with an
                ' empty list rather than stale rows.
                ListPatientRelation.Items.Clear()

                If fms IsNot Nothing Then
                    If fms.Count > 0 Then
                        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Bygger listen...")

                        For Each fm In fms
                            ' The ContainsKey guard computes protection only on first sight of a
                            ' relation id. It also keeps Add from failing when the same relation
                            ' id appears twice.
                            If Not FamilyMemberAddressProtection.ContainsKey(fm.RelationId) Then
                                FamilyMemberAddressProtection.Add(fm.RelationId, ShouldProtectAddress(Patient, fm))
                            End If
                        Next
                        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Fandt " & fms.Count & " relation(er)")
                        ' The format is created only once, so it keeps the patient object and
                        ' dictionary from the first fill. Later fills reuse it and see dictionary
                        ' changes through the shared instance.
                        If ListPatientRelation.ListViewFormat Is Nothing Then ListPatientRelation.ListViewFormat = New PrireRel.CybeTor.Patient.UI.ManagePatientReleationsListViewFormat(Patient, FamilyMemberAddressProtection)
                        ListPatientRelation.Populate(fms)
                        ToolBarButtonEditRelation.Enabled = True
                        ToolBarButtonRemoveRelation.Enabled = True
                    Else
                        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Fandt ingen relationer")
                    End If
                    fms = Nothing
                End If

                ListPatientRelation.ResumeLayout()
            End If
        Catch oEX As Threading.ThreadAbortException

        Finally
            Me.Filling = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the family member carries its own protection flag. Otherwise it returns
    ''' True only when the patient has a nonzero protection value and the helper reports the same
    ''' address. For example, patient protection 1 with a matching address gives True, while a
    ''' patient with no value gives False whatever the address.
    ''' </summary>
    Friend Shared Function ShouldProtectAddress(ByVal p As PatientObject, ByVal fmo As FamilyMember.DL.FamilyMemberObject) As Boolean
        If fmo.AddressProtection = True Then
            Return True
        End If

        ' HasValue is tested first so AndAlso skips the comparison when the patient has no
        ' protection value.
        Dim protect As Boolean? = p.AddressProtection.HasValue AndAlso p.AddressProtection <> 0
        protect = protect AndAlso FamilyMember.FamilyMemberHelper.HasSameAddress(fmo, p)
        If protect Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Tries to resolve an integer for patient. If fm.ie is not an integer nothing is returned
    ''' </summary>
    ''' <param name="fm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ResolvePatientId(ByVal fm As FamilyMember.DL.FamilyMemberObject) As Integer?
        ' Passes the family member's entity id straight through. DataListUpdated checks the result
        ' for Nothing, while ItemChecked reads Value directly.
        Return fm.EntityId
    End Function

    Private Patient As PrireRel.CybeTor.Patient.DL.PatientObject

    Private Filling As Boolean = False


    ''' <summary>
    ''' Exits early when Main is not running, as in the designer. Otherwise it leaves the control
    ''' disabled and sets the list to sort on its second column and show check boxes.
    ''' </summary>
    Private Sub init()
        'Set the view
        If Not Main.IsRunning Then Return
        Me.Enabled = False
        ListPatientRelation.DefaultSortedColumnIndex = 1
        ListPatientRelation.CheckBoxes = True
    End Sub

    Public Sub New()

        ' Dette opkald er påkrævet af Windows Form Designer.
        InitializeComponent()

        ' Tilføj eventuel initialiseringskode efter InitializeComponent()-kaldet.
        init()

    End Sub

    ''' <summary>
    ''' Only enables the control and swaps the subscription; the list itself fills when GetData is
    ''' called.
    ''' </summary>
    Public Sub UpdateControl(ByVal P As PatientObject) Implements IPatientControl.UpdateControl
        Me.Enabled = True
        PatientId = P.PatientId

        ' The previous patient's list is unsubscribed before being replaced, so its change events
        ' no longer reach DataListUpdated.
        If entityRalations IsNot Nothing Then RemoveHandler entityRalations.DataListChanged, AddressOf DataListUpdated
        ' The relation list is loaded and subscribed on each call, filtered on the masterId of
        ' the current patient. Dispose removes the handler.
        entityRalations = DataManagerFactory.EntityRelationDataManager.GetDataList(New SingleFieldFilter("masterId", P.PatientId))
        AddHandler entityRalations.DataListChanged, AddressOf DataListUpdated

    End Sub

    ''' <summary>
    ''' The new object is tied to the current patient before the editor opens. It is stored, and the
    ''' list reloaded, only when the dialog returns OK.
    ''' </summary>
    Private Sub CreateFamilyMember()
        'Opret ny forælder
        Dim FMEditor As New FormFamilyMemberEditor
        Dim FMO As New FamilyMember.DL.FamilyMemberObject
        FMO.PatientId = PatientId
        FMEditor.SetFamilyMember(FMO)
        FMEditor.ParentControl = Me
        If FMEditor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            FMEditor.GetFamilyMember(FMO)
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("Tilføjer: " & FMO.FirstName)
            DataManagerFactory.FamilyMemberDataManager.Create(FMO)
            Main.LORVAFENStatusMessageHandler.SetStatusMessage(FMO.FirstName & " tilføjet.")
            GetData()
        End If
    End Sub

    Private Sub EditFamilyMember()
        If ListPatientRelation.SelectedItems.Count > 0 Then
            Dim item As ListViewItem = ListPatientRelation.SelectedItems.Item(0)
            If item IsNot Nothing Then
                Dim FMO As CybeTor.FamilyMember.DL.FamilyMemberObject = item.Tag

                ' The store lookup only tests existence. When nothing is stored and the relation
                ' id is a CPR string, the row is a bare patient, so the user is taken to that
                ' patient instead of the editor.
                Dim fm As FamilyMember.DL.FamilyMemberObject = DataManagerFactory.FamilyMemberDataManager.GetObjectByID(FMO.RelationId)
                If fm Is Nothing Then
                    'Not initialized family member, but only patient. Jump to patient
                    If Tools.IsStringCPR(FMO.RelationId) Then
                        Dim pat = PrireRel.CybeTor.Patient.BM.PatientHelper.GetPatientByCPR(FMO.RelationId)
                        If pat IsNot Nothing Then
                            Main.ShowPatient(pat)
                        End If
                    End If
                Else
                    Dim FMEditor As New FormFamilyMemberEditor
                    ' The editor receives the list item's object, not the freshly loaded one, and
                    ' that same object is then updated.
                    FMEditor.SetFamilyMember(FMO)
                    FMEditor.ParentControl = Me
                    If FMEditor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        FMEditor.GetFamilyMember(FMO)
                        Main.LORVAFENStatusMessageHandler.SetStatusMessage("Gemmer: " & FMO.FirstName)
                        DataManagerFactory.FamilyMemberDataManager.Update(FMO)
                        Main.LORVAFENStatusMessageHandler.SetStatusMessage(FMO.FirstName & " gemt.")
                        GetData()
                    End If
                End If
            End If
        Else
            MsgBox("Vælg først en relation", MsgBoxStyle.Information, "Rediger relation")
        End If
    End Sub

    Private Sub RemoveFamilyMember()
        If ListPatientRelation.SelectedItems.Count > 0 Then
            Dim item As ListViewItem = ListPatientRelation.SelectedItems.Item(0)
            If item Is Nothing Then Return
            Dim FMO As CybeTor.FamilyMember.DL.FamilyMemberObject = item.Tag
            ' Relations marked non-removable are only reported as permanently locked by the
            ' integration module; nothing is deleted.
            If FMO.IsRemovable Then
                If MsgBox("Ønsker du at slette valgte relation?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Slet relation") = MsgBoxResult.Yes Then
                    Main.LORVAFENStatusMessageHandler.SetStatusMessage("Sletter: " & FMO.FirstName)
                    DataManagerFactory.FamilyMemberDataManager.Remove(FMO)
                    Main.LORVAFENStatusMessageHandler.SetStatusMessage(FMO.FirstName & " slettet.")
                    GetData()
                End If
            Else
                MsgBox("Valgte relation, kan ikke slettes, relationen er låst permanent af integrationsmodulet", MsgBoxStyle.Information, "Slet relation")
                Return
            End If
        Else
            MsgBox("Vælg først en relation", MsgBoxStyle.Information, "Rediger relation")
        End If
    End Sub

    Private Sub SearchFamilyMember()

        MsgBox("Søgning ikke implementeret endnu.")
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected and its stored flag is True. Flipping the flag to
    ''' False and reloading reveals the address. Because GetData never overwrites existing keys, it
    ''' stays revealed on later reloads.
    ''' </summary>
    Private Sub ShowHiddenAddress()
        If ListPatientRelation.SelectedItems.Count = 1 Then
            Dim item As ListViewItem = ListPatientRelation.SelectedItems.Item(0)
            If item Is Nothing Then Return

            Dim fm As FamilyMember.DL.FamilyMemberObject = item.Tag
            If FamilyMemberAddressProtection.ContainsKey(fm.RelationId) AndAlso FamilyMemberAddressProtection(fm.RelationId) Then
                ' Remove followed by Add replaces the value for the existing key.
                FamilyMemberAddressProtection.Remove(fm.RelationId)
                FamilyMemberAddressProtection.Add(fm.RelationId, False)
                GetData()
            End If
        End If
    End Sub


    Private Sub ToolBarPatientRelations_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarPatientRelations.ButtonClick
        ' Handle the button selection.
        If Not Main.IsRunning Then Return
        ' Maps the clicked button's position to an action: 0 creates, 1 edits, 2 removes and 3
        ' searches. Any other index is ignored.
        Select Case ToolBarPatientRelations.Buttons.IndexOf(e.Button)
            Case 0
                CreateFamilyMember()
            Case 1
                EditFamilyMember()
            Case 2
                RemoveFamilyMember()
            Case 3
                SearchFamilyMember()
        End Select
    End Sub

    Public Sub UpdateDataObject(ByRef P As PrireRel.CybeTor.Patient.DL.PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.UpdateDataObject
    End Sub

    Public Event ContentChangedEvent As EventHandler Implements PrireRel.CybeTor.Patient.UI.IPatientControl.ContentChangedEvent

    Public Event RequestGlobalRefresh As EventHandler Implements IPatientControl.RequestGlobalRefresh

    Private Sub ListPatientRelation_KeyDown(sender As Object, e As KeyEventArgs) Handles ListPatientRelation.KeyDown
        If Not Main.IsRunning Then Return

        ' Delete or Alt+L removes; Insert or Alt+O creates.
        Select Case e.KeyCode
            Case Keys.Delete
                RemoveFamilyMember()
            Case Keys.O
                If e.Alt Then
                    CreateFamilyMember()
                End If
            Case Keys.Insert
                CreateFamilyMember()
            Case Keys.L
                If e.Alt Then
                    RemoveFamilyMember()
                End If
        End Select
    End Sub

    Private Sub ListPatientRelation_Click(sender As Object, e As EventArgs) Handles ListPatientRelation.Click
        If Not Main.IsRunning Then Return
        'Se skjulte adresser
        ShowHiddenAddress()
    End Sub

    Public Sub DataObjectSynced(ByRef P As PatientObject) Implements IPatientControl.DataObjectSynced

    End Sub

    ''' <summary>
    ''' Checks only the rows currently shown, so the answer reflects the last GetData, not the data
    ''' store.
    ''' </summary>
    Public Function IsIdUsedInFamilyMembers(ByVal id As String) As Boolean
        For Each lvi As ListViewItem In ListPatientRelation.Items
            Dim fm As FamilyMember.DL.FamilyMemberObject = lvi.Tag
            If fm.RelationId = id Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Ignored while Filling. For a user check on a sibling, it writes whether that sibling,
    ''' identified by its entity id, is included for booking with this patient.
    ''' </summary>
    Private Sub ListPatientRelation_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListPatientRelation.ItemChecked
        If Filling Then Return
        Dim fm As FamilyMember.DL.FamilyMemberObject = e.Item.Tag
        If fm.IsSibling Then EntityRelation.EntityRelationHelper.SetIncludedForBooking(PatientId, ResolvePatientId(fm).Value, e.Item.Checked)
    End Sub

    Private Sub ListPatientRelation_ItemActivate(sender As Object, e As EventArgs) Handles ListPatientRelation.ItemActivate
        EditFamilyMember()
    End Sub

    ''' <summary>
    ''' Forces non-sibling rows back to unchecked when the user clicks them. While Filling, whatever
    ''' state the list sets is kept.
    ''' </summary>
    Private Sub ListPatientRelation_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListPatientRelation.ItemCheck
        'Do we check?
        If Filling Then Return
        Dim fm As FamilyMember.DL.FamilyMemberObject = ListPatientRelation.Items(e.Index).Tag
        If Not fm.IsSibling Then e.NewValue = CheckState.Unchecked
    End Sub

    Dim entityRalations As DataList
    ''' <summary>
    ''' For added or updated entity relations, it rebuilds every sibling row whose entity id equals
    ''' the relation's SlaveId. For example, an update with SlaveId 42 rebuilds the sibling row with
    ''' entity id 42. Other change types are ignored. Filling is held so the rebuild's check changes
    ''' are not written back.
    ''' </summary>
    Private Sub DataListUpdated(sender As Object, E As DataListChangedEventArgs)
        Filling = True
        Select Case E.ChangeType
            Case DataListChangedTypes.Added
                For Each eo As PrireRel.EntityRelation.DL.EntityRelationObject In E.Items
                    For Each lvi As ListViewItem In ListPatientRelation.Items
                        Dim fm = DirectCast(lvi.Tag, FamilyMember.DL.FamilyMemberObject)
                        If fm.IsSibling Then
                            Dim slaveId = ResolvePatientId(fm)
                            If slaveId IsNot Nothing AndAlso slaveId.Value = eo.SlaveId Then
                                ListPatientRelation.Rebuild(lvi.Tag)
                            End If
                        End If
                    Next
                Next
            Case DataListChangedTypes.Updated
                For Each eo As PrireRel.EntityRelation.DL.EntityRelationObject In E.Items
                    For Each lvi As ListViewItem In ListPatientRelation.Items
                        Dim fm = DirectCast(lvi.Tag, FamilyMember.DL.FamilyMemberObject)
                        If fm.IsSibling Then
                            Dim slaveId = ResolvePatientId(fm)
                            If slaveId IsNot Nothing AndAlso slaveId.Value = eo.SlaveId Then
                                ListPatientRelation.Rebuild(lvi.Tag)
                            End If
                        End If
                    Next
                Next
        End Select
        Filling = False
    End Sub

End Class
