''' <summary>
''' Windows form that wires Click handlers for its Search and Close buttons; both handlers have
''' empty bodies, so clicking either button runs no code.
''' </summary>
Public Class FormFamilyMemberSearch


    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

    End Sub

End Class
