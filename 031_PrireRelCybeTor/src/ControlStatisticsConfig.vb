' Hosts the settings for generating statistics. These are a SQL Server server and database picked
' from editable combo boxes that remember their history, options for saving an Excel workbook
' automatically and for date and time formats, and a list of folders that hold statistic
' definitions. The host fills the combo boxes through SetServerHistory and SetDatabaseHistory
' before reading them back with the Get methods, because those methods compare against the value
' captured when the history was set. Adding or removing folders raises RefreshStatistics so the
' host can reload. The checkbox handlers keep dependent inputs enabled only while their option is
' on.
Imports log4net
Imports System.Data.SqlClient
Imports PrireRel.CybeTor.Framework

Public Class ControlStatisticsConfig
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.ComboBoxDatabase.DropDownStyle = ComboBoxStyle.DropDown
        Me.ComboBoxServer.DropDownStyle = ComboBoxStyle.DropDown
    End Sub

#End Region

#Region " Member Variables and Events "

    Public Event RefreshStatistics As EventHandler

    Private ServerHistory_ As ArrayList
    Private DatabaseHistory_ As ArrayList
    Private OldServer_ As String = Nothing
    Private OldDatabase_ As String = Nothing
#End Region

    ''' <summary>
    ''' Logger named after the declaring class, used only to record failed connection tests.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub ButtonSaveFileBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSaveFileBrowse.Click
        Dim fileDialog As New Windows.Forms.SaveFileDialog
        fileDialog.FileName = Me.TextBoxSaveFile.Text
        fileDialog.Filter = "Microsoft Office Excel Workbook (*.xls)|*.xls|All files (*.*)|*.*"

        If (fileDialog.ShowDialog(Me) = DialogResult.OK) Then
            Me.TextBoxSaveFile.Text = fileDialog.FileName
        End If
    End Sub

    Private Sub CheckBoxSaveAutomatically_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxSaveAutomatically.CheckedChanged
        ' The save path, overwrite, close-Excel and browse inputs can be used only while automatic
        ' saving is checked.
        Me.TextBoxSaveFile.Enabled = Me.CheckBoxSaveAutomatically.Checked
        Me.CheckBoxSaveFileOverwrite.Enabled = Me.CheckBoxSaveAutomatically.Checked
        Me.CheckBoxCloseExcel.Enabled = Me.CheckBoxSaveAutomatically.Checked
        Me.ButtonSaveFileBrowse.Enabled = Me.CheckBoxSaveAutomatically.Checked

    End Sub

#Region " ServerHistory, get and set "
    ''' <summary>
    ''' Stores a reference to the caller's list, not a copy, so GetHistory later reorders that same
    ''' list. Items are appended without clearing the combo box, so a second call adds duplicates.
    ''' oldVar keeps the starting value that GetHistory compares against.
    ''' </summary>
    Private Sub SetHistory(ByRef history As ArrayList, ByRef control As PrireRel.Controls.ComboBox, ByRef oldVar As String, ByVal input As String, ByVal inputHistory As ArrayList)
        history = inputHistory
        For Each item As String In inputHistory
            control.Items.Add(item)
        Next
        oldVar = input
        control.Text = input
    End Sub

    Public Sub SetServerHistory(ByVal server As String, ByVal history As ArrayList)
        Me.SetHistory(Me.ServerHistory_, ComboBoxServer, Me.OldServer_, server, history)
    End Sub

    Public Sub SetDatabaseHistory(ByVal database As String, ByVal history As ArrayList)
        Me.SetHistory(Me.DatabaseHistory_, ComboBoxDatabase, Me.OldDatabase_, database, history)
    End Sub

    Private Function GetHistory(ByVal history As ArrayList, ByVal control As Windows.Forms.ComboBox, ByVal oldVar As String) As ArrayList
        ' If the text changed since SetHistory, the previous value moves to the front. With
        ' history {B, A}, old value A and text C, Remove gives {B} and Insert gives {A, B}. The
        ' new text itself is not added, and removing first keeps repeated calls from duplicating
        ' the entry. Without a prior SetHistory call, oldVar is Nothing and the list comes back
        ' unchanged, possibly Nothing.
        If (Not oldVar Is Nothing AndAlso oldVar <> control.Text) Then
            history.Remove(oldVar)
            history.Insert(0, oldVar)
        End If
        Return history
    End Function
    Public Function GetServerHistory() As ArrayList
        Return Me.GetHistory(Me.ServerHistory_, Me.ComboBoxServer, Me.OldServer_)
    End Function
    Public Function GetDatabaseHistory() As ArrayList
        Return Me.GetHistory(Me.DatabaseHistory_, Me.ComboBoxDatabase, Me.OldDatabase_)
    End Function
#End Region

    Private Sub ButtonTestConnection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTestConnection.Click
        Dim sb As New SqlConnectionStringBuilder

        sb.DataSource = Me.ComboBoxServer.Text
        sb.InitialCatalog = Me.ComboBoxDatabase.Text
        ' Connects as the current Windows account, so no user name or password is sent.
        sb.IntegratedSecurity = True

        ' This runs outside the Try, so the control must have a parent or this line throws.
        Dim caption As String = MyBase.Parent.Text & " - Forbindelsestest"
        Try
            ' Using disposes the connection right after Open succeeds, so only the ability to
            ' connect is tested.
            Using conn As New SqlConnection(sb.ConnectionString)
                conn.Open()
            End Using
            Framework.Statics.MessageHandler.ShowMessage("Forbindelsen virker!", caption, MessageBoxIcon.Information)
        Catch ex As Exception
            log.Warn("Connection error", ex)
            Dim message As String = "Forbindelsestesten fejlede!" & ControlChars.NewLine & "Undersøg om server og database er korrekte og om du har et korrekt database login."
            Framework.Statics.MessageHandler.ShowMessage(message, caption, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub CheckBoxAddDate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxAddDate.CheckedChanged
        Me.TextBoxDateFormat.Enabled = Me.CheckBoxAddDate.Checked
    End Sub

    Private Sub CheckBoxAddTime_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxAddTime.CheckedChanged
        Me.TextBoxTimeFormat.Enabled = Me.CheckBoxAddTime.Checked
    End Sub

#Region " Folders "

    ''' <summary>
    ''' The path is kept in Tag, which Folders reads back. Duplicate folders are not checked, and
    ''' RefreshStatistics is raised even when the dialog is cancelled.
    ''' </summary>
    Public Sub OnAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click, MenuItemAdd.Click
        Dim folderDlg As New Windows.Forms.FolderBrowserDialog
        folderDlg.Description = "Vælg en folder der indeholder statistikdefinitioner."
        folderDlg.ShowNewFolderButton = False

        If folderDlg.ShowDialog(Me) = DialogResult.OK Then
            Dim item As New Windows.Forms.ListViewItem(folderDlg.SelectedPath)
            item.Tag = folderDlg.SelectedPath
            Me.ListViewFolders.Items.Add(item)
        End If

        RaiseEvent RefreshStatistics(Me, Nothing)
    End Sub

    Public Sub OnRemove(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRemove.Click, MenuItemRemove.Click
        ' The selection is copied first because removing items changes SelectedItems while it is
        ' being enumerated.
        Dim selectedItems As New ArrayList()
        Dim item As Windows.Forms.ListViewItem

        For Each item In Me.ListViewFolders.SelectedItems
            selectedItems.Add(item)
        Next

        ' BeginUpdate and EndUpdate suppress repainting during the batch removal.
        ListViewFolders.BeginUpdate()
        For Each item In selectedItems
            Me.ListViewFolders.Items.Remove(item)
        Next
        ListViewFolders.EndUpdate()
        selectedItems = Nothing

        RaiseEvent RefreshStatistics(Me, Nothing)
    End Sub

    Public Sub ListViewFolders_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewFolders.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Remove is enabled only when at least one folder is selected.
            Me.MenuItemRemove.Enabled = (Me.ListViewFolders.SelectedItems.Count > 0)
            Me.ContextMenuFolders.Show(Me.ListViewFolders, New System.Drawing.Point(e.X, e.Y))
        End If
    End Sub

    Public Property Folders() As ArrayList
        Get
            ' Returns a new list of the Tag paths in display order, so changing that list does not
            ' affect the list view.
            Dim folderList As New ArrayList()
            Dim item As Windows.Forms.ListViewItem
            For Each item In Me.ListViewFolders.Items
                folderList.Add(item.Tag)
            Next
            Return folderList
        End Get
        Set(ByVal Value As ArrayList)
            Dim folder As String
            ' Appends to the existing items without clearing them and does not raise
            ' RefreshStatistics. Each element must be a String, or the loop throws
            ' InvalidCastException.
            For Each folder In Value
                Dim item As New Windows.Forms.ListViewItem(folder)
                item.Tag = folder
                Me.ListViewFolders.Items.Add(item)
            Next
        End Set
    End Property
#End Region

End Class
