' Lets the user move ChairObject items between an available list and a chosen list, each shown in
' its own list box. The constructor keeps the caller's own List instances, so each add and remove
' in the click handlers changes those lists directly, and the caller reads the final choice from
' them afterwards. OnLoad binds both lists once, and each button moves the highlighted items and
' then rebuilds both boxes through Populator.
Option Strict On
Option Explicit On 

Imports PrireRel.General
Imports PrireRel.Framework
Imports System.Windows.Forms

Public Class FormSelectChairs
    Inherits Controls.FormSuper

    Private _SelectorList As List(Of ChairObject)
    ''' <summary>
    ''' This is the caller's chosen list, public, so its contents can be read once the form is done.
    ''' </summary>
    Public _SelectedList As List(Of ChairObject)

    Public Sub New(ByVal SelectorList As List(Of ChairObject), ByRef SelectedList As List(Of ChairObject))
        MyBase.New()

        _SelectorList = SelectorList
        _SelectedList = SelectedList

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' bind selector list
        ListBoxChairs.DataSource = _SelectorList
        If _SelectorList.Count > 0 Then
            ListBoxChairs.ValueMember = "ChairId"
            ListBoxChairs.DisplayMember = "Name"
        End If

        ' bind selected list
        ListBoxChairsSelected.DataSource = _SelectedList
        If _SelectedList.Count > 0 Then
            ListBoxChairsSelected.ValueMember = "ChairId"
            ListBoxChairsSelected.DisplayMember = "Name"
        End If
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        If ListBoxChairs.SelectedItems.Count > 0 Then
            Dim Items As Object
            ' The selected items are copied first because removing chairs from the bound source
            ' during the loop could change the live SelectedItems collection.
            Items = New System.Collections.ArrayList(ListBoxChairs.SelectedItems)
            Dim i As ChairObject
            ' Binding on both source lists is suspended before they are edited, so neither box
            ' reacts to a half-finished move.
            Me.BindingContext(_SelectorList).SuspendBinding()
            Me.BindingContext(_SelectedList).SuspendBinding()
            For Each i In CType(Items, System.Collections.IEnumerable) ' in case of a problem cast to an IEnumerable
                _SelectedList.Add(i)
                _SelectorList.Remove(i)
            Next
            ' With 5 available and 2 highlighted, ToList gets the remaining 3 and MyList gets the
            ' chosen chairs plus those 2, each as a new ArrayList apart from the fields.
            Dim ToList As ArrayList = New ArrayList(_SelectorList.ToArray)
            Dim MyList As ArrayList = New ArrayList(_SelectedList.ToArray)
            Populator.Populate(ListBoxChairs, ToList, "Name", "ChairId", True, "Name", Nothing)
            Populator.Populate(ListBoxChairsSelected, MyList, "Name", "ChairId", True, "Name", Nothing)
        End If

    End Sub

    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        If ListBoxChairsSelected.SelectedItems.Count > 0 Then
            Dim Items As Object
            ' This mirrors the add handler: highlighted chosen chairs are copied, returned to the
            ' available list, removed from the chosen one, and both boxes are repopulated.
            Items = New System.Collections.ArrayList(ListBoxChairsSelected.SelectedItems)
            Dim i As ChairObject
            Me.BindingContext(_SelectorList).SuspendBinding()
            Me.BindingContext(_SelectedList).SuspendBinding()
            For Each i In CType(Items, System.Collections.IEnumerable) ' in case of a problem cast to an IEnumerable
                _SelectorList.Add(i)
                _SelectedList.Remove(i)
            Next
            Dim ToList As ArrayList = New ArrayList(_SelectorList.ToArray)
            Dim MyList As ArrayList = New ArrayList(_SelectedList.ToArray)
            Populator.Populate(ListBoxChairs, ToList, "Name", "ChairId", True, "Name", Nothing)
            Populator.Populate(ListBoxChairsSelected, MyList, "Name", "ChairId", True, "Name", Nothing)
        End If
    End Sub
End Class
