' Data object for one price interval of a healthcare item: start date, end date and price, keyed
' by healthcare id. All values live in the base Items table under the ITEM_ names and map to
' database fields through DatabaseFieldAttribute. The healthcare id alone is both unique key and
' only key tag, so two intervals of one healthcare item share a key. AdminKey and AdminRow give a
' text key and a display line.
Imports PrireRel.Data

Public Class HealthcarePriceIntervalObject
    Inherits DataObject

    Public Const XMLTAG_ENTITY As String = "healthcarePriceInterval"

    Public Const ITEM_HEALTHCARE_ID As String = "healthcareId"
    Public Const ITEM_START_DATE As String = "startDate"
    Public Const ITEM_END_DATE As String = "endDate"
    Public Const ITEM_PRICE As String = "price"

    Public Sub New()
        MyBase.New()
    End Sub

    Overrides Function GetChildObject(ByVal ChildTagName As String) As DataObject
        ' A price interval has no child objects, so no child tag is recognised.
        Return Nothing
    End Function

    Public Overrides Property UniqueKey() As String
        Get
            ' The key is the healthcareId item as text, the same value HealthcareId returns as an
            ' Integer.
            Return Items(ITEM_HEALTHCARE_ID).ToString()
        End Get
        Set(ByVal Value As String)
            ITEMS(ITEM_HEALTHCARE_ID) = Value
        End Set
    End Property

    Public Overrides Function EntityTag() As String
        Return XMLTAG_ENTITY
    End Function

#Region "Public members"

    <DatabaseFieldAttribute(ITEM_HEALTHCARE_ID)> _
    Public Property HealthcareId() As Integer
        Get
            ' The stored item is converted implicitly to Integer; the typed getters below rely on
            ' the same implicit conversion.
            Return ITEMS(ITEM_HEALTHCARE_ID)
        End Get
        Set(ByVal Value As Integer)
            ITEMS(ITEM_HEALTHCARE_ID) = Value
        End Set
    End Property

    <DatabaseFieldAttribute(ITEM_START_DATE)> _
    Public Property StartDate() As Date
        Get
            Return ITEMS(ITEM_START_DATE)
        End Get
        Set(ByVal Value As Date)
            ITEMS(ITEM_START_DATE) = Value
        End Set
    End Property


    <DatabaseFieldAttribute(ITEM_END_DATE)> _
    Public Property EndDate() As Date
        Get
            Return ITEMS(ITEM_END_DATE)
        End Get
        Set(ByVal Value As Date)
            ITEMS(ITEM_END_DATE) = Value
        End Set
    End Property

    ' Price for pattient
    <DatabaseFieldAttribute(ITEM_PRICE)> _
       Public Property Price() As Double
        Get
            Return ITEMS(ITEM_PRICE)
        End Get
        Set(ByVal Value As Double)
            ITEMS(ITEM_PRICE) = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Only the healthcare id is a key column; dates and price are not part of the key.
    ''' </summary>
    Public Overrides ReadOnly Property KeyTags() As String()
        Get
            Return New String() {ITEM_HEALTHCARE_ID}
        End Get
    End Property
    Public ReadOnly Property AdminKey() As String
        Get
            Return UniqueKey
        End Get
    End Property


    Public ReadOnly Property AdminRow() As String
        Get
            ' Uses & so dates and price become text in the current culture; a price of 125.5
            ' appears as "125.5" after the second dash.
            Return StartDate & "  -  " & EndDate & " - " & Price
        End Get
    End Property

End Class
