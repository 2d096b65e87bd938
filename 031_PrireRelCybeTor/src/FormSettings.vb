' Hosts a set of settings pages in a tree navigator, where each tree node's Tag holds one page
' control that implements ISettingsControl. Selecting a node docks its page into PanelPage and
' shows a title built from the subjects of the node and its ancestors. On load, the tree is built
' and then every page loads its items, or, for a user who is not authenticated, only the second
' top-level page loads and the tree is locked. OK saves the same set of pages, pushes some
' configuration values to shared objects, saves the server configuration and closes the form.
Option Explicit On
Option Strict On


Public Class FormSettings
    Inherits PrireRel.CybeTor.Controls.FormSuper

    ''' <summary>
    ''' Status bar docked at the bottom of the form; its ShowUserInfo event is forwarded to Main.
    ''' </summary>
    Private WithEvents SBM As New PrireRel.Controls.StatusBarMain

    ''' <summary>
    ''' Each page is created once and kept for the form's lifetime, so switching nodes moves the
    ''' same instance in and out of PanelPage and keeps edits until they are saved.
    ''' </summary>
    Private SettingsPageServer As ControlSettingsServer
    Private SettingsPagePatient As ControlSettingsPatient
    Private SettingsPageBooking As ControlSettingsBooking
    Private SettingsPageClient As ControlSettingsClient
    Private SettingsPageCache As ControlSettingsCache
    Private SettingsPageOffice As ControlSettingsOffice
    Private SettingsPagePrinter As ControlSettingsPrinter
    Private SettingsPageBookingCalendar As ControlSettingsBookingCalendar
    Private SettingsPageBookingGeneral As ControlSettingsBookingGeneral
    Private SettingsPageBookingList As ControlSettingsBookingList
    Private SettingsPageBookingCalendarColors As ControlSettingsBookingCalendarColors
    Private SettingsPageJournal As ControlSettingsJournal
    Private SettingsPageScanner As ControlSettingsScanner


    Public Sub New()
        MyBase.New()

        SettingsPageServer = New ControlSettingsServer
        SettingsPagePatient = New ControlSettingsPatient
        SettingsPageBooking = New ControlSettingsBooking
        SettingsPageClient = New ControlSettingsClient
        SettingsPageCache = New ControlSettingsCache
        SettingsPageOffice = New ControlSettingsOffice
        SettingsPagePrinter = New ControlSettingsPrinter
        SettingsPageBookingCalendar = New ControlSettingsBookingCalendar
        SettingsPageBookingGeneral = New ControlSettingsBookingGeneral
        SettingsPageBookingList = New ControlSettingsBookingList
        SettingsPageBookingCalendarColors = New ControlSettingsBookingCalendarColors
        SettingsPageJournal = New ControlSettingsJournal
        SettingsPageScanner = New ControlSettingsScanner

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Explanatory text for two labels on the client page; this runs after the pages exist and
        ' after InitializeComponent.
        SettingsPageClient.LabelClientClinic.Text = "En klient har typisk en relation til en klinik." & vbCrLf & _
        "Dette kaldes stamklinikken." & vbCrLf & vbCrLf & _
        "Vælg den stamklinik som klient programmet repræsenterer."

        SettingsPageClient.LabelAutoUpdateInfo.Text = "Dette program kan selv hente nye programopdateringer fra en central lokation." & vbCrLf & _
        "Informationer og retningslinier mht. brug af denne feature skal følge gældende retningslinier."

        Me.Controls.Add(Me.SBM)
        Me.SBM.Dock = DockStyle.Bottom

        ' Registering the bar with the shared handler lets SetStatusMessage calls reach this bar.
        Main.LORVAFENStatusMessageHandler.AddListener(Me.SBM)
    End Sub

    ''' <summary>
    ''' The control must implement ISettingsControl, or the DirectCast throws InvalidCastException.
    ''' The new node is returned so the caller can nest later nodes under it.
    ''' </summary>
    Private Function AddNode(ByVal c As Control, Optional ByVal ParentNode As TreeNode = Nothing) As TreeNode
        Dim t As New TreeNode
        t.Tag = c
        Dim sc As ISettingsControl = DirectCast(c, ISettingsControl)
        t.Text = sc.Subject
        If ParentNode Is Nothing Then
            Me.TreeViewNavigator.Nodes.Add(t)
        Else
            ParentNode.Nodes.Add(t)
        End If
        Return (t)
    End Function

    ''' <summary>
    ''' n1 is reused as the current parent. Cache goes under Server, and Booking and BookingList go
    ''' under BookingGeneral. n1 then becomes BookingCalendar, so Colors nests one level deeper. The
    ''' top-level order matters, because index 1 (Server) is used directly by Load and OK.
    ''' </summary>
    Private Sub NavigatorInit()
        TreeViewNavigator.Nodes.Clear()
        Dim n1 As TreeNode
        n1 = AddNode(Me.SettingsPageClient, Nothing)
        n1 = AddNode(Me.SettingsPageServer, Nothing)
        AddNode(Me.SettingsPageCache, n1)
        AddNode(Me.SettingsPagePatient, Nothing)
        n1 = AddNode(Me.SettingsPageBookingGeneral, Nothing)
        AddNode(Me.SettingsPageBooking, n1)
        AddNode(Me.SettingsPageBookingList, n1)
        n1 = AddNode(Me.SettingsPageBookingCalendar, n1)
        AddNode(Me.SettingsPageBookingCalendarColors, n1)
        AddNode(Me.SettingsPageOffice, Nothing)
        AddNode(Me.SettingsPagePrinter, Nothing)
        AddNode(Me.SettingsPageJournal, Nothing)
        AddNode(Me.SettingsPageScanner, Nothing)

        TreeViewNavigator.ExpandAll()

        Me.SelectControl(TreeViewNavigator.Nodes.Item(0))
    End Sub

    Public Sub SetStatusMessage(ByVal Msg As String)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(Msg)
    End Sub

    ''' <summary>
    ''' Walks every root and recurses into its children, so nested pages load as well.
    ''' </summary>
    Private Sub NodesLoad()
        Dim n As TreeNode
        For Each n In Me.TreeViewNavigator.Nodes
            NodeLoad(n)
        Next
    End Sub

    ''' <summary>
    ''' Depth first, with the parent loaded before its children. A node without a Tag is skipped,
    ''' but its children are still visited.
    ''' </summary>
    Private Sub NodeLoad(ByVal Node As TreeNode)
        If Node.Tag IsNot Nothing Then
            DirectCast(Node.Tag, ISettingsControl).LoadItems()
        End If
        Dim n As TreeNode
        For Each n In Node.Nodes
            NodeLoad(n)
        Next
    End Sub

    Private Sub NodesSave()
        Dim n As TreeNode
        For Each n In Me.TreeViewNavigator.Nodes
            NodeSave(n)
        Next
    End Sub

    ''' <summary>
    ''' Same traversal order as NodeLoad, so every page that was loaded is also saved.
    ''' </summary>
    Private Sub NodeSave(ByVal Node As TreeNode)
        If Node.Tag IsNot Nothing Then
            DirectCast(Node.Tag, ISettingsControl).SaveItems()
        End If
        Dim n As TreeNode
        For Each n In Node.Nodes
            NodeSave(n)
        Next
    End Sub

    Private Sub FormSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NavigatorInit()
        ' Without authentication, only the server page (top-level index 1) is shown and loaded,
        ' and the disabled tree stops the other pages from being reached.
        If Not PrireRel.Framework.Statics.TMCUser.Authenticated Then
            Me.SelectControl(TreeViewNavigator.Nodes.Item(1))
            TreeViewNavigator.Enabled = False
            DirectCast(TreeViewNavigator.Nodes.Item(1).Tag, ISettingsControl).LoadItems()
        Else
            NodesLoad()
        End If
    End Sub

    ''' <summary>
    ''' The save path mirrors the load path. Only the server page is saved when the user is not
    ''' authenticated. SaveServerConfiguration runs in both branches.
    ''' </summary>
    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        If Not PrireRel.Framework.Statics.TMCUser.Authenticated Then
            DirectCast(TreeViewNavigator.Nodes.Item(1).Tag, ISettingsControl).SaveItems()
        Else
            NodesSave()
            PrireRel.CybeTor.Controls.FormSuper.UseAlternateIcon = Statics.LORVAFENConfiguration.UseAlternateIcon
            ' The icon is recalculated only when both the configuration and the front form exist.
            If Not (Statics.LORVAFENConfiguration Is Nothing Or Main.LORVAFENFormFront Is Nothing) Then Main.LORVAFENFormFront.RecalcIcon()
            ' Both undo managers get the same limit from the configuration.
            Main.LORVAFENBookingUndoManager.MaxUndos = Statics.LORVAFENConfiguration.UndoCount
            Main.LORVAFENAvailabilityUndoManager.MaxUndos = Statics.LORVAFENConfiguration.UndoCount
        End If
        Statics.LORVAFENConfiguration.SaveServerConfiguration()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The panel is cleared first so that only one page is docked at a time. The title prepends
    ''' each tagged ancestor's subject; for example, subjects A, B and C from root to leaf give "A -
    ''' B - C". A node without a Tag leaves the panel empty and the label unchanged.
    ''' </summary>
    Private Sub SelectControl(ByVal node As TreeNode)
        PanelPage.Controls.Clear()
        If node.Tag IsNot Nothing Then
            Dim c As Control
            Dim s As String
            c = DirectCast(node.Tag, Control)
            Me.PanelPage.Controls.Add(c)
            c.Dock = DockStyle.Fill
            s = DirectCast(c, ISettingsControl).Subject
            While node.Parent IsNot Nothing
                node = node.Parent
                If node.Tag IsNot Nothing Then
                    s = DirectCast(node.Tag, ISettingsControl).Subject & " - " & s
                End If
            End While
            Me.LabelSubject.Text = s
        End If
    End Sub

    ''' <summary>
    ''' Runs on every selection change in the tree.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewNavigator.AfterSelect
        SelectControl(e.Node)
    End Sub

    ''' <summary>
    ''' Forwards the status bar's request to Main.
    ''' </summary>
    Private Sub SBM_ShowUserInfo() Handles SBM.ShowUserInfo
        Main.ShowUserInfo()
    End Sub
End Class
