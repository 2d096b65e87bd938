' Provides journal list helpers: a date filter that keeps entries documented by the end of a
' chosen day, and a list view format that fills one row per intervention result.
Imports PrireRel.Journal

#Region " Various view formats for JournalEntryObject "

Public Class JournalDateFilter
    Inherits PrireRel.Data.Filters.DataFilter

    Public _StartDate As Date

    Sub New()

    End Sub

    ''' <summary>
    ''' Passes the same cut-off to the data query as cutDate.
    ''' </summary>
    Public Overrides Sub SetCriteriaValues(ByRef Criteria As PrireRel.Data.DataObject)
        Dim JEC = CType(Criteria, JournalEntryCriteria)
        JEC.SetItem("cutDate", _StartDate)
    End Sub

    ''' <summary>
    ''' Moves the cut-off to 23:59:59 of the given day by rebuilding the date as text and parsing
    ''' it; on failure a message box is shown and _StartDate keeps its default.
    ''' </summary>
    Sub New(ByVal StartDate As Date)
        Try
            _StartDate = Date.Parse(StartDate.Year & "-" & StartDate.Month & "-" & StartDate.Day & "T23:59:59")
        Catch ex As Exception
            MsgBox("parse error in journal date filter")
        End Try
    End Sub

    ''' <summary>
    ''' Included when diagnosis status was documented on or before the cut-off and the intervention
    ''' status is either absent or also on or before it.
    ''' </summary>
    Public Overrides Function IsIncluded(ByVal DataObj As PrireRel.Data.DataObject) As Boolean
        Dim JEO = CType(DataObj, JournalEntryObject)
        Dim s = DataObj.GetItemDateTime("diagStatusDokumenteret").Value
        Dim e As Object = DataObj.GetItemDateTime("interventStatusDokumenteret")

        If s <= _StartDate And (e Is Nothing Or CDate(e) <= _StartDate) Then
            Return True
        End If

        Return False


    End Function

End Class

Public Class JournalInterventionResultViewFormat
    Inherits PrireRel.Controls.ListViewFormat

    Dim Schema As IJournalSchema

    Public Sub New(ByVal _Schema As IJournalSchema)
        Schema = _Schema
    End Sub

    ''' <summary>
    ''' Columns are filled in this order: documented status, schema type name, then the name of the
    ''' dentist looked up by the StatusDocumentedBy id.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As PrireRel.Controls.CleverListViewItem)

        Dim JIRO = CType(CLVI.Tag, JournalInterventionResultObject)
        Dim Name As String

        Dim List As ArrayList = New ArrayList()

        Name = CStr(JIRO.StatusDocumented)
        List.Add(Name)

        Dim sSkemaType As String = Schema.GetSkemaTypeName(JIRO)
        List.Add(sSkemaType)

        Name = CType(Data.DataManagerFactory.DentistDataManager, PrireRel.General.DentistManager).GetNameById(CStr(JIRO.StatusDocumentedBy))
        List.Add(Name)

        CLVI.Populate(List)
    End Sub

End Class

#End Region
