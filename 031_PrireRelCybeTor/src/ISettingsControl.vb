''' <summary>
''' Interface for controls that are shown in the administration interface
''' </summary>
Public Interface ISettingsControl
  ReadOnly Property Subject() As String
  ''' <summary>
  ''' Neither LoadItems nor SaveItems reports failure, so implementers must handle errors
  ''' themselves.
  ''' </summary>
  Sub LoadItems()
  Sub SaveItems()
End Interface
