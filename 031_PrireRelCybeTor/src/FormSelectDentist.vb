' Lets the user choose the deciding dentist from a combo box, starting with the dentist record of
' the current decider. OnLoad fills the list and then selects that dentist. Two checkboxes work as
' exclusive filters: active dentists of the default clinic, or all active dentists. Each rebuild
' keeps the selected value. The bindingcombo flag stops the rebuild from changing
' SelectedDeciderDentist, so only a user choice updates it.
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.General.Dentist
Imports PrireRel.Framework
Imports PrireRel.Data.Filters
Imports PrireRel.General
Imports PrireRel.Data


Public Class FormSelectDentist
    Inherits PrireRel.CybeTor.Controls.FormSuper
    ''' <summary>
    ''' Constante der indikerer at det er muligt at vælge behandlere via combobox som ikke har 
    ''' association med Klinikken
    ''' </summary>
    Private Const DENTIST_COMBOBOX_WILDCARD_VALUE As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The lookup key is the current decider's UserId as a string, so the property is set
        ' before OnLoad reads its DentistId.
        Me.SelectedDeciderDentist = DataManagerFactory.DentistDataManager.GetObjectByID(PrireRel.Framework.Statics.CurrentDecider.UserId.ToString())
    End Sub
    Private _SelectedDeciderDentistOld As Dentist.DL.DentistObject
    Private _SelectedDeciderDentist As Dentist.DL.DentistObject
    Public Property SelectedDeciderDentist() As Dentist.DL.DentistObject
        Get
            Return _SelectedDeciderDentist
        End Get
        Set(ByVal Value As Dentist.DL.DentistObject)
            _SelectedDeciderDentist = Value
        End Set
    End Property
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        'activate dentistcombo
        If Me.CheckBoxShowClinicRelatedDentists.Checked Then
            FilterDentistList(enmDentistFilter.OnlyClinicRelated)
        Else
            FilterDentistList(enmDentistFilter.All)
        End If

        _SelectedDeciderDentistOld = Me.SelectedDeciderDentist
        ' This runs after population because Populate binds DentistId as the value member, and the
        ' value must already be in the list to be selected.
        Me.ComboxDecider.SelectedValue = Me.SelectedDeciderDentist.DentistId

    End Sub

    Private Enum enmDentistFilter
        OnlyClinicRelated = 1
        All = 2
    End Enum
    Dim bindingcombo As Boolean = False
    Private Sub FilterDentistList(ByVal DentistFilter As enmDentistFilter)
        ' While this is True, SelectedIndexChanged raised by repopulating or restoring the combo
        ' is ignored.
        bindingcombo = True

        Dim allOtherDentists As New ArrayList

        Dim dataFilters As New DataFilterList

        If DentistFilter = enmDentistFilter.OnlyClinicRelated Then
            ' The clinic filter is added only when a default clinic exists with a nonzero id.
            ' Otherwise OnlyClinicRelated returns the same list as All.
            If Not CybeTor.Statics.LORVAFENConfiguration.GetDefaultClinic Is Nothing AndAlso CybeTor.Statics.LORVAFENConfiguration.GetDefaultClinic.ClinicId <> 0 Then

                Dim dentistClinicFilter As New DentistClinicFilter(CybeTor.Statics.LORVAFENConfiguration.GetDefaultClinic.ClinicId)
                dataFilters.Add(dentistClinicFilter)
            End If
        End If

        Dim singleFieldFilter As New SingleFieldFilter("isActive", True)
        dataFilters.Add(singleFieldFilter)

        allOtherDentists = DataManagerFactory.DentistDataManager.GetDataList(dataFilters).ToArrayList

        ' The current value is saved before Populate replaces the items and is put back
        ' afterwards. It is 0 when nothing was selected.
        Dim selected As Integer = 0
        If ComboxDecider.SelectedValue IsNot Nothing Then selected = ComboxDecider.SelectedValue
        Populator.Populate(ComboxDecider, allOtherDentists, "Name", "DentistId")
        ComboxDecider.SelectedValue = selected
        bindingcombo = False
    End Sub

    Private Sub CheckBoxShowAllDentists_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        CheckBoxShowClinicRelatedDentists.CheckedChanged, _
        CheckBoxShowAllDentists.CheckedChanged
        ' One handler serves both checkboxes and branches on the control's Name. Unchecking the
        ' other box re-enters this handler, but its Checked is False, so nothing is refiltered.
        Dim ChangedCheckbox As System.Windows.Forms.CheckBox = sender
        If ChangedCheckbox.Name = "CheckBoxShowAllDentists" AndAlso _
            ChangedCheckbox.Checked Then
            Me.CheckBoxShowClinicRelatedDentists.Checked = False
            FilterDentistList(enmDentistFilter.All)
        ElseIf ChangedCheckbox.Name = "CheckBoxShowClinicRelatedDentists" AndAlso _
            ChangedCheckbox.Checked Then
            Me.CheckBoxShowAllDentists.Checked = False
            FilterDentistList(enmDentistFilter.OnlyClinicRelated)
        End If

    End Sub


    Private Sub ComboxDecider_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboxDecider.SelectedIndexChanged
        If bindingcombo = False Then
            If Me.ComboxDecider.Items.Count > 0 Then
                ' SelectedItem is one of the objects passed to Populate, which come from the
                ' dentist data manager.
                Me.SelectedDeciderDentist = Me.ComboxDecider.SelectedItem
            End If
        End If
    End Sub


End Class
