' Reports whether a URL can be opened for reading with WebClient; any exception, such as an HTTP
' error or malformed URL, gives False.
Imports System
Imports System.Net

Public Class WebManager

    Public Function UrlExists(ByVal Url As String) As Boolean
        Dim client As New WebClient()
        Try
            client.OpenRead(Url).Close()
            Return True
        Catch ex As Exception
            Return False
        Finally
            client.Dispose()
        End Try
    End Function

End Class
