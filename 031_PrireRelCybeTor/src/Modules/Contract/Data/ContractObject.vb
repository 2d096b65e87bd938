' Holds one contract as a DataObject whose values live in the base Items map under the ITEM_ keys,
' with typed properties that read and write those entries. The contract id serves as both the
' UniqueKey, as text, and the only key tag, and EntityTag names the XML element. When XML reading
' meets a healthcareIds child, GetChildObject supplies the object for it.
Imports PrireRel.Data

Namespace Modules.Contract.Data
Public Class ContractObject
    Inherits DataObject

    Public Const XMLTAG_ENTITY As String = "contract"

    Public Const ITEM_CONTRACT_ID As String = "contractId"
    Public Const ITEM_DESCRIPTION As String = "description"
    Public Const ITEM_HEALTHCARE_IDS As String = "healthcareIds"

    ''' <summary>
    ''' Default constructor.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Create child objects created when reading XML.
    ''' </summary>
    ''' <param name="ChildTagName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetChildObject(ByVal ChildTagName As String) As DataObject
        ' Any other tag name falls through the Select, so the function returns Nothing.
        Select Case ChildTagName
            Case ITEM_HEALTHCARE_IDS
                Return New HealthcareIdsObject
        End Select
    End Function

    Public Overrides Property UniqueKey() As String
        Get
            Return Me.Items(ITEM_CONTRACT_ID).ToString()
        End Get
        Set(ByVal Value As String)
            ' Writes the same entry as ContractId. For example, setting "42" here stores text, and
            ' ContractId then converts it to 42.
            Me.Items(ITEM_CONTRACT_ID) = Value
        End Set
    End Property

    Public Overrides Function EntityTag() As String
        Return XMLTAG_ENTITY
    End Function

    <DataObject.DatabaseFieldAttribute(ITEM_CONTRACT_ID)> _
    Public Property ContractId() As Integer
        Get
            ' Relies on implicit conversion of the stored entry to Integer.
            Return Me.Items(ITEM_CONTRACT_ID)
        End Get
        Set(ByVal Value As Integer)
            Me.Items(ITEM_CONTRACT_ID) = Value
        End Set
    End Property

    <DataObject.DatabaseFieldAttribute(ITEM_DESCRIPTION)> _
    Public Property Description() As String
        Get
            Return Me.Items(ITEM_DESCRIPTION)
        End Get
        Set(ByVal Value As String)
            Me.Items(ITEM_DESCRIPTION) = Value
        End Set
    End Property

    <DataObject.DatabaseFieldAttribute(ITEM_HEALTHCARE_IDS)> _
    Public Property HealthcareIds As List(Of Integer)
        Get
            Return Me.Items(ITEM_HEALTHCARE_IDS)
        End Get
        Set(value As List(Of Integer))
            Me.Items(ITEM_HEALTHCARE_IDS) = value
        End Set
    End Property

    Public Overrides ReadOnly Property KeyTags() As String()
        Get
            Return New String() {ITEM_CONTRACT_ID}
        End Get
    End Property

End Class
End Namespace
