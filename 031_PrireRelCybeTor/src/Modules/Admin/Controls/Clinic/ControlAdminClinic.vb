' Sets up a shared admin list-and-edit screen for clinics by overriding the base control's hooks.
' These supply the data manager, list format, column headers, edit control, Danish display names
' and default sort column.
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.CybeTor.Admin.UI
Imports PrireRel.CybeTor.Data

Namespace Modules.Admin.Controls.Clinic

    Public Class ControlAdminClinic
        Inherits AdminDataManagerSimpleControl

        ''' <summary>
        ''' Singular and plural display names, returned by the two friendly-name overrides below.
        ''' </summary>
        Private Const FRIENDLY_NAME_SINGLE As String = "klinik"
        Private Const FRIENDLY_NAME_MULTIBLE As String = "klinikker"

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Protected Overrides Function GetDataManager() As DataManager
            ' In the designer it returns Nothing, so the design surface never reaches the data
            ' factory.
            If DesignMode Then
                Return Nothing
            Else
                Return DataManagerFactory.ClinicDataManager
            End If
        End Function

        Protected Overrides Function GetDataViewFormat() As ListViewFormat
            Return New ClinicAdminViewFormat
        End Function

        Protected Overrides Function GetColumnNames() As ArrayList
            Return New ArrayList(New String() {"Id", "Navn"})
        End Function

        Protected Overrides Function GetEditableDataObject() As EditableDataObjectControl
            ' A new edit control is created on every call.
            Return New ControlAdminClinicEdit
        End Function

        Protected Overrides Function GetDataObjectFriendlyNameSingle() As String
            Return FRIENDLY_NAME_SINGLE
        End Function

        Protected Overrides Function GetDataObjectFriendlyNameMultiple() As String
            Return FRIENDLY_NAME_MULTIBLE
        End Function

        Protected Overrides ReadOnly Property DefaultSortColumnIndex() As Integer
            Get
                ' The index is zero-based, so 1 selects "Navn" from the GetColumnNames list.
                Return 1
            End Get
        End Property

    End Class

End Namespace
