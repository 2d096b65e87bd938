' A progress window whose bar is configured by SetProgress and advanced one step per StepIt.
' Before returning the cancel flag to its caller, StepIt pumps pending messages so that Escape or
' Button2 can set that flag.
Imports PrireRel.CybeTor.Controls

Public Class FormProgress
    Inherits FormSuper

    ''' <summary>
    ''' Nothing here clears the flag, so once it is set every later StepIt returns True.
    ''' </summary>
    Private _Cancel As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub SetProgress(ByVal min As Integer, ByVal max As Integer, ByVal val As Integer, ByVal Title As String)
        ProgressBar1.Minimum = min
        ProgressBar1.Maximum = max
        ProgressBar1.Value = val
        ProgressBar1.Step = 1
        Me.Text = Title
    End Sub

    Public Function StepIt() As Boolean
        ProgressBar1.PerformStep()
        Update()
        Application.DoEvents()

        Return _Cancel
    End Function

    Protected Overrides Sub OnKeyPress(e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Escape) Then
            _Cancel = True
        End If
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        _Cancel = True
    End Sub

End Class
