''' <summary>
''' Button clicks are only forwarded as events, and the hosting form decides what execute and
''' refresh do.
''' </summary>
Public Class ControlStatisticsFront
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Raised with the clicked button as sender, so handlers should not rely on sender being this
    ''' control.
    ''' </summary>
    Public Event ExecuteStatistics As System.EventHandler
    Public Event RefreshStatistics As System.EventHandler

    Private Sub ButtonExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecute.Click
        RaiseEvent ExecuteStatistics(sender, e)
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RaiseEvent RefreshStatistics(sender, e)
    End Sub
End Class
