''' <summary>
''' Gives typed exceptions for a missing clinic, a missing patient and a default case, each passing
''' its fault code, fault message and system message unchanged to AbstractException. The base class
''' keeps the fault message as the exception message and the code in HResult, and holds the system
''' message privately for GetSystemMessage.
''' </summary>
Public Class ClinicNotFoundException
	Inherits AbstractException

    Sub New(ByVal FaultCode As Integer, ByVal FaultMessage As String, ByVal SystemMessage As String)
		MyBase.New(FaultCode, FaultMessage, SystemMessage)
	End Sub
End Class
Public Class DefaultException
	Inherits AbstractException

    Sub New(ByVal FaultCode As Integer, ByVal FaultMessage As String, ByVal SystemMessage As String)
		MyBase.New(FaultCode, FaultMessage, SystemMessage)
	End Sub
End Class
Public Class PatientNotFoundException
	Inherits AbstractException

    Sub New(ByVal FaultCode As Integer, ByVal FaultMessage As String, ByVal SystemMessage As String)
		MyBase.New(FaultCode, FaultMessage, SystemMessage)
	End Sub
End Class
Public Class AbstractException
	Inherits Exception

    Private SystemMessage As String

    Public Sub New(ByVal FaultCode As Integer, ByVal FaultMessage As String, ByVal SystemMessage As String)
		MyBase.New(FaultMessage)
		' The fault code has no property of its own, so callers read it back through the
		' exception's HResult.
		HResult = FaultCode
		Me.SystemMessage = SystemMessage
	End Sub

    Public Function GetSystemMessage() As String
        Return Me.SystemMessage
    End Function
End Class
