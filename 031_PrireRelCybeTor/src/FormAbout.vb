''' <summary>
''' Shows product information that is filled in once, when the form is built: the two link labels
''' take their URLs from Statics.LORVAFENConfiguration and the version label shows the application's
''' ProductVersion. Clicking either link passes that label's displayed text to ExecuteLink, so
''' whatever Text a label holds is the target opened.
''' </summary>
Public Class FormAbout
    Inherits Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' Load configuration settings
        Me.LinkLabelProductSiteURL.Text = Statics.LORVAFENConfiguration.GetProductSiteURL()
        Me.LinkLabelProductOwnerURL.Text = Statics.LORVAFENConfiguration.GetProductOwnerURL()
        Me.LabelAboutVersionValue.Text = System.Windows.Forms.Application.ProductVersion
        Me.LabelCopyright.Text = "Copyright © 2002-" & Date.Today.Year & " Renmeno Denmark A/S."
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub

    Private Sub LinkLabelProductOwnerURL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelProductOwnerURL.LinkClicked
        ExecuteLink(Me.LinkLabelProductOwnerURL.Text)
    End Sub

    Private Sub LinkLabelProductSiteURL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelProductSiteURL.LinkClicked
        ExecuteLink(Me.LinkLabelProductSiteURL.Text)
    End Sub
End Class
