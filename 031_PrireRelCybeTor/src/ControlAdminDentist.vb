' Supplies the dentist-specific parts that the AdminDataManagerSimpleControl base asks for: the
' data manager, the list-view format, the column names, the edit control, the singular and plural
' display names and the default sort column. Each override returns a fixed value or a new object,
' and only GetDataManager depends on state.
Imports System.ComponentModel

Imports PrireRel.CybeTor.Admin.UI
Imports PrireRel.Controls
Imports PrireRel.CybeTor.Admin
Imports PrireRel.Data

Partial Public Class ControlAdminDentist
    Inherits AdminDataManagerSimpleControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Function GetDataManager() As PrireRel.Data.DataManager
        ' In the designer no data manager is returned, so opening the control there never touches
        ' DataManagerFactory.
        If DesignMode Then
            Return Nothing
        Else
            Return PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager
        End If
    End Function


    Protected Overrides Function GetDataViewFormat() As PrireRel.Controls.ListViewFormat
        Return New DentistAdminViewFormat()
    End Function


    Protected Overrides Function GetColumnNames() As System.Collections.ArrayList
        Dim columnNames As New ArrayList()
        columnNames.Add("Id")
        columnNames.Add("Navn")
        Return columnNames
    End Function


    Protected Overrides Function GetEditableDataObject() As PrireRel.CybeTor.Admin.UI.EditableDataObjectControl
        Return New ControlAdminDentistEdit()
    End Function


    Protected Overrides Function GetDataObjectFriendlyNameSingle() As String
        Return "bruger"
    End Function


    Protected Overrides Function GetDataObjectFriendlyNameMultiple() As String
        Return "brugere"
    End Function

    ''' <summary>
    ''' Index 1 is the position of "Navn" in the zero-based ArrayList built by GetColumnNames.
    ''' </summary>
    Protected Overrides ReadOnly Property DefaultSortColumnIndex() As Integer
        Get
            Return 1
        End Get
    End Property
End Class
