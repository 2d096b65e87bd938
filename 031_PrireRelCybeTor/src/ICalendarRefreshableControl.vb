''' <summary>
''' RefreshContent receives no details, so an implementer cannot tell which part of the journal
''' changed.
''' </summary>
Public Interface ICalendarRefreshableControl
    ''' <summary>
    ''' Refreshes the contents of the control, based on journal changes.
    ''' </summary>
    Sub RefreshContent()
End Interface
