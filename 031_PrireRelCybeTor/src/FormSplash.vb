' A splash window that reports startup progress. The load handler sizes it, shows the product name
' and version, and makes it visible. Callers move the bar to a status constant or tick it forward,
' each time with a message. Every setter calls Update, so the change is painted at once instead of
' waiting for the message loop.
Imports System.Windows.Forms

Public Class FormSplash
    Inherits PrireRel.CybeTor.Controls.FormSuper
    Implements Framework.IFormSplash

#Region "Splash Progress Bar Status Codes"
    ''' <summary>
    ''' Bar values for the startup stages, rising to 100. ProgressBar.Value throws
    ''' ArgumentOutOfRangeException for any value outside the bar's Minimum to Maximum range.
    ''' </summary>
    Public Const STATUS_LOGIN_START As Integer = 10
    Public Const STATUS_LOGIN_END As Integer = 20
    Public Const STATUS_CONFIG As Integer = 30
    Public Const STATUS_KEYWORDS As Integer = 35
    Public Const STATUS_INSTITUTIONS As Integer = 40
    Public Const STATUS_CLINICS As Integer = 50
    Public Const STATUS_BOOKINGTYPES As Integer = 60
    Public Const STATUS_JOURNAL_DATA As Integer = 70
    Public Const STATUS_JOURNAL_SCHEMES As Integer = 80
    Public Const STATUS_CACHE As Integer = 90
    Public Const STATUS_EXTERNAL_MODULES As Integer = 95
    Public Const STATUS_GUI As Integer = 100
#End Region

    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 432
        Me.Height = 264

        LabelVersion.Text = Application.ProductName & " v" & Application.ProductVersion

        Me.Visible = True
        Update()
    End Sub

    Public Overloads Sub SetStatusProgress(ByVal index As Integer, ByVal msg As String)
        ProgressBarStatus.Value = index
        LabelStatus.Text = msg
        Update()
    End Sub

    
    Public Overloads Sub SetStatusMessage(ByVal msg As String)
        LabelStatus.Text = msg
        Update()
    End Sub

    Public Sub cmdClose()
        Me.Visible = False
        Me.Close()
        Me.Finalize()
    End Sub


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    ''' <summary>
    ''' Advances the bar by 2 from its current value, so 40 becomes 42. A tick past the bar's
    ''' Maximum makes SetStatusProgress throw.
    ''' </summary>
    Public Sub SetStatusProgressTick(ByVal msg As String) Implements Framework.IFormSplash.SetStatusProgressTick
        SetStatusProgress(ProgressBarStatus.Value + 2, msg)
    End Sub

End Class
