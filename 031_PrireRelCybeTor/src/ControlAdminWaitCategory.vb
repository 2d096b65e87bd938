' Admin list and edit screens for waiting-list categories. The list control gives its base class
' the waiting-list category data manager, a two-column row format and the edit control to open.
' WaitCategoryViewFormat turns each row's tagged object into Id and name cells in the same order
' as the column names. The edit control loads department choices when it is built, copies an
' object into its inputs in SetDataObject, and writes the inputs back in GetDataObject, so
' SetDataObject must run before GetDataObject.
Imports PrireRel.CybeTor.WaitingListCategory.DL
Imports PrireRel.CybeTor.Data
Imports PrireRel.Framework

Partial Public Class ControlAdminWaitCategory

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Function GetDataManager() As PrireRel.Data.DataManager
        ' In the designer no data manager is returned, so the designer never reaches the data
        ' layer.
        If DesignMode Then Return Nothing
        Return DataManagerFactory.WaitingListCategoryDataManager
    End Function

    Protected Overrides Function GetDataViewFormat() As PrireRel.Controls.ListViewFormat
        Return New WaitCategoryViewFormat()
    End Function

    Protected Overrides Function GetColumnNames() As ArrayList
        ' Index 1 is the Kategori column, so the list starts sorted by name rather than by Id.
        CLV.DefaultSortedColumnIndex = 1
        Dim valArr As New ArrayList
        valArr.Add("Id")
        valArr.Add("Kategori")
        Return valArr
    End Function

    Protected Overrides Function GetEditableDataObject() As Admin.UI.EditableDataObjectControl
        Return New ControlAdminWaitCategoryEdit()
    End Function

    Protected Overrides Function GetDataObjectFriendlyNameSingle() As String
        Return "Henvisning"
    End Function

    Protected Overrides Function GetDataObjectFriendlyNameMultiple() As String
        Return "Henvisning"
    End Function

End Class

Partial Public Class ControlAdminWaitCategoryEdit

    ''' <summary>
    ''' Holds the object being edited from SetDataObject until GetDataObject, which returns this
    ''' same instance.
    ''' </summary>
    Private WLCobject As WaitingListCategoryObject
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub init()
        If DesignMode Then Exit Sub
        ' Shows clinic names in the combo, with ClinicId as the value that DepartmentId is matched
        ' against.
        Populator.Populate(comboBoxDepartment, DataManagerFactory.ClinicDataManager.GetDataList(), "Name", "ClinicId")
    End Sub

    Public Overrides Sub SetDataObject(ByRef DataObject As PrireRel.Data.DataObject)
        log.Debug("Setting fields from object")

        'edit
        If DataObject Is Nothing Then
            'new object
            WLCobject = New WaitingListCategoryObject
            textBoxName.Text = String.Empty
            comboBoxDepartment.Enabled = True

            ' A new object counts as changed at once, so it can be saved even before any input is
            ' touched.
            HasChanges = True
        Else
            comboBoxDepartment.Enabled = True
            WLCobject = CType(DataObject, WaitingListCategoryObject)

            textBoxName.Text = WLCobject.Name
            textBoxMaxEntries.Text = WLCobject.MaxAmountOfEntries
            comboBoxDepartment.SelectedValue = WLCobject.DepartmentId

            ' Reset after the fields are filled, because filling them fires the change handlers
            ' that set HasChanges to True.
            HasChanges = False
        End If

        log.Debug("Done setting fields from object")
    End Sub

    Public Overrides Function GetDataObject() As PrireRel.Data.DataObject
        ' While the validator reports an invalid state, Nothing is returned and the edited object
        ' is left as it was.
        If Not GuiValidator1.CurrentState Then
            Return Nothing
        End If

        WLCobject.Name = textBoxName.Text()
        WLCobject.MaxAmountOfEntries = Integer.Parse(textBoxMaxEntries.Text())
        WLCobject.DepartmentId = CType(comboBoxDepartment.SelectedValue, Integer)
        Return WLCobject
    End Function

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        If Not DesignMode Then
            init()
        End If
    End Sub

    Private Sub textBoxName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textBoxName.TextChanged
        HasChanges = True
    End Sub

    Private Sub textBoxMaxEntries_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textBoxMaxEntries.TextChanged
        HasChanges = True
    End Sub

    Private Sub comboBoxDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxDepartment.SelectedIndexChanged
        HasChanges = True

    End Sub
End Class

Public Class WaitCategoryViewFormat
    Inherits PrireRel.Controls.ListViewFormat

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)
        ' Each item's Tag must hold a WaitingListCategoryObject for this cast to succeed.
        Dim wlco As WaitingListCategoryObject = CType(CLVI.Tag, WaitingListCategoryObject)
        Dim sar As New ArrayList()

        sar.Add(wlco.WaitingListCategoryId.ToString())
        sar.Add(wlco.Name)

        CLVI.Populate(sar)
    End Sub
End Class
