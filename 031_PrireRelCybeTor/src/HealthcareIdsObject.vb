''' <summary>
''' <para>Data object class for data transmission</para>
''' <para>Used By Class(es):</para>
''' <para>* NSI_Healthcare_Ids_List_FindRs (findting data (healthcare)) </para>
''' </summary>
Public Class HealthcareIdsObject : Inherits PrireRel.Data.DataObject
    ''' <summary>
    ''' Tag to which item are related
    ''' </summary>
    Public Const XMLTAG_ENTITY As String = "healthcareIds"
    ''' <summary>Item tag for healthcareId</summary>
    Public Const ITEM_HEALTHCARE_ID As String = "healthcareId"


    Public Overrides Function GetChildObject(ByVal ChildTagName As String) As PrireRel.Data.DataObject
        ' This object has no child objects, so every child tag yields Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' The key is the healthcareId item. It must stay in step with KeyTags.
    ''' </summary>
    Public Overrides Property UniqueKey() As String
        Get
            Return Me.Items(ITEM_HEALTHCARE_ID).ToString
        End Get
        Set(ByVal value As String)
            Me.Items(ITEM_HEALTHCARE_ID) = value
        End Set
    End Property


    ''' <summary>
    ''' Used By Data.Util and DataManger object.
    ''' </summary>
    Public Overrides Function EntityTag() As String
        Return XMLTAG_ENTITY
    End Function

    Public Overrides ReadOnly Property KeyTags() As String()
        Get
            ' There is a single key item, the same one UniqueKey reads and writes.
            Return New String() {ITEM_HEALTHCARE_ID}
        End Get
    End Property

End Class
