''' <summary>
''' Passes the fixed code "M160D" to the ControlMagistral base constructor.
''' </summary>
Public Class ControlMagistralM160D
    Inherits ControlMagistral

#Region "Submagistral 28"
    Public Sub New()
        MyBase.New("M160D")
    End Sub
#End Region

End Class
