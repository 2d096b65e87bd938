''' <summary>
''' Application-wide key filter that records Shift and Ctrl up/down state across calls and, on a
''' key-down of F2 while Shift is held, launches function "F99000" through UIPLinker and consumes
''' that key. In SimpleClient mode it returns False at once, and it returns False for every other
''' message, so those all pass through.
''' </summary>
Public Class MessageFilterGlobal
    Implements IMessageFilter
    Dim shiftdown As Boolean = False
    Dim ctrldown As Boolean = False

    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        If LORVAFENConfiguration.SimpleClient Then
            Exit Function
        End If
        Dim WM_KEYDOWN = &H100
        Dim WM_KEYUP = &H101

        ' The key code is the low 16 bits of WParam; for example a WParam of &H71 gives Keys.F2.
        Dim key As System.Windows.Forms.Keys = CInt(m.WParam.ToInt64() And &HFFFF)
        If (m.Msg = WM_KEYDOWN) And (key = Keys.ShiftKey) Then
            shiftdown = True
        End If

        If (m.Msg = WM_KEYUP) And (key = Keys.ShiftKey) Then
            shiftdown = False
        End If

        If (m.Msg = WM_KEYDOWN) And (key = Keys.ControlKey) Then
            ctrldown = True
        End If
        If (m.Msg = WM_KEYUP) And (key = Keys.ControlKey) Then
            ctrldown = False
        End If

        If shiftdown = True And m.Msg = WM_KEYDOWN And (key = Keys.F2) Then

            Dim FuntionArguments As New Framework.FunctionArguments
            Dim e As New Framework.LaunchFunctionEventAgrs("F99000", FuntionArguments)
            If Framework.Statics.UIPLinker IsNot Nothing Then
                Framework.Statics.UIPLinker.LaunchUIP(e)
            End If
            ' True is returned even when UIPLinker is Nothing, so Shift+F2 is consumed whether or
            ' not anything was launched.
            Return True
        End If
    End Function

End Class
