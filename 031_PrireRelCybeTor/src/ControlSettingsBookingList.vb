' Settings page for an automatic-refresh flag, a refresh interval and a default overview range
' held in the shared configuration. LoadItems copies these into the controls, and SaveItems copies
' them back. The range is stored as a day count but shown as a combo-box index. DaysToIdx and
' IdxToDays translate between the two and must keep the same four pairs in step: 7, 30, 90 and 180
' days map to indexes 0 to 3.
Imports System.Diagnostics.CodeAnalysis
Imports System.Windows.Forms
Imports PrireRel.IO
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Core

Public Class ControlSettingsBookingList
  Implements ISettingsControl


  Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
    Get
      Return "Dagsseddel"
    End Get
  End Property

  Public Sub LoadItems() Implements ISettingsControl.LoadItems
    CheckBoxAutomaticRefresh.Checked = Statics.LORVAFENConfiguration.AutomaticRefresh
    TextBoxAutomaticRefreshInterval.Text = Statics.LORVAFENConfiguration.AutomaticRefreshInterval
    ComboBoxOverviewRange.SelectedIndex = DaysToIdx(Statics.LORVAFENConfiguration.OverviewDefaultRange)
  End Sub

  ''' <summary>
  ''' Any day count outside the four known values falls back to index 0. For example, 60 days shows
  ''' as the 7-day entry, and a later save stores 7.
  ''' </summary>
  Public Function DaysToIdx(ByVal days As Integer)
    Dim res As Integer = 0
    Select Case days
      Case 7
        res = 0
      Case 30
        res = 1
      Case 90
        res = 2
      Case 180
        res = 3
    End Select
    Return res
  End Function

  ''' <summary>
  ''' Any other index, such as -1 when nothing is selected, yields the 7-day default.
  ''' </summary>
  Public Function IdxToDays(ByVal idx As Integer)
    Dim res As Integer = 7
    Select Case idx
      Case 0
        res = 7
      Case 1
        res = 30
      Case 2
        res = 90
      Case 3
        res = 180
    End Select
    Return res
  End Function


  Public Sub SaveItems() Implements ISettingsControl.SaveItems
    Statics.LORVAFENConfiguration.AutomaticRefresh = CheckBoxAutomaticRefresh.Checked
    Statics.LORVAFENConfiguration.AutomaticRefreshInterval = TextBoxAutomaticRefreshInterval.Text
    Statics.LORVAFENConfiguration.OverviewDefaultRange = IdxToDays(ComboBoxOverviewRange.SelectedIndex)
  End Sub

  Private Sub GroupBox7_Enter(sender As Object, e As EventArgs) Handles GroupBox7.Enter

  End Sub

  Private Sub CheckBoxAutomaticRefresh_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAutomaticRefresh.CheckedChanged

  End Sub
End Class
