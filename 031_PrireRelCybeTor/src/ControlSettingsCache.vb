''' <summary>
''' Settings page under the server page: how long the data managers keep fetched data before they
''' ask the server again (Server/DataTimeout and Server/BasicDataTimeout in the client configuration).
''' </summary>
Public Class ControlSettingsCache
    Inherits System.Windows.Forms.UserControl
    Implements ISettingsControl

    ''' <summary>
    ''' Two label and up-down pairs, placed 30 px apart in InitializeComponent.
    ''' </summary>
    Friend WithEvents LabelDataTimeout As System.Windows.Forms.Label
    Friend WithEvents NumericDataTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelBasicDataTimeout As System.Windows.Forms.Label
    Friend WithEvents NumericBasicDataTimeout As System.Windows.Forms.NumericUpDown

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.LabelDataTimeout = New System.Windows.Forms.Label()
        Me.NumericDataTimeout = New System.Windows.Forms.NumericUpDown()
        Me.LabelBasicDataTimeout = New System.Windows.Forms.Label()
        Me.NumericBasicDataTimeout = New System.Windows.Forms.NumericUpDown()
        Me.SuspendLayout()
        Me.LabelDataTimeout.Location = New System.Drawing.Point(16, 20)
        Me.LabelDataTimeout.Size = New System.Drawing.Size(260, 20)
        Me.LabelDataTimeout.Text = "Data gemmes i (sekunder):"
        Me.NumericDataTimeout.Location = New System.Drawing.Point(280, 18)
        Me.NumericDataTimeout.Maximum = 86400
        Me.NumericDataTimeout.Size = New System.Drawing.Size(80, 20)
        Me.LabelBasicDataTimeout.Location = New System.Drawing.Point(16, 50)
        Me.LabelBasicDataTimeout.Size = New System.Drawing.Size(260, 20)
        Me.LabelBasicDataTimeout.Text = "Grunddata gemmes i (sekunder):"
        Me.NumericBasicDataTimeout.Location = New System.Drawing.Point(280, 48)
        Me.NumericBasicDataTimeout.Maximum = 86400
        Me.NumericBasicDataTimeout.Size = New System.Drawing.Size(80, 20)
        Me.Controls.Add(Me.LabelDataTimeout)
        Me.Controls.Add(Me.NumericDataTimeout)
        Me.Controls.Add(Me.LabelBasicDataTimeout)
        Me.Controls.Add(Me.NumericBasicDataTimeout)
        Me.Name = "ControlSettingsCache"
        Me.Size = New System.Drawing.Size(400, 100)
        Me.ResumeLayout(False)
    End Sub

    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Cache"
        End Get
    End Property

    ''' <summary>
    ''' A stored timeout above 86400 seconds (one day), the up-downs' Maximum, makes setting Value
    ''' throw ArgumentOutOfRangeException; the Minimum stays at its default of 0.
    ''' </summary>
    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        NumericDataTimeout.Value = Statics.LORVAFENConfiguration.DataTimeout
        NumericBasicDataTimeout.Value = Statics.LORVAFENConfiguration.BasicDataTimeout
    End Sub

    ''' <summary>
    ''' Saves both timeouts in seconds, each kept by its up-down between 0 and 86400.
    ''' </summary>
    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        Statics.LORVAFENConfiguration.DataTimeout = CInt(NumericDataTimeout.Value)
        Statics.LORVAFENConfiguration.BasicDataTimeout = CInt(NumericBasicDataTimeout.Value)
    End Sub
End Class
