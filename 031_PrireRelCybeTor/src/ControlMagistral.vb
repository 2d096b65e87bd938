' Embeds a module's editor, chosen by a module ID string, in a user control and ties a save button
' to the editor's state. The first time the control becomes visible, it launches the module into
' Panel1 through the UIP linker, keeps the returned Guid and subscribes to the editor's dirty and
' validated events. Button1 is enabled only while the editor is both dirty and validated, and
' clicking it saves; the M160E subclass only fixes the module ID.
Imports PrireRel.CybeTor.Framework

Public Class ControlMagistralM160E
    Inherits ControlMagistral

    Public Sub New()
        MyBase.New("M160E")
    End Sub
End Class

Public Class ControlMagistral
    Inherits System.Windows.Forms.UserControl
    Dim ModuleID As String

    Public Sub New(ByVal _ModuleID As String)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        ModuleID = _ModuleID
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim editor As Guid = Nothing
    ''' <summary>
    ''' Set once the editor is launched, so later visibility changes neither launch a second editor
    ''' nor attach the handlers again.
    ''' </summary>
    Dim loaded As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim garanti As BaseUIP = Framework.Statics.UIPLinker.getUIP(editor)
        If garanti.IsDirty Then
            garanti.SaveChanges()
            Me.Button1.Enabled = False
        End If
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)
        If Me.Visible AndAlso Not loaded Then

            Dim args As New FunctionArguments
            Dim launchargs As New LaunchFunctionEventAgrs(ModuleID, args)
            launchargs.ViewPort = Panel1
            Framework.Statics.UIPLinker.LaunchUIP(launchargs)
            editor = launchargs.LaunchedGuid
            Me.Button1.Enabled = False
            Me.Button2.Enabled = True

            loaded = True
            Dim b As BaseUIP = Framework.Statics.UIPLinker.getUIP(editor)
            AddHandler b.DirtyStateChanged, AddressOf DirtyStateChanged
            ' Both events go to one handler because the button depends on both flags together.
            AddHandler b.ValidatedChanged, AddressOf DirtyStateChanged
        End If

    End Sub

    Private Sub DirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim b As BaseUIP = Framework.Statics.UIPLinker.getUIP(editor)
        If b.IsDirty And b.IsValidated Then
            Me.Button1.Enabled = True
        Else
            Me.Button1.Enabled = False
        End If
    End Sub
End Class
