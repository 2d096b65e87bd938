' Lists the patients whose journals the current user changed on a chosen day, and opens a patient
' when its row is activated. The search handler gets changed journal entries up to the end of the
' picked date and collects their entity ids. It then loads the matching patients and fills the
' list view through the inner format class, which maps column header text to patient fields.
' Activating a row passes that row's tag to the main form.
Imports log4net
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Patient.BM
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.Framework.Statics
Imports PrireRel.Journal
Imports PrireRel.CybeTor.Data

Public Class FormJournalPatientsChanged
    Inherits PrireRel.CybeTor.Controls.FormSuper

#Region "type declarations"
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType)
#End Region

#Region "Windows Form Designer generated code"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        Dim patientsChangedLst() As JournalPatientSearchObject
        Dim jm As PrireRel.CybeTor.Journal.BM.Backend.JournalEntryManager = DataManagerFactory.JournalEntryDataManager
        ' The picker's time of day is replaced by 23:59:59, so a value of 3 March 09:15 is passed
        ' as 3 March 23:59:59.
        Dim dateToPass As Date = New Date(DateTimePickerFindJournalsFrom.Value.Year, DateTimePickerFindJournalsFrom.Value.Month, DateTimePickerFindJournalsFrom.Value.Day, 23, 59, 59)
        patientsChangedLst = jm.GetPatientsChanged(TMCUser.UserId, dateToPass)
        log.Debug("Got " & patientsChangedLst.Length & " journal entries from " & DateTimePickerFindJournalsFrom.Value)
        ' The list is cleared before the check below, so an empty result leaves it empty rather
        ' than showing the previous search.
        CLV.Items.Clear()
        If patientsChangedLst.Length > 0 Then
            Dim patientIdList As New List(Of Integer)
            Dim patientList() As PatientObject
            For Each item As JournalPatientSearchObject In patientsChangedLst
                ' Each entry's EntityId is used as a patient id. Duplicate ids are not removed
                ' here.
                patientIdList.Add(item.EntityId)
            Next
            patientList = Patient.BM.PatientHelper.FindPatientsByIds(patientIdList)
            CLV.Populate(patientList, New CLVF)
            Dim selitm As ListViewItem
            ' TopItem is Nothing when the list view has no rows, so the first row is selected and
            ' focused only if one exists.
            selitm = CLV.TopItem
            If Not selitm Is Nothing Then
                selitm.Selected = True
                selitm.Focused = True
            End If
        Else
            MessageBox.Show(Me, "Du har ingen rettede journaler på den valgte dato.", _
                "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CLV.ItemActivate
        ' Only the first selected row is opened.
        Dim item As ListViewItem = CLV.SelectedItems(0)
        If Not item.Tag Is Nothing Then
            Main.ShowPatient(item.Tag)
        Else
            log.Error("no patientobject in listviewitem's tag")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub DateTimePickerFindJournalsFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerFindJournalsFrom.ValueChanged

    End Sub

#Region "inner classes"
    Private Class CLVF
        Inherits ListViewFormat
        Public Sub New()
            MyBase.New()
        End Sub
        Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
            ' DirectCast throws if the tag holds anything other than a PatientObject.
            Dim patient As PatientObject = DirectCast(CLVI.Tag, PatientObject)
            Dim strlst As New ArrayList
            For Each header As ColumnHeader In ColumnHeaders
                ' Header text is compared in lower case, so "CPR" also matches. A header with any
                ' other text adds no value, so the list can hold fewer values than there are
                ' columns.
                Select Case header.Text.ToLower()
                    Case "cpr"
                        strlst.Add(patient.Cpr)
                    Case "fornavn"
                        strlst.Add(patient.Firstname)
                    Case "efternavn"
                        strlst.Add(patient.Lastname)
                End Select
            Next
            CLVI.Populate(strlst)
        End Sub
    End Class
#End Region
End Class
