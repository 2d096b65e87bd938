''' <summary>
''' Lets a control load its settings from XML and export them as XML.
''' </summary>
Public Interface IConfigurableControl
  Function SetConfigurationFromXML(ByRef RootNode As System.Xml.XmlNode) As Boolean
  Function GetConfigurationAsXML(ByVal Title As String, ByVal ParentNode As System.Xml.XmlNode) As Object
End Interface
