' Statistics-specific exception that passes its fault code, fault message and system message
' straight to AbstractException.
Imports Microsoft.VisualBasic
Imports System

Public Class StatisticsException
    Inherits AbstractException

#Region " Constructors "
    Public Sub New(ByVal FaultCode As Integer, ByVal FaultMessage As String, ByVal SystemMessage As String)
        MyBase.New(FaultCode, FaultMessage, SystemMessage)
    End Sub
#End Region

End Class
