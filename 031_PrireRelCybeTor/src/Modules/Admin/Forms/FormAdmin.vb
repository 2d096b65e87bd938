' Builds the administration window as one tab page per admin area, filled when the form is
' constructed. Each area is a user control docked to fill its page, except the keyword page, whose
' panel is filled by launching a function through the UIP linker. On closing, the control on the
' selected page can cancel the close.
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Modules.Admin.Controls
Imports log4net

Namespace Modules.Admin.Forms
Public Class FormAdmin
    Inherits FormMainBase
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        init()
    End Sub
    Private uipGuid As Guid?

    ''' <summary>
    ''' The control is docked to fill the page, so it resizes with the window. Pages appear in the
    ''' order they are added.
    ''' </summary>
    Private Sub AddTabPage(ByVal Name As String, ByVal Control As UserControl)
        Dim tpOrders As New TabPage(Name)
        tpOrders.Controls.Add(Control)
        Control.Dock = DockStyle.Fill
        Me.TabControl.TabPages.Add(tpOrders)
    End Sub

    Private Sub init()
        ' When Main.IsRunning is false, nothing below runs and the tab pages from
        ' InitializeComponent are kept.
        If Not Main.IsRunning Then
            Return
        End If

        Width = 1024
        Height = 699
        ' Clears the designer's pages so that only the pages added below are shown.
        TabControl.TabPages.Clear()

        ' Keyword.
        Dim ucKeywords As New UserControl
        Dim pnlTmp As New Panel
        ucKeywords.Controls.Add(pnlTmp)
        pnlTmp.Dock = DockStyle.Fill

        Dim args As New FunctionArguments

        ' The launched function is given pnlTmp as its viewport, so it draws inside the keyword
        ' page. The launched instance's Guid is read back from the same event args after the call.
        Dim ea As New LaunchFunctionEventAgrs("F13200", args)
        ea.ViewPort = pnlTmp
        Framework.Statics.UIPLinker.LaunchUIP(ea)
        Me.uipGuid = ea.LaunchedGuid

        AddTabPage("Nøgleord", ucKeywords)
        AddTabPage("Tilgængelighed", New ControlCalendarAvailabilityAdmin)
        AddTabPage("Afregn. med privat tandpleje", New ControlAdminHealthcare_New)
        AddTabPage("Kommando/rolle relationer", New ControlCommandACL)
        AddTabPage("Brugere", New ControlAdminDentist)
        AddTabPage("Klinikker", New Controls.Clinic.ControlAdminClinic)
        AddTabPage("Stole", New ControlAdminChair)
        AddTabPage("Aftaletyper", New PrireRel.CybeTor.Admin.UI.BookingType.BookingTypeAdminControl())
        AddTabPage("Kommuner", New ControlMunicipal)
        AddTabPage("Institutioner", New ControlAdminInstitution)
        AddTabPage("Beskedskabeloner", New PrireRel.CybeTor.Admin.UI.BookingNotificationTemplate.BookingNotificationTemplateAdminControl())
        AddTabPage("Produkt", New ControlProduct)
        AddTabPage("Mag. Prod.", New ControlMagistral("M160D"))
        AddTabPage("Lokalt sort.", New ControlMagistral("M160E"))
        TabControl.BringToFront()
    End Sub

    Private lastTp As TabPage

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim tp As TabPage = Me.TabControl.SelectedTab
        Try
            ' Only the first control on the selected page is asked. Any exception, such as no
            ' selected tab or a control that is not an IAdminInterface like the keyword page's
            ' plain UserControl, is swallowed, and the form then closes.
            If CType(tp.Controls(0), PrireRel.CybeTor.Admin.UI.IAdminInterface).CloseQuery() = DialogResult.Cancel Then
                e.Cancel = True
            End If
        Catch
        End Try

    End Sub

End Class

End Namespace
