' Collects patients into one XML document and defines the item descriptor used for export.
' GetPatientsAsXML copies each patient's own "patient" element under a shared "patientCollection"
' root, with the encoding taken from configuration. A status panel can be attached through
' SetStatusPanel; until then status messages are dropped. ExportItem pairs a name with one of
' three type codes and an optional keyword id.
Imports System.Xml

Public Class Exporter

    Private StatusLine As StatusBarPanel = Nothing

    Public Sub New()

    End Sub

    Public Sub SetStatusPanel(ByVal StatusPanel As StatusBarPanel)
        StatusLine = StatusPanel
    End Sub

    Public Function GetPatientsAsXML(ByVal Patients As IEnumerable(Of PrireRel.CybeTor.Patient.DL.PatientObject)) As XmlDocument
        Dim Patt As XmlNode
        Dim XMLDoc As XmlDocument = New XmlDocument

        'header
        Dim XMLDecl As XmlDeclaration = XMLDoc.CreateXmlDeclaration("1.0", Statics.LORVAFENConfiguration.GetXMLCoding.HeaderName, "")
        XMLDoc.AppendChild(XMLDecl)

        'root
        Dim Root As XmlElement = XMLDoc.CreateElement("patientCollection")
        XMLDoc.AppendChild(Root)

        For Each udtPatient As PrireRel.CybeTor.Patient.DL.PatientObject In Patients
            ' Only the first "patient" element is taken; each patient's XML must contain one, or
            ' Item(0) yields Nothing and Clone fails.
            Patt = udtPatient.XML.GetElementsByTagName("patient").Item(0).Clone
            ' ImportNode makes the copy owned by this document; appending a node from another
            ' document directly would raise an error.
            Root.AppendChild(XMLDoc.ImportNode(Patt, True))
        Next

        Try
            Return XMLDoc
        Catch pException As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_COLLECT_EXPORT"), pException, MsgBoxStyle.Critical)
        Finally
            ' Clears only the local variable; the document chosen for return still reaches the
            ' caller.
            XMLDoc = Nothing
        End Try

    End Function

    Private Sub SetStatusMessage(ByVal Msg As String)
        If Not (StatusLine Is Nothing) Then StatusLine.Text = Msg
    End Sub
End Class

Public Class ExportItem

    Public Const TYPE_TEXT As Integer = 1
    Public Const TYPE_KEYWORD As Integer = 2
    Public Const TYPE_BOOLEAN As Integer = 3

    Private _Name As String
    Private _Type As Integer
    Private _KeywordId As String

    Public Sub New(ByVal ItemName As String, ByVal ItemType As Integer)
        _Name = ItemName
        _Type = ItemType
    End Sub

    ''' <summary>
    ''' KeywordId stays Nothing when the two-argument constructor is used.
    ''' </summary>
    Public Sub New(ByVal ItemName As String, ByVal ItemType As Integer, ByVal ItemKeywordId As String)
        Me.New(ItemName, ItemType)
        _KeywordId = ItemKeywordId
    End Sub

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    Public Property KeywordId() As String
        Get
            Return _KeywordId
        End Get
        Set(ByVal Value As String)
            _KeywordId = Value
        End Set
    End Property

    Public Property Type() As Integer
        Get
            Return _Type
        End Get
        Set(ByVal Value As Integer)
            _Type = Value
        End Set
    End Property
End Class
