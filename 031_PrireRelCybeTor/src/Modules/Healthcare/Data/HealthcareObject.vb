' Healthcare entity object that keeps every property in the inherited Items store under the ITEM_
' string keys, which also name its database fields through the DatabaseField attributes. The
' healthcareId item is both the unique key and the only key tag. GetChildObject supplies
' HealthcarePriceIntervalObject instances for healthcarePriceInterval child tags.
Imports PrireRel.Data
Imports System.Collections.Generic

Namespace Modules.Healthcare.Data
Public Class HealthcareObject
    Inherits DataObject

    Public Const XMLTAG_ENTITY As String = "healthcare"

    Public Const ITEM_HEALTHCARE_ID As String = "healthcareId"
    Public Const ITEM_DESCRIPTION As String = "description"
    Public Const ITEM_GROUP_ID As String = "groupId"
    Public Const ITEM_SPECIAL As String = "special"
    Public Const ITEM_HEALTHCARE_PRICE_INTERVALS As String = "priceIntervals"

    ''' <summary>
    ''' Any other child tag name matches no case, so the function returns Nothing.
    ''' </summary>
    Public Overrides Function GetChildObject( _
   ByVal ChildTagName As System.String) As DataObject

        Select Case ChildTagName
            Case "healthcarePriceInterval"
                Return New HealthcarePriceIntervalObject
        End Select

    End Function

    ''' <summary>
    ''' Text form of the same item HealthcareId holds; setting it stores the string as given.
    ''' </summary>
    Public Overrides Property UniqueKey() As String
        Get
            Return Me.Items(ITEM_HEALTHCARE_ID).ToString()
        End Get
        Set(ByVal Value As String)
            Me.Items(ITEM_HEALTHCARE_ID) = Value
        End Set
    End Property

    Public Overrides Function EntityTag() As String
        Return XMLTAG_ENTITY
    End Function

    <DataObject.DatabaseField(ITEM_HEALTHCARE_ID)> _
    Public Property HealthcareId() As Integer
        Get
            ' The stored value is converted to Integer on return, so a key set as the text 42
            ' through UniqueKey reads back as 42.
            Return Me.Items(ITEM_HEALTHCARE_ID)
        End Get
        Set(ByVal Value As Integer)
            Me.Items(ITEM_HEALTHCARE_ID) = Value
        End Set
    End Property

    <DataObject.DatabaseField(ITEM_DESCRIPTION)> _
    Public Property Description() As String
        Get
            Return Me.Items(ITEM_DESCRIPTION)
        End Get
        Set(ByVal Value As String)
            Me.Items(ITEM_DESCRIPTION) = Value
        End Set
    End Property


    ''' <summary>
    ''' Nullable, so a record may have no group; Special below works the same way.
    ''' </summary>
    <DataObject.DatabaseField(ITEM_GROUP_ID)> _
    Public Property GroupId() As Nullable(Of Integer)
        Get
            Return Me.Items(ITEM_GROUP_ID)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            Me.Items(ITEM_GROUP_ID) = Value
        End Set
    End Property

    <DataObject.DatabaseField(ITEM_SPECIAL)> _
    Public Property Special() As Nullable(Of Integer)
        Get
            Return Me.Items(ITEM_SPECIAL)
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            Me.Items(ITEM_SPECIAL) = Value
        End Set
    End Property

    <DataObject.DatabaseField(ITEM_HEALTHCARE_PRICE_INTERVALS)> _
    Public Property HealthcarePriceIntervals() As List(Of HealthcarePriceIntervalObject)
        Get
            Return Me.Items(ITEM_HEALTHCARE_PRICE_INTERVALS)
        End Get
        Set(ByVal Value As List(Of HealthcarePriceIntervalObject))
            Me.Items(ITEM_HEALTHCARE_PRICE_INTERVALS) = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new one-element array on each call, naming healthcareId as the only key field.
    ''' </summary>
    Public Overrides ReadOnly Property KeyTags() As String()
        Get
            Return New String() {ITEM_HEALTHCARE_ID}
        End Get
    End Property

End Class
End Namespace
