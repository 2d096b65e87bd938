Imports System.ComponentModel
Imports System.Windows.Forms.ComponentModel.Com2Interop
Public Class FormShortcuts
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

  
    ''' <summary>
    ''' ButtonOk carries DialogResult.Cancel, so closing here ends the dialog as cancelled.
    ''' </summary>
    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub
End Class
