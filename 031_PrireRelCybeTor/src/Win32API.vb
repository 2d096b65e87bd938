''' <summary>
''' Windows message and virtual-key numbers compared against Message.Msg and Message.WParam in
''' key previews.
''' </summary>
Public Class Win32API
    Public Const WM_KEYDOWN As Integer = &H100
    Public Const VK_ESCAPE As Integer = &H1B
End Class
