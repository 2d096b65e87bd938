''' <summary>
''' Server settings user control. This control contains the server URL, timeout and server history settings
''' </summary>
''' <remarks></remarks>
Public Class ControlSettingsServer
    Inherits System.Windows.Forms.UserControl
    Implements ISettingsControl

    ''' <summary>
    ''' History entries kept in memory between LoadItems and SaveItems, newest first, because
    ''' SaveItems inserts at index 0.
    ''' </summary>
    Dim ServerHistory As New ArrayList
    ''' <summary>
    ''' URL in effect when LoadItems ran. SaveItems compares it with the combo text to decide
    ''' whether history changes, and ClearHistory re-adds it.
    ''' </summary>
    Dim OldServer As String

    Public ReadOnly Property Subject() As String Implements ISettingsControl.Subject
        Get
            Return "Server"
        End Get
    End Property

    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        OldServer = Statics.LORVAFENConfiguration.GetServerURL

        Dim ServerHistoryTxt As String = Statics.LORVAFENConfiguration.GetServerURLHistory
        ' The stored history is pipe-separated. Skipping an empty string keeps the list empty
        ' instead of holding one blank entry.
        If ServerHistoryTxt <> "" Then
            ServerHistory = New ArrayList(ServerHistoryTxt.Split("|"c))
        End If

        ' The current server comes first in the drop-down, followed by the history entries.
        ComboBoxServerURL.Items.Add(OldServer)

        If ServerHistory.Count > 0 Then
            For Each h As String In ServerHistory
                ComboBoxServerURL.Items.Add(h)
            Next
        End If

        ComboBoxServerURL.SelectedItem = OldServer
        TextBoxServerTimeout.Text = (Statics.LORVAFENConfiguration.GetServerTimeout).ToString()

        LabelHTTPEncoding.Text += " " & Statics.LORVAFENConfiguration.GetHTTPCoding.HeaderName
        LabelXMLEncoding.Text += " " & Statics.LORVAFENConfiguration.GetXMLCoding.HeaderName

        If PrireRel.Framework.Statics.TMCUser.Authenticated Then
            'Prevent changing server  when the system terminal has been allocated.
            ComboBoxServerURL.Enabled = False

        End If
    End Sub

    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        ' Empty or non-numeric text keeps the stored timeout.
        Dim ServerTimeoutValue As Integer
        If Integer.TryParse(TextBoxServerTimeout.Text, ServerTimeoutValue) Then
            Statics.LORVAFENConfiguration.SetServerTimeout(ServerTimeoutValue)
        End If
        Statics.LORVAFENConfiguration.SetServerURL(ComboBoxServerURL.Text)

        'Update history
        If OldServer <> ComboBoxServerURL.Text Then
            ' Example: old "A", history "B|C", user picks "C". C is removed, giving [B]; A is
            ' inserted, giving [A,B]; the saved value is "A|B".
            For Each h As String In ServerHistory
                If h = ComboBoxServerURL.Text Then
                    ' Exit For right after Remove is needed, because changing an ArrayList while
                    ' For Each enumerates it throws.
                    ServerHistory.Remove(h)
                    Exit For
                End If
            Next

            ServerHistory.Insert(0, OldServer)
        End If

        If ServerHistory.Count = 0 Then
            Statics.LORVAFENConfiguration.SetServerURLHistory("")
            Exit Sub
        End If

        ' Entries are joined with "|" so LoadItems can split them back.
        Dim h_t As String = ""
        For Each h As String In ServerHistory
            If h_t <> "" Then
                h_t += "|"
            End If
            h_t += h
        Next

        Statics.LORVAFENConfiguration.SetServerURLHistory(h_t)
    End Sub

    ''' <summary>
    ''' Clears only the in-memory list. The stored history changes when SaveItems runs.
    ''' </summary>
    Private Sub ClearHistory(sender As Object, e As EventArgs)
        ServerHistory.Clear()
        ComboBoxServerURL.Items.Clear()

        ' The current server stays listed; only the history is cleared.
        ComboBoxServerURL.Items.Add(OldServer)
    End Sub

    Private Sub ComboBoxServerURL_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ComboBoxServerURL.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' The menu is built on each right-click, so its Clear item tracks the current history
            ' count.
            Dim _ContextMenu As New ContextMenu
            Dim mnuClear As New MenuItem("Ryd historik")

            If ServerHistory.Count < 1 Then
                mnuClear.Enabled = False
            End If

            AddHandler mnuClear.Click, AddressOf ClearHistory
            _ContextMenu.MenuItems.Add(mnuClear)

            _ContextMenu.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub

End Class
