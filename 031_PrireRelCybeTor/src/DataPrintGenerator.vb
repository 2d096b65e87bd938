' Abstract base for print generators: subclasses supply GetSchema and PrepareDataForPrint and use
' the shared helpers here to build two XML documents. The schema helpers build an XML Schema
' carrying the ADO.NET DataSet annotation. AddSchemaHeaderElement must run first, on an empty
' document, and returns the xs:choice under which AddSchemaTableField adds each table. Each
' table's returned xs:sequence then receives the Str, Int, Dbl and Date column helpers, and
' AddSchemaFKField links two tables. The AddElement, AddPrintElement, AddDateElement and
' AddDblElement families write data values as child elements, differing in how they encode values
' and when they skip empty or zero ones.
Imports System.Xml

Public MustInherit Class DataPrintGenerator

    Public Const SchemaURI As String = "http://www.w3.org/2001/XMLSchema"
    ''' <summary>
    ''' Namespace of the msdata: attributes (IsDataSet, ConstraintOnly) that ADO.NET reads when it
    ''' loads the schema into a DataSet.
    ''' </summary>
    Public Const msURI As String = "urn:schemas-microsoft-com:xml-msdata" 'NOT urn:schemas-microsoft-com:xmlschema-1 !!

    Public MustOverride Function GetSchema() As XmlDocument
    Public MustOverride Function PrepareDataForPrint(ByVal Data As ArrayList, ByVal FP As FormProgress) As XmlDocument

    ''' <summary>
    ''' Creates an attribute with no namespace through N's OwnerDocument, so N must already belong
    ''' to a document.
    ''' </summary>
    Private Sub AddAttribute(ByVal N As XmlNode, ByVal AttribName As String, ByVal AttribValue As String)
        Dim Attrib As XmlAttribute = N.OwnerDocument.CreateAttribute(AttribName)
        Attrib.Value = AttribValue
        N.Attributes.Append(Attrib)
    End Sub

    ''' <summary>
    ''' With a prefixed name such as "msdata:IsDataSet", the attribute gets that prefix bound to
    ''' URI, and the namespace declaration appears when the document is written.
    ''' </summary>
    Private Sub AddAttribute(ByVal N As XmlNode, ByVal AttribName As String, ByVal AttribValue As String, ByVal URI As String)
        Dim Attrib As XmlAttribute = N.OwnerDocument.CreateAttribute(AttribName, URI)
        Attrib.Value = AttribValue
        N.Attributes.Append(Attrib)
    End Sub

    Public Sub AddElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As System.Nullable(Of Integer))
        AddElement(doc, parentNode, name, value, False)
    End Sub
    ''' <summary>
    ''' Appends the integer text only when value is present and, if Ignore0 is set, non-zero:
    ''' Nothing, or 0 with Ignore0 True, adds nothing, while 0 with Ignore0 False adds
    ''' &lt;name&gt;0&lt;/name&gt;.
    ''' </summary>
    Public Sub AddElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As System.Nullable(Of Integer), ByVal Ignore0 As Boolean)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        Try
            If value.HasValue AndAlso Not (Ignore0 And value.Value = 0) Then
                node.InnerText = value.ToString()
                parentNode.AppendChild(node)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A missing value and False both become "0", so the output cannot tell them apart; the element
    ''' is always appended.
    ''' </summary>
    Public Sub AddElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As System.Nullable(Of Boolean), Optional ByVal Ignore0 As Boolean = False)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        Try
            If value.HasValue AndAlso value.Value Then
                node.InnerText = "1"
            Else
                node.InnerText = "0"
            End If
            parentNode.AppendChild(node)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same 1/0 encoding as the nullable overload, and the element is always appended.
    ''' </summary>
    Public Sub AddElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As Boolean, Optional ByVal Ignore0 As Boolean = False)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        Try
            If value Then
                node.InnerText = "1"
            Else
                node.InnerText = "0"
            End If
            parentNode.AppendChild(node)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With Ignore0 False every value, 0 included, is written; with Ignore0 True only 0 is skipped.
    ''' </summary>
    Public Sub AddElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As Integer, Optional ByVal Ignore0 As Boolean = False)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        Try
            If Not (Ignore0 And value = 0) Then
                node.InnerText = CStr(value)
                parentNode.AppendChild(node)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Nothing and "" are always skipped, and "0" is skipped only with Ignore0; "00" is still
    ''' written because the test compares text, not numbers.
    ''' </summary>
    Public Sub AddElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As String, Optional ByVal Ignore0 As Boolean = False)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        Try
            If Not value Is Nothing AndAlso value <> "" AndAlso Not (Ignore0 And value = "0") Then
                node.InnerText = value
                parentNode.AppendChild(node)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The text of an integer is never empty, so this always appends an element, even for 0.
    ''' </summary>
    Public Sub AddPrintElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As Integer)
        AddPrintElement(doc, parentNode, name, value.ToString())
    End Sub

    ''' <summary>
    ''' A null becomes "", which the string overload skips, so no element is added.
    ''' </summary>
    Public Sub AddPrintElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As System.Nullable(Of Integer))
        If value.HasValue Then
            AddPrintElement(doc, parentNode, name, value.Value.ToString())
        Else
            AddPrintElement(doc, parentNode, name, "")
        End If
    End Sub

    ''' <summary>
    ''' Booleans print as the words "Ja" or "Nej", unlike the 1/0 that AddElement writes.
    ''' </summary>
    Public Sub AddPrintElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As Boolean)
        If value Then
            AddPrintElement(doc, parentNode, name, "Ja")
        Else
            AddPrintElement(doc, parentNode, name, "Nej")
        End If
    End Sub

    ''' <summary>
    ''' There is no Ignore0 option here: any non-empty text, "0" included, is appended.
    ''' </summary>
    Public Sub AddPrintElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As String)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        If Not (value Is Nothing) AndAlso value <> "" Then
            node.InnerText = value
            parentNode.AppendChild(node)
        End If
    End Sub

    Public Sub AddDateElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As System.Nullable(Of DateTime))
        If Not value.HasValue Then
            doc.CreateElement(name)
        Else
            AddDateElement(doc, parentNode, name, value.Value)
        End If
    End Sub

    Public Sub AddDateElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As Object)
        If value Is Nothing Then
            doc.CreateElement(name)
        Else
            ' CDate throws InvalidCastException for a value it cannot convert, such as an
            ' unparsable string.
            AddDateElement(doc, parentNode, name, CDate(value))
        End If
    End Sub

    ''' <summary>
    ''' Builds xs:dateTime text by hand. Each part is held as Object so it can change from a number
    ''' to a zero-padded string, while later tests such as MSec &lt; 10 still compare numerically
    ''' through late binding.
    ''' </summary>
    Public Sub AddDateElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As DateTime)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        With value
            Dim Yr As Object = .Year, Mth As Object = .Month, Dy As Object = .Day, Hr As Object = .Hour, Min As Object = .Minute, Sec As Object = .Second, MSec As Object = .Millisecond

            ' A Year below 100 gets 1900 added, and other years pass unchanged.
            If Yr < 100 Then Yr = 1900 + Yr
            If Mth < 10 Then Mth = "0" & Mth
            If Dy < 10 Then Dy = "0" & Dy
            If Hr < 10 Then Hr = "0" & Hr
            If Min < 10 Then Min = "0" & Min
            If Sec < 10 Then Sec = "0" & Sec
            ' Milliseconds are padded to three digits in two steps: 5 becomes "05" here, then the
            ' next test reads "05" as 5 < 10 and gives "005", while 45 becomes only "045".
            If MSec < 100 Then MSec = "0" & MSec
            If MSec < 10 Then MSec = "0" & MSec

            ' Four zeros extend the three millisecond digits to seven fractional digits, so 5 ms
            ' ends as "0050000".
            MSec = MSec & "0000" 'Explicit Nanosec info (hardcoded)

            ' The offset is the fixed text "+01:00" and is not taken from value; hour 7, minute 5,
            ' second 9 and 5 ms give "T07:05:09.0050000+01:00".
            node.InnerText = Yr & "-" & Mth & "-" & Dy & "T" & Hr & ":" & Min & ":" & Sec & "." & MSec & "+01:00"
        End With
        parentNode.AppendChild(node)
    End Sub

    Public Sub AddDblElement(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal value As Object)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        If value IsNot Nothing Then
            ' The number becomes text with a point as decimal separator and no thousands separator,
            ' as xs:decimal expects, in any culture (12,5 becomes "12.5").
            node.InnerText = CDbl(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Else
            ' A missing value is written as "0" rather than left out, so the element is always
            ' present.
            node.InnerText = "0"
        End If
        parentNode.AppendChild(node)
    End Sub

    ''' <summary>
    ''' XD must have no document element yet, because the xs:schema root is appended straight to it
    ''' and XmlDocument allows only one. The result nests schema, element (DataSetName, IsDataSet),
    ''' complexType and choice, and the choice is returned so each table becomes an alternative that
    ''' may repeat without limit.
    ''' </summary>
    Public Function AddSchemaHeaderElement(ByVal XD As XmlDocument, ByVal DataSetName As String) As XmlNode

        Dim SchemaNode As XmlNode = XD.CreateElement("xs", "schema", SchemaURI)
        XD.AppendChild(SchemaNode)
        ' A DataSetName of "Patients" gives the id "PatientsSchema".
        AddAttribute(SchemaNode, "id", DataSetName & "Schema")

        Dim NewNode As XmlNode = SchemaNode.OwnerDocument.CreateElement("xs", "element", SchemaURI)
        SchemaNode.AppendChild(NewNode)
        AddAttribute(NewNode, "name", DataSetName)
        AddAttribute(NewNode, "msdata:IsDataSet", "true", msURI)

        ' SchemaNode and NewNode are reused as cursors that move down one level at a time.
        SchemaNode = NewNode.OwnerDocument.CreateElement("xs", "complexType", SchemaURI)
        NewNode.AppendChild(SchemaNode)

        NewNode = SchemaNode.OwnerDocument.CreateElement("xs", "choice", SchemaURI)
        SchemaNode.AppendChild(NewNode)
        AddAttribute(NewNode, "maxOccurs", "unbounded")

        Return NewNode
    End Function

    ''' <summary>
    ''' Declares a unique key on DestTable.DestField and a keyref that makes SrcTable.SrcField refer
    ''' to it. Both names run the four arguments together: ("Event", "PatId", "Patient", "Id") gives
    ''' "EventPatIdPatientId" and "EventPatIdPatientIdREF", so calling twice with the same arguments
    ''' repeats both names.
    ''' </summary>
    Public Function AddSchemaFKField(ByVal SrcTable As String, ByVal SrcField As String, ByVal DestTable As String, ByVal DestField As String, ByVal ParentNode As XmlNode) As XmlNode
        Dim SchemaNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "unique", SchemaURI)
        AddAttribute(SchemaNode, "name", SrcTable & SrcField & DestTable & DestField)
        ParentNode.AppendChild(SchemaNode)

        Dim NewNode As XmlNode = SchemaNode.OwnerDocument.CreateElement("xs", "selector", SchemaURI)
        ' The ".//" selector matches DestTable elements at any depth below the element that holds
        ' the constraint.
        AddAttribute(NewNode, "xpath", ".//" & DestTable)
        SchemaNode.AppendChild(NewNode)

        NewNode = SchemaNode.OwnerDocument.CreateElement("xs", "field", SchemaURI)
        AddAttribute(NewNode, "xpath", DestField)
        SchemaNode.AppendChild(NewNode)

        SchemaNode = ParentNode.OwnerDocument.CreateElement("xs", "keyref", SchemaURI)
        AddAttribute(SchemaNode, "name", SrcTable & SrcField & DestTable & DestField & "REF")
        AddAttribute(SchemaNode, "refer", SrcTable & SrcField & DestTable & DestField)
        AddAttribute(SchemaNode, "msdata:ConstraintOnly", "true", msURI) 'remove if to use FK and Relations

        NewNode = SchemaNode.OwnerDocument.CreateElement("xs", "selector", SchemaURI)
        AddAttribute(NewNode, "xpath", ".//" & SrcTable)
        SchemaNode.AppendChild(NewNode)

        NewNode = SchemaNode.OwnerDocument.CreateElement("xs", "field", SchemaURI)
        AddAttribute(NewNode, "xpath", SrcField)
        SchemaNode.AppendChild(NewNode)

        ' The keyref is appended after the unique it refers to.
        ParentNode.AppendChild(SchemaNode)

        Return SchemaNode

    End Function

    ''' <summary>
    ''' Returns the xs:sequence rather than the element, so column helpers called with it add
    ''' fields, in call order, inside the table's type.
    ''' </summary>
    Public Function AddSchemaTableField(ByVal Name As String, ByVal ParentNode As XmlNode) As XmlNode
        Dim ElementNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "element", SchemaURI)
        ParentNode.AppendChild(ElementNode)

        AddAttribute(ElementNode, "name", Name)
        Dim ComplexTypeNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "complexType", SchemaURI)
        ElementNode.AppendChild(ComplexTypeNode)

        Dim SeqNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "sequence", SchemaURI)
        ComplexTypeNode.AppendChild(SeqNode)

        Return SeqNode
    End Function

    ''' <summary>
    ''' Each column helper appends a nillable element of one XML Schema type and returns it; the
    ''' four differ only in the type attribute.
    ''' </summary>
    Public Function AddSchemaStrField(ByVal Name As String, ByVal ParentNode As XmlNode) As XmlNode
        Dim NewNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "element", SchemaURI)
        AddAttribute(NewNode, "name", Name)
        AddAttribute(NewNode, "type", "xs:string")
        AddAttribute(NewNode, "nillable", "true")
        ParentNode.AppendChild(NewNode)
        Return NewNode
    End Function

    Public Function AddSchemaIntField(ByVal Name As String, ByVal ParentNode As XmlNode) As XmlNode
        Dim NewNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "element", SchemaURI)
        AddAttribute(NewNode, "name", Name)
        AddAttribute(NewNode, "type", "xs:integer")
        AddAttribute(NewNode, "nillable", "true")
        ParentNode.AppendChild(NewNode)
        Return NewNode
    End Function

    Public Function AddSchemaDblField(ByVal Name As String, ByVal ParentNode As XmlNode) As XmlNode
        Dim NewNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "element", SchemaURI)
        AddAttribute(NewNode, "name", Name)
        AddAttribute(NewNode, "type", "xs:decimal")
        AddAttribute(NewNode, "nillable", "true")
        ParentNode.AppendChild(NewNode)
        Return NewNode
    End Function

    Public Function AddSchemaDateField(ByVal Name As String, ByVal ParentNode As XmlNode) As XmlNode
        Dim NewNode As XmlNode = ParentNode.OwnerDocument.CreateElement("xs", "element", SchemaURI)
        AddAttribute(NewNode, "name", Name)
        AddAttribute(NewNode, "type", "xs:dateTime")
        AddAttribute(NewNode, "nillable", "true")
        ParentNode.AppendChild(NewNode)
        Return NewNode
    End Function

End Class
