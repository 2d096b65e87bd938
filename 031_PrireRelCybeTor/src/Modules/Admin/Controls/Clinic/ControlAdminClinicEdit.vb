' Edits one clinic record in an admin form. The constructor calls init to fill the lookup combo
' boxes. SetDataObject then copies a clinic, or defaults for a new one, into the controls.
' GetDataObject checks the input and writes the control values back into that same clinic
' instance. Change handlers set HasChanges and refresh the error marks on the ID and zip boxes,
' and GetDataObject reads those marks to refuse saving. Contract id 0 in a combo stands for a
' clinic with no contract, in both directions.
Imports PrireRel.Admin.Enums
Imports PrireRel.CybeTor.Data
Imports System.Collections
Imports PrireRel.Auth
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Modules.Contract.Data
Imports PrireRel.Framework

Namespace Modules.Admin.Controls.Clinic
Public Class ControlAdminClinicEdit
    Inherits CybeTor.Admin.UI.EditableDataObjectControl

    ''' <summary>
    ''' The instance being edited. GetDataObject writes into it and returns it, so the caller gets
    ''' back the object it passed to SetDataObject.
    ''' </summary>
    Private Clinic As ClinicObject
    ''' <summary>
    ''' A contract with id 0, passed to the populator for the three contract combos. Id 0 is the
    ''' value this control maps to and from an empty contract id.
    ''' </summary>
    Private CO As ContractObject

    ''' <summary>
    ''' Fills every lookup combo, so it must run before SetDataObject assigns SelectedValue on them.
    ''' </summary>
    Private Sub init()
        CO = New ContractObject
        CO.ContractId = 0
        CO.Description = "(ikke angivet)"

        If Not DesignMode Then
            Dim JEDM As PrireRel.Journal.JournalEntryManager = DataManagerFactory.JournalEntryDataManager

            Dim SymbolList As New ArrayList
            Dim CountyDL As PrireRel.Data.DataList
            CountyDL = DataManagerFactory.CountyDataManager.GetDataList
            Populator.Populate(ComboBoxMunicipal, CountyDL, "Name", "CountyId", True, "Name")

            Dim CL As PrireRel.Data.DataList = DataManagerFactory.ContractDatamanager.GetDataList
            Dim JournalSymbolList() As PrireRel.Journal.JournalSymbolObject = JEDM.GetSymbolList("TMTAA01")

            ' The full symbol list is replaced by its subsection, so only those entries reach the
            ' journal combo, keyed by ClassId.
            JournalSymbolList = JEDM.GetSymbolSubSection(JournalSymbolList, "TMTJOUR", False)
            Populator.Populate(ComboBoxDepartmentJournal, JournalSymbolList, "Term", "ClassId", False, Nothing, Nothing)
            ' All three contract combos draw on the same contract list CL.
            Populator.Populate(ComboBoxMinorContractId, CL, "Description", "ContractId", False, Nothing, CO, Nothing)
            Populator.Populate(ComboBoxTeenContractId, CL, "Description", "ContractId", False, Nothing, CO, Nothing)
            Populator.Populate(ComboBoxDisabilityWelfareContractId, CL, "Description", "ContractId", False, Nothing, CO, Nothing)

            DataManagerFactory.KeywordDataManager.Populate("clinicType", ComboBoxType, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' A Nothing argument starts a new clinic with defaults; otherwise the given clinic is shown
    ''' and kept for GetDataObject.
    ''' </summary>
    Public Overrides Sub SetDataObject(ByRef DataObject As PrireRel.Data.DataObject)

        If DataObject Is Nothing Then
            'Used for new objects
            Clinic = New ClinicObject
            'Set defaults
            TextBoxName.Text = "Ny klinik"
            TextBoxShortName.Text = ""
            TextBoxId.Text = "0"
            ComboBoxType.SelectedValue = "1"
            TextBoxPhoneNumber.Text = ""
            TextBoxFaxNumber.Text = ""
            TextBoxEmail.Text = ""
            ' In GetDataObject only a value of 0 becomes an empty contract id. Any other value the
            ' combo holds at save time goes through CInt and is stored.
            ComboBoxMinorContractId.SelectedValue = -1
            ComboBoxTeenContractId.SelectedValue = -1
            ComboBoxDisabilityWelfareContractId.SelectedValue = -1
            TextBoxVatId.Text = ""
            TextBoxEan.Text = ""
            TextBoxStreetAddress.Text = ""
            TextBoxZip.Text = ""
            TextBoxCity.Text = ""
            TextBoxContractorId.Text = ""
            TextBoxComments.Text = ""
            ' Only a new clinic can have its ID typed in; an existing clinic keeps its key
            ' read-only.
            TextBoxId.ReadOnly = False
            ' A new clinic counts as unsaved even before the user edits anything.
            HasChanges = True
            CheckBoxNemSMS.Checked = False
        Else
            'Used for editing existing objects

            Me.Clinic = DataObject
            TextBoxId.Text = Clinic.ClinicId.ToString
            TextBoxId.ReadOnly = True
            TextBoxName.Text = Clinic.Name
            TextBoxShortName.Text = Clinic.ShortName
            ComboBoxType.SelectedValue = CStr(Clinic.Type)
            TextBoxPhoneNumber.Text = Clinic.PhoneNumber
            TextBoxFaxNumber.Text = Clinic.FaxNumber
            TextBoxEmail.Text = Clinic.Email
            CheckBoxNemSMS.Checked = Clinic.HasDigitalPost
            ' An empty nullable contract id is shown as 0, which GetDataObject turns back into
            ' Nothing.
            If Clinic.MinorContractId.HasValue Then
                ComboBoxMinorContractId.SelectedValue = Clinic.MinorContractId.Value
            Else
                ComboBoxMinorContractId.SelectedValue = 0
            End If
            If Clinic.TeenContractId.HasValue Then
                ComboBoxTeenContractId.SelectedValue = Clinic.TeenContractId.Value
            Else
                ComboBoxTeenContractId.SelectedValue = 0
            End If
            If Clinic.DisabilitiWelfareContractId.HasValue Then
                ComboBoxDisabilityWelfareContractId.SelectedValue = Clinic.DisabilitiWelfareContractId.Value
            Else
                ComboBoxDisabilityWelfareContractId.SelectedValue = 0
            End If
            TextBoxVatId.Text = Clinic.VatId
            ' The EAN box shows and edits DisabilitiWelfareEan.
            TextBoxEan.Text = Clinic.DisabilitiWelfareEan
            TextBoxStreetAddress.Text = Clinic.StreetAddress
            TextBoxZip.Text = Clinic.Zip.ToString
            TextBoxCity.Text = Clinic.City
            TextBoxContractorId.Text = Clinic.ContractorId
            TextBoxComments.Text = Clinic.Comments
            ComboBoxMunicipal.SelectedValue = Clinic.CountyCode
            CheckBoxIsDental.Checked = Clinic.IsDental
            CheckBoxIsOrtho.Checked = Clinic.IsOrtho
            CheckBoxIsPrimary.Checked = Clinic.IsPrimary
            ComboBoxDepartmentJournal.SelectedValue = Clinic.DepartmentJournal
            ' The text assignments above fire Validation, which sets HasChanges to True. Resetting
            ' it last makes a freshly loaded clinic start unchanged.
            HasChanges = False
        End If

        TextBoxName.Focus()

    End Sub

    ''' <summary>
    ''' Returns Nothing and leaves Clinic untouched when any check fails. Otherwise it returns
    ''' Clinic filled from the controls.
    ''' </summary>
    Public Overrides Function GetDataObject() As PrireRel.Data.DataObject

        ' The ID and zip boxes, which the provider marks, sit in Panel1. Over a copy: under Mono
        ' GetError adds the provider's icon control to the box's parent.
        For Each ctrl As Control In New ArrayList(Panel1.Controls)
            ' Any non-empty error text blocks saving. Len of an empty or Nothing message is 0.
            If Len(ErrorProvider1.GetError(ctrl)) <> 0 Then
                Return Nothing
            End If
        Next

        ' Beyond the 1000–9999 range mark, the zip text must also be found by the zip data
        ' manager.
        If CType(PrireRel.CybeTor.Data.DataManagerFactory.ZipDataManager.GetObjectByID(TextBoxZip.Text), PrireRel.General.ZipObject) Is Nothing Then
            MessageBox.Show("Zip koden er ugyldig")
            Return Nothing
        ElseIf ComboBoxDepartmentJournal.SelectedValue Is Nothing Then
            MessageBox.Show("Afdelings journal skal vælges.")

            Return Nothing
        End If

        ' If the ID text does not parse, ClinicId stays 0. For example, "abc" gives 0, a case the
        ' ID error mark already blocks above.
        Clinic.ClinicId = 0
        Try


            Clinic.ClinicId = CInt(TextBoxId.Text)
        Catch ex As Exception
        End Try
        Clinic.Name = TextBoxName.Text
        Clinic.ShortName = TextBoxShortName.Text
        Clinic.Type = CInt(ComboBoxType.SelectedValue)
        Clinic.PhoneNumber = TextBoxPhoneNumber.Text
        Clinic.FaxNumber = TextBoxFaxNumber.Text
        Clinic.Email = TextBoxEmail.Text
        ' When nothing is selected, CInt of Nothing is 0, so the property becomes Nothing; a
        ' selected 5 stays 5. IIf returns Object, and both branches are evaluated.
        Clinic.MinorContractId = IIf(CInt(ComboBoxMinorContractId.SelectedValue) <> 0, ComboBoxMinorContractId.SelectedValue, Nothing)
        Clinic.TeenContractId = IIf(CInt(ComboBoxTeenContractId.SelectedValue) <> 0, ComboBoxTeenContractId.SelectedValue, Nothing)
        Clinic.DisabilitiWelfareContractId = IIf(CInt(ComboBoxDisabilityWelfareContractId.SelectedValue) <> 0, ComboBoxDisabilityWelfareContractId.SelectedValue, Nothing)
        Clinic.VatId = TextBoxVatId.Text
        Clinic.DisabilitiWelfareEan = TextBoxEan.Text
        Clinic.StreetAddress = TextBoxStreetAddress.Text
        ' By here the zip box carries no error mark and the zip lookup succeeded.
        Clinic.Zip = CInt(TextBoxZip.Text)
        Clinic.City = TextBoxCity.Text
        Clinic.ContractorId = TextBoxContractorId.Text
        Clinic.Comments = TextBoxComments.Text
        Clinic.CountyCode = ComboBoxMunicipal.SelectedValue
        Clinic.IsPrimary = CheckBoxIsPrimary.Checked
        Clinic.IsOrtho = CheckBoxIsOrtho.Checked
        Clinic.IsDental = CheckBoxIsDental.Checked
        ' SelectedValue was checked for Nothing above, so ToString is reached only with a
        ' selection.
        Clinic.DepartmentJournal = ComboBoxDepartmentJournal.SelectedValue.ToString

        Return Clinic
    End Function
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Me.DesignMode Then
            init()
        End If
    End Sub


    ''' <summary>
    ''' Runs on every listed change. A value that fails to parse is left at 0 and so gets marked. ID
    ''' and zip are parsed in one Try, so if the ID fails, zip is never read. For example, ID "x"
    ''' with zip "8000" still marks the zip box.
    ''' </summary>
    Private Sub Validation(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxId.TextChanged, TextBoxName.TextChanged, TextBoxShortName.TextChanged, TextBoxComments.TextChanged, TextBoxStreetAddress.TextChanged, TextBoxVatId.TextChanged, TextBoxEan.TextChanged, TextBoxEmail.TextChanged, TextBoxPhoneNumber.TextChanged, TextBoxFaxNumber.TextChanged, ComboBoxMunicipal.SelectedIndexChanged, CheckBoxIsPrimary.CheckedChanged, CheckBoxIsDental.CheckedChanged, CheckBoxIsOrtho.CheckedChanged, TextBoxContractorId.TextChanged, TextBoxZip.TextChanged, TextBoxCity.TextChanged
        Dim ID As Integer = 0
        Dim z As Integer = 0
        Try
            ID = CInt(TextBoxId.Text)
            z = CInt(TextBoxZip.Text)
        Catch ex As Exception
        End Try
        If Not DesignMode Then
            HasChanges = True
            If ID = 0 Then
                ErrorProvider1.SetError(TextBoxId, "Værdi skal være sat, og må ikke være 0")
            Else
                ErrorProvider1.SetError(TextBoxId, Nothing)
            End If

            ' For example, "800" gives 800, which is below 1000 and so is marked; "8000" clears
            ' the mark. A non-number or 0 is covered by the lower bound.
            If z = 0 Or z < 1000 Or z > 9999 Then
                ErrorProvider1.SetError(TextBoxZip, "Indsæt et gyldigt postnummer")
            Else
                ErrorProvider1.SetError(TextBoxZip, Nothing)
            End If
        End If
    End Sub

    Private Sub ComboBoxClinic_SelectionChangeCommitted(sender As Object, e As EventArgs)
        If Not DesignMode Then HasChanges = True
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's choice. The SelectedValue assignments in
    ''' SetDataObject therefore do not set HasChanges through this handler.
    ''' </summary>
    Private Sub ComboBoxX_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxType.SelectionChangeCommitted, ComboBoxMunicipal.SelectionChangeCommitted, ComboBoxDepartmentJournal.SelectionChangeCommitted, ComboBoxMinorContractId.SelectionChangeCommitted, ComboBoxTeenContractId.SelectionChangeCommitted, ComboBoxDisabilityWelfareContractId.SelectionChangeCommitted
        If Not DesignMode Then HasChanges = True
    End Sub

    ''' <summary>
    ''' Re-checks the ID when focus leaves the box. Text that fails to parse throws, and the mark is
    ''' left as Validation set it.
    ''' </summary>
    Private Sub TextBoxId_Leave(sender As Object, e As EventArgs) Handles TextBoxId.Leave
        Try
            If CInt(TextBoxId.Text) = 0 Then
                ErrorProvider1.SetError(TextBoxId, "Værdi skal være sat, og må ikke være 0")
            Else
                ErrorProvider1.SetError(TextBoxId, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub


End Class
End Namespace
