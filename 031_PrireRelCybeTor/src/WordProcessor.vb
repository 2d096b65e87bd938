''' <summary>
''' Starts a process for the given file name in a normal window, so the file opens in whatever
''' program the shell associates with it.
''' </summary>
Public Class WordProcessor

    Public Sub Start(ByVal DataFileName As String)
        Dim myIEProcess As New Process
        Dim myRM As New RegistryManager
        myIEProcess.StartInfo.FileName = DataFileName
        myIEProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        myIEProcess.Start()
    End Sub

End Class
