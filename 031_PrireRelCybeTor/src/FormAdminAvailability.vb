''' <summary>
''' Edits one availability entry for a dentist and chair in a dialog. The public Element field holds
''' the entry: it is given to the constructor or, if none is given, created with defaults at load.
''' Load fills the dentist and chair lists and then copies the entry's fields into the controls. The
''' OK handler copies the controls back into Element, where the caller reads them.
''' </summary>
Public Class FormAdminAvailability
    Public Element As PrireRel.Calendar.AvailabilityObject
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal E As PrireRel.Calendar.AvailabilityObject)
        MyBase.New()
        InitializeComponent()
        Element = E
    End Sub

    Private Sub FormAdminAvailability_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists are filled before the selections below are made by id, so that a selected
        ' value can match a loaded item.
        PrireRel.Framework.Populator.Populate(Me.ComboBoxDentist, Data.DataManagerFactory.DentistDataManager.GetDataList.ToArrayList, "Name", "DentistId", True, "Name")
        PrireRel.Framework.Populator.Populate(Me.ComboBoxChair, (Data.DataManagerFactory.ChairDataManager.GetDataList.ToArrayList), "Name", "ChairId", True, "Name")
        ' With no entry given, a new one starts at dentist and chair 1, the first day index,
        ' allocation type 1 and the current time for all four times.
        If Element Is Nothing Then
            Element = New PrireRel.Calendar.AvailabilityObject()
            Element.ChairId = 1
            Element.DentistId = 1
            Element.DayOfWeek = 0
            Dim T As Date = New Date
            T = Now()
            Element.StartTime = T : Element.EndTime = T
            Element.ValidFrom = T : Element.ValidTo = T
            Element.AllocationType = 1
            Text = "Ny tilgængelighed"
        Else
            Text = "Tilgængelighed nr. " & Element.IndexId
        End If
        ' AllocationType is stored from 1 and the list index from 0, so type 3 selects index 2.
        Me.ComboBoxAllocationType.SelectedIndex = Element.AllocationType - 1
        Me.ComboBoxDayOfWeek.SelectedIndex = Element.DayOfWeek
        Me.ComboBoxPeriod.SelectedIndex = Element.Period
        Me.ComboBoxDentist.SelectedValue = Element.DentistId
        Me.ComboBoxChair.SelectedValue = Element.ChairId
        Me.DateTimePickerStartTime.Value = Element.StartTime
        Me.DateTimePickerEndTime.Value = Element.EndTime
        Me.DateTimePickerValidFrom.Value = Element.ValidFrom
        Me.DateTimePickerValidTo.Value = Element.ValidTo
    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Reads back the ids chosen from the lists that were loaded with their id values.
        Element.DentistId = ComboBoxDentist.SelectedValue
        Element.ChairId = ComboBoxChair.SelectedValue
        Element.DayOfWeek = ComboBoxDayOfWeek.SelectedIndex
        Element.Period = ComboBoxPeriod.SelectedIndex
        Element.AllocationType = ComboBoxAllocationType.SelectedIndex + 1 ' 1 to 4  index  0 to 3 - kun til txt.
        Element.StartTime = DateTimePickerStartTime.Value
        Element.EndTime = DateTimePickerEndTime.Value
        Element.ValidFrom = DateTimePickerValidFrom.Value
        Element.ValidTo = DateTimePickerValidTo.Value
        Element.AllocationType = ComboBoxAllocationType.SelectedIndex + 1
    End Sub

End Class
