''' <summary>
''' Titles the window on load with an appointment-overview caption naming the user from
''' Statics.TMCUser.
''' </summary>
Public Class FormTodaysWork
    Inherits PrireRel.CybeTor.Controls.FormSuper


    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.Text = "Oversigt over aftaler " & PrireRel.Framework.Statics.TMCUser.UserName & " var den sidste til at rette"
    End Sub
End Class
