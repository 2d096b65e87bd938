''' <summary>
''' Docks a main status bar at the bottom, registers it for status messages and forwards its
''' user-info request.
''' </summary>
Public Class FormAdminAvailabilityEdit

    Public Sub New()
        InitializeComponent()

        SBM = New PrireRel.Controls.StatusBarMain
        Me.Controls.Add(SBM)
        Main.LORVAFENStatusMessageHandler.AddListener(SBM)
        SBM.Dock = DockStyle.Bottom
    End Sub
    Private Sub SBM_ShowUserInfo() Handles SBM.ShowUserInfo
        Main.ShowUserInfo()
    End Sub
End Class
