' Drives a form's checked list box: two menu items check or uncheck every item, and one button
' toggles all items together. The button's state lives in StatusToggleState, and its caption names
' the next action. On load, the state and caption are set from how many items start checked or
' unchecked.
Option Explicit On 
Option Strict On

Partial Public Class FormCalendarFilter

  ''' <summary>
  ''' True means the last bulk action checked every item, so the next button click unchecks them
  ''' all.
  ''' </summary>
  Private StatusToggleState As Boolean = True

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Private Sub MenuItemCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCheckAll.Click
    For i As Integer = 0 To CheckedListBox1.Items.Count - 1
      CheckedListBox1.SetItemChecked(i, True)
    Next
  End Sub

  Private Sub MenuItemCheckNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCheckNone.Click
    For i As Integer = 0 To CheckedListBox1.Items.Count - 1
      CheckedListBox1.SetItemChecked(i, False)
    Next
  End Sub

  Private Sub ButtonSelectDeselect_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonSelectDeselect.Click
    ' The state flips before it is applied, so the first click from the default True unchecks
    ' everything.
    StatusToggleState = Not StatusToggleState
    For i As Integer = 0 To CheckedListBox1.Items.Count - 1
      CheckedListBox1.SetItemChecked(i, StatusToggleState)
    Next
    If StatusToggleState Then
      ButtonSelectDeselect.Text = "Væl&ge ingen"
    Else
      ButtonSelectDeselect.Text = "Væl&ge alle"
    End If
  End Sub

  Private Sub FormCalendarFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim countNotChecked As Integer = 0
    Dim countChecked As Integer = 0
    For i As Integer = 0 To CheckedListBox1.Items.Count - 1
      Dim currentState As CheckState = CheckedListBox1.GetItemCheckState(i)
      If currentState = CheckState.Unchecked Then
        countNotChecked += 1
      End If

      If currentState = CheckState.Checked Then
        countChecked += 1
      End If
    Next

    'If none are checked
    If countNotChecked = CheckedListBox1.Items.Count Then
      ButtonSelectDeselect.Text = "Væl&ge alle"
      StatusToggleState = False
    End If

    ' With an empty list, both counts equal zero, so both branches run and this one wins, leaving
    ' the state True. A mixed list matches neither branch and keeps the prior state.
    If countChecked = CheckedListBox1.Items.Count Then
      ButtonSelectDeselect.Text = "Væl&ge ingen"
      StatusToggleState = True
    End If
  End Sub

End Class
