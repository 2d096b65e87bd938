Imports log4net

Imports PrireRel.Data
Imports PrireRel.Controls
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Data
Imports PrireRel.General

Partial Class FormMainBase

	''' <summary>
	''' Dispose the form
	''' </summary>
	''' <param name="disposing"></param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If Main.IsRunning Then
			If disposing Then

				'Setting simple client property to false becaue this client will be closed.
				LORVAFENConfiguration.SimpleClient = False
				LORVAFENConfiguration.SaveClientConfiguration()

				log.Debug("---------------------------")
				log.Debug("FormMainBase is disposing...(" & Me.GetType().Name & ")")

				LORVAFENStatusMessageHandler.RemoveListener(SBM)
				PrireRel.CybeTor.Framework.Statics.LORVAFENFormContainer.Remove(Me)
				RemoveHandler PrireRel.Framework.Statics.UserLoggedIn, AddressOf UserLoggedIn
				RemoveHandler PrireRel.Framework.Statics.CurrentDeciderChanged, AddressOf DeciderChanged

				Dim idx As Integer = 1
				Dim f As Form
				log.Debug("--------tmtformcontainer content------")
				For Each f In PrireRel.CybeTor.Framework.Statics.LORVAFENFormContainer
					log.Debug(idx & ". " & f.GetType().FullName)
					idx += 1
				Next
				log.Debug("--------------------------------------")
				If Not SBM Is Nothing Then
					SBM.Dispose()
					SBM = Nothing
				End If
				If HelpProvider IsNot Nothing Then
					HelpProvider.HelpNamespace = Nothing
					HelpProvider.Dispose()
				End If

				If Not (components Is Nothing) Then
					components.Dispose()
				End If

				HelpProvider = Nothing

			End If

			MyBase.Dispose(disposing)
		End If
	End Sub

	Private components As System.ComponentModel.IContainer

	Friend WithEvents MenuItem14 As MenuItem
	Friend WithEvents MenuItemFindBookings As MenuItem
	Friend WithEvents MenuItemSwitchToReception As MenuItem
	Friend WithEvents MenuItemScan As MenuItem
	Friend WithEvents PrintDialog As PrintDialog
	Friend WithEvents MenuMain As MainMenu
	Friend WithEvents MenuItemFile As MenuItem
	Friend WithEvents MenuItemFileSimple As MenuItem
	Friend WithEvents MenuItemNew As MenuItem
	Friend WithEvents menuItemLogoff As MenuItem
	Friend WithEvents menuItemLogOffSimple As MenuItem
	Friend WithEvents menuItemExit As MenuItem
	Friend WithEvents menuItemExitSimple As MenuItem
	Friend WithEvents MenuItemShow As MenuItem
	Friend WithEvents menuItemFindPatient As MenuItem
	Friend WithEvents MenuItemHelp As MenuItem
	Friend WithEvents MenuItemHelpAbout As MenuItem
	Friend WithEvents MenuItemHelpFAQ As MenuItem
	Friend WithEvents menuItemHelpHelp As MenuItem
	Friend WithEvents MenuItemHelpSupport As MenuItem
	Friend WithEvents MenuItemHidden As MenuItem
	Friend WithEvents MenuItemModules As MenuItem
	Friend WithEvents MenuItemShortCutFind As MenuItem
	Friend WithEvents ToolTipMain As ToolTip
	Friend WithEvents MenuItemWindowClose As MenuItem
	Friend WithEvents HelpProvider As HelpProvider
	Friend WithEvents PrintDocument As Drawing.Printing.PrintDocument
	Friend WithEvents MenuItemShortCutPrint As MenuItem
	Friend WithEvents MenuItemSettings As MenuItem

	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItemOpenPatient As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItemShortcuts As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItemNewPatient As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItemXMLDebugger As System.Windows.Forms.MenuItem
	Friend WithEvents menuItemAdministation As MenuItem
	Friend WithEvents MenuItemBooking As MenuItem
	Friend WithEvents MenuItem4 As MenuItem
	Friend WithEvents MenuItem6 As MenuItem
	Friend WithEvents MenuItem7 As MenuItem
	Friend WithEvents MenuItem8 As MenuItem
	Friend WithEvents menuItemAvailability As MenuItem
	Friend WithEvents MenuItem10 As MenuItem
	Friend WithEvents MenuItem3 As MenuItem
	Friend WithEvents MenuItem9 As MenuItem
	Friend WithEvents MenuItemWorkingList As MenuItem
	Friend WithEvents MenuItem11 As MenuItem
	Friend WithEvents MenuItemPrint As MenuItem
	Friend WithEvents MenuItem13 As MenuItem
	Friend WithEvents MenuItem12 As MenuItem
	Friend WithEvents menuItemBKTPD As MenuItem
	Friend WithEvents menuItemBKTFO As MenuItem
	Friend WithEvents MenuItemStatistics As MenuItem
	Friend WithEvents MenuItemHenvisninger As MenuItem
	Friend WithEvents MenuItemEdiPortal As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItemDDEServer As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItemWebServer As System.Windows.Forms.MenuItem

	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMainBase))
		Me.MenuMain = New System.Windows.Forms.MainMenu(Me.components)
		Me.MenuItemFile = New System.Windows.Forms.MenuItem()
		Me.MenuItemFileSimple = New System.Windows.Forms.MenuItem()
		Me.MenuItem5 = New System.Windows.Forms.MenuItem()
		Me.MenuItemOpenPatient = New System.Windows.Forms.MenuItem()
		Me.MenuItemNew = New System.Windows.Forms.MenuItem()
		Me.MenuItemNewPatient = New System.Windows.Forms.MenuItem()
		Me.MenuItemWindowClose = New System.Windows.Forms.MenuItem()
		Me.MenuItem1 = New System.Windows.Forms.MenuItem()
		Me.menuItemLogoff = New System.Windows.Forms.MenuItem()
		Me.menuItemLogOffSimple = New System.Windows.Forms.MenuItem()
		Me.menuItemExit = New System.Windows.Forms.MenuItem()
		Me.menuItemExitSimple = New System.Windows.Forms.MenuItem()
		Me.MenuItem11 = New System.Windows.Forms.MenuItem()
		Me.MenuItemPrint = New System.Windows.Forms.MenuItem()
		Me.MenuItemShow = New System.Windows.Forms.MenuItem()
		Me.menuItemFindPatient = New System.Windows.Forms.MenuItem()
		Me.MenuItemBooking = New System.Windows.Forms.MenuItem()
		Me.MenuItemFindBookings = New System.Windows.Forms.MenuItem()
		Me.MenuItemSwitchToReception = New System.Windows.Forms.MenuItem()
		Me.MenuItemScan = New System.Windows.Forms.MenuItem()
		Me.MenuItem6 = New System.Windows.Forms.MenuItem()
		Me.MenuItemStatistics = New System.Windows.Forms.MenuItem()
		Me.MenuItem8 = New System.Windows.Forms.MenuItem()
		Me.MenuItem9 = New System.Windows.Forms.MenuItem()
		Me.MenuItem3 = New System.Windows.Forms.MenuItem()
		Me.MenuItemHenvisninger = New System.Windows.Forms.MenuItem()
		Me.MenuItemEdiPortal = New System.Windows.Forms.MenuItem()
		Me.MenuItemWorkingList = New System.Windows.Forms.MenuItem()
		Me.MenuItem10 = New System.Windows.Forms.MenuItem()
		Me.MenuItem12 = New System.Windows.Forms.MenuItem()
		Me.MenuItem7 = New System.Windows.Forms.MenuItem()
		Me.menuItemAvailability = New System.Windows.Forms.MenuItem()
		Me.MenuItem13 = New System.Windows.Forms.MenuItem()
		Me.menuItemBKTPD = New System.Windows.Forms.MenuItem()
		Me.menuItemBKTFO = New System.Windows.Forms.MenuItem()
		Me.MenuItem4 = New System.Windows.Forms.MenuItem()
		Me.menuItemAdministation = New System.Windows.Forms.MenuItem()
		Me.MenuItem14 = New System.Windows.Forms.MenuItem()
		Me.MenuItemSettings = New System.Windows.Forms.MenuItem()
		Me.MenuItemModules = New System.Windows.Forms.MenuItem()
		Me.MenuItemHelp = New System.Windows.Forms.MenuItem()
		Me.MenuItemHelpAbout = New System.Windows.Forms.MenuItem()
		Me.menuItemHelpHelp = New System.Windows.Forms.MenuItem()
		Me.MenuItem2 = New System.Windows.Forms.MenuItem()
		Me.MenuItemShortcuts = New System.Windows.Forms.MenuItem()
		Me.MenuItemHelpFAQ = New System.Windows.Forms.MenuItem()
		Me.MenuItemHelpSupport = New System.Windows.Forms.MenuItem()
		Me.MenuItemDDEServer = New System.Windows.Forms.MenuItem()
		Me.MenuItemWebServer = New System.Windows.Forms.MenuItem()
		Me.MenuItemHidden = New System.Windows.Forms.MenuItem()
		Me.MenuItemShortCutFind = New System.Windows.Forms.MenuItem()
		Me.MenuItemShortCutPrint = New System.Windows.Forms.MenuItem()
		Me.MenuItemXMLDebugger = New System.Windows.Forms.MenuItem()
		Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
		Me.HelpProvider = New System.Windows.Forms.HelpProvider()
		Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
		Me.PrintDialog = New System.Windows.Forms.PrintDialog()
		Me.SuspendLayout()
		'
		'MenuMain
		'
		Me.MenuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFile, Me.MenuItemFileSimple, Me.MenuItemShow, Me.MenuItemModules, Me.MenuItemHelp, Me.MenuItemHidden})
		'
		'MenuItemFile
		'
		Me.MenuItemFile.Index = 0
		Me.MenuItemFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItemNew, Me.MenuItemWindowClose, Me.MenuItem1, Me.menuItemLogoff, Me.menuItemExit, Me.MenuItem11, Me.MenuItemPrint})
		Me.MenuItemFile.Text = "&Fil"
		Me.MenuItemFile.Name = "File"
		'
		'MenuItem5
		'
		Me.MenuItem5.Index = 0
		Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemOpenPatient})
		Me.MenuItem5.Text = "Å&bn"
		'
		'MenuItemOpenPatient
		'
		Me.MenuItemOpenPatient.Index = 0
		Me.MenuItemOpenPatient.Shortcut = System.Windows.Forms.Shortcut.CtrlO
		Me.MenuItemOpenPatient.Text = "&Patient"
		'
		'MenuItemNew
		'
		Me.MenuItemNew.Index = 1
		Me.MenuItemNew.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemNewPatient})
		Me.MenuItemNew.Text = "&Ny.."
		'
		'MenuItemNewPatient
		'
		Me.MenuItemNewPatient.Index = 0
		Me.MenuItemNewPatient.Shortcut = System.Windows.Forms.Shortcut.CtrlN
		Me.MenuItemNewPatient.Text = "&Patient"
		'
		'MenuItemWindowClose
		'
		Me.MenuItemWindowClose.Index = 2
		Me.MenuItemWindowClose.Shortcut = System.Windows.Forms.Shortcut.CtrlF4
		Me.MenuItemWindowClose.Text = "&Luk"
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 3
		Me.MenuItem1.Text = "-"
		'
		'menuItemLogoff
		'
		Me.menuItemLogoff.Index = 4
		Me.menuItemLogoff.Shortcut = System.Windows.Forms.Shortcut.F12
		Me.menuItemLogoff.Text = "Log &ud"
		'
		'menuItemExit
		'
		Me.menuItemExit.Index = 5
		Me.menuItemExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
		Me.menuItemExit.Text = "&Afslut"
		'
		'MenuItem11
		'
		Me.MenuItem11.Index = 6
		Me.MenuItem11.Text = "-"
		'
		'MenuItemPrint
		'
		Me.MenuItemPrint.Index = 7
		Me.MenuItemPrint.Text = "Print"
		'
		'MenuItemFileSimple
		'
		Me.MenuItemFileSimple.Index = 5
		Me.MenuItemFileSimple.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemLogOffSimple, Me.menuItemExitSimple})
		Me.MenuItemFileSimple.Text = "&Reception"
		Me.MenuItemFileSimple.Name = "FileSimple"
		'
		'menuItemLogOffSimple
		'
		Me.menuItemLogOffSimple.Index = 0
		Me.menuItemLogOffSimple.Shortcut = System.Windows.Forms.Shortcut.F12
		Me.menuItemLogOffSimple.Text = "Log &på Renmeno Tand"
		'
		'menuItemExitSimple
		'
		Me.menuItemExitSimple.Index = 1
		Me.menuItemExitSimple.Shortcut = System.Windows.Forms.Shortcut.AltF4
		Me.menuItemExitSimple.Text = "&Afslut"
		'
		'MenuItemShow
		'
		Me.MenuItemShow.Index = 1
		Me.MenuItemShow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemAdministation, Me.MenuItem14, Me.MenuItemBooking, Me.MenuItemFindBookings, Me.MenuItem6, Me.MenuItem3, Me.MenuItemEdiPortal, Me.menuItemFindPatient, Me.MenuItem8, Me.MenuItemHenvisninger, Me.MenuItem9, Me.MenuItem12, Me.MenuItem10, Me.MenuItemScan, Me.MenuItemSettings, Me.menuItemBKTPD, Me.menuItemBKTFO, Me.MenuItemStatistics, Me.menuItemAvailability, Me.MenuItem4, Me.MenuItemDDEServer, Me.MenuItemWebServer, Me.MenuItem7, Me.MenuItem13, Me.MenuItemSwitchToReception})
		Me.MenuItemShow.Text = "&Vis"
		Me.MenuItemShow.Name = "Show"
		'
		'menuItemAdministation
		'
		Me.menuItemAdministation.Index = 0
		Me.menuItemAdministation.Text = "A&dministration"
		'
		'MenuItem14
		'
		Me.MenuItem14.Index = 1
		Me.MenuItem14.Text = "-"
		'
		'MenuItemBooking
		'
		Me.MenuItemBooking.Index = 2
		Me.MenuItemBooking.Shortcut = System.Windows.Forms.Shortcut.F4
		Me.MenuItemBooking.Text = "&Aftalebog"
		'
		'MenuItemFindBookings
		'
		Me.MenuItemFindBookings.Index = 3
		Me.MenuItemFindBookings.Shortcut = System.Windows.Forms.Shortcut.F9
		Me.MenuItemFindBookings.Text = "Afta&le søgning"
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 4
		Me.MenuItem6.Text = "Dag&ens rettede aftaler"
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 5
		Me.MenuItem3.Text = "Dagens rettede &journaler"
		'
		'MenuItemEdiPortal
		'
		Me.MenuItemEdiPortal.Index = 6
		Me.MenuItemEdiPortal.Text = ediPortalIntegration.GetMainPageModule().Description
		'
		'menuItemFindPatient
		'
		Me.menuItemFindPatient.Index = 7
		Me.menuItemFindPatient.Shortcut = System.Windows.Forms.Shortcut.F3
		Me.menuItemFindPatient.Text = "&Find patient"
		'
		'MenuItem8
		'
		Me.MenuItem8.Index = 8
		Me.MenuItem8.Text = "Fritvalgsindtastning"
		'
		'MenuItemHenvisninger
		'
		Me.MenuItemHenvisninger.Index = 9
		Me.MenuItemHenvisninger.Text = "&Henvisninger"
		'
		'MenuItem9
		'
		Me.MenuItem9.Index = 10
		Me.MenuItem9.Text = "Orto&visitations-serie"
		'
		'MenuItem10
		'
		Me.MenuItem10.Index = 11
		Me.MenuItem10.Text = "-"
		'
		'MenuItemScan
		'
		Me.MenuItemScan.Index = 12
		Me.MenuItemScan.Shortcut = System.Windows.Forms.Shortcut.F2
		Me.MenuItemScan.Text = "Aktiver scanning"
		'
		'MenuItemSettings
		'
		Me.MenuItemSettings.Index = 13
		Me.MenuItemSettings.Text = "&Indstillinger"
		'
		'MenuItemStatistics
		'
		Me.MenuItemStatistics.Index = 14
		Me.MenuItemStatistics.Text = "&Statistik"
		'
		'menuItemAvailability
		'
		Me.menuItemAvailability.Index = 15
		Me.menuItemAvailability.Text = "&Tilgængelighed"
		'
		'MenuItem4
		'
		Me.MenuItem4.Index = 16
		Me.MenuItem4.Text = "-"
		'
		'MenuItemDDEServer
		'
		Me.MenuItemDDEServer.Index = 17
		Me.MenuItemDDEServer.Text = "DDE server"
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 18
		Me.MenuItem7.Text = "Eksterne ydere"
		'
		'MenuItem13
		'
		Me.MenuItem13.Index = 19
		Me.MenuItem13.Text = "Skema designer"
		'
		'MenuItemSwitchToReception
		'
		Me.MenuItemSwitchToReception.Index = 21
		Me.MenuItemSwitchToReception.Shortcut = System.Windows.Forms.Shortcut.AltF1
		Me.MenuItemSwitchToReception.Text = "Receptionsvindue"
		'
		'MenuItemWorkingList
		'
		Me.MenuItemWorkingList.Index = 9
		Me.MenuItemWorkingList.Text = "Min &opgaveliste"
		'
		'MenuItem12
		'
		Me.MenuItem12.Index = 11
		Me.MenuItem12.Text = "MedCom"
		'
		'menuItemBKTPD
		'
		Me.menuItemBKTPD.Enabled = False
		Me.menuItemBKTPD.Index = 15
		Me.menuItemBKTPD.Tag = "bktpd"
		Me.menuItemBKTPD.Text = "PRIDANIA Patient Data"
		Me.menuItemBKTPD.Visible = False
		'
		'menuItemBKTFO
		'
		Me.menuItemBKTFO.Enabled = False
		Me.menuItemBKTFO.Index = 16
		Me.menuItemBKTFO.Tag = "bktfo"
		Me.menuItemBKTFO.Text = "PRIDANIA Fakturaoversigt"
		Me.menuItemBKTFO.Visible = False
		'
		'MenuItemModules
		'
		Me.MenuItemModules.Index = 2
		Me.MenuItemModules.Text = "Moduler"
		Me.MenuItemModules.Name = "Modules"
		'
		'MenuItemHelp
		'
		Me.MenuItemHelp.Index = 3
		Me.MenuItemHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemHelpAbout, Me.menuItemHelpHelp, Me.MenuItem2, Me.MenuItemShortcuts, Me.MenuItemHelpFAQ, Me.MenuItemHelpSupport})
		Me.MenuItemHelp.Text = "&Hjælp"
		Me.MenuItemHelp.Name = "Help"
		'
		'MenuItemHelpAbout
		'
		Me.MenuItemHelpAbout.Index = 0
		Me.MenuItemHelpAbout.Text = "&Om Renmeno Tand"
		'
		'menuItemHelpHelp
		'
		Me.menuItemHelpHelp.Index = 1
		Me.menuItemHelpHelp.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.menuItemHelpHelp.Text = "&Hjælp"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 2
		Me.MenuItem2.Text = "-"
		'
		'MenuItemShortcuts
		'
		Me.MenuItemShortcuts.Index = 3
		Me.MenuItemShortcuts.Text = "Genvejstaster"
		'
		'MenuItemHelpFAQ
		'
		Me.MenuItemHelpFAQ.Index = 4
		Me.MenuItemHelpFAQ.Text = "&Spørgsmål && Svar"
		'
		'MenuItemHelpSupport
		'
		Me.MenuItemHelpSupport.Index = 5
		Me.MenuItemHelpSupport.Text = "&Support"
		'
		'MenuItemWebServer
		'
		Me.MenuItemWebServer.Index = 18
		Me.MenuItemWebServer.Text = "Webserver"
		'
		'MenuItemHidden
		'
		Me.MenuItemHidden.Index = 4
		Me.MenuItemHidden.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemShortCutFind, Me.MenuItemShortCutPrint, Me.MenuItemXMLDebugger})
		Me.MenuItemHidden.Text = "Hidden"
		Me.MenuItemHidden.Name = "Hidden"
		Me.MenuItemHidden.Visible = False
		'
		'MenuItemShortCutFind
		'
		Me.MenuItemShortCutFind.Index = 0
		Me.MenuItemShortCutFind.Shortcut = System.Windows.Forms.Shortcut.CtrlF
		Me.MenuItemShortCutFind.Text = "ShortCutFind"
		'
		'MenuItemShortCutPrint
		'
		Me.MenuItemShortCutPrint.Index = 1
		Me.MenuItemShortCutPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.MenuItemShortCutPrint.Text = "ShortcutPrintForm"
		'
		'MenuItemXMLDebugger
		'
		Me.MenuItemXMLDebugger.Index = 2
		Me.MenuItemXMLDebugger.Shortcut = System.Windows.Forms.Shortcut.ShiftF2
		Me.MenuItemXMLDebugger.Text = "ShortcutXMLDebugger"
		'
		'HelpProvider
		'
		Me.HelpProvider.HelpNamespace = ""
		'
		'FormMainBase
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(631, 432)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.MenuMain
		Me.Name = "FormMainBase"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = " -  v1.0.0.0 -  v1.0.0.0"
		Me.ResumeLayout(False)

	End Sub

End Class
