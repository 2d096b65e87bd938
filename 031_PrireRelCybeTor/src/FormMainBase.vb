' Serves as the shared base for the application's main windows, giving them a common menu bar,
' status bar, title handling and close behaviour. When Main.IsRunning is true, the constructor
' builds the status bar and registers it as a status listener. Outside a simple client it also
' docks that bar, subscribes to login and decider events, sets the help path and adds the form to
' LORVAFENFormContainer. It then reorders the menus and shows or hides items from keyword
' settings. Menu handlers either open forms directly or pass a function id to UIPLinker.LaunchUIP,
' often after a role check. OnClosing offers to save when HasUnsavedChanges is set and calls the
' overridable Save.
Imports log4net
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Environment

Imports Microsoft.PointOfService

Imports PrireRel.Data
Imports PrireRel.Controls
Imports PrireRel.Framework
Imports PrireRel.CybeTor.BM
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Journal.BM
Imports PrireRel.General
Imports PrireRel.CybeTor.EdiPortal
Imports PrireRel.CybeTor.Dentist.DL

Public Class FormMainBase
	Inherits PrireRel.CybeTor.Controls.FormSuper

	''' <summary>
	''' Named after the declaring type through reflection, so every instance shares the logger of
	''' FormMainBase rather than one per subclass.
	''' </summary>
	Private Shared ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
	''' <summary>
	''' Separate logger named "Performance", used here only to time opening the booking module.
	''' </summary>
	Private Shared PerformanceLog As ILog = LogManager.GetLogger("Performance")

#Region " Windows Form Designer generated code "

	''' <summary>
	''' Declared WithEvents so SBM_ShowUserInfo can handle its event. It stays Nothing unless
	''' Main.IsRunning at construction. In a simple client it is created and registered as a
	''' listener but never added to the form.
	''' </summary>
	Protected WithEvents SBM As StatusBarMain

	''' <summary>
	''' Filled by BuildFormImage and replaced on each call, so each print uses a fresh capture.
	''' </summary>
	Private memImage As Bitmap

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()



		' All runtime setup sits behind Main.IsRunning. When it is false, the form keeps the
		' designer's menus and size and has no status bar.
		If Main.IsRunning Then
			SBM = New StatusBarMain()
			LORVAFENStatusMessageHandler.AddListener(SBM)
			' A simple client skips docking the status bar, the event subscriptions, the help
			' path, container registration and the fixed size. The menu changes below still apply
			' to it.
			If Not LORVAFENConfiguration.SimpleClient Then

				Me.Controls.Add(SBM)
				SBM.Dock = DockStyle.Bottom
				SBM.BringToFront()

				' Both events end in RecalcTitle, so the appended system info in the caption
				' follows the current user and decider.
				AddHandler PrireRel.Framework.Statics.UserLoggedIn, AddressOf UserLoggedIn
				AddHandler PrireRel.Framework.Statics.CurrentDeciderChanged, AddressOf DeciderChanged

				If Main.IsRunning Then

					' The help folder comes from the config folder: it is lowercased, the
					' "config\" segment is removed, and then "\help\" and the configured file name
					' are added. For example, "C:\App\Config\" becomes "c:\app\" before "\help\"
					' and the name are appended.
					HelpProvider.HelpNamespace = LORVAFENConfiguration.ConfigFolder.ToLower.Replace("config\", "") & "\help\" & LORVAFENConfiguration.GetHelpFileName()

					' Registering here is what lets ValidateQuit count open forms and
					' MenuItemSwitchToReception find a FormFront.
					PrireRel.CybeTor.Framework.Statics.LORVAFENFormContainer.Add(Me)

					log.Debug("--------------------------------------")
					log.Debug("FormMainBase is initializing...(" & Me.GetType().Name & ")")

					Dim idx As Integer = 1
					Dim f As Form
					log.Debug("--------tmtformcontainer content------")
					' Lists the container's forms by full type name, numbered from 1 in order of
					' registration.
					For Each f In PrireRel.CybeTor.Framework.Statics.LORVAFENFormContainer
						log.Debug(idx & ". " & f.GetType().FullName)
						idx += 1
					Next
					log.Debug("--------------------------------------")

					' Each runtime main window opens at a fixed 1024 by 699 size, whatever the
					' designer set.
					Me.Width = 1024
					Me.Height = 699
				End If
			End If
			' The menus are set up in a client started in reception mode too, as it returns to them
			' (FormFront.ChangeModus).
					' The Modules menu is always removed at runtime. Removed by its place in the list:
					' under Mono the designer's Index does not move an item, and Remove goes by Index.
					MenuItemModules.Parent.MenuItems.RemoveAt(MenuItemModules.Parent.MenuItems.IndexOf(MenuItemModules))
					' Reception's designer Index (5) puts it last, after Hjælp, as Windows does; under Mono it
					' is moved there, so that the view menu is the second (FormPatient.SetupMenu).
					MenuItemFileSimple.Parent.MenuItems.RemoveAt(MenuItemFileSimple.Parent.MenuItems.IndexOf(MenuItemFileSimple))
					MenuMain.MenuItems.Add(MenuItemFileSimple)
					' Handle keyword for PRIDANIA module in menu items.
					If DataManagerFactory.KeywordDataManager IsNot Nothing Then
						' The PRIDANIA items appear only when EnablePRIDANIA, trimmed and uppercased,
						' equals "Y". Any other value hides and disables them.
						If DirectCast(DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GlobalSettings.GetItemValue("EnablePRIDANIA").Trim.ToUpper() = "Y" Then
							menuItemBKTPD.Visible = True
							menuItemBKTPD.Enabled = True
							menuItemBKTFO.Visible = True
							menuItemBKTFO.Enabled = True
						Else
							menuItemBKTPD.Visible = False
							menuItemBKTPD.Enabled = False
							menuItemBKTFO.Visible = False
							menuItemBKTFO.Enabled = False
						End If
					End If
					'Handle keywords for server menu's
					If String.IsNullOrEmpty(DirectCast(DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GlobalSettings.GetItemValue("DDEservice")) Then
						' The DDE server item is hidden when the DDEservice setting is empty or
						' missing. Unlike the PRIDANIA items, it is never made visible here, so a
						' non-empty value leaves the designer's state.
						MenuItemDDEServer.Enabled = False
						MenuItemDDEServer.Visible = False
					End If

					' Same rule for the web server item, driven by the WebServerUrl setting.
					If String.IsNullOrEmpty(DirectCast(DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GlobalSettings.GetItemValue("WebServerUrl")) Then
						MenuItemWebServer.Enabled = False
						MenuItemWebServer.Visible = False
					End If

		End If

	End Sub

	''' <summary>
	''' The getter returns the decorated caption that is actually shown, not the raw title the
	''' caller set.
	''' </summary>
	Public Overrides Property Text() As String
		Get
			Return MyBase.Text
		End Get
		Set(ByVal Value As String)
			' The raw title is kept so that RecalcTitle can decorate it again without adding the
			' system info twice.
			OriginalTitle = Value
			MyBase.Text = Tools.AppendSysInfo(OriginalTitle)
		End Set
	End Property

#End Region

	''' <summary>
	''' Read only by OnClosing. Derived forms set it to get the save prompt when they close.
	''' </summary>
	Public HasUnsavedChanges As Boolean = False
	Private OriginalTitle As String = ""
	''' <summary>
	''' Used only by BuildFormImage to copy the form's screen pixels into memImage.
	''' </summary>
	Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
	''' <summary>
	''' One integration object per form, used only by MenuItemEdiPortal_Click.
	''' </summary>
	Private ediPortalIntegration As New EdiPortalIntegration

	''' <summary>
	''' Always forwards to the application-wide handler. SetStatusbarText does the same only for MDI
	''' containers.
	''' </summary>
	Public Sub SetStatusMessage(ByVal Msg As String)
		Main.LORVAFENStatusMessageHandler.SetStatusMessage(Msg)
	End Sub

	Private Sub MenuItemHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelpAbout.Click
		If Main.IsRunning Then
			Dim form As New FormAbout
			form.Show()
		End If
	End Sub

	''' <summary>
	''' Always launches a new M900 instance. The web server item below reuses an existing one
	''' instead.
	''' </summary>
	Private Sub MenuItemDDEServer_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemDDEServer.Click
		If Main.IsRunning Then
			Dim args As New PrireRel.CybeTor.Framework.FunctionArguments
			Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M900", args)
			Framework.Statics.UIPLinker.LaunchUIP(lfevargs)
		End If
	End Sub

	''' <summary>
	''' If a UIP for M901 already exists, getFirstUIPGuid returns a non-empty Guid and that instance
	''' is activated. Only Guid.Empty leads to a new launch.
	''' </summary>
	Private Sub MenuItemWebServer_Click(sender As Object, e As EventArgs) Handles MenuItemWebServer.Click
		If Main.IsRunning Then
			Dim guid As Guid = Framework.Statics.UIPLinker.getFirstUIPGuid("M901")
			If guid = Guid.Empty Then
				Dim args As New PrireRel.CybeTor.Framework.FunctionArguments
				Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M901", args)
				Framework.Statics.UIPLinker.LaunchUIP(lfevargs)
			Else
				Framework.Statics.UIPLinker.activateUIP(guid)
			End If
		End If
	End Sub

	Private _FormName As String
	Public Property FormName() As String
		Get
			Return _FormName
		End Get
		Set(ByVal Value As String)
			_FormName = Value
		End Set
	End Property

	''' <summary>
	''' On a form that is not an MDI container, the message is ignored.
	''' </summary>
	Protected Sub SetStatusbarText(ByVal Message As String)
		If Me.IsMdiContainer Then
			Main.LORVAFENStatusMessageHandler.SetStatusMessage(Message)
		End If
	End Sub

	Private PrintWholeForm As Boolean = False

	''' <summary>
	''' The bitmap takes the form's outer Size, but only the client rectangle is copied, starting at
	''' the top-left corner of both. Any exception is swallowed, so DefaultPrint goes on with
	''' whatever memImage holds.
	''' </summary>
	Private Sub BuildFormImage()
		Try
			Dim source As Graphics = Me.CreateGraphics()
			Dim destSize As System.Drawing.Size = Size
			memImage = New Bitmap(destSize.Width, destSize.Height, source)
			Dim dest As Graphics = Graphics.FromImage(memImage)
			Dim sourceHandle As IntPtr = source.GetHdc
			Dim destHandle As IntPtr = dest.GetHdc
			BitBlt(destHandle, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height, sourceHandle, 0, 0, 13369376)
			' The device contexts taken by GetHdc are handed back right after the copy.
			source.ReleaseHdc(sourceHandle)
			dest.ReleaseHdc(destHandle)

		Catch
		End Try
	End Sub

	''' <summary>
	''' Assigning through the Text setter runs Tools.AppendSysInfo again on the stored raw title.
	''' </summary>
	Private Sub RecalcTitle()
		Me.Text = OriginalTitle
	End Sub

	''' <summary>
	''' Subscribed in the constructor. It logs the new user's identifiers and refreshes the caption.
	''' </summary>
	Private Sub UserLoggedIn(ByVal User As User)
		log.DebugFormat("userlogin detected in {0} {1} {2} {3} {4}", Me.Name, User.UserId, User.UserName, User.Name, User.Initials)
		RecalcTitle()
	End Sub

	''' <summary>
	''' Subscribed in the constructor. It logs the new decider's identifiers and refreshes the
	''' caption.
	''' </summary>
	Private Sub DeciderChanged(ByVal Decider As User)
		log.DebugFormat("decider changed detected in {0} {1} {2} {3} {4}", Me.Name, Decider.UserId, Decider.UserName, Decider.Name, Decider.Initials)
		RecalcTitle()
	End Sub

	Private Sub MenuItemSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSettings.Click
		' The settings dialog is modal and is disposed once it closes. The shortcuts form below is
		' modeless and is not disposed here.
		Dim f As New FormSettings
		f.ShowDialog()
		f.Dispose()
	End Sub

	Private Sub MenuItemShortcuts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemShortcuts.Click
		Dim f As New FormShortcuts
		f.Show()
	End Sub

	Private Sub MenuItemHelpFAQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelpFAQ.Click
		Main.ExecuteLink(LORVAFENConfiguration.GetFAQURL())
	End Sub

	Private Sub MenuItemHelpSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelpSupport.Click
		Main.ExecuteLink(LORVAFENConfiguration.GetSupportURL())
	End Sub

	Private Sub MenuItemOpenPatient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOpenPatient.Click

		Dim f As New FormOpenPatient
		' The dialog is owned by this form. Only an OK result opens the patient, using the CPR the
		' dialog returns.
		Dim r As System.Windows.Forms.DialogResult = f.ShowDialog(Me)
		If r = Windows.Forms.DialogResult.OK Then
			Main.ShowPatientByCpr(f.GetPatientCpr)
		End If

	End Sub

	Protected Sub MenuItemNewPatient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemNewPatient.Click
		' Opens a patient form with Nothing as its argument, as the entry point for a new patient.
		Dim p As New FormPatient(Nothing)
		p.Show()
	End Sub

	Protected Sub menuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemExit.Click, menuItemExitSimple.Click
		' Closing runs OnClosing, so unsaved changes are still prompted for.
		Me.Close()
	End Sub


	Protected Sub MenuItemLogoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemLogoff.Click
		' Logs off by sending an F12 keystroke to the active window, rather than calling any
		' logout code directly.
		System.Windows.Forms.SendKeys.Send("{F12}")
	End Sub

	Protected Sub MenuItemLogoffSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemLogOffSimple.Click
		' If a login form already exists, it is only brought forward.
		If Not Main.GetLoginForm Is Nothing Then
			Main.GetLoginForm.Activate()
		Else
			' The order matters: the current user's configuration is saved before Logout, and it
			' is loaded again only after a successful Login and UIP re-initialisation, so each
			' user's settings stay with that user.
			If Main.CloseForms_Economy_And_Administration Then
				Main.LORVAFENUserConfiguration.Save()
				PrireRel.Framework.Statics.TMCUser.Logout()
				If Main.Login() Then
					Framework.Statics.UIPLinker.DisplayLoginFunction()
					Main.InitUIPSystem()
					Main.LORVAFENUserConfiguration.Load()
				End If
			End If
		End If
		' This step runs after every branch above, even when Login fails. It works only when this
		' window is itself a FormFront; otherwise it shows an error and returns.
		Dim ff As FormFront = TryCast(Me, FormFront)
		If ff Is Nothing Then
			Framework.Statics.MessageHandler.ShowMessage("TM Tand hovedvinduet kunne ikke lokaliseres - og der kunne derfor ikke skiftes til 'normal-tilstand'", "Fejl ved lokalisering af Hovedvindue", MessageBoxIcon.Error)
			Return
		End If
		ff.ChangeModus(False)
	End Sub

	''' <summary>
	''' Returns False as soon as the user declines to quit. Example: if the other forms will not
	''' close and the container holds exactly FormFront and FormFindPatients, it still returns True.
	''' FormFront with FormBooking returns False.
	''' </summary>
	Protected Function ValidateQuit() As Boolean
		If Not Statics.LORVAFENMessageHandler.ShouldQuitApp Then Return False
		If Not Main.CloseAllFormsButFront Then
			'Opgavedukser vil ikke lukke til close
			If PrireRel.CybeTor.Framework.Statics.LORVAFENFormContainer.Count = 2 AndAlso PrireRel.Framework.Tools.ContainsType(PrireRel.CybeTor.Framework.Statics.LORVAFENFormContainer, GetType(FormFindPatients), False) Then
				Return True
			End If
			Return False
		End If
		Return True
	End Function

	Protected Sub MenuItemUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub

	Private Sub MenuItemHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemHelpHelp.Click
		Help.ShowHelp(Me, HelpProvider.HelpNamespace)
	End Sub

	Private Sub MenuItemShortCutPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemShortCutPrint.Click
		' The check goes by the form's Name, not its type, so a renamed subclass would not be
		' skipped.
		If Me.Name.Equals("FormPatient") OrElse Me.Name.Equals("FormFront") Then Return
		DefaultPrint()
	End Sub

	Protected Sub DefaultPrint()
		' The capture runs before the print dialog appears, so the dialog's own window is not
		' copied into the image. Printing happens only when the user confirms with OK.
		BuildFormImage()
		PrintDialog.Document = PrintDocument
		Dim pd As DialogResult = PrintDialog.ShowDialog()
		If pd = DialogResult.OK Then
			PrintDocument.Print()
		End If
	End Sub

	Private Sub menuItemModule_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		' Has no Handles clause, so it only runs for items wired to it with AddHandler. The item's
		' caption is used as the function id, and no arguments are passed.
		Dim mi As MenuItem = DirectCast(sender, MenuItem)
		Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs(mi.Text, Nothing)
		Framework.Statics.UIPLinker.LaunchUIP(lfevargs)
	End Sub

	Public Sub menuItemBooking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBooking.Click
		If Main.IsRunning Then
			' The elapsed time covers constructing and showing FormBooking and is logged with two
			' decimals, so 1.234 seconds is written as "1.23".
			Dim start As DateTime = DateTime.Now
			Dim newForm As New FormBooking()
			newForm.Show()

			Dim timeElapsed As TimeSpan = DateTime.Now.Subtract(start)
			PerformanceLog.Info("OpenBookingModule. Total seconds : " & timeElapsed.TotalSeconds.ToString("0.00"))
		End If
	End Sub

	Private Sub menuItemAdministration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemAdministation.Click
		If Main.IsRunning Then
			' Only LORVAFENAdmin users get in. Without a Tag, holding Shift launches M1020 instead
			' of FormAdmin. A Tag, when present, is used as the function id.
			If PrireRel.Framework.Statics.TMCUser.Roles.Contains("LORVAFENAdmin") Then
				Dim adminForm As MenuItem = CType(sender, MenuItem)
				If adminForm.Tag Is Nothing Then
					' Reads the Shift key state at the moment of the click, masked out of any
					' other modifier keys.
					If (Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then
						Dim newForm As New Modules.Admin.Forms.FormAdmin
						newForm.Show()
					Else
						Dim args As New PrireRel.CybeTor.Framework.FunctionArguments
						Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M1020", args)
						Framework.Statics.UIPLinker.LaunchUIP(lfevargs)
					End If
				Else
					Dim args As New PrireRel.CybeTor.Framework.FunctionArguments
					Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs(CStr(adminForm.Tag), args)
					Framework.Statics.UIPLinker.LaunchUIP(lfevargs)
				End If
			Else
				MessageBox.Show("Du har ikke adgang til administrations delen.", "Administration", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
		End If
	End Sub

	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		If Main.IsRunning Then
			Dim f As New FormTodaysWork()
			f.Show()
		End If
	End Sub

	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		If Main.IsRunning Then
			Dim f As New ExternalVendorForm()
			f.Show()
		End If
	End Sub

	Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		If Main.IsRunning Then
			' Users who are not accountants get a message and nothing opens.
			If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
				MessageBox.Show("Kun regnskabsansvarlige og administratorer kan tilgå dette menupunkt.", "Fritvalgsindtastning")
				Return
			End If
			Dim f As New PrireRel.CybeTor.Modules.Economy.Forms.FormContractInvoiceOverview
			f.Show()

		End If
	End Sub

	Private Sub menuItemAvailability_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemAvailability.Click
		If Main.IsRunning Then
			Dim f As New FormAdminAvailabilityEdit
			f.Show()
		End If
	End Sub

	Public Shared Sub ShowHelp(ByVal Sender As Object)
		Dim hp As New HelpProvider
		' Sender must be a Control, because DirectCast throws for any other type.
		Help.ShowHelp(DirectCast(Sender, Control), hp.HelpNamespace)
	End Sub

	Private Sub MenuItemWorkingList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemWorkingList.Click
		Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M800", Nothing)
		Framework.Statics.UIPLinker.LaunchUIP(lfevargs)

	End Sub

	''' <summary>
	''' A public entry point so other code can trigger the statistics handler with empty event
	''' arguments.
	''' </summary>
	Public Sub OnMenuItemStatisticsClick(ByVal sender As Object)
		MenuItemStatistics_Click(sender, New EventArgs())
	End Sub

	Private Sub MenuItemStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemStatistics.Click
		' Statistics requires the RenmenoCareReporter role.
		If PrireRel.Framework.Statics.TMCUser.Roles.Contains("RenmenoCareReporter") Then
			Dim f As New FormStatisticsMain()
			f.Show()
		Else
			Framework.Statics.MessageHandler.ShowMessage("Du skal være tilknyttet Reporter rollen for at kunne generere rapporter.", "Statistikmodul", MessageBoxIcon.Error)
		End If
	End Sub

	''' <summary>
	''' The same kind of public wrapper for the referrals handler.
	''' </summary>
	Public Sub OnMenuItemHenvisningClick(ByVal sender As Object)
		MenuItemHenvisninger_Click(sender, New EventArgs())
	End Sub

	Private Sub MenuItemEdiPortal_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemEdiPortal.Click
		' Looks up the dentist record using the logged-in user's id as its key, then asks the
		' integration for the portal's main page URL and opens it through the shell.
		Dim currentDentist As PrireRel.CybeTor.Dentist.DL.DentistObject = DirectCast(DirectCast(DataManagerFactory.DentistDataManager, PrireRel.Data.DataManager).GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString()), PrireRel.CybeTor.Dentist.DL.DentistObject)
		Dim mainPageUrl As String = ediPortalIntegration.GetMainPageUrl(currentDentist)
		If mainPageUrl IsNot String.Empty Then System.Diagnostics.Process.Start(New ProcessStartInfo(mainPageUrl))
	End Sub

	Private Sub MenuItemHenvisninger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHenvisninger.Click
		Dim newVersion As Boolean
		' The setting is trimmed and lowercased before comparing, so " NyVersion " still selects
		' M710. Any other value uses the older patient-events form.
		If DirectCast(CybeTor.Data.DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GlobalSettings.GetItemValue("HenvisningsVersion").Trim.ToLower = "nyversion" Then
			newVersion = True
		Else
			newVersion = False
		End If
		If newVersion Then
			Dim args As New PrireRel.CybeTor.Framework.FunctionArguments
			Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M710", args)
			Framework.Statics.UIPLinker.LaunchUIP(lfevargs)
		Else
			' The older path needs a default clinic. Without one, the user gets a warning and
			' nothing opens.
			If LORVAFENConfiguration.DefaultClinicId.HasValue Then
				Dim keyword As Keyword = DirectCast(DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GetKeyword("patientEventType")
				Dim persistentVal As Boolean = False
				Dim patientEventType As Integer
				Try
					' CInt throws when the Henvisning item is missing or not numeric. The warning
					' is shown instead, and persistentVal stays False, so no form opens.
					patientEventType = CInt(keyword.GetItemValue("Henvisning"))
					persistentVal = True
				Catch x As Exception
					MessageBox.Show("Patient event typen 'Henvisning' blev ikke fundet i nøgleord.", "Opsætning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End Try
				If persistentVal Then
					Dim f As New FormPatientEvents(LORVAFENConfiguration.DefaultClinicId.Value, patientEventType)
					f.Show()
				End If
			Else
				MessageBox.Show("Der er stadig ikke valgt nogen standard klinik i systemet." & "" & System.Environment.NewLine & System.Environment.NewLine & "Det anbefales at du vælger en før du går igang med at bruge systemet.", "Opsætning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If

		End If
	End Sub

	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		If Main.IsRunning Then
			' Cancel is reset first, so only a Cancel answer or a failed Save keeps the form open.
			' A No answer closes it without saving.
			e.Cancel = False
			If HasUnsavedChanges Then
				Select Case Statics.LORVAFENMessageHandler.ShouldSaveChanges()
					Case DialogResult.No
					Case DialogResult.Cancel
						e.Cancel = True
					Case DialogResult.Yes
						If Not Save() Then e.Cancel = True
				End Select
			End If
		End If
	End Sub

	''' <summary>
	''' By default this reports success, so forms that do not override it close after a Yes answer.
	''' </summary>
	Protected Overridable Function Save() As Boolean
		Return True
	End Function

	Private Sub MenuItemWindowClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemWindowClose.Click
		If Main.IsRunning Then
			Close()
		End If
	End Sub

	Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		If Main.IsRunning Then
			Dim form As New FormJournalPatientsChanged()
			form.Show()
		End If
	End Sub

	Private Sub MenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		Dim lorvafenDFSchemaDescriptor As SchemaClassDescriptor = Nothing
		For Each description As SchemaClassDescriptor In Main.LORVAFENJournalSchemaDescriptions
			' The loop does not stop at a match, so if several descriptors share the code, the
			' last one is used.
			If description.SchemaSKSCode = "TMTDF" Then
				lorvafenDFSchemaDescriptor = description
			End If
		Next

		If lorvafenDFSchemaDescriptor Is Nothing Then
			MessageBox.Show("SKSKoden til Ortovisitationsskemaet blev ikke fundet (Nøgleord: knapTilSkema).", "Nøgleord mangler...")
			Return
		End If

		Dim args As New PrireRel.CybeTor.Framework.FunctionArguments
		' The descriptor is passed to M80 under the key "schemaClassDescriptor".
		args.Add("schemaClassDescriptor", lorvafenDFSchemaDescriptor)
		Dim lfevargs As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M80", args)
		Framework.Statics.UIPLinker.LaunchUIP(lfevargs)
	End Sub

	Private Sub MenuItemPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPrint.Click
		PrireRel.CybeTor.Tools.PrintForm(Me)
	End Sub

	Private Sub FormMainBase_StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.StyleChanged
	End Sub

	Private Sub SBM_ShowUserInfo() Handles SBM.ShowUserInfo
		Main.ShowUserInfo()
	End Sub

	Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
		' Only users with the LORVAFENAdmin role may launch M4040; others get an information
		' message.
		If PrireRel.Framework.Statics.TMCUser.Roles.Contains("LORVAFENAdmin") Then
			Dim args As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M4040", Nothing)
			Framework.Statics.UIPLinker.LaunchUIP(args)
		Else
			MessageBox.Show("Du har ikke adgang til Skema designeren.", "Skema designer", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
		Dim args As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M160F", Nothing)
		Framework.Statics.UIPLinker.LaunchUIP(args)
	End Sub

	Private Sub menuItemBKTPD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemBKTPD.Click
		' Reached only when the constructor has made the PRIDANIA items visible and enabled.
		Dim args As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M0010_A", Nothing)
		Framework.Statics.UIPLinker.LaunchUIP(args)
	End Sub

	Private Sub menuItemBKTFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemBKTFO.Click
		Dim args As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M0020", Nothing)
		Framework.Statics.UIPLinker.LaunchUIP(args)
	End Sub

	Private Sub MenuItemFindBookings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFindBookings.Click
		Framework.Statics.UIPLinker.LaunchUIP(New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M4500", Nothing))
	End Sub

	'''<summary>
	'''Used to switch to reception mode.
	'''</summary>
	Private Sub MenuItemSwitchToReception_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSwitchToReception.Click

		Dim front As FormFront = TryCast(Me, FormFront)

		' A non-empty ReceptionWelcomeText in GlobalSettings calls for the reception front
		' customer to be set, just as EnablePOS does.
		Dim globalSettings As PrireRel.General.Keyword = DirectCast(DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GetKeyword("GlobalSettings")
		Dim needToSetFrontCustomer As Boolean = False
		If globalSettings IsNot Nothing AndAlso globalSettings.GetItemValue("ReceptionWelcomeText").Length > 0 Then _
			needToSetFrontCustomer = True

		' When this window is not the FormFront itself, the first FormFront in
		' LORVAFENFormContainer is used instead.
		If front Is Nothing Then
			For Each f As Form In PrireRel.CybeTor.Framework.Statics.LORVAFENFormContainer
				If TypeOf (f) Is FormFront Then
					front = DirectCast(f, FormFront)
					Exit For
				End If
			Next
		End If
		If (front Is Nothing) Then
			CybeTor.Framework.Statics.MessageHandler.ShowMessage("TM Tand hovedvinduet kunne ikke lokaliseres - og der kunne derfor ikke skiftes til 'receptions-tilstand'", "Fejl ved lokalisering af Hovedvindue", MessageBoxIcon.Error)
			Return
		End If

		'enable pos. Not necessary when domain mode.
		If Not IsNothing(front.activeScanner) Then

			' A scanner that is not Closed is released and closed before reception mode starts, so
			' its claim does not carry over.
			If front.activeScanner.PosCommon.State <> ControlState.Closed Then
				front.activeScanner.PosCommon.Release()
				front.activeScanner.PosCommon.Close()

				If front.EnablePOS Or needToSetFrontCustomer = True Then
					front.ChangeModus(True)
				End If
			Else
				If front.EnablePOS Or needToSetFrontCustomer = True Then
					front.ChangeModus(True)
				End If
			End If
		Else
			If front.EnablePOS Or needToSetFrontCustomer = True Then
				front.ChangeModus(True)
			End If
		End If

		front.ChangeModus(True)
	End Sub

	Private Sub MenuItemScan_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemScan.Click

		' Scanning is only offered outside a simple client.
		If Not LORVAFENConfiguration.SimpleClient Then
			Dim posExplorer As New Microsoft.PointOfService.PosExplorer
			Dim posDevice As New POSForNet(posExplorer)

			' M619 is launched with the device under the "POSDevice" key only when the POSForNet
			' wrapper reports it is open. Otherwise the click does nothing.
			If posDevice.IsOpen Then
				Dim funcArgs As New FunctionArguments()
				funcArgs.Add("POSDevice", posDevice)
				Dim scanEvents As New LaunchFunctionEventAgrs("M619", funcArgs)
				Framework.Statics.UIPLinker.LaunchUIP(scanEvents)
			End If
		End If
	End Sub
End Class
