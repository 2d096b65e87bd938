' Lets an administrator edit the price periods of healthcare codes and choose which contracts
' include each code. The embedded healthcare-codes control supplies the code list (clv). Selecting
' a code sets SelectedHC, fills the price list from that code's intervals and ticks each contract
' whose HealthcareIds holds the code. Creating, saving or deleting a price changes SelectedHC's
' interval list in memory and then asks the embedded control to save. Creating, renaming, deleting
' or ticking a contract goes straight to the contract data manager and then reloads contractlist.
' OnLoad must run first, because it fills contracts, contractlist and hccs.
Imports System.Reflection
Imports PrireRel.Data
Imports log4net
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports PrireRel.CybeTor.Modules.Contract.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Types
Imports PrireRel.Framework
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Data

Public Class ControlAdminHealthcare_New
    Inherits System.Windows.Forms.UserControl
    Implements Admin.UI.IAdminInterface
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Raw list from the contract data manager; contractlist holds a copy of its items and is the
    ''' one bound to CListBoxContracts.
    ''' </summary>
    Private contracts As DataList
    ''' <summary>
    ''' Healthcare codes from the healthcare data manager, looked up by id when a contract's details
    ''' are shown.
    ''' </summary>
    Private hccs As DataList
    ''' <summary>
    ''' Taken from the embedded codes control in OnLoad; WithEvents lets its selection changes reach
    ''' clv_SelectedIndexChanged.
    ''' </summary>
    Public WithEvents clv As PrireRel.Controls.ListView
    Dim contractlist As New List(Of ContractObject)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stays Nothing until a code is picked in clv; setupChecks and the ItemCheck handler need it
    ''' to be set.
    ''' </summary>
    Private SelectedHC As HealthcareObject

    ''' <summary>
    ''' When ContractDatamanager is Nothing, nothing is loaded and contracts stays Nothing, so
    ''' setupContractList is not called.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        clv = ControlAdminHealthCareCodes2.CLV
        CListBoxContracts.Items.Clear()
        If Not DataManagerFactory.ContractDatamanager Is Nothing Then
            contracts = DataManagerFactory.ContractDatamanager.GetDataList
            For Each ct As ContractObject In contracts
                contractlist.Add(ct)
            Next
            hccs = DataManagerFactory.HealthcareDataManager.GetDataList
            setupContractList()
        End If
    End Sub

    Private Sub ReloadContracts()
        ' If the last row is selected, the selection is cleared before the list is rebuilt.
        If contractlist.Count - 1 = CListBoxContracts.SelectedIndex Then
            CListBoxContracts.SelectedIndex = -1
        End If
        contracts = DataManagerFactory.ContractDatamanager.GetDataList
        contractlist.Clear()
        For Each ct As ContractObject In contracts
            contractlist.Add(ct)
        Next
    End Sub

    Private Sub setupContractList()
        If Not contracts Is Nothing Then
            ' Rows show Description and carry ContractId as their value; ticks are only refreshed
            ' when a code is already selected.
            PrireRel.Framework.Populator.Populate(CListBoxContracts, contractlist, "Description", "ContractId")
            If Not SelectedHC Is Nothing Then
                setupChecks()
            End If
        End If
    End Sub

    Private Sub setupPriceLB()
        ' Sorting by StartDate descending puts the newest period first; each row shows AdminRow
        ' and uses AdminKey as its value.
        PrireRel.Framework.Populator.Populate(ListBoxPrices, SelectedHC.HealthcarePriceIntervals.OrderByDescending(Function(x) x.StartDate).ToList, "AdminRow", "AdminKey", False, String.Empty)
    End Sub

    ''' <summary>
    ''' While True, the ItemCheck handler ignores check changes, so ticks set here are not written
    ''' back to the data manager.
    ''' </summary>
    Private SettingUpChecks As Boolean = False
    Private Sub setupChecks()
        SettingUpChecks = True
        For i As Integer = 0 To CListBoxContracts.Items.Count - 1
            Dim contract As ContractObject = CListBoxContracts.Items(i)
            Dim intlist As List(Of Integer) = contract.HealthcareIds
            log.Debug("Setting checkmarks for ")
            printarraylist(intlist)
            ' A row is ticked when the code's id is in the contract's id list and unticked
            ' otherwise, which also clears ticks left from the previously selected code.
            If intlist.IndexOf(SelectedHC.HealthcareId.ToString) <> -1 Then
                CListBoxContracts.SetItemChecked(i, True)
            Else
                CListBoxContracts.SetItemChecked(i, False)
            End If
        Next
        SettingUpChecks = False
    End Sub

    Private Sub clv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clv.SelectedIndexChanged
        ' Every price editing control is reset first, so clearing the code selection leaves the
        ' panel empty and disabled.
        ButtonCreate.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSave.Enabled = False
        DateTimePickerStart.Enabled = False
        DateTimePickerEnd.Enabled = False
        TextBoxPris.Enabled = False
        TextBoxPris.Text = ""
        ListBoxPrices.DataSource = Nothing
        ListBoxPrices.Items.Clear()
        GroupBox2.Text = "Priser"
        If Me.clv.SelectedItems.Count = 0 Then Exit Sub
        ' Each clv item's Tag holds its HealthcareObject.
        Dim HC As HealthcareObject = Me.clv.SelectedItems.Item(0).Tag
        ' A code without intervals gets an empty list, so setupPriceLB and ButtonCreate can sort
        ' and add to it.
        If HC.HealthcarePriceIntervals Is Nothing Then
            HC.HealthcarePriceIntervals = New List(Of HealthcarePriceIntervalObject)
        End If
        SelectedHC = HC
        GroupBox2.Text = "Priser for kode " & SelectedHC.HealthcareId
        setupPriceLB()
        ButtonCreate.Enabled = True
        LabelExplanation.Text = "Behandlingsaftaler ( x = med i " & SelectedHC.HealthcareId & ")"
        setupChecks()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxPrices.SelectedIndexChanged
        'Samle data
        If Not ListBoxPrices.SelectedItem Is Nothing Then
            ' Picking a period copies its dates and price into the editors and enables save and
            ' delete; when nothing is selected they are cleared and disabled.
            Dim price As HealthcarePriceIntervalObject = ListBoxPrices.SelectedItem
            'Redigering
            DateTimePickerStart.Enabled = True
            DateTimePickerEnd.Enabled = True
            TextBoxPris.Enabled = True
            DateTimePickerStart.Value = price.StartDate
            DateTimePickerEnd.Value = price.EndDate
            TextBoxPris.Text = price.Price
            ButtonDelete.Enabled = True
            ButtonSave.Enabled = True
        Else
            DateTimePickerStart.Enabled = False
            DateTimePickerEnd.Enabled = False
            TextBoxPris.Text = ""
            TextBoxPris.Enabled = False
            ButtonDelete.Enabled = False
            ButtonSave.Enabled = False
        End If

    End Sub

    Private Sub ButtonCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreate.Click
        ' The new period starts the day after the latest EndDate, or tomorrow if none ends after
        ' today. Example: if the latest period ends 10 days from today, start is day 11 and end is
        ' six months after day 10.
        Dim dt As DateTime = Today

        For i As Integer = 0 To ListBoxPrices.Items.Count - 1
            Dim pio As HealthcarePriceIntervalObject = ListBoxPrices.Items(i)
            If pio.EndDate.CompareTo(dt) > 0 Then
                dt = pio.EndDate
            End If
        Next

        Dim newpio As New HealthcarePriceIntervalObject
        newpio.HealthcareId = SelectedHC.HealthcareId
        newpio.StartDate = dt.AddDays(1)
        newpio.EndDate = dt.AddMonths(6)
        newpio.Price = 0
        SelectedHC.HealthcarePriceIntervals.Add(newpio)
        ' Saving through the embedded control persists the code together with its interval list;
        ' the list is then rebuilt so the new period shows up.
        ControlAdminHealthCareCodes2.Save()
        setupPriceLB()
    End Sub

    Public Event ChangesHasBeenMade()

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' Edits the selected period object in place; it belongs to
        ' SelectedHC.HealthcarePriceIntervals, so saving the code persists the change.
        Dim pio As HealthcarePriceIntervalObject = ListBoxPrices.SelectedItem
        pio.StartDate = DateTimePickerStart.Value
        pio.EndDate = DateTimePickerEnd.Value
        If DateTimePickerStart.Value > DateTimePickerEnd.Value Then
            MessageBox.Show("Periode-start ligger efter Periode-slut. Ændringerne kunne ikke gemmes.")
            Exit Sub
        End If
        Dim parsedPrice As Decimal
        ' TryParse uses the current culture, so the decimal separator follows the user's regional
        ' settings.
        If Not Decimal.TryParse(TextBoxPris.Text, parsedPrice) Then
            MessageBox.Show("Prisen er ikke et gyldigt tal. Ændringerne kunne ikke gemmes.")
            Exit Sub
        End If
        pio.Price = parsedPrice
        ControlAdminHealthCareCodes2.Save()
        setupPriceLB()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Dim pio As HealthcarePriceIntervalObject = ListBoxPrices.SelectedItem
        ' The period is removed from the code's in-memory list, and only the Save call that
        ' follows persists the removal.
        SelectedHC.HealthcarePriceIntervals.Remove(pio)
        ControlAdminHealthCareCodes2.Save()
        setupPriceLB()
    End Sub

    Private Sub ButtonNewContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNewContract.Click
        Dim newName As Object = InputBox("Navn", "Navngiv behandlingsaftale")
        ' InputBox returns an empty string when Cancel is pressed, so cancelling is handled the
        ' same way as an empty name.
        If newName = "" Then
            MsgBox("Navn må ikke være tomt")
            Exit Sub
        End If
        Dim co As New ContractObject
        co.Description = newName
        co = DataManagerFactory.ContractDatamanager.Create(co)
        ReloadContracts()
        setupContractList()
    End Sub

    Private Sub ButtonContractEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonContractEdit.Click
        Dim contract As ContractObject = CListBoxContracts.SelectedItem
        If Not contract Is Nothing Then
            Dim newName As Object = InputBox("Navn", "Skift navn på behandlingsaftale", contract.Description)
            If newName = "" Then
                MsgBox("Navn må ikke være tomt")
                Exit Sub
            End If
            contract.Description = newName
            contract = DataManagerFactory.ContractDatamanager.Update(contract)
            ReloadContracts()
            setupContractList()
        End If
    End Sub

    Private Sub ButtonDeleteContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteContract.Click
        Dim contract As ContractObject = CListBoxContracts.SelectedItem
        If Not contract Is Nothing Then
            ' Only Yes deletes; No and Cancel still reload the list.
            If MsgBox("Slet behandlingsaftale : " & contract.Description, MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                DataManagerFactory.ContractDatamanager.Remove(contract)
            End If
            ReloadContracts()
            setupContractList()
        End If
    End Sub

    ''' <summary>
    ''' Writes the ids to the debug log, one log entry per element, between bracket entries.
    ''' </summary>
    Private Sub printarraylist(ByVal Al As List(Of Integer))
        log.Debug("[")
        For I As Integer = 0 To Al.Count - 1
            log.Debug(Al.Item(I) & " ,")
        Next
        log.Debug("]")
    End Sub

    Private Sub CListBoxContracts_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CListBoxContracts.ItemCheck
        ' Skips check changes made by setupChecks itself.
        If SettingUpChecks Then Exit Sub
        If Not SelectedHC Is Nothing Then
            Dim contract As ContractObject = CListBoxContracts.Items(e.Index)

            If Not contract Is Nothing Then
                Dim HCIDs As List(Of Integer) = contract.HealthcareIds
                ' ItemCheck fires before the tick changes, so NewValue gives the state being
                ' applied. Ticking adds the code's id once, unticking removes it, and the contract
                ' is then updated at once.
                If e.NewValue = CheckState.Checked Then
                    If contract.HealthcareIds.IndexOf(SelectedHC.HealthcareId.ToString) = -1 Then
                        contract.HealthcareIds.Add(SelectedHC.HealthcareId.ToString)
                    End If
                Else
                    contract.HealthcareIds.Remove(SelectedHC.HealthcareId.ToString)
                End If
                contract = DataManagerFactory.ContractDatamanager.Update(contract)
                If Not SelectedHC Is Nothing Then
                    ' Rebuilds every tick from the updated contract data.
                    setupChecks()
                End If
            End If
        End If

    End Sub

    Private Sub CListBoxContracts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CListBoxContracts.SelectedIndexChanged

        ' Lists the codes of the selected contract in the details box, whether or not the current
        ' code is in it.
        Dim contract As ContractObject = CListBoxContracts.SelectedItem
        ListBoxContractDetails.Items.Clear()

        If Not contract Is Nothing Then
            If Not hccs Is Nothing Then
                LabelContractName.Text = contract.Description
                For i As Integer = 0 To contract.HealthcareIds.Count - 1
                    Dim hcid As Object = contract.HealthcareIds(i)
                    ' An id lookup that yields no usable code makes the line below fail, and that
                    ' failure is caught so the entry is simply left out.
                    Dim hc As HealthcareObject = hccs(hcid)
                    Try
                        ListBoxContractDetails.Items.Add(hc.HealthcareId & " - " & hc.Description)
                    Catch ex As Exception
                    End Try
                Next
            End If
        End If

    End Sub

    Public Function CloseQuery() As System.Windows.Forms.DialogResult Implements Admin.UI.IAdminInterface.CloseQuery
        ' Whether the admin screen may close is decided by the embedded codes control.
        Return ControlAdminHealthCareCodes2.CloseQuery
    End Function

    Private Sub DateTimePickerEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerEnd.ValueChanged
        ' Keeps the end strictly after the start by moving the start one day before the end. The
        ' value this sets does not trigger a correction back in the other handler, because the
        ' start is then already earlier than the end.
        If DateTimePickerStart.Value >= DateTimePickerEnd.Value Then
            DateTimePickerStart.Value = DateTimePickerEnd.Value.AddDays(-1)
        End If
    End Sub

    Private Sub DateTimePickerStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerStart.ValueChanged
        ' Mirrors the end-date rule: if the start reaches or passes the end, the end moves to one
        ' day after the start.
        If DateTimePickerStart.Value >= DateTimePickerEnd.Value Then
            DateTimePickerEnd.Value = DateTimePickerStart.Value.AddDays(1)
        End If
    End Sub
End Class
