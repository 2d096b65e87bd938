' Turns a patient XML envelope, a list of family-member relations and a list of patient events
' into a flat print document, with keyword lookups turning codes into display text. Format copies
' the patient element under a new root, then appends one relation element per relation and one
' event element per event, each with fixed child names. An empty or missing list yields a single
' row filled with "-". CreatePrintData wraps a document's top-level patient element under a
' printerdata root.
Imports System.Xml
Imports PrireRel.CybeTor.FamilyMember.DL

Public Class PatientPrintFormatter

    ''' <summary>
    ''' Need to format the relation to string values for the xslt 
    ''' </summary>
    Public Shared Function Format(ByVal inputDoc As XmlDocument, ByVal relations As ArrayList, ByVal eventList As ArrayList, ByVal eventKeyword As General.Keyword, ByVal relationKeyword As General.Keyword) As XmlDocument

        ' The output root always exists. When inputDoc has no /LORVAFENEnvelope/body/patient, the
        ' result is just this empty root.
        Dim relDoc As XmlDocument = New XmlDocument()
        relDoc.LoadXml("<printerPatientDataCollection></printerPatientDataCollection>")
        ' The absolute path starts at the root of inputDoc, so the patient must sit directly under
        ' LORVAFENEnvelope/body.
        Dim patientNode As XmlNode = inputDoc.DocumentElement.SelectSingleNode("/LORVAFENEnvelope/body/patient")
        If patientNode IsNot Nothing Then

            ' ImportNode with True makes a deep copy owned by relDoc, so the edits below change
            ' only the copy and leave inputDoc untouched.
            Dim printPatNode As XmlNode = relDoc.ImportNode(patientNode, True)
            relDoc.DocumentElement.AppendChild(printPatNode)

            ' The flag becomes display text: "0" is cleared to empty, any other non-empty text
            ' becomes "(hemmeligt)", and a missing or empty node is left as it is.
            Dim phoneNode As XmlNode = printPatNode.SelectSingleNode("isPhoneNumberSecret")
            If phoneNode IsNot Nothing AndAlso phoneNode.InnerText IsNot Nothing AndAlso phoneNode.InnerText.Length > 0 Then
                If phoneNode.InnerText.Equals("0") Then
                    phoneNode.InnerText = ""
                Else
                    phoneNode.InnerText = "(hemmeligt)"
                End If
            End If

            'handle the relation data
            Dim newNode As System.Xml.XmlNode
            ' Relation and event elements are siblings of the patient copy under the root, not its
            ' children.
            If relations IsNot Nothing AndAlso relations.Count > 0 Then
                'add the found relations
                For Each relation As FamilyMemberObject In relations
                    newNode = relDoc.CreateElement("relation")
                    relDoc.DocumentElement.AppendChild(newNode)
                    AddPrintNode(relDoc, newNode, "relId", Main.LORVAFENTools.MassageCPRString(relation.RelationId))
                    AddPrintNode(relDoc, newNode, "relType", relationKeyword.GetItemText(CStr(relation.RelationType.Value)))
                    ' The parts are joined with fixed separators, so an empty FirstName gives a
                    ' leading space. The address is built the same way, so "Street 1", "1000" and
                    ' "Town" read "Street 1, 1000 Town".
                    AddPrintNode(relDoc, newNode, "relName", relation.FirstName & " " & relation.LastName)
                    AddPrintNode(relDoc, newNode, "relPhone", relation.PhoneNumber)
                    AddPrintNode(relDoc, newNode, "relWorkPhone", relation.WorkPhoneNumber)
                    AddPrintNode(relDoc, newNode, "relAddress", relation.StreetAddress & ", " & relation.Zip & " " & relation.City)
                Next
            Else
                'handle this patient do not have any relations
                newNode = relDoc.CreateElement("relation")
                relDoc.DocumentElement.AppendChild(newNode)
                AddPrintNode(relDoc, newNode, "relId", "-")
                AddPrintNode(relDoc, newNode, "relType", "-")
                AddPrintNode(relDoc, newNode, "relName", "-")
                AddPrintNode(relDoc, newNode, "relPhone", "-")
                AddPrintNode(relDoc, newNode, "relWorkPhone", "-")
                AddPrintNode(relDoc, newNode, "relAddress", "-")
            End If
            'handle the event data 
            If eventList IsNot Nothing AndAlso eventList.Count > 0 Then
                'add the found events
                For Each event1 As General.PatientEventObject In eventList
                    newNode = relDoc.CreateElement("event")
                    relDoc.DocumentElement.AppendChild(newNode)
                    AddPrintNode(relDoc, newNode, "status", event1.CurrentStateText)
                    AddPrintNode(relDoc, newNode, "type", eventKeyword.GetItemText(CStr(event1.Type)))
                    AddPrintNode(relDoc, newNode, "setBy", event1.CurrentStateUserName)
                    ' CStr formats the date using the current culture's settings.
                    AddPrintNode(relDoc, newNode, "date", CStr(event1.CurrentStateDate))
                Next
            Else
                'handle this patient do not have any events
                newNode = relDoc.CreateElement("event")
                relDoc.DocumentElement.AppendChild(newNode)
                AddPrintNode(relDoc, newNode, "status", "-")
                AddPrintNode(relDoc, newNode, "type", "-")
                AddPrintNode(relDoc, newNode, "setBy", "-")
                AddPrintNode(relDoc, newNode, "date", "-")
            End If
        End If

        Return relDoc
    End Function

    ''' <summary>
    ''' Unlike the generator helpers, this always appends the element, even when val is empty or
    ''' Nothing.
    ''' </summary>
    Private Shared Sub AddPrintNode(ByVal doc As XmlDocument, ByVal parentNode As XmlNode, ByVal name As String, ByVal val As String)
        Dim node As System.Xml.XmlNode = doc.CreateElement(name)
        node.InnerText = val
        parentNode.AppendChild(node)
    End Sub

    Public Shared Function CreatePrintData(ByRef patient As XmlDocument) As XmlDocument
        Dim doc As XmlDocument = New XmlDocument()
        ' The query is relative to the document node, so it finds patient only when that is the
        ' document element; otherwise the returned document has no root at all.
        Dim patientNode As XmlNode = patient.SelectSingleNode("patient")
        If patientNode IsNot Nothing Then
            Dim rootNode As XmlNode = doc.CreateElement("printerdata")
            doc.AppendChild(rootNode)
            rootNode.AppendChild(doc.ImportNode(patientNode, True))
        End If
        Return doc
    End Function

End Class
