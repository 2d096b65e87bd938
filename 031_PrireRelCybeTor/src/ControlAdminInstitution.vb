' Connects institution records to the shared admin list-and-edit control. Each overridden function
' supplies one piece the base class asks for: the institution data manager, the list view format,
' the column headings, the edit control, and the singular and plural display names.
Imports PrireRel.CybeTor.Admin.UI
Imports PrireRel.Data
Imports PrireRel.General
Public Class ControlAdminInstitution

       Inherits PrireRel.CybeTor.Admin.UI.AdminDataManagerSimpleControl

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

       Protected Overrides Function GetDataManager() As PrireRel.Data.DataManager
           Return Data.DataManagerFactory.InstitutionDataManager
       End Function

       Protected Overrides Function GetDataViewFormat() As PrireRel.Controls.ListViewFormat
           Return New InstitutionViewFormatAdmin()
       End Function

       Protected Overrides Function GetColumnNames() As System.Collections.ArrayList
           ' Sets the default sort to the second heading, "Navn", before the headings are handed
           ' back.
           CLV.DefaultSortedColumnIndex = 1
           Return New ArrayList(New String() {"Id", "Navn", "Kort navn", "Sortering"})
       End Function
       Protected Overrides Function GetEditableDataObject() As PrireRel.CybeTor.Admin.UI.EditableDataObjectControl
           Return New ControlAdminInstitutionEdit()
       End Function
       Protected Overrides Function GetDataObjectFriendlyNameSingle() As String
           Return "institution"
       End Function
       Protected Overrides Function GetDataObjectFriendlyNameMultiple() As String
           Return "institutioner"
       End Function
   End Class
