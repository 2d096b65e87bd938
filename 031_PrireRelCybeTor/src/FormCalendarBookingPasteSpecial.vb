' Dialog for choosing how a booking is pasted into the calendar: a simple mode, or an advanced
' mode with a set of dentists, a time range and a booking status. The constructor stores the
' calendar view and runs Init, which sets the time pickers from the selected column's date and the
' configured workday hours. Init forces advanced mode when the column lacks a dentist or a chair.
' The dentist list is filled only on the first activation. Closing with OK runs validation and
' cancels the close if it fails.
Imports System.ComponentModel

Imports PrireRel.General
Imports PrireRel.CybeTor.Data


Public Class FormCalendarBookingPasteSpecial
    Inherits PrireRel.CybeTor.Controls.FormSuper

#Region "Members"

    ''' <summary>
    ''' Calendar view whose selected column supplies the date, dentist, chair and clinic selector.
    ''' </summary>
    Private _CBCV As ControlBookingCalendarView

    ''' <summary>
    ''' Sentinel written into the first status entry, so that choice can be recognised by comparing
    ''' against this constant.
    ''' </summary>
    Public Const KEEP_OLD_STATUS As String = "< behold gammel status >"

#End Region

#Region "Dentist Init"

    ''' <summary>
    ''' Set before the dentist lookup, so an empty result is not fetched again and OK stays
    ''' disabled.
    ''' </summary>
    Private dentistinitdone As Boolean = False

    Public Sub New(ByVal CBCV As ControlBookingCalendarView)
        MyBase.New()
        InitializeComponent()
        _CBCV = CBCV
        Init()
    End Sub


#End Region


#Region "Control functions"
    'Form functions

    Private Sub Init()
        ' When Main.IsRunning is false, no setup runs and the controls keep their designer
        ' defaults.
        If Main.IsRunning Then

            CheckedListBoxDentists.ThreeDCheckBoxes = False

            InitStatusComboBox()

            ' Only the column's date is kept; the hour comes from configuration, so a start hour
            ' of 8 gives that day at 08:00.
            DateTimePickerFrom.Value = New DateTime(_CBCV.SelectedColumn._Date.Year, _CBCV.SelectedColumn._Date.Month, _CBCV.SelectedColumn._Date.Day, Statics.LORVAFENConfiguration.WorkDayStartHour, 0, 0)
            DateTimePickerTo.Value = New DateTime(_CBCV.SelectedColumn._Date.Year, _CBCV.SelectedColumn._Date.Month, _CBCV.SelectedColumn._Date.Day, Statics.LORVAFENConfiguration.WorkDayEndHour, 0, 0)

            RadioButtonSimple.Checked = True

            If _CBCV.SelectedColumn.DentistId Is Nothing Then
                RadioButtonSimple.Enabled = False
                RadioButtonAdvanced.Checked = True
                ' Called directly so the group controls are enabled whether or not the radio
                ' change raised the event.
                RadioButtonSimple_CheckedChanged(Nothing, Nothing)
            End If

            ' Runs even if the dentist check already switched modes; repeating it changes nothing.
            If _CBCV.SelectedColumn.ChairId Is Nothing Then
                RadioButtonSimple.Enabled = False
                RadioButtonAdvanced.Checked = True
                RadioButtonSimple_CheckedChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub InitStatusComboBox()
        DataManagerFactory.KeywordDataManager.Populate("bookingStatus", ComboBoxStatus, "")
        ' Overwrites the first item from Populate, which must hold at least one item or Items(0)
        ' throws.
        CType(ComboBoxStatus.Items(0), KeywordItem).Value = KEEP_OLD_STATUS
        CType(ComboBoxStatus.Items(0), KeywordItem).Text = KEEP_OLD_STATUS
        ComboBoxStatus.Text = KEEP_OLD_STATUS
    End Sub

    Private Sub InitDentistList()
        If Not dentistinitdone Then
            dentistinitdone = True
            Dim lst As ArrayList = Nothing
            ' With a clinic selected, only that clinic's dentists are listed; otherwise all
            ' dentists are.
            If Not _CBCV.ParentControl.ControlClinicSelector1.Clinic Is Nothing Then
                lst = DataManagerFactory.DentistDataManager.GetDataList(New PrireRel.General.Dentist.DentistClinicFilter(_CBCV.ParentControl.ControlClinicSelector1.Clinic.ClinicId)).ToArrayList()
            Else
                lst = DataManagerFactory.DentistDataManager.GetDataList.ToArrayList()
            End If
            ' With no dentists, OK is disabled and the list stays empty.
            If lst.Count = 0 Then
                ButtonOk.Enabled = False
                Return
            End If
            PrireRel.Framework.Populator.Populate(CheckedListBoxDentists, lst, "Name", "DentistId")
            If Not _CBCV.SelectedColumn.DentistId Is Nothing Then

                ' Pre-checks the column's own dentist and stops at the first match.
                For Each MyDentistObject As PrireRel.CybeTor.Dentist.DL.DentistObject In CheckedListBoxDentists.Items
                    If MyDentistObject.DentistId = _CBCV.SelectedColumn.DentistId.Value Then
                        CheckedListBoxDentists.SetItemChecked(CheckedListBoxDentists.Items.IndexOf(MyDentistObject), True)
                        CheckedListBoxDentists.SetItemCheckState(CheckedListBoxDentists.Items.IndexOf(MyDentistObject), CheckState.Checked)
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Activated fires each time the form gains focus; the flag limits the work to the first time.
    ''' </summary>
    Private Sub FormCalendarBookingPasteSpecial_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Not dentistinitdone Then
            InitDentistList()
        End If
    End Sub

    Private Sub FormCalendarBookingPasteSpecial_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Only an OK close is validated; a cancel closes without checks.
        If DialogResult = DialogResult.OK Then
            If Not ValidateOptions() Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Function ValidateOptions() As Boolean
        ' Only advanced mode needs at least one checked dentist.
        If Not RadioButtonSimple.Checked Then
            If CheckedListBoxDentists.CheckedItems.Count = 0 Then
                MsgBox("Der skal vælges en eller flere behandlere...", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Problem")
                Return False
            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' The dentist list and both time pickers are usable only in advanced mode.
    ''' </summary>
    Private Sub RadioButtonSimple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSimple.CheckedChanged
        If RadioButtonSimple.Checked Then
            'Disable Groupcontrols
            CheckedListBoxDentists.Enabled = False
            DateTimePickerFrom.Enabled = False
            DateTimePickerTo.Enabled = False
        Else
            'Enable Groupcontrols
            CheckedListBoxDentists.Enabled = True
            DateTimePickerFrom.Enabled = True
            DateTimePickerTo.Enabled = True
        End If
    End Sub

#End Region

End Class
