''' <summary>
''' Carries a fixed message and has no inner exception or extra data.
''' </summary>
Public Class ForcedException
    Inherits System.ApplicationException

    Public Sub New()
        MyBase.New("Forced exception")
    End Sub

End Class
