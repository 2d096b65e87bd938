''' <summary>
''' A dialog that hosts a ParserInput control in PanelPI and exposes the control's rich-text content
''' as JournalPhrase. The constructor builds and docks the control, the data provider then prepares
''' it for input, and OnLoad puts keyboard focus in its text box.
''' </summary>
Public Class FormJournalParserPhrasesEdit
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Private Sub ButtonNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Public Sub New(ByVal DataProvider As PrireRel.Journal.IJournalSearchDataProvider)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        PIStd = New ParserInput
        PIStd.BackColor = System.Drawing.Color.FromArgb(CType(231, Byte), CType(243, Byte), CType(255, Byte))
        PIStd.DebugMode = False
        PIStd.Name = "PIStd"
        PIStd.SyntaxHighlighting = True
        PIStd.TabIndex = 0
        PIStd.Dock = DockStyle.Fill

        PanelPI.Controls.Add(PIStd)
        ' The provider configures the control only after it is docked in the panel, and
        ' UncolorizedChanges is set after that.
        DataProvider.SetupInputControl(PIStd)
        PIStd.UncolorizedChanges = True
    End Sub

    Public Property JournalPhrase() As String
        Get
            If PIStd IsNot Nothing Then Return PIStd.RichTextBoxInput.Text
            Return Nothing
        End Get
        Set(ByVal value As String)
            If PIStd IsNot Nothing Then PIStd.RichTextBoxInput.Text = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        PIStd.RichTextBoxInput.Focus()
    End Sub
End Class
