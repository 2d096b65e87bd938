' Shows a patient's change history in a list inside a patient control. The control starts disabled
' when IsRunning holds, and UpdateControl enables it for the given patient. DataObjectSynced
' creates the history data list once and binds it to the list view. That list is filtered to the
' patient's entity id and to entity types 1 and 12, and later calls only refresh it.
' HistoryViewFormat turns each history record into a row, choosing each cell by its column header
' text and showing dentist initials for the editor's login id.
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.General
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.Billing.DL
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.Controls

Public Class ControlPatientRecordHistory
    Implements PrireRel.CybeTor.Patient.UI.IPatientControl

    Sub Init()
        ' Keeps the control unusable until UpdateControl supplies a patient and sets Enabled back
        ' to True.
        If IsRunning Then Enabled = False
    End Sub


    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Init()
    End Sub

	Dim PatientId As Integer
    ''' <summary>
    ''' Stays Nothing until the first DataObjectSynced call, and whether it is set decides between
    ''' building the list and refreshing it.
    ''' </summary>
    Dim DL As DataList
    Private Sub ToolBarPatientHistory_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        If IsRunning Then
            MsgBox("Ikke implementeret", MsgBoxStyle.Information, "Ikke implementeret")
            Exit Sub
        End If

    End Sub

	Public Sub UpdateControl(ByVal P As PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.UpdateControl
		If IsRunning Then
			Enabled = True
			PatientId = P.PatientId

		End If
	End Sub

	Public Sub UpdateDataObject(ByRef P As PatientObject) Implements PrireRel.CybeTor.Patient.UI.IPatientControl.UpdateDataObject
		If IsRunning Then
		End If
	End Sub

	Public Event ContentChangedEvent(sender As Object, e As EventArgs) Implements Patient.UI.IPatientControl.ContentChangedEvent
	Public Event RequestGlobalRefresh(sender As Object, e As EventArgs) Implements Patient.UI.IPatientControl.RequestGlobalRefresh
	Public Sub DataObjectSynced(ByRef P As PatientObject) Implements Patient.UI.IPatientControl.DataObjectSynced
		' The filter list is built only on the first sync, with the synced patient's id (a new
		' patient's first sync is after it is created); later syncs only refresh it.
		If DL Is Nothing = False Then
			DL.Refresh()
		Else
			Dim Filters As New DataFilterList
            ' Filters by the id of the patient passed to this call, not by the stored PatientId
            ' field.
            Filters.Add(New SingleFieldFilter("entityId", P.PatientId))
            Filters.Add(New SingleFieldMultiValueFilter("entityType", {1, 12}))
            DL = PrireRel.CybeTor.Data.DataManagerFactory.HistoryDataManager.GetDataList(Filters)
            ListAddressHistory.Bind(DL, New HistoryViewFormat)
        End If
    End Sub

    Public Sub GetData()
    End Sub

    Private Sub GetDataThreaded()
    End Sub

    Private Class HistoryViewFormat
        Inherits PrireRel.Controls.ListViewFormat

        Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
            Dim O As HistoryObject = CLVI.Tag
            Dim DisplayList As New ArrayList
            Dim SortList As New ArrayList

            ' Looks up the dentist whose login id matches the record's user id, which runs once
            ' for every row that is populated.
            Dim D As PrireRel.CybeTor.Dentist.DL.DentistObject = PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetDataList(New SingleFieldFilter("loginId", O.UserId)).First
            Dim Initialer As String = ""
            ' Falls back to the raw user id when the lookup gives Nothing, or to an empty string
            ' when the record has no user id either.
            If D Is Nothing Then
                If O.UserId Is Nothing Then Initialer = "" Else Initialer = O.UserId
            Else
                Initialer = D.Initials
            End If

            ' Adds one display value and one sort value per header, so both lists line up with the
            ' columns; an unrecognised header gets "?" to keep the counts equal.
            For Each C As ColumnHeader In ColumnHeaders
                Select Case C.Text
                    Case "Rettet d."
                        DisplayList.Add(O.ChangeDate.ToString("dd-MM-yyyy HH:mm:ss"))
                        ' Sorts on the DateTime itself, because the day-first display text would
                        ' not sort in date order.
                        SortList.Add(O.ChangeDate)
                    Case "Felt"
                        DisplayList.Add(O.PropertyLabel)
                        SortList.Add(O.PropertyLabel)
                    Case "Rettet af"
                        DisplayList.Add(Initialer)
                        SortList.Add(Initialer)
                    Case "Ny værdi"
                        DisplayList.Add(O.Value)
                        SortList.Add(O.Value)
                    Case Else
                        DisplayList.Add("?")
                        SortList.Add("?")
                End Select
            Next
            CLVI.Populate(DisplayList, SortList)
        End Sub
    End Class


End Class
