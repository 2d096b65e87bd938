' Reads the default value of Word's App Paths key under HKLM, returning Nothing when the key is
' absent or cannot be opened.
Imports System

Public Class RegistryManager

    Public Function GetWinWordPath() As String
        Dim lo_sWinWordKey As String = "Software\Microsoft\Windows\CurrentVersion\App Paths\WINWORD.EXE\"
        Dim lo_rkLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim lo_rkWinWord As Microsoft.Win32.RegistryKey = Nothing
        Try
            ' Opened read-only; any exception, such as missing access rights, is swallowed and
            ' leaves the key Nothing.
            lo_rkWinWord = lo_rkLocalMachine.OpenSubKey(lo_sWinWordKey, False)
        Catch ex As Exception

        End Try
        lo_rkLocalMachine.Close()

        If lo_rkWinWord Is Nothing Then
            Return Nothing
        End If
        Try
            ' Finally closes the key after the value is read, also if the read throws.
            Return CStr(lo_rkWinWord.GetValue(""))
        Finally
            lo_rkWinWord.Close()
        End Try
    End Function

End Class
