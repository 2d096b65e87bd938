' Provides an edit control for a single dentist record, with a checked list of clinics and a
' dentist-type combo box. The constructor calls init, which fills the clinic list and type combo
' and resolves the county used for authorization ids. SetDataObject copies a dentist into the
' controls, and GetDataObject copies the controls back into the same instance. For an existing
' dentist, GetDataObject also writes clinic-relation changes straight to DentistDataManager. The
' change handlers set HasChanges, so SetDataObject clears it only after all fields are filled.
Option Strict On
Option Explicit On

Imports log4net
Imports System.Reflection
Imports PrireRel.General
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.Framework
Imports System.Collections.Generic

Public Class ControlAdminDentistEdit

    ''' <summary>
    ''' Dentist object being edited. It is replaced in SetDataObject and changed in place by
    ''' GetDataObject, so SetDataObject must run before GetDataObject or the authorization-id button
    ''' are used.
    ''' </summary>
    Private Dentist As PrireRel.CybeTor.Dentist.DL.DentistObject
    Private ReadOnly log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' County from the "Kommunekode" global setting. It stays Nothing when the setting is blank or
    ''' unknown, which turns off the county-based authorization-id logic.
    ''' </summary>
    Private CountyObj As CountyObject

    ''' <summary>
    ''' Runs once from the constructor, so clinics, types and county are loaded for the life of the
    ''' control and later database changes are not picked up.
    ''' </summary>
    Private Sub init()
        If Me.DesignMode Then Exit Sub

        Dim allClinics As ArrayList = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetDataList.ToArrayList
        ' Sorts clinics by name so the list is alphabetical; each item keeps its ClinicObject,
        ' which later code casts back to read ClinicId.
        allClinics.Sort(New PrireRel.Framework.PropertySort("Name"))
        PrireRel.Framework.Populator.Populate(Me.CheckedListBoxClinics, allClinics, "Name", "ClinicId")

        PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.Populate("dentistType", ComboBoxType, "")

        Dim KommuneNr As String
        ' Trim makes a whitespace-only code count as blank, so no county lookup is tried for it.
        KommuneNr = (PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("GlobalSettings").GetItemValue("Kommunekode")).Trim
        If KommuneNr <> "" Then
            CountyObj = CType(PrireRel.CybeTor.Data.DataManagerFactory.CountyDataManager.GetObjectByID(KommuneNr), CountyObject)
        Else
            CountyObj = Nothing
        End If
        ' Catches both a blank code and a code the county manager can't resolve, and warns the
        ' user once at load time.
        If CountyObj Is Nothing Then
            MessageBox.Show("Du har ikke angivet en korrekt 'Kommunekode' under GlobalSettings i 'Nøgleord'")
        End If
    End Sub

    Public Overrides Sub SetDataObject(ByRef DataObject As PrireRel.Data.DataObject)
        log.Debug("Setting fields from object")
        ' A Nothing argument starts a new dentist. The clinic list is disabled, so GetDataObject
        ' does not touch clinic relations until the record has been saved and loaded again.
        If DataObject Is Nothing Then
            Me.Dentist = New PrireRel.CybeTor.Dentist.DL.DentistObject()
            Me.TextBoxName.Text = "Ny bruger"
            Me.LabelCurrentClinics.Text = ""
            Me.TextBoxId.Text = ""
            Me.TextBoxId.ReadOnly = False
            Me.TextBoxInitials.Text = ""
            Me.TextBoxLoginId.Text = ""
            Me.TextBoxJobTitle.Text = ""
            Me.TextBoxEdiLogin.Text = ""
            Me.TextBoxEdiPassword.Text = ""
            Me.TextBoxCpr.Text = ""

            ' Index 0 is the empty choice; GetDataObject maps it back to a Type of Nothing.
            Me.ComboBoxType.SelectedIndex = 0
            Me.TextBoxAuthorizationId.Text = ""
            Me.TextBoxAuthorizationId.Enabled = True
            ' The button is off because the new dentist has no id yet for building an
            ' authorization id.
            Me.ButtonCreateAutID.Enabled = False

            Me.CheckBoxAB.Checked = False

            For i As Integer = 0 To Me.CheckedListBoxClinics.Items.Count - 1
                Me.CheckedListBoxClinics.SetItemCheckState(i, CheckState.Unchecked)
            Next
            Me.CheckedListBoxClinics.Enabled = False
            ' A new record counts as changed at once, so it can be saved without further edits.
            Me.HasChanges = True
        Else

            Me.CheckedListBoxClinics.Enabled = True
            Me.Dentist = DirectCast(DataObject, PrireRel.CybeTor.Dentist.DL.DentistObject)
            ' The id can't be edited once it is loaded, because GetDataObject uses it as the key
            ' for clinic relations.
            Me.TextBoxId.ReadOnly = True
            Me.TextBoxName.Text = Me.Dentist.Name
            Me.TextBoxId.Text = Me.Dentist.DentistId.ToString
            Me.TextBoxInitials.Text = Me.Dentist.Initials
            Me.TextBoxLoginId.Text = Me.Dentist.LoginId
            Me.TextBoxJobTitle.Text = Me.Dentist.JobTitle
            Me.TextBoxEdiLogin.Text = Me.Dentist.EdiLogin
            Me.TextBoxEdiPassword.Text = Me.Dentist.EdiPassword
            Me.TextBoxCpr.Text = Me.Dentist.Cpr
            If Not Me.Dentist.Type Is Nothing Then
                Me.ComboBoxType.SelectedValue = CStr(Me.Dentist.Type.Value)
            Else
                Me.ComboBoxType.SelectedIndex = 0
            End If
            Me.TextBoxAuthorizationId.Text = Me.Dentist.AuthorizationId

            If CountyObj IsNot Nothing Then
                ' The box is checked only when the authorization id is non-empty and differs from
                ' the generated form of county id plus dentist id joined as strings. For example,
                ' county 101 and dentist 42 give "10142": "10142" leaves it unchecked, and "55501"
                ' checks it.
                If TextBoxAuthorizationId.Text = CountyObj.CountyId.ToString + Dentist.DentistId.ToString Or TextBoxAuthorizationId.Text = "" Then
                    CheckBoxAB.Checked = False
                Else
                    CheckBoxAB.Checked = True
                End If
            Else
                CheckBoxAB.Checked = False
            End If

            ' A stored authorization id is locked; only an empty one can be typed or generated.
            If TextBoxAuthorizationId.Text = "" Then
                Me.TextBoxAuthorizationId.Enabled = True
                Me.ButtonCreateAutID.Enabled = True
            Else
                Me.TextBoxAuthorizationId.Enabled = False
                Me.ButtonCreateAutID.Enabled = False
            End If

            Me.CheckBoxIsActive.Checked = Me.Dentist.IsActive

            For i As Integer = 0 To Me.CheckedListBoxClinics.Items.Count - 1
                Me.CheckedListBoxClinics.SetItemCheckState(i, CheckState.Unchecked)
            Next

            Me.LabelCurrentClinics.Text = ""

            Dim isFirst As Boolean = True
            Dim allDentistClinicRelationIds As New ArrayList
            If Not Dentist.DentistClinicRelations Is Nothing Then
                ' For each relation, every list item is scanned for its clinic. A matching item is
                ' checked and its name is appended to the comma-separated label, in the order of
                ' the dentist's relations.
                For Each dcr As DentistClinicRelationObject In Dentist.DentistClinicRelations
                    For i As Integer = 0 To Me.CheckedListBoxClinics.Items.Count - 1
                        Dim c As ClinicObject = DirectCast(Me.CheckedListBoxClinics.Items(i), ClinicObject)
                        If c.ClinicId = dcr.ClinicId Then
                            log.Debug("Me.CheckedListBoxClinics.Items.IndexOf(c) = " & Me.CheckedListBoxClinics.Items.IndexOf(c))
                            Me.CheckedListBoxClinics.SetItemCheckState(i, CheckState.Checked)
                            If Not isFirst Then
                                Me.LabelCurrentClinics.Text += ","
                            Else
                                isFirst = False
                            End If
                            Me.LabelCurrentClinics.Text += c.Name
                        End If
                    Next
                Next
            End If

            ' Setting the text boxes and check states above raised the change handlers, which set
            ' HasChanges to True, so it has to be cleared last.
            Me.HasChanges = False
        End If
        ' The box is never user-editable; it only shows the result of the comparison above.
        Me.CheckBoxAB.Enabled = False
        log.Debug("Done setting fields from object")
    End Sub

    Public Overrides Function GetDataObject() As PrireRel.Data.DataObject
        ' Unparseable text makes CInt throw, which is swallowed, so both bad input and 0 end in
        ' Nothing and the dentist is not updated.
        Dim DentistID As Integer = 0
        Try
            DentistID = CInt(Me.TextBoxId.Text)
        Catch ex As Exception

        End Try
        If DentistID = 0 Then
            Return Nothing
        End If
        Me.Dentist.DentistId = DentistID
        Me.Dentist.Name = Me.TextBoxName.Text
        Me.Dentist.Initials = Me.TextBoxInitials.Text
        Me.Dentist.LoginId = Me.TextBoxLoginId.Text
        Me.Dentist.JobTitle = Me.TextBoxJobTitle.Text

        Me.Dentist.EdiLogin = Me.TextBoxEdiLogin.Text
        Me.Dentist.EdiPassword = Me.TextBoxEdiPassword.Text
        Me.Dentist.Cpr = Me.TextBoxCpr.Text

        ' Index 0 is the empty choice and maps to Nothing; any other index parses the combo's
        ' value as the integer type.
        If Me.ComboBoxType.SelectedIndex > 0 Then
            Me.Dentist.Type = Integer.Parse(Me.ComboBoxType.SelectedValue.ToString)
        Else
            Me.Dentist.Type = Nothing
        End If
        Me.Dentist.IsActive = Me.CheckBoxIsActive.Checked
        Me.Dentist.AuthorizationId = Me.TextBoxAuthorizationId.Text
        ' The list is enabled only for a loaded dentist, so new dentists skip the relation rebuild
        ' and synchronization below.
        If CheckedListBoxClinics.Enabled = True Then
            If Me.Dentist.DentistClinicRelations Is Nothing Then
                ' The dentist's own relation list is rebuilt from scratch from the checked
                ' clinics, each with Type 0. An empty result is stored as Nothing, not as an empty
                ' list.
                Me.Dentist.DentistClinicRelations = New List(Of DentistClinicRelationObject)
            Else
                Me.Dentist.DentistClinicRelations.Clear()
            End If

            For Each c As ClinicObject In Me.CheckedListBoxClinics.CheckedItems
                Dim dentistClinicRelation As New DentistClinicRelationObject
                dentistClinicRelation.DentistId = Me.Dentist.DentistId
                dentistClinicRelation.ClinicId = c.ClinicId
                dentistClinicRelation.Type = 0
                Me.Dentist.DentistClinicRelations.Add(dentistClinicRelation)
            Next

            If Me.Dentist.DentistClinicRelations.Count = 0 Then
                Me.Dentist.DentistClinicRelations = Nothing
            End If

            ' A separate per-clinic store maps ClinicId to a holder listing dentist items. The
            ' loop below makes it match the checkboxes and saves each affected holder immediately,
            ' before the caller saves the dentist.
            Dim currentDentistClinicRelations As Dictionary(Of Integer, DentistClinicRelationHolder) = PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.FindDentistClinicRelationsAsDictionary()

            For i As Integer = 0 To Me.CheckedListBoxClinics.Items.Count - 1
                Dim c As ClinicObject = DirectCast(Me.CheckedListBoxClinics.Items(i), ClinicObject)
                If (Me.CheckedListBoxClinics.CheckedItems.Contains(c)) Then
                    If currentDentistClinicRelations.ContainsKey(c.ClinicId) Then
                        'Dentist-to-clinic relation should be active
                        Dim container As DentistClinicRelationHolder = currentDentistClinicRelations.Item(c.ClinicId)
                        Dim item As DentistClinicRelationItem
                        Dim relationExists As Boolean = False
                        ' The loop reuses the outer item variable, so after Exit For it still
                        ' refers to the matching entry.
                        For Each item In container.DentistClinicRelationItems
                            If item.DentistId = Me.Dentist.DentistId Then
                                relationExists = True
                                Exit For
                            End If
                        Next

                        If relationExists Then
                            'Nothing to do, the relation already exists...
                        Else
                            'Create relation
                            item = New DentistClinicRelationItem(Me.Dentist.DentistId, Nothing)
                            container.DentistClinicRelationItems.Add(item)
                            ' Adds this dentist to the clinic's existing holder and saves the
                            ' whole holder.
                            PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.SaveDentistClinicRelation(container)
                        End If

                    Else
                        'Create empty holder
                        Dim container As New DentistClinicRelationHolder()
                        container.ClinicId = c.ClinicId
                        'Create empty dentist-clinic relation
                        Dim item As New DentistClinicRelationItem(Me.Dentist.DentistId, Nothing)
                        container.DentistClinicRelationItems.Add(item)
                        PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.CreateDentistClinicRelation(container)

                    End If
                Else
                    'Dentist-to-clinic relation should not be active
                    If currentDentistClinicRelations.ContainsKey(c.ClinicId) Then
                        Dim container As DentistClinicRelationHolder = currentDentistClinicRelations.Item(c.ClinicId)
                        Dim item As DentistClinicRelationItem
                        Dim relationExists As Boolean = False
                        ' Same search as above; when a match is found, item keeps that entry so it
                        ' can be removed by reference.
                        For Each item In container.DentistClinicRelationItems
                            If item.DentistId = Me.Dentist.DentistId Then
                                relationExists = True
                                Exit For
                            End If
                        Next

                        If relationExists Then
                            'Remove relation
                            container.DentistClinicRelationItems.Remove(item)
                            ' A holder left with no dentists is deleted rather than saved empty.
                            If container.DentistClinicRelationItems.Count = 0 Then
                                PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.RemoveDentistClinicRelation(container)
                            Else
                                PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.SaveDentistClinicRelation(container)
                            End If
                        Else
                            'Nothing to do, relation already does not exists...
                        End If
                    Else
                        'Nothing to do, relation already does not exists...
                    End If

                End If
            Next
        End If

        Return Me.Dentist
    End Function

    ''' <summary>
    ''' init is skipped in design mode, so the designer never reaches the data managers.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Me.DesignMode Then
            init()
        End If


    End Sub

    ''' <summary>
    ''' Shared by all nine text boxes. Any edit marks the control changed, and the id box gets an
    ''' error whenever its text isn't a non-zero integer.
    ''' </summary>
    Private Sub TextBoxName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxName.TextChanged, _
        TextBoxId.TextChanged, TextBoxLoginId.TextChanged, TextBoxInitials.TextChanged, TextBoxAuthorizationId.TextChanged, TextBoxCpr.TextChanged, TextBoxEdiLogin.TextChanged, TextBoxEdiPassword.TextChanged, TextBoxJobTitle.TextChanged
        Dim id As Integer = 0
        Try
            id = CInt(Me.TextBoxId.Text)
        Catch ex As Exception

        End Try

        If Me.DesignMode Then Exit Sub

        Me.HasChanges = True

        If id = 0 Then
            Me.ErrorProvider1.SetError(TextBoxId, "Værdi skal være sat, og må ikke være 0")
        Else
            Me.ErrorProvider1.SetError(TextBoxId, Nothing)
        End If
    End Sub

    Private Sub CheckBoxIsActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxIsActive.CheckedChanged
        If Me.DesignMode Then Exit Sub

        Me.HasChanges = True
    End Sub

    Private Sub CheckedListBoxClinics_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxClinics.ItemCheck
        If Me.DesignMode Then Exit Sub

        Me.HasChanges = True
    End Sub

    Private Sub ComboBoxType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxType.SelectionChangeCommitted
        If Me.DesignMode Then Exit Sub

        Me.HasChanges = True
    End Sub

    Private Sub ButtonCreateAutID_Click(sender As Object, e As EventArgs) Handles ButtonCreateAutID.Click
        ' Generates the id only when the box is empty, joining the county id and dentist id as
        ' strings, then locks the box and button as SetDataObject does for a stored id.
        If CountyObj IsNot Nothing Then
            If TextBoxAuthorizationId.Text = "" Then
                TextBoxAuthorizationId.Text = CountyObj.CountyId.ToString + Dentist.DentistId.ToString
                TextBoxAuthorizationId.Enabled = False
                ButtonCreateAutID.Enabled = False
            End If
        Else
            MessageBox.Show("Du har ikke angivet en korrekt 'Kommunekode' under GlobalSettings i 'Nøgleord'")
        End If
    End Sub
End Class
