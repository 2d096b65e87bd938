' Keeps a private list of the threads it started and looks them up by name or instance to check
' liveness or to abort and forget them. Only threads passed to StartThread are known. A lookup by
' name returns the first match in start order, so a later thread with the same name is hidden by
' an earlier one.
Imports System
Imports System.Threading

Public Class ThreadingManager

    Private ActiveThreads As New ArrayList

    Public Sub StartThread(ByRef aThread As System.Threading.Thread)
        ' The thread is started before it is recorded; if Start throws, it is never tracked.
        aThread.Start()
        ActiveThreads.Add(aThread)
    End Sub


    Public Function threadExists(ByVal name As String) As Boolean
        If GetThreadByName(name) Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function isThreadAlive(ByVal name As String) As Boolean
        Dim theThread As System.Threading.Thread
        theThread = GetThreadByName(name)
        If theThread IsNot Nothing Then
            Return theThread.IsAlive
        Else
            Return False
        End If
    End Function

    Public Function GetThreadByName(ByVal name As String) As System.Threading.Thread
        Dim aThread As System.Threading.Thread
        Dim aThreadName As String
        For Each aThread In ActiveThreads
            aThreadName = aThread.Name
            ' VB string equality treats Nothing as "", so looking up "" matches an unnamed thread.
            If aThreadName = name Then
                Return aThread
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A thread not started through this manager gives False even if it is running.
    ''' </summary>
    Public Function isThreadAlive(ByRef thread As System.Threading.Thread) As Boolean
        If ActiveThreads.Contains(thread) Then
            Return thread.IsAlive
        Else
            Return False
        End If
    End Function

    Public Sub TerminateThread(ByVal name As String)
        Dim aThread As System.Threading.Thread
        aThread = GetThreadByName(name)
        If Not aThread Is Nothing Then
            TerminateThread(aThread)
        End If
    End Sub

    Public Sub TerminateThread(ByRef aThread As System.Threading.Thread)
        If Not aThread Is Nothing Then
            If aThread.IsAlive Then
                Dim name = aThread.Name
                Try
                    ' Any exception from Abort is swallowed.
                    aThread.Abort()
                Catch
                End Try
            End If
            ' The thread is removed from the list whether or not it was alive.
            ActiveThreads.Remove(aThread)
            ' Because the argument is ByRef, the caller's variable becomes Nothing too.
            aThread = Nothing
        End If
    End Sub


    Public Sub New()
    End Sub


End Class
