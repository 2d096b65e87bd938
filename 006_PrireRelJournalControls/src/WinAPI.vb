Imports System.Runtime.InteropServices

' Window messages that ParserInput and JournalTextBox send to their rich edit box. They reach
' user32 on Windows only; elsewhere (Mono) the box has no such messages and the calls do nothing.
Namespace WinAPI

    ''' <summary>
    ''' Edit control messages and the last Win32 error text.
    ''' </summary>
    Public Class General

        Public Class EditControl
            Public Const WM_SETREDRAW As Integer = &HB
            Public Const EM_LINEINDEX As Integer = 187
        End Class

        <DllImport("user32", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)>
        Private Shared Function SendMessageUser32(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
        End Function

        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return IntPtr.Zero
            Return SendMessageUser32(hWnd, msg, wParam, lParam)
        End Function

        Public Shared Function GetLastErrorMessageDescription() As String
            ' Must be read before any other interop call, since SetLastError only keeps the code
            ' from the most recent one.
            Return New System.ComponentModel.Win32Exception(Marshal.GetLastWin32Error()).Message
        End Function

    End Class

    ''' <summary>
    ''' Character formatting of the selection in a rich edit control.
    ''' </summary>
    Public Class RichEditControl

        Public Const EM_SETCHARFORMAT As Integer = &H444
        Public Const SCF_SELECTION As Integer = 1
        Public Const CFM_COLOR As Integer = &H40000000

        ''' <summary>
        ''' The CHARFORMAT2 structure; cbSize must hold its marshalled size.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
        Public Structure CharFormat2
            Public cbSize As Integer
            Public dwMask As Integer
            Public dwEffects As Integer
            Public yHeight As Integer
            Public yOffset As Integer
            Public crTextColor As Integer
            Public bCharSet As Byte
            Public bPitchAndFamily As Byte
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
            Public szFaceName As String
            Public wWeight As Short
            Public sSpacing As Short
            Public crBackColor As Integer
            Public lcid As Integer
            Public dwReserved As Integer
            Public sStyle As Short
            Public wKerning As Short
            Public bUnderlineType As Byte
            Public bAnimation As Byte
            Public bRevAuthor As Byte
            Public bReserved1 As Byte
        End Structure

        <DllImport("user32", EntryPoint:="SendMessageA", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
        Private Shared Function SendMessageUser32(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As CharFormat2) As Integer
        End Function

        Public Shared Function SendMessageA(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As CharFormat2) As Integer
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return 0
            Return SendMessageUser32(New IntPtr(hWnd), msg, wParam, lParam)
        End Function

    End Class

End Namespace
