' Drives the main window in two modes: a staff front page that collects patient search criteria,
' validates the age date range and opens a FormFindPatients window with them, and a reception
' kiosk where a scanned or typed CPR number is matched against today's bookings to register an
' arrival. ChangeModus switches between the two by swapping the right panel's contents, toggling
' the menus and persisting LORVAFENConfiguration.SimpleClient; when it leaves kiosk mode it
' releases the barcode scanner that EnablePOS attached. Scanner data arrives on a device thread
' and is marshalled to the UI thread. It is then written into TextBoxCpr through SetText and
' handed to ButtonArrived_Click. Kiosk messages close themselves through msgboxautoclose, which
' sends an Enter keystroke from a background thread, and most handlers do nothing unless
' Main.IsRunning is true.
Imports System.Threading
Imports PrireRel.General
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Statics

Public Class FormFront
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Private _Clinics As ArrayList
    Private _ClinicsSearch As ArrayList
    Private _Schools As ArrayList
    Private _Splash As FormSplash
    ''' <summary>
    ''' Raises DataListChanged, which SchoolListChanged handles by rebuilding the school combo from
    ''' this list.
    ''' </summary>
    Private WithEvents InstitutionList As PrireRel.Data.DataList
    Private CheckForProgramUpdatesThread As Thread = Nothing

    Private Const PROGRESS_BUILDING_GUI = "Bygger brugergrænseflade..."
    Private Const PROGRESS_LOADING_INSTITUTIONS = "Henter institutioner..."
    Private Const PROGRESS_LOADING_EVENT_TYPES = "Finder hændelses typer..."
    Private Const PROGRESS_SETTING_DEFAULT_CLINIC = "Søger efter hændelser, for sidst anvendte klinik..."
    Private Const PROGRESS_DONE = "Færdig med opstart..."

    Dim EcononyPanel As New PrireRel.Controls.Panel

    Public formFindPatients As FormFindPatients

    ''' <summary>
    ''' Win32 virtual-key code for Return and keybd_event flag values (0 presses, 2 releases);
    ''' closeMsgbox uses them to press and then release Enter.
    ''' </summary>
    Private Const VK_RETURN As Byte = 13
    Private Const KEYEVENTF_KEYDOWN As Byte = 0
    Private Const KEYEVENTF_KEYUP As Byte = 2

    Friend WithEvents explorer As Microsoft.PointOfService.PosExplorer
    Friend WithEvents activeScanner As PrireRel.CybeTor.Framework.POSForNet.PosDevice

    ''' <summary>
    ''' Set only by ForceClose; while it is true, OnClosing skips the ValidateQuit question.
    ''' </summary>
    Dim forceShutDown As Boolean = False

    ''' <summary>
    ''' Submenu items that were already hidden when kiosk mode hid their parent menu; ChangeModus
    ''' hides them again on the way back to staff mode and then empties the list.
    ''' </summary>
    Private hiddenMenuItems As New List(Of MenuItem)

    Public Declare Auto Function GetUserName Lib "advapi32.dll" (ByRef lpBuffer As String, ByRef i As Integer) As Boolean

    ''' <summary>
    ''' Synthesises keyboard input for whichever window has focus; where user32 lacks this entry
    ''' point the call throws EntryPointNotFoundException, which closeMsgbox catches.
    ''' </summary>
    Private Declare Ansi Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Byte, ByVal dwExtraInfo As Byte)

    Public Sub SetSplashForm(Splash As FormSplash)
        _Splash = Splash
    End Sub


    ''' <summary>
    ''' Returns True as soon as any one criterion is filled: CPR, first or last name, class, a
    ''' school past index 0, a chosen clinic, the clinic-locked box, both age dates, a status past
    ''' index 0 with a non-empty value, or a home county past index 0. Each check can only set ret
    ''' to True, so their order does not matter.
    ''' </summary>
    Public Function HasSelectedCriteria() As Boolean
        Dim clinicSelector As ClinicObject
        If ControlClinicSelector.ClinicSelected Then
            clinicSelector = ControlClinicSelector.Clinic
        End If
        Dim schoolId As String = ""
        If ComboSchool.SelectedIndex > 0 Then
            schoolId = ComboSchool.SelectedValue.ToString()
        End If
        ' Left as Nothing when the box is unchecked; VB compares a Nothing string as equal to "",
        ' so the test below counts the box only when it is checked.
        Dim clinicLocked As String
        If CheckClinicLocked.Checked Then
            clinicLocked = "1"
        End If
        Dim ret As Boolean = False

        'Tjek at det store billede er valides
        If Not TextPatientCPR.Text = "" Then ret = True
        If Not TextPatientName.Text = "" Then ret = True
        If Not TextPatientLastName.Text = "" Then ret = True

        If Not schoolId = "" Then ret = True
        If Not clinicSelector Is Nothing Then ret = True

        If Not clinicLocked = "" Then ret = True

        If Not TextClass.Text = "" Then ret = True

        ' An age range counts only when both ends are filled; a lower date with an empty upper box
        ' adds nothing here, although entering the upper box copies the lower date into it.
        Dim AgeFrom As String = Me.TextBoxAgeFrom.Text
        Dim AgeTo As String = Me.TextBoxAgeTo.Text
        If AgeFrom <> "" And AgeTo <> "" Then
            ret = True
        End If

        ' Index 0 is treated as no status; FormFront_Load fills this combo with "Alle" as its
        ' all-statuses label.
        If Me.ComboBoxPatientStatus.SelectedIndex > 0 Then
            Dim kwi As KeywordItem = Me.ComboBoxPatientStatus.SelectedItem
            If Not kwi Is Nothing Then
                If kwi.Value.ToString() <> "" Then
                    ret = True
                End If
            End If
        End If

        If ComboBoxHomeCountyCode.SelectedIndex > 0 Then
            ret = True
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Gathers the current criteria into a new FormFindPatients and shows it non-modally. School
    ''' and status are passed as "" when their combos sit on index 0, and the home county as
    ''' Nothing; the clinic selector's Clinic and every check box are passed as they stand.
    ''' </summary>
    Private Sub DoPatientSearch()
        'Vælg den skole der er valgt
        Dim MySchoolId As String
        If ComboSchool.SelectedIndex > 0 Then
            MySchoolId = ComboSchool.SelectedValue.ToString()
        Else
            MySchoolId = ""
        End If

        Dim patientStatus As String = ""
        If Me.ComboBoxPatientStatus.SelectedIndex > 0 Then
            Dim kwi As KeywordItem = Me.ComboBoxPatientStatus.SelectedItem
            If Not kwi Is Nothing Then
                If kwi.Value.ToString() <> "" Then
                    patientStatus = kwi.Value.ToString()
                End If
            End If
        End If

        ' The network indicator is switched on only around construction of the find window and off
        ' again before the window is shown.
        Main.LORVAFENStatusMessageHandler.ShowNetwork(True)
        ' Only one find window is kept: the previous one is closed before its reference is
        ' replaced.
        If Not formFindPatients Is Nothing Then
            formFindPatients.Close()
        End If
        Dim SelectedHomeCounty As CountyObject = Nothing
        If Me.ComboBoxHomeCountyCode.SelectedIndex > 0 Then
            SelectedHomeCounty = ComboBoxHomeCountyCode.SelectedItem
        End If

        formFindPatients = New FormFindPatients(PrireRel.CybeTor.Patient.UI.ctrlFindPatients.Modes.Normal, _
                                                             True, _
                                                             TextPatientCPR.Text, _
                                                             TextPatientName.Text, _
                                                             TextPatientLastName.Text, _
                                                             patientStatus, _
                                                             ControlClinicSelector.Clinic, _
                                                             SelectedHomeCounty, _
                                                             TextClass.Text, _
                                                             Me.TextBoxAgeFrom.Text, _
                                                             Me.TextBoxAgeTo.Text, _
                                                             MySchoolId, _
                                                             CheckClinicLocked.Checked, _
                                                             CheckBoxSearchActive.Checked, _
                                                             CheckBoxSearchArchive.Checked, _
                                                             CheckBoxSearchManuallyMaintained.Checked, _
                                                             CheckBoxAutomaticallyMaintained.Checked _
                                                     )
        Main.LORVAFENStatusMessageHandler.ShowNetwork(False)
        formFindPatients.Show()
    End Sub

    ''' <summary>
    ''' Checks in a fixed order and stops at the first failure: lower age date, upper age date, then
    ''' that the lower is on or before the upper. Each passed step clears its own ErrorProvider
    ''' message, so a corrected field loses its mark. The interval check runs only when both boxes
    ''' hold text; a lower date later than the upper puts MSG_AGE_INTERVAL_NOT_BEFORE on the upper
    ''' box and returns False.
    ''' </summary>
    Private Function IsSearchOptionsValid() As Boolean
        Dim oValidator As New Validator
        Dim valid As Boolean
        If Not Validator.IsDateValid(Me.TextBoxAgeFrom.Text) Then
            ErrorProvider.SetError(Me.TextBoxAgeFrom, LORVAFENResourcePool.GetString("MSG_AGE_INTERVAL"))
            valid = False
        Else
            ErrorProvider.SetError(Me.TextBoxAgeFrom, "")
            If Not Validator.IsDateValid(Me.TextBoxAgeTo.Text) Then
                ErrorProvider.SetError(Me.TextBoxAgeTo, LORVAFENResourcePool.GetString("MSG_AGE_INTERVAL"))
                valid = False
            Else
                ErrorProvider.SetError(Me.TextBoxAgeTo, "")
                If Me.TextBoxAgeFrom.Text <> "" And Me.TextBoxAgeTo.Text <> "" Then 'Only validate interval if a date has changed
                    If Not Validator.IsDateBeforeOrEqual(Me.TextBoxAgeFrom.Text, Me.TextBoxAgeTo.Text) Then
                        ErrorProvider.SetError(Me.TextBoxAgeTo, LORVAFENResourcePool.GetString("MSG_AGE_INTERVAL_NOT_BEFORE"))
                        valid = False
                        Return False
                    Else
                        ErrorProvider.SetError(Me.TextBoxAgeTo, "")
                    End If
                End If
                valid = True
            End If
        End If
        Return valid
    End Function

    ''' <summary>
    ''' When the institution list changes, the combo is rebuilt and the previous selection restored;
    ''' if the old value can no longer be set, the exception is logged and the rebuilt selection
    ''' stays.
    ''' </summary>
    Private Sub SchoolListChanged(ByVal sender As Object, ByVal E As PrireRel.Data.DataListChangedEventArgs) Handles InstitutionList.DataListChanged
        If Main.IsRunning Then
            Dim selected As Object = Me.ComboSchool.SelectedValue
            SetInstitutions()
            Try
                Me.ComboSchool.SelectedValue = selected
            Catch ex As Exception
                log.Error("Invalid school set during DataListChanged handler for SchoolList ? " & selected & " :  " & ex.Message, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the school combo from InstitutionList with the same Populate call that
    ''' FormFront_Load uses, passing a placeholder "Alle" institution whose id is Integer.MinValue.
    ''' </summary>
    Private Sub SetInstitutions()
        'Institutioner afhentes og populeres pt fra DataListChanged events
        Dim emptySchool As New InstitutionObject
        emptySchool.InstitutionId = Integer.MinValue
        emptySchool.Name = "Alle"
        PrireRel.Framework.Populator.Populate(Me.ComboSchool, InstitutionList, "Name", "InstitutionId", True, Nothing, emptySchool, New InstitutionComparer)
    End Sub

    ''' <summary>
    ''' Leaving the class box re-runs the age date validation, not a check of the class text itself;
    ''' on failure focus is pulled back and the text selected.
    ''' </summary>
    Private Sub Generic_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextClass.Leave
        If Main.IsRunning Then 'Only validate if running normally
            If Not IsSearchOptionsValid() Then
                sender.focus()
                sender.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' On leaving either age box, a valid value is rewritten by MassageDateString into its
    ''' normalised form; an invalid one keeps focus, so the user cannot tab away until the range
    ''' validates.
    ''' </summary>
    Private Sub DateField_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAgeFrom.Leave, TextBoxAgeTo.Leave
        If Main.IsRunning Then 'Only validate if running normally
            If IsSearchOptionsValid() Then
                sender.text = Main.LORVAFENTools.MassageDateString(sender.text)
            Else
                sender.focus()
                sender.SelectAll()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles entering the upper age box: if it is empty it takes the lower
    ''' date, so both bounds start equal, and the copy is selected so that typing replaces it.
    ''' </summary>
    Private Sub TextAgeFrom_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAgeTo.Enter
        If Main.IsRunning Then
            If Me.TextBoxAgeTo.Text = "" Then
                Me.TextBoxAgeTo.Text = Me.TextBoxAgeFrom.Text
                sender.selectall()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in any of the four text criteria boxes behaves as a click on the search button.
    ''' </summary>
    Private Sub TextPatientCPR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextClass.KeyDown, TextPatientLastName.KeyDown, TextPatientName.KeyDown, TextPatientCPR.KeyDown
        If Main.IsRunning Then
            If e.KeyCode = Keys.Enter Then
                ButtonPatientSearch_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in an age box validates first; a valid date is normalised before the search, so the
    ''' find window receives the rewritten text.
    ''' </summary>
    Private Sub TextDateFields_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxAgeFrom.KeyDown, TextBoxAgeTo.KeyDown
        If Main.IsRunning Then
            If e.KeyCode = Keys.Enter Then
                If IsSearchOptionsValid() Then
                    sender.text = Main.LORVAFENTools.MassageDateString(sender.text)
                    ButtonPatientSearch_Click(Nothing, Nothing)
                Else
                    sender.focus()
                    sender.SelectAll()
                End If
            End If
        End If
    End Sub

    Private Sub LinkPatientBasicInfo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPatientBasicInfo.LinkClicked
        If Main.IsRunning Then
            ' Sends F3 to the focused window rather than calling a handler directly, so whatever
            ' is bound to F3 runs.
            SendKeys.Send("{F3}") 'Identical to menuitemfindpatient_click
        End If
    End Sub

    Private Sub LinkExit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkExit.LinkClicked
        If Main.IsRunning Then
            menuItemExit_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' OrElse means the SearchWithoutCriteria question is asked only when no criterion is set; the
    ''' date check comes after it, so even a confirmed search without criteria still needs valid age
    ''' boxes.
    ''' </summary>
    Private Sub ButtonPatientSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPatientSearch.Click
        If Main.IsRunning Then
            If HasSelectedCriteria() OrElse LORVAFENMessageHandler.SearchWithoutCriteria() Then
                If IsSearchOptionsValid() Then
                    DoPatientSearch()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Creates the PosExplorer and the POSForNet wrapper around it, then hooks the DataEvent of the
    ''' active scanner if the wrapper found one. The return value is the wrapper's IsOpen, whether
    ''' or not a scanner was hooked.
    ''' </summary>
    Public Function EnablePOS() As Boolean
        explorer = New Microsoft.PointOfService.PosExplorer()
        Dim pServer As PrireRel.CybeTor.Framework.POSForNet
        pServer = New PrireRel.CybeTor.Framework.POSForNet(explorer)

        activeScanner = pServer.ActiveScanner
        If Not activeScanner Is Nothing Then
            HookUpEvents(activeScanner.PosCommon, True)
        End If

        Return pServer.IsOpen
    End Function


    'Changes modus for the frontpage
    Public Sub ChangeModus(Optional ByVal UseProhibitedClientMode As Boolean = False)
        ' If Changing from personale til Client, Release any claimed device
        If (Not UseProhibitedClientMode) AndAlso Not IsNothing(activeScanner) Then
            ' Only a scanner that is not closed is detached, released and closed; the handler is
            ' removed first, so co_OnDataEvent is no longer called for it. This runs whenever
            ' staff mode is requested, including from the constructor.
            If activeScanner.PosCommon.State <> Microsoft.PointOfService.ControlState.Closed Then
                HookUpEvents(activeScanner.PosCommon, False)
                activeScanner.PosCommon.Release()
                activeScanner.PosCommon.Close()
            End If
        End If
        'Luk alle vinduer der ikke er Front
        Main.CloseAllFormsButFront()
        ' The mode is saved and the configuration reloaded before the panels change, so later
        ' reads of LORVAFENConfiguration see the new mode.
        LORVAFENConfiguration.SimpleClient = UseProhibitedClientMode
        LORVAFENConfiguration.SaveClientConfiguration()
        LORVAFENConfiguration.LoadConfiguration()
        'Skift frontform fra personalemode til client kiosk-mode
        If UseProhibitedClientMode Then
            ' Kiosk mode: Enter on the form clicks ButtonArrived, and the right panel shows only
            ' the welcome panels, with the cursor in the CPR box.
            Me.AcceptButton = Me.ButtonArrived
            Me.PanelRight.Controls.Clear()
            Me.PanelRight.Controls.Add(PanelWelcome)
            Me.PanelRight.Controls.Add(PanelWelcomeText)
            If Not SBM Is Nothing Then
                SBM.Visible = False
            End If
            Me.TextBoxCpr.Focus()
        Else
            ' Staff mode restores the feature tabs, the top split and the services panel in place
            ' of the welcome panels.
            Me.PanelRight.Controls.Clear()
            Me.PanelRight.Controls.Add(TabControlFeatures)
            Me.PanelRight.Controls.Add(PanelTopSplit)
            Me.PanelRight.Controls.Add(PanelServices)

            If Not SBM Is Nothing Then
                SBM.Visible = True
            End If
        End If
        ' Disable action from menu items if not in forced client mode
        If Not Me.Menu Is Nothing Then
            ' The reception menu, last in the bar, is shown before the others are hidden: Mono's bar
            ' draws nothing more once it has been left without a visible menu.
            If UseProhibitedClientMode Then MenuItemFileSimple.Visible = True
            For Each c As MenuItem In Me.Menu.GetMainMenu().MenuItems

                ' The menu named "Hidden" is never touched; "FileSimple" is shown only in kiosk
                ' mode, and every other top menu only in staff mode.
                If c.Name <> "Hidden" Then
                    If c.Name = "FileSimple" Then
                        ' Skjul exit menu if in client mode
                        c.Visible = UseProhibitedClientMode
                    Else
                        ' Under Mono an item's Visible sets every item under it too: the items hidden in
                        ' a menu are kept while reception hides it, and hidden again when it shows.
                        If UseProhibitedClientMode AndAlso c.Visible Then hiddenMenuItems.AddRange(c.MenuItems.Cast(Of MenuItem)().Where(Function(i) Not i.Visible))
                        c.Visible = Not UseProhibitedClientMode
                    End If
                End If
            Next
            ' Once the staff menus are visible again, their previously hidden items are hidden
            ' once more and the list is emptied, so the next switch to kiosk mode records them
            ' afresh.
            If Not UseProhibitedClientMode Then
                hiddenMenuItems.ForEach(Sub(i) i.Visible = False)
                hiddenMenuItems.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Kiosk arrival check for the CPR in TextBoxCpr, reached through the button, through Enter via
    ''' AcceptButton, or from a scan. An invalid CPR, an unknown patient, no booking today, no
    ''' booking on these clinics' chairs, or a late arrival each ends with a self-closing message
    ''' and the box cleared. Only a booking that starts later than now and carries the patient's CPR
    ''' is set to status 500 and saved.
    ''' </summary>
    Public Sub ButtonArrived_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonArrived.Click
        If Not String.IsNullOrWhiteSpace(TextBoxCpr.Text) Then
            If Not Validator.IsCprValid(TextBoxCpr.Text) Then
                msgboxautoclose("Du har ikke indsat et gyldigt CPR nummer." & vbCrLf & vbCrLf & "Hvis du mener det er en fejl, så henvend dig venligst i receptionen - ellers prøv igen.", MsgBoxStyle.Information, "Ugyldigt CPR-nummer", 20)
                SetText("")
                Exit Sub
            End If
            ' Dashes are stripped before the lookup, so "010190-1234" and "0101901234" search with
            ' the same digits.
            Dim patient As PrireRel.CybeTor.Patient.DL.PatientObject = PrireRel.CybeTor.Patient.BM.PatientHelper.GetPatientByCPR(Replace(TextBoxCpr.Text, "-", ""))
            If patient IsNot Nothing Then
                ' Bookings are filtered to today (from and to are both DateTime.Today), to this
                ' patient, and to status 0 through 499; a registered arrival below writes 500.
                Dim filters As New PrireRel.Data.DataFilterList
                Dim fromDate As DateTime = DateTime.Today
                Dim toDate As DateTime = DateTime.Today
                filters.Add(New PrireRel.Data.Filters.SingleFieldDateRangeFilter("startTime", fromDate, toDate))
                filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("patientId", patient.PatientId))
                filters.Add(New PrireRel.Data.Filters.SingleFieldNumberRangeFilter("status", 0, 499))
                Dim searchStarted As DateTime = DateTime.Now
                Dim bookings As PrireRel.Data.DataList = DataManagerFactory.BookingDataManager.GetDataList(filters)
                If bookings.Count = 0 Then
                    msgboxautoclose("Hej " & patient.Firstname & vbCrLf & vbCrLf & "Du har tilsyneladende ingen registrerede aftaler med tandplejen." & vbCrLf & vbCrLf & "Henvend dig venligst i receptionen.", MsgBoxStyle.Information, "Ingen registreret aftale", 20)
                    SetText("")
                    Exit Sub
                End If

                ' Collects the chairs of every clinic in the ScannerClinics global setting and,
                ' unless LimitDefaultClinic is set, of the configured default clinic. They are
                ' keyed by chair id, so a chair reached both ways is stored once.
                Dim chairs As New Dictionary(Of Integer, ChairObject)
                Dim clinicBookings As New List(Of PrireRel.CybeTor.Booking.DL.BookingObject)
                Dim scannerClinics As String = DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("ScannerClinics")
                If Not String.IsNullOrEmpty(scannerClinics) Then
                    ' The setting is a comma-separated id list with each part trimmed, so "12, 15"
                    ' yields "12" and "15"; ids with no matching clinic are skipped.
                    For Each scannerClinicId As String In scannerClinics.Split(","c)
                        Dim scannerClinic As ClinicObject = DataManagerFactory.ClinicDataManager.GetObjectByID(scannerClinicId.Trim())
                        If scannerClinic IsNot Nothing Then
                            For Each chair As ChairObject In scannerClinic.Chairs(DataManagerFactory.ChairDataManager)
                                chairs(chair.ChairId) = chair
                            Next
                        End If
                    Next
                End If

                If PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId.HasValue AndAlso Not LORVAFENConfiguration.LimitDefaultClinic Then
                    Dim defaultClinic As ClinicObject = DataManagerFactory.ClinicDataManager.GetObjectByID(PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId.Value.ToString())
                    If defaultClinic IsNot Nothing Then
                        For Each chair As ChairObject In defaultClinic.Chairs(DataManagerFactory.ChairDataManager)
                            chairs(chair.ChairId) = chair
                        Next
                    End If
                End If

                ' A booking is kept if any of its chairs is in the collected set; Exit For stops
                ' at the first match, so a booking with two matching chairs is added once.
                For Each booking As PrireRel.CybeTor.Booking.DL.BookingObject In bookings
                    For Each chairId As Integer In booking.ChairIds
                        If chairs.ContainsKey(chairId) Then
                            clinicBookings.Add(booking)
                            Exit For
                        End If
                    Next
                Next

                If clinicBookings.Count = 0 Then
                    msgboxautoclose("Hej " & patient.Firstname & vbCrLf & vbCrLf & "Du har tilsyneladende ingen registrerede aftaler på denne klinik." & vbCrLf & vbCrLf & "Henvend dig venligst i receptionen.", MsgBoxStyle.Information, "Ingen registreret aftale på denne klinik", 20)
                    SetText("")
                    Exit Sub
                End If

                ' Bookings are examined in list order, and the loop stops at the first one that
                ' produces a message. A later-starting booking with a different PatientCpr is
                ' passed over silently, and if none matches, the box is simply cleared.
                For Each booking As PrireRel.CybeTor.Booking.DL.BookingObject In clinicBookings
                    Dim bookingStart As DateTime = booking.StartTime
                    If bookingStart.Date = fromDate.Date Then
                        If bookingStart > Now Then
                            If booking.PatientCpr = patient.Cpr Then
                                booking.Status = 500
                                DataManagerFactory.BookingDataManager.Update(booking)
                                msgboxautoclose("Hej " & patient.Firstname & vbCrLf & vbCrLf & "Du har en aftale på klinikken i dag kl. " & booking.CEStartTime.TimeOfDay.ToString() & " Din ankomst er nu registreret." & vbCrLf & vbCrLf & "Tag venligst plads i venteværelset.", MsgBoxStyle.Information, "Ankomst registreret", 20)
                                Exit For
                            End If
                        Else
                            ' Minutes late are floored: a booking at 09:00 checked at 09:17:40
                            ' gives 17.67 minutes and prints 17.
                            msgboxautoclose("Hej " & patient.Firstname & vbCrLf & vbCrLf & "Du er " & CInt(Math.Floor(Now.Subtract(bookingStart).TotalMinutes)) & " minutter forsinket til din aftale." & vbCrLf & vbCrLf & "Henvend dig derfor venligst i receptionen", MsgBoxStyle.Information, "Mødetidspunkt overskredet", 20)
                            Exit For
                        End If
                    Else
                        ' Shown when the booking's start date is not today; the printed date comes
                        ' from CEStartTime rather than StartTime.
                        msgboxautoclose("Hej " & patient.Firstname & vbCrLf & vbCrLf & "Du har ikke en aftale med tandplejen idag (du har en registreret en aftale den " & booking.CEStartTime.Date.ToString() & ")." & vbCrLf & vbCrLf & "Henvend dig eventuelt i receptionen for yderligere afklaring", MsgBoxStyle.Information, "Ingen aftaler registreret idag", 20)
                        Exit For
                    End If
                Next
            Else
                msgboxautoclose("Hej " & vbCrLf & vbCrLf & "Jeg kan ikke finde dit CPR nummer i systemet." & vbCrLf & vbCrLf & "Henvend dig venligst i receptionen.", MsgBoxStyle.Information, "Ukendt CPR nummer", 20)
            End If
            ' Clears the box on the paths that reach this point, which also disables ButtonArrived
            ' through TextBoxCpr_TextChanged.
            SetText("")
        End If
    End Sub

    ''' <summary>
    ''' The closer thread starts before MsgBox because MsgBox blocks this thread until the box is
    ''' dismissed; delay reaches closeMsgbox as an Object.
    ''' </summary>
    Public Sub msgboxautoclose(ByVal Message As String, Optional ByVal Style As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As String = Nothing, Optional ByVal delay As Integer = 5)
        Dim closeThread As New Thread(AddressOf closeMsgbox)
        closeThread.Start(delay)
        MsgBox(Message, Style, title)
    End Sub

    Private Sub closeMsgbox(ByVal delay As Object)
        ' Each delay unit is 300 ms: the default of 5 waits 1.5 seconds, and the kiosk calls with
        ' 20 wait 6 seconds before Enter is sent.
        Thread.Sleep(CInt(delay) * 300)
        ' The Enter keystroke goes to whichever window has focus when the delay runs out, not to
        ' the message box as such. Where user32 lacks keybd_event (Mono) SendKeys types it, on
        ' the window's own thread.
        Try
            keybd_event(VK_RETURN, 0, KEYEVENTF_KEYDOWN, 0)
            keybd_event(VK_RETURN, 0, KEYEVENTF_KEYUP, 0)
        Catch ex As EntryPointNotFoundException
            ' BeginInvoke queues SendKeys on the form's UI thread without blocking this background
            ' thread.
            BeginInvoke(New MethodInvoker(Sub() SendKeys.Send("{ENTER}")))
        End Try
    End Sub

    ''' <summary>
    ''' Designer setup always runs; everything else runs only when Main.IsRunning. ChangeModus
    ''' applies the stored SimpleClient mode at startup, and the branch below may then replace the
    ''' whole form's contents and menu.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If Main.IsRunning Then
            AddFindPatientClickHandler()
            AddHandler ediPortalLabel.Click, AddressOf EdiPortalClick
            ChangeModus(LORVAFENConfiguration.SimpleClient)
            ' Without module M710 its link stays visible but disabled.
            If Not PrireRel.Framework.ModuleManager.HasModule("M710") Then
                LinkLabelM710.Enabled = False
            End If
            Me.Text = "Hovedvindue"
            ' And binds tighter than Or, so this reads (has roles And has PRIDANIAPension) Or
            ' LORVAFENEconomy. And does not short-circuit, so Contains is evaluated even with zero
            ' roles.
            If PrireRel.Framework.Statics.TMCUser.Roles.Count <> 0 And PrireRel.Framework.Statics.TMCUser.Roles.Contains("PRIDANIAPension") Or Main.LORVAFENEconomy Then
                ' This view gets a fresh menu holding only File with Exit, and all form controls
                ' are replaced by a fill-docked panel into which function M0049 is launched.
                Me.Menu = New MainMenu()
                Me.Menu.MenuItems.Add(MenuItemFile)
                MenuItemFile.MenuItems.Clear()
                MenuItemFile.MenuItems.Add(menuItemExit)
                Me.Controls.Clear()
                Me.Controls.Add(EcononyPanel)
                EcononyPanel.Dock = DockStyle.Fill
                Dim args As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("M0049", Nothing)
                args.ViewPort = EcononyPanel
                PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(args)
            End If
            LabelWelcomeMessage.Text = ResolveWelcomeMessage()
        End If
    End Sub

    ''' <summary>
    ''' Opens the EdiPortal main page for the dentist whose id equals the logged-in user's id,
    ''' through the shell's default handler for the URL.
    ''' </summary>
    Private Sub EdiPortalClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim integration As New PrireRel.CybeTor.EdiPortal.EdiPortalIntegration()
        Dim dentist As PrireRel.CybeTor.Dentist.DL.DentistObject = DataManagerFactory.DentistDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString())
        Dim url As String = integration.GetMainPageUrl(dentist)
        If url IsNot String.Empty Then
            Process.Start(New ProcessStartInfo(url))
        End If
    End Sub

#Region "Kiosk"
    ''' <summary>
    ''' The arrival button is enabled only at 10 or more characters: "0101901234" enables it, and a
    ''' cleared box disables it again.
    ''' </summary>
    Private Sub TextBoxCpr_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCpr.TextChanged
        If TextBoxCpr.Text.Length >= 10 Then
            ErrorProvider.SetError(TextBoxCpr, "")
            Me.ButtonArrived.Enabled = True
        Else
            Me.ButtonArrived.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Finds the DataEvent event by reflection and adds or removes co_OnDataEvent on it; removal
    ''' works with a new delegate because .NET delegates compare equal by target and method. If the
    ''' object has no such event, nothing happens.
    ''' </summary>
    Private Sub HookUpEvents(ByVal pc As Microsoft.PointOfService.PosCommon, ByVal attach As Boolean)
        If pc IsNot Nothing Then
            Dim eventInfo As Reflection.EventInfo = pc.GetType().GetEvent("DataEvent")

            If eventInfo IsNot Nothing Then
                If attach Then
                    eventInfo.AddEventHandler(pc, New Microsoft.PointOfService.DataEventHandler(AddressOf co_OnDataEvent))
                Else
                    eventInfo.RemoveEventHandler(pc, New Microsoft.PointOfService.DataEventHandler(AddressOf co_OnDataEvent))
                End If
            End If
        End If
    End Sub

    Private Sub co_OnDataEvent(ByVal source As Object, ByVal d As Microsoft.PointOfService.DataEventArgs)
        ' Device events may arrive on another thread, so the call is repeated on the UI thread
        ' through Invoke and this invocation returns.
        If Me.InvokeRequired Then
            Me.Invoke(New Microsoft.PointOfService.DataEventHandler(AddressOf co_OnDataEvent), New Object() {source, d})
            Exit Sub
        End If
        Dim encoding As New System.Text.ASCIIEncoding()
        Dim pc As Microsoft.PointOfService.PosCommon = TryCast(source, Microsoft.PointOfService.PosCommon)
        Try
            ' The raw scanned label bytes are decoded as ASCII and fed to the kiosk exactly as if
            ' typed, then the arrival check runs at once; only PosControlException is caught and
            ' shown.
            Dim scanData As [String] = encoding.GetString(TryCast(activeScanner.PosCommon, Microsoft.PointOfService.Scanner).ScanDataLabel)
            SetText(scanData.ToString())
            ButtonArrived_Click(source, d)
        Catch ex As Microsoft.PointOfService.PosControlException
            MessageBox.Show(ex.ToString())
        Finally
            encoding = Nothing
            ' Under UnifiedPOS a device sets DataEventEnabled to false after delivering a data
            ' event. It is set back to True here through reflection after every scan, whether or
            ' not processing succeeded, and any error from the setter is ignored.
            Dim pi As Reflection.PropertyInfo = pc.GetType().GetProperty("DataEventEnabled")
            If pi IsNot Nothing Then
                Try
                    pi.SetValue(pc, True, Nothing)
                Catch
                End Try
            End If
        End Try
    End Sub

    Public Delegate Sub SetTextCallback(ByVal [text] As String)

    ''' <summary>
    ''' Writes the CPR box on the UI thread and gives it focus, so the next scan or keystroke lands
    ''' there.
    ''' </summary>
    Private Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.

        If Me.TextBoxCpr.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {[text]})

        Else
            Me.TextBoxCpr.Text = [text]
            Me.TextBoxCpr.Focus()
        End If
    End Sub


#End Region
#Region "Kiosk 1"

    Private Sub LinkBooking_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBooking.LinkClicked
        If Main.IsRunning Then
            Try
                ' Removing any earlier entry first lets Add record the new start time without a
                ' duplicate-key error; failures here are ignored, so the booking view still opens.
                If Main.log_units.ContainsKey("StartupBookingManager") Then
                    Main.log_units.Remove("StartupBookingManager")
                End If
                Main.log_units.Add("StartupBookingManager", Date.Now)
            Catch ex As Exception
            End Try
            menuItemBooking_Click(Nothing, Nothing)
        End If
    End Sub
#End Region


    Private Sub ComboSchool_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Me.DesignMode Then
            If Me.ComboSchool.SelectedValue Is Nothing Then
            Else
                log.Debug(Me.ComboSchool.SelectedValue)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens an empty find-patient window owned by this form, replacing any earlier one; the
    ''' constructor wires it to the menu item.
    ''' </summary>
    Private Sub menuItemFindPatient_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not formFindPatients Is Nothing Then
            formFindPatients.Close()
        End If
        formFindPatients = New FormFindPatients(PrireRel.CybeTor.Patient.UI.ctrlFindPatients.Modes.Normal, "", False)
        formFindPatients.Show(Me)
    End Sub

    Private Sub AddFindPatientClickHandler()
        AddHandler menuItemFindPatient.Click, AddressOf menuItemFindPatient_Click
    End Sub

    ''' <summary>
    ''' Startup work, done only once the user is authenticated: fill the school, status and home
    ''' county combos, apply the configured default status and clinic, place the logo, and enable
    ''' the B0010 link only for administrators. Finally it hides the splash form given to
    ''' SetSplashForm, so SetSplashForm must be called before the form loads.
    ''' </summary>
    Private Sub FormFront_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Main.IsRunning Then
            If Not PrireRel.Framework.Statics.TMCUser.Authenticated Then
                Exit Sub
            End If

            SetStatusbarText("Vent venligst åbner grænseflade")
            SetStatusbarText(PROGRESS_LOADING_INSTITUTIONS)

            Dim emptySchool As New InstitutionObject
            emptySchool.InstitutionId = Integer.MinValue
            emptySchool.Name = "Alle"
            PrireRel.Framework.Populator.Populate(Me.ComboSchool, DataManagerFactory.InstitutionDataManager.GetDataList, "Name", "InstitutionId", True, Nothing, emptySchool, New InstitutionComparer)

            DataManagerFactory.KeywordDataManager.Populate("patientStatus", ComboBoxPatientStatus, "Alle")

            If LORVAFENConfiguration.PatientSearchDefaultStatus <> "" Then
                Me.ComboBoxPatientStatus.SelectedValue = LORVAFENConfiguration.PatientSearchDefaultStatus
            End If

            ' Setting the default clinic is optional, and any error while doing so is only logged
            ' at debug level.
            If Not LORVAFENConfiguration.LimitDefaultClinic Then
                SetStatusbarText("Finder standard klinik...")
                Try
                    If Not LORVAFENConfiguration.GetDefaultClinic Is Nothing Then
                        Me.ControlClinicSelector.Clinic = LORVAFENConfiguration.GetDefaultClinic
                    End If
                Catch ex As Exception
                    log.Debug("unable to set default clinic id from tmtconfiguration")
                End Try
            End If
            '22/6/2020 A new very comprehensive nationwide list of "Home"County
            DataManagerFactory.CountyDataManager.GetDataList.Populate(ComboBoxHomeCountyCode, "Name", "")
            ComboBoxHomeCountyCodeSetDefault()


            Main.LORVAFENTools.SaveMemory()

            ' Keeps the logo 2 pixels from the form's top and right edges, in front of the other
            ' controls.
            PictureBoxLogo.Left = Me.Width - PictureBoxLogo.Width - 2
            PictureBoxLogo.Top = 2
            PictureBoxLogo.BringToFront()
            If PrireRel.Framework.Statics.TMCUser.IsAdmin Then
                Me.LinkLabelB0010.Enabled = True
            Else
                Me.LinkLabelB0010.Enabled = False
            End If
            SetStatusbarText(LORVAFENResourcePool.GetString("STS_READY"))
            _Splash.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Resets to the first county. Then, unless LimitDefaultHomeCounty is set, it selects the
    ''' default clinic's county code when that code is in the list; otherwise index 0 stays, which
    ''' HasSelectedCriteria treats as no county.
    ''' </summary>
    Private Sub ComboBoxHomeCountyCodeSetDefault()
        If Me.ComboBoxHomeCountyCode.Items.Count > 0 Then
            Me.ComboBoxHomeCountyCode.SelectedIndex = 0
        End If

        If LORVAFENConfiguration.LimitDefaultHomeCounty <> True Then
            If LORVAFENConfiguration.DefaultClinicId IsNot Nothing Then 'Home county default to clinic county code
                Dim cl As Clinic.DL.ClinicObject = DataManagerFactory.ClinicDataManager.GetObjectByID(LORVAFENConfiguration.DefaultClinicId.Value.ToString)
                If cl IsNot Nothing Then
                    If Me.ComboBoxHomeCountyCode.ContainsValue(cl.CountyCode.ToString) Then
                        Me.ComboBoxHomeCountyCode.SelectedValue = cl.CountyCode.ToString
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing is cancelled when ValidateQuit returns False; ForceClose sets forceShutDown so that
    ''' the question is skipped.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Main.IsRunning Then
            If Not forceShutDown Then
                If Not ValidateQuit() Then
                    e.Cancel = True
                Else
                    MyBase.OnClosing(e)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter in the status combo also runs the search.
    ''' </summary>
    Private Sub ComboBoxPatientStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxPatientStatus.KeyDown
        If Main.IsRunning Then
            If e.KeyCode = Keys.Enter Then
                ButtonPatientSearch_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub LinkStatistics_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkStatistics.LinkClicked
        OnMenuItemStatisticsClick(Me)
    End Sub

    Private Sub LinkLabelB0010_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelB0010.LinkClicked
        Dim args As New PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs("B0010", Nothing)
        PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(args)
    End Sub

    Private Sub LinkLabelM600_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelM710.LinkClicked
        OnMenuItemHenvisningClick(Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Throw New Exception("forced crash")
    End Sub

    ''' <summary>
    ''' Closes without asking ValidateQuit, for shutdown driven by code.
    ''' </summary>
    Public Sub ForceClose()
        forceShutDown = True
        Close()
    End Sub

    ''' <summary>
    ''' Uses the ReceptionWelcomeText global setting when it is not blank, otherwise a built-in
    ''' barcode instruction. It prefixes "Velkommen til" and the default clinic's name when a
    ''' default clinic is configured, or a bare "Velkommen" otherwise.
    ''' </summary>
    Private Function ResolveWelcomeMessage() As String

        Dim klinikteskt As String
        Dim kioskTekst As String
        Dim kw = DataManagerFactory.KeywordDataManager.GetKeyword("GlobalSettings")
        Dim welcomeText As String = ""
        If Not kw Is Nothing AndAlso kw.GetItemValue("ReceptionWelcomeText").Length > 0 Then
            welcomeText = kw.GetItemValue("ReceptionWelcomeText")
        End If
        If Not String.IsNullOrWhiteSpace(welcomeText) Then
            kioskTekst = welcomeText
        Else
            kioskTekst = "Indlæs stregkoden fra dit mødekort eller dit sygesikringskort." & vbNewLine & "Har du ikke din stregkode, må du henvende dig i receptionen."
        End If
        If Not IsNothing(LORVAFENConfiguration.GetDefaultClinic) Then
            klinikteskt = "Velkommen til " & LORVAFENConfiguration.GetDefaultClinic.Name & vbNewLine & vbNewLine & kioskTekst
        Else
            klinikteskt = "Velkommen" & vbNewLine & vbNewLine & kioskTekst
        End If
        Return klinikteskt

    End Function

    ''' <summary>
    ''' Skips cleanup when an earlier handler cancelled; otherwise it disposes the form and stores
    ''' SimpleClient as False, so the next start is in staff mode.
    ''' </summary>
    Private Sub FormFront_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If e.Cancel Then
            Exit Sub
        End If
        Dispose(True)
        LORVAFENConfiguration.SimpleClient = False
        LORVAFENConfiguration.SaveClientConfiguration()
    End Sub


    'Sæt cursor i CPR feltet når skærmen er klar på klientsiden
    Private Sub FormFront_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextPatientCPR.Focus()

    End Sub
End Class
