''' <summary>
''' Shows the warning text passed to the constructor. The find-new-slot button sets a flag and
''' cancels, so a caller that gets Cancel reads FindNewTimeClicked to tell that choice from a plain
''' dismissal.
''' </summary>
Public Class FormBookingWarnings
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub
    Public Sub New(ByVal Warnings As String)
        Me.New()
        TextBoxWarnings.Text = Warnings
    End Sub

    Private _FindNewTimeClicked As Boolean = False
    Public ReadOnly Property FindNewTimeClicked() As Boolean
        Get
            Return _FindNewTimeClicked
        End Get
    End Property

    Private Sub ButtonFindNewTimeSlot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFindNewTimeSlot.Click
        _FindNewTimeClicked = True
        ' On a modally shown form, assigning DialogResult closes it, so no Close call is needed
        ' here.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
