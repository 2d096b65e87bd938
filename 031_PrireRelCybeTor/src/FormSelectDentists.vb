' Lets the user split dentists between an available list and a chosen list, both supplied by the
' caller. The form keeps the caller's own list objects, so every add or remove edits them in place
' and the caller reads the result afterwards. Selected dentists move by button or by double-click,
' and after each move both list boxes are refilled from copies of the updated lists.
Imports Microsoft.VisualBasic
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.Framework

Public Class FormSelectDentists
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Private _SelectorList As List(Of DentistObject)
    Public _SelectedList As List(Of DentistObject)


    ''' <summary>
    ''' SelectorList holds the dentists still available and SelectedList those already chosen; both
    ''' are stored as given, not copied.
    ''' </summary>
    Public Sub New(ByVal SelectorList As List(Of DentistObject), ByRef SelectedList As List(Of DentistObject))
        _SelectorList = SelectorList
        _SelectedList = SelectedList

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ListBoxDentists.DataSource = _SelectorList
        If _SelectorList.Count > 0 Then
            ListBoxDentists.ValueMember = "DentistId"
            ListBoxDentists.DisplayMember = "Name"
        End If
        ListBoxChosenDentists.DataSource = _SelectedList
        If _SelectedList.Count > 0 Then
            ListBoxChosenDentists.ValueMember = "DentistId"
            ListBoxChosenDentists.DisplayMember = "Name"
        End If
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        If (ListBoxDentists.SelectedItems.Count > 0) Then
            ' The selection is snapshotted first, because removing items from the bound list while
            ' enumerating SelectedItems directly would change that collection mid-loop.
            Dim SelectedItemsCopy = New ArrayList(ListBoxDentists.SelectedItems)
            ' Binding to both lists is suspended while they are edited, since List(Of T) raises no
            ' change events; the boxes are rebuilt from ArrayList copies below instead.
            Me.BindingContext(_SelectorList).SuspendBinding()
            Me.BindingContext(_SelectedList).SuspendBinding()
            For Each SelectedItem As DentistObject In SelectedItemsCopy
                _SelectedList.Add(SelectedItem)
                _SelectorList.Remove(SelectedItem)
            Next
            Dim dsts As New ArrayList(_SelectorList.ToArray)
            Dim dsts2 As New ArrayList(_SelectedList.ToArray)
            Populator.Populate(ListBoxDentists, dsts, "Name", "DentistId", True, "Name", Nothing)
            Populator.Populate(ListBoxChosenDentists, dsts2, "Name", "DentistId", True, "Name", Nothing)
        End If
    End Sub
    Private Sub ButtonRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        If (ListBoxChosenDentists.SelectedItems.Count > 0) Then
            ' This mirrors the add path, moving chosen dentists back to the available list.
            Dim SelectedItemsCopy = New ArrayList(ListBoxChosenDentists.SelectedItems)
            Me.BindingContext(_SelectorList).SuspendBinding()
            Me.BindingContext(_SelectedList).SuspendBinding()
            For Each SelectedItem As DentistObject In SelectedItemsCopy
                _SelectorList.Add(SelectedItem)
                _SelectedList.Remove(SelectedItem)
            Next
            Dim dsts As New ArrayList(_SelectorList.ToArray)
            Dim dsts2 As New ArrayList(_SelectedList.ToArray)
            Populator.Populate(ListBoxDentists, dsts, "Name", "DentistId", True, "Name", Nothing)
            Populator.Populate(ListBoxChosenDentists, dsts2, "Name", "DentistId", True, "Name", Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking reuses the button logic; the handlers ignore sender and e, so passing
    ''' Nothing is harmless.
    ''' </summary>
    Private Sub ListBoxChosenDentists_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxChosenDentists.DoubleClick
        ButtonRemove_Click(Nothing, Nothing)
    End Sub
    Private Sub ListBoxDentists_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxDentists.DoubleClick
        ButtonAdd_Click(Nothing, Nothing)
    End Sub
End Class
