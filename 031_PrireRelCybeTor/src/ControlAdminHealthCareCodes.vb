' Supplies the settings that a shared admin list control asks for through overrides: the
' healthcare data manager, a list view format, two column captions ("Kode", "Navn"), the edit
' control for one record, and singular and plural display names.
Imports PrireRel.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports PrireRel.CybeTor.Core.Utility
Imports PrireRel.CybeTor.Modules.Treatment.Data
Imports PrireRel.CybeTor.Admin.UI
Imports PrireRel.CybeTor.Data
Imports PrireRel.Controls

Public Class ControlAdminHealthCareCodes

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function GetDataManager() As DataManager
        ' Returning Nothing in the designer keeps the data manager factory from being used while
        ' the form is edited visually.
        If DesignMode Then Return Nothing
        Return DataManagerFactory.HealthcareDataManager
    End Function

    Protected Overrides Function GetDataViewFormat() As ListViewFormat
        Return New HealthcareEditViewFormat()
    End Function

    Protected Overrides Function GetColumnNames() As ArrayList
        Return New ArrayList From {"Kode", "Navn"}
    End Function

    Protected Overrides Function GetEditableDataObject() As EditableDataObjectControl
        ' A new edit control is created on each call.
        Return New ControlAdminHealthcareEdit()
    End Function

    Protected Overrides Function GetDataObjectFriendlyNameSingle() As String
        Return "sygesikringsgruppe"
    End Function

    Protected Overrides Function GetDataObjectFriendlyNameMultiple() As String
        Return "sygesikringsgrupper"
    End Function

End Class
