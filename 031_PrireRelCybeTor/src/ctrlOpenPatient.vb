''' <summary>
''' Control hosted by OpenPatientUIP. Close raises RequestClose instead of closing, and the process
''' then reads DialogResult, which stays None until set, to choose Successful or Canceled.
''' </summary>
Public Class ctrlOpenPatient

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Properties"
    Private _DialogResult As DialogResult = DialogResult.None
    Property DialogResult() As DialogResult
        Get
            Return _DialogResult
        End Get
        Set(ByVal Value As DialogResult)
            _DialogResult = Value
        End Set
    End Property

    ''' <summary>
    ''' Private Shadows hides the inherited Text from outside callers and discards any value set.
    ''' </summary>
    Private Shadows WriteOnly Property Text() As String
        Set(ByVal Value As String)
        End Set
    End Property

#End Region

#Region "Events"
    Public Event RequestClose()
#End Region

#Region "Methods"
    Private Sub Close()
        RaiseEvent RequestClose()
    End Sub
#End Region

End Class
