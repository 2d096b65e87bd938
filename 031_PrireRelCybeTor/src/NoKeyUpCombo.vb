Public Class NoKeyUpCombo
    Inherits ComboBox

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' 257 is WM_KEYUP. Dropping it means the combo never sees key releases.
        If m.Msg <> 257 Then
            MyBase.WndProc(m)
        End If
    End Sub
End Class
