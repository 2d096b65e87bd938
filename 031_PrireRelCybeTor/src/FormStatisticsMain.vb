' Lists the reports offered by the reports API in the front control's list view and runs the
' checked ones through LorviLin_. The constructor builds the API client and fills the list. The
' execute event passes the checked report names to LorviLin_.Execute. LorviLin_'s progress,
' exception and completion events then write per-report status text, show errors and re-enable the
' buttons. Those handlers call Invoke whenever the target control reports InvokeRequired, so they
' may be raised from another thread.
Option Strict On
Option Explicit On
Imports PrireRel.CybeTor.BarCode
Imports System.Drawing
Imports SolteqCare.Api.Client.Api
Imports SolteqCare.Api.Client.Model
Imports PrireRel.Data

' Report Launcher
Public Class FormStatisticsMain
    Inherits FormMainBase

    Friend WithEvents LorviLin_ As New LorviLin.LorviLin
    Private _reportsApi As SolteqCare.Api.Client.Api.ReportsApi
    ''' <summary>
    ''' Delegate types whose signatures match SetControlEnabled and SetListViewItem, so those
    ''' methods can re-invoke themselves on the form's thread.
    ''' </summary>
    Public Delegate Sub dlgSetControlEnabled(ByVal TargetControl As Control, ByVal Enabled As Boolean)
    Public Delegate Sub dlgSetListViewItem(ByVal report As String, ByVal text As String)

    Private Sub Init()
        _reportsApi = New SolteqCare.Api.Client.Api.ReportsApi(SolteqCareApiConfiguration.GetConfiguration())
        Me.RefreshStatistics()
    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Init runs after InitializeComponent because RefreshStatistics fills
        ' ControlStatisticsFront_'s list view; an exception from fetching the reports propagates
        ' out of the constructor.
        Init()
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Public Sub OnExecute(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlStatisticsFront_.ExecuteStatistics

        ' Tags hold the report names set in RefreshStatistics, so the keys sent to Execute are
        ' names, not the translated captions shown.
        Dim ReportKeys As New List(Of String)
        Dim CheckedListViewItem As ListViewItem
        For Each CheckedListViewItem In ControlStatisticsFront_.ListViewStatistics.CheckedItems
            ReportKeys.Add(CType(CheckedListViewItem.Tag, String))
        Next
        Try
            ' Both buttons stay disabled until OnExecutionComplete re-enables them (or the start
            ' fails), so a second run or a refresh cannot start meanwhile.
            ControlStatisticsFront_.ButtonExecute.Enabled = False
            ControlStatisticsFront_.ButtonRefresh.Enabled = False
            LorviLin_.Execute(ReportKeys)

        Catch ex As Exception
            ControlStatisticsFront_.ButtonExecute.Enabled = True
            ControlStatisticsFront_.ButtonRefresh.Enabled = True
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_STATISTICS_EXECUTE"), ex, MsgBoxStyle.Critical)
        End Try
    End Sub


    Public Sub OnProgressChanged(ByVal sender As System.Object, ByVal e As LorviLin.ProgressChangedEventArgs) Handles LorviLin_.ProgressChanged
        SetListViewItem(e.Report, e.Text)
    End Sub

    ''' <summary>
    ''' Writes the status text into the second column of the item whose Tag matches report,
    ''' replacing an existing sub-item or adding one; it stops at the first match and does nothing
    ''' when no item matches.
    ''' </summary>
    Public Sub SetListViewItem(ByVal report As String, ByVal text As String)
        ' When called off the control's thread, the method re-invokes itself through the form with
        ' the same arguments, and the else branch runs there.
        If (ControlStatisticsFront_.InvokeRequired) Then
            Dim d As New dlgSetListViewItem(AddressOf SetListViewItem)
            Me.Invoke(d, New Object() {report, text})
        Else
            Dim listViewItem As ListViewItem
            For Each listViewItem In ControlStatisticsFront_.ListViewStatistics.Items
                If (CType(listViewItem.Tag, String) Is report) Then
                    Dim subItem As New ListViewItem.ListViewSubItem
                    subItem.Text = text
                    If (listViewItem.SubItems.Count > 1) Then
                        listViewItem.SubItems(1) = subItem
                    Else
                        listViewItem.SubItems.Add(subItem)
                    End If
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Apart from OnExecute's catch, this is the only place the buttons are re-enabled;
    ''' OnExceptionOccured leaves them disabled.
    ''' </summary>
    Public Sub OnExecutionComplete(ByVal sender As System.Object, ByVal e As LorviLin.RunWorkerCompletedEventArgs) Handles LorviLin_.WorkCompleted
        SetControlEnabled(ControlStatisticsFront_.ButtonExecute, True)
        SetControlEnabled(ControlStatisticsFront_.ButtonRefresh, True)
    End Sub

    Private Sub SetControlEnabled(ByVal TargetControl As Control, ByVal Enabled As Boolean)
        If (TargetControl.InvokeRequired) Then
            Dim d As New dlgSetControlEnabled(AddressOf SetControlEnabled)
            Me.Invoke(d, New Object() {TargetControl, Enabled})
        Else
            TargetControl.Enabled = Enabled
        End If
    End Sub

    Public Sub OnExceptionOccured(ByVal sender As System.Object, ByVal e As LorviLin.ExceptionOccuredEventArgs) Handles LorviLin_.ExceptionOccured
        Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_STATISTICS_EXECUTE"), e.Exception, MsgBoxStyle.Critical)
    End Sub

    Public Sub OnRefresh(sender As Object, e As EventArgs) Handles ControlStatisticsFront_.RefreshStatistics
        RefreshStatistics()
    End Sub

    Private Sub RefreshStatistics()
        Try
            ControlStatisticsFront_.ListViewStatistics.BeginUpdate()
            ' The list is cleared before the API call, so if GetReports throws, the list stays
            ' empty; Finally still calls EndUpdate so drawing resumes.
            ControlStatisticsFront_.ListViewStatistics.Items.Clear()

            Dim reports As List(Of AvailableReport) = _reportsApi.GetReports()
            For Each report As AvailableReport In reports
                Dim listViewItem As ListViewItem
                listViewItem = New ListViewItem()
                listViewItem.Checked = False
                ' Name is the key passed to Execute and matched in SetListViewItem; Translation is
                ' only the displayed caption.
                listViewItem.Tag = report.Name
                listViewItem.Text = report.Translation
                ControlStatisticsFront_.ListViewStatistics.Items.Add(listViewItem)
            Next

        Finally
            ControlStatisticsFront_.ListViewStatistics.EndUpdate()
        End Try
    End Sub

End Class
