' Lets a user pick a clinic from a list, edit its VAT number, contractor number and two contract
' assignments, and write them back through the clinic data manager. OnLoad fills the controls and
' selects the first clinic. The list's selection handler copies the chosen clinic into the edit
' fields and remembers it in lastClinic. The enabled state of the save button serves as the
' unsaved-changes flag: any edit sets it, SaveChanges clears it, and switching clinics while it is
' set offers to save the previous clinic.
Imports PrireRel.General

Public Class ControlAdminClinicContract
    Inherits System.Windows.Forms.UserControl
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Private ClinicList As System.Collections.ArrayList
    Private ContractList1 As System.Collections.ArrayList
    Private ContractList2 As System.Collections.ArrayList
    Private lastClinic As Clinic.DL.ClinicObject
    ''' <summary>
    ''' True from construction until OnLoad has filled the controls, so selection changes made while
    ''' loading don't raise the save prompt.
    ''' </summary>
    Dim initmode

    Public Sub New()
        MyBase.New()
        initmode = True
        InitializeComponent()
    End Sub
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        ' Data is only loaded when Main.IsRunning is true.
        If Main.IsRunning Then
            Dim ClinicList As New ArrayList
            Dim ClinicManager As Clinic.DL.ClinicDataManager = Data.DataManagerFactory.ClinicDataManager
            Dim ClinicNewList As PrireRel.Data.DataList
            Dim Criteria As PrireRel.Data.DataObject = New ClinicNewCriteria
            ClinicNewList = ClinicManager.GetDataList(New PrireRel.Data.GenericCriteriaFilter(Criteria))
            PrireRel.Framework.Populator.Populate(ListBoxClinics, ClinicNewList, "Name", "ClinicId")
            PrireRel.Framework.Populator.Populate(ComboBoxMinorContract, Data.DataManagerFactory.ContractDatamanager.GetDataList(), "Description", "ContractId")
            ListBoxClinics.Select()
            ' Going through -1 before 0 makes SelectedIndexChanged fire for the first clinic even
            ' if index 0 was already selected, so its details get shown.
            ListBoxClinics.SelectedIndex = -1
            ListBoxClinics.SelectedIndex = 0

            ClinicNewList = Data.DataManagerFactory.ClinicDataManager.GetDataList()
            PrireRel.Framework.Populator.Populate(ComboBoxYouthContract, ClinicNewList, "Description", "ContractId")

            initmode = False
        End If

    End Sub

    Private Sub SaveChanges(c As ClinicObject)
        If c IsNot Nothing Then
            c.VatId = TextBoxCVRNr.Text
            c.ContractorId = TextBoxYderNr.Text
            ' If a combo value can't be assigned, the exception is swallowed; that contract field
            ' keeps its old value while the rest is still saved.
            Try
                c.MinorContractId = ComboBoxMinorContract.SelectedValue
            Catch ex As Exception
            End Try
            Try
                c.TeenContractId = ComboBoxYouthContract.SelectedValue.ToString
            Catch ex As Exception
            End Try
            Data.DataManagerFactory.ClinicDataManager.Update(c)
            ' Marks the clinic as saved, so the next selection change won't prompt.
            ButtonSave.Enabled = False
        End If
    End Sub


    Private Sub ListBoxClinics_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxClinics.SelectedIndexChanged

        ' Answering No discards the pending edits, because the fields are overwritten below.
        If (Not initmode And ButtonSave.Enabled And lastClinic IsNot Nothing) Then
            If MsgBox("Vil du gemme ændringerne før du går videre?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveChanges(lastClinic)
            End If
        End If

        Dim c As ClinicObject = ListBoxClinics.SelectedItem
        lastClinic = c
        If c IsNot Nothing Then
            TextBoxCVRNr.Text = c.VatId
            TextBoxYderNr.Text = c.ContractorId
            Try
                ComboBoxMinorContract.SelectedValue = c.MinorContractId.Value
                ComboBoxMinorContract.SelectedValue = c.MinorContractId.Value
            Catch ex As Exception
                ' A clinic with no minor contract, or one that can't be selected, leaves the combo
                ' unselected.
                ComboBoxMinorContract.SelectedIndex = -1
            End Try

            Try
                ComboBoxYouthContract.SelectedValue = c.TeenContractId.Value
                ComboBoxYouthContract.SelectedValue = c.TeenContractId.Value
            Catch ex As Exception
                Me.log.Debug("#")
                ComboBoxYouthContract.SelectedIndex = -1
            End Try

            Me.LabelClinicName.Text = c.Name
            Me.LabelClinicAddress.Text = c.StreetAddress
            Me.LabelClinicZipCity.Text = c.Zip & " " & c.City
            Me.LabelClinicPhone.Text = c.PhoneNumber

            ' Filling the fields above fires the change handlers, which enable save; disabling it
            ' last keeps a freshly shown clinic from looking edited.
            ButtonSave.Enabled = False
        End If
    End Sub

    Private Sub ComboBoxYouthContract_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxYouthContract.SelectedIndexChanged
        ButtonSave.Enabled = True
    End Sub

    Private Sub TextBoxYderNr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxYderNr.TextChanged
        ButtonSave.Enabled = True
    End Sub

    Private Sub ComboBoxMinorContract_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxMinorContract.SelectedIndexChanged
        ButtonSave.Enabled = True
    End Sub

    Private Sub TextBoxCVRNr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCVRNr.TextChanged
        ButtonSave.Enabled = True
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' With nothing selected, SaveChanges receives Nothing and writes nothing.
        SaveChanges(ListBoxClinics.SelectedItem)

    End Sub
End Class
