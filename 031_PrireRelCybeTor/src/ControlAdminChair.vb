''' <summary>
''' Configures an administration list for chair records by overriding base-class hooks. It returns
''' the chair data manager from the factory, an admin list view format and a ControlAdminChairEdit
''' editor. It also supplies four column headers (ID, Klinik, Navn, Røntgen), and as a side effect
''' sets the list's default sort to column index 1. It supplies singular and plural display names as
''' well.
''' </summary>
Public Class ControlAdminChair

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Protected Overrides Function GetDataManager() As PrireRel.Data.DataManager
        Return PrireRel.CybeTor.Data.DataManagerFactory.ChairDataManager
    End Function

    Protected Overrides Function GetDataViewFormat() As PrireRel.Controls.ListViewFormat
        Return New PrireRel.CybeTor.ChairViewFormatAdmin
    End Function

    Protected Overrides Function GetColumnNames() As System.Collections.ArrayList
        Me.CLV.DefaultSortedColumnIndex = 1
        Return New ArrayList(New String() {"ID", "Klinik", "Navn", "Røntgen"})
    End Function

    Protected Overrides Function GetEditableDataObject() As PrireRel.CybeTor.Admin.UI.EditableDataObjectControl
        Return New ControlAdminChairEdit
    End Function

    Protected Overrides Function GetDataObjectFriendlyNameSingle() As String
        Return "stol"
    End Function

    Protected Overrides Function GetDataObjectFriendlyNameMultiple() As String
        Return "stole"
    End Function

End Class
