Imports System.Xml
''' <summary>
''' Class handling retrieval of strings from a ressource file
''' </summary>
''' <remarks></remarks>
Public Class ResourcePool

    Private HT As Hashtable

    ''' <summary>
    ''' Loads the strings from the specified Xml file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Dim XD As New XmlDocument

        ' Loading throws if the file is missing or not well-formed XML, so the pool cannot be
        ' constructed.
        XD.Load(System.IO.Path.Combine(Statics.LORVAFENConfiguration.ConfigFolder, "LORVAFENStrings.xml"))

        HT = New Hashtable
        ' If the root is not LORVAFENStrings, the pool stays empty and every lookup returns an empty
        ' string.
        Dim XR As XmlNode = XD.SelectSingleNode("/LORVAFENStrings")

        If Not XR Is Nothing Then
            Dim XN As XmlNode
            Dim id, value As String
            XN = XR.FirstChild
            While Not XN Is Nothing
                id = XN.Name
                value = XN.InnerText

                ' Each child node's name is the key; a repeated name makes Hashtable.Add throw and
                ' aborts loading.
                HT.Add(id, value)
                XN = XN.NextSibling
            End While
        End If
    End Sub


    ''' <summary>
    ''' Returns the string with the specified id
    ''' </summary>
    ''' <param name="Id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetString(ByVal Id As String) As String
        ' Keys are case-sensitive; an unknown id returns an empty string instead of throwing.
        If HT.ContainsKey(Id) Then
            Return CStr(HT(Id))
        Else
            Return ""
        End If
    End Function

End Class
