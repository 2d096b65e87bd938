Public Class FormError
    Inherits PrireRel.CybeTor.Controls.FormSuper

#Region "State"
    Enum State
        ShortErrorMessage
        LongErrorMessage
    End Enum
#End Region

#Region "Fields"
    Private _State As State
#End Region

#Region "Show"
    Public Sub ShowErr()
        Me.Activate()
        Me.ButtonOK.Focus()
        ' Blocks until the dialog closes.
        Me.ShowDialog()
    End Sub
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SuspendLayout()

        _State = State.ShortErrorMessage
        ' Starts collapsed. This must match ShortErrorMessage and the 180 used when collapsing.
        Me.Height = 180
        Me.TextSystemError.Visible = False
        With Me
            .Text = Statics.LORVAFENResourcePool.GetString("WTL_ERR_MSG")
        End With

        ResumeLayout()
        Me.ButtonOK.Focus()

    End Sub

    ''' <summary>
    ''' The error dialog that 022's ErrorHandler opens: it shows the wrapped error's message, and
    ''' its report is what "Vis systemfejl" shows.
    ''' </summary>
    Public Sub New(ByVal Wrapper As PrireRel.Framework.ErrorWrapper)
        Me.New()
        Me.TextMessage.Text = Wrapper.Message
        Me.TextSystemError.Text = Wrapper.Text
    End Sub

#End Region

#Region "Hendelser"
    Private Sub FormError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ButtonOK.Focus()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If _State = State.ShortErrorMessage Then
            Me.TextSystemError.Visible = True
            ' TextSystemError is anchored top and bottom, so it stretches into the added height
            ' below the link.
            Me.Height = 400
            _State = State.LongErrorMessage
            Me.ButtonOK.Focus()

            Me.Refresh()

        ElseIf _State = State.LongErrorMessage Then
            Me.TextSystemError.Visible = False
            Me.Height = 180
            _State = State.ShortErrorMessage
            Me.ButtonOK.Focus()
            Me.Refresh()
        End If

    End Sub

    Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click
        ' ButtonOK has DialogResult None, so this is what closes the dialog and ends ShowDialog.
        ' Close first: Mono's modal loop enables the windows it disabled only when the dialog is
        ' closed, not when it is disposed while shown.
        Close()
        Dispose()
    End Sub
#End Region
End Class
