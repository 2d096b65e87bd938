' Hosts a tabbed booking window. The first two tabs hold fixed booking lists whose column layouts
' are restored from the client configuration and written back to it. They are followed by any
' number of custom tabs built from an XML settings file. LoadConfig reads a file and
' ParseCustomConfig replaces the custom tabs; GenerateConfig serializes them back for SaveConfig
' or SaveConfigAs. Custom tabs are recognised only by their Name containing "custom", which every
' creation path here sets. A context menu on the tab strip edits custom tabs, opens and saves
' settings, and lists the sibling files gathered by UpdateKnownConfigFiles.
Imports PrireRel.CybeTor.Framework
Imports System.Xml
Imports PrireRel.CybeTor.Framework.Statics

Public Class FormBooking
    Inherits FormMainBase

    Private ReadOnly log As log4net.ILog = _
       log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' A tab counts as custom when its Name contains this text anywhere. Only custom tabs are
    ''' saved, replaced on reload, or offered for moving, renaming and removal.
    ''' </summary>
    Private Const CUSTOM_TAB_NAME As String = "custom"
    Private Const XMLTAG_HEADER As String = "LORVAFENBookingSettings"
    Private Const XMLTAG_ELEMENTS As String = "Tabs"
    Public Const XMLTAG_ELEMENT As String = "Tab"
    ''' <summary>
    ''' ParseCustomConfig does not look these names up: it reads attribute 0 as the type and
    ''' attribute 1 as the title, so attribute order in the file matters.
    ''' </summary>
    Public Const XMLTAG_ATT_ELEMENT_TYPE As String = "Type"
    Public Const XMLTAG_ATT_ELEMENT_TITLE As String = "Title"

    'keeps track of all the config files we use, populated every time FormBooking is invoked from a file system dir seach
    Private KnownConfigFiles As New ArrayList
    Private DefaultConfigSavePath As Object = ""

    ''' <summary>
    ''' Empty until a load or Save As succeeds. While it is empty, the context menu disables the
    ''' settings list and plain Save.
    ''' </summary>
    Private LastSuccessfullyLoadedConfigFile As String = ""

    ''' <summary>
    ''' Stays False while the constructor builds and selects tabs, so those selection changes leave
    ''' the status bar alone. From then on every tab change clears it.
    ''' </summary>
    Private BeginClearStatusBar As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' The setup below runs only when IsRunning is true; otherwise the form keeps only what
        ' InitializeComponent built.
        If IsRunning Then

            ' Tabs 0 and 1 must each hold a ControlBookingList as their first control, or the cast
            ' throws. FormBooking_Closed relies on the same positions when saving the column
            ' strings.
            SetColumnsFromString(CType(TabControlBooking.TabPages(0).Controls(0), ControlBookingList), Statics.LORVAFENConfiguration.BookingColumnsDay)
            SetColumnsFromString(CType(TabControlBooking.TabPages(1).Controls(0), ControlBookingList), Statics.LORVAFENConfiguration.BookingColumnsSpan)

            ControlBookingList1.ViewMode = ControlBookingList.ViewModeOptions.MultiplePatientsToday
            ControlBookingList2.ViewMode = ControlBookingList.ViewModeOptions.MultiplePatientsDateSpan

            ' Loading the saved settings file adds the custom tabs after the two fixed ones.
            ' Selecting the first custom tab makes it the opening view.
            LoadConfig(Statics.LORVAFENConfiguration.BookingSettingsFilename)
            If CustomTabPages.Count > 0 Then
                TabControlBooking.SelectedTab = CType(CustomTabPages(0), TabPage)
            End If

            BeginClearStatusBar = True
            Me.Width = 1024
            Me.Height = 699
            ' Called directly now that clearing is enabled, so the window starts with an empty
            ' status bar.
            TabControlBooking_SelectedIndexChanged(Nothing, Nothing)
            log_state = "Booking"

            ' A failure in the timing log is swallowed, so it cannot stop the form from opening.
            Try
                If (log_units.ContainsKey("StartupBookingManager")) Then
                    ' TotalMilliseconds covers the whole span, so a 2.3 s startup logs 2300.
                    Dim msg As TimeSpan = Date.Now.Subtract(log_units.Item("StartupBookingManager"))

                    log.Debug(Main.log_state & ",BookingStartup," & CLng(msg.TotalMilliseconds))

                End If
            Catch ex As Exception

            End Try


        End If

    End Sub

    ''' <summary>
    ''' Turns a comma-separated list such as "2,0,3" into the integers 2, 0 and 3 and hands them to
    ''' the control. A single value "4" gives one entry. Nothing or an empty string leaves the
    ''' control's columns untouched, and a non-numeric part makes CInt throw.
    ''' </summary>
    Private Sub SetColumnsFromString(ByVal c As ControlBookingList, ByVal s As String)

        Dim columnnos As New ArrayList
        If Not s Is Nothing AndAlso s <> "" Then
            If s.IndexOf(",") > -1 Then
                For Each numberstr As String In s.Split(CChar(","))
                    columnnos.Add(CInt(numberstr))
                Next
            Else
                columnnos.Add(CInt(s))
            End If
        End If

        If columnnos.Count > 0 Then
            c.SetColumnsFromNumbers(columnnos)
        End If

    End Sub

    ''' <summary>
    ''' An empty name does nothing. Any load or parse error is shown in a message, and
    ''' LastSuccessfullyLoadedConfigFile is set only after parsing succeeds.
    ''' </summary>
    Public Sub LoadConfig(ByVal Filename As String)

        If Filename <> "" Then

            Try

                Dim xml As New XmlDocument
                xml.Load(Filename)
                ' Parsing comes before the name is recorded, so a file that fails to parse is
                ' never stored as BookingSettingsFilename.
                ParseCustomConfig(xml)
                LastSuccessfullyLoadedConfigFile = Filename

                ' The client configuration is saved only when the filename changed, so reloading
                ' the current file writes nothing.
                If Statics.LORVAFENConfiguration.BookingSettingsFilename <> Filename Then
                    Statics.LORVAFENConfiguration.BookingSettingsFilename = Filename
                    Statics.LORVAFENConfiguration.SaveClientConfiguration()
                End If

                ' Rebuilds the list of sibling settings files from this file's folder, for the
                ' context menu.
                UpdateKnownConfigFiles(Filename)
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("Konfiguration i brug : " & Filename)

                xml = Nothing
            Catch ex As Exception
                Framework.Statics.MessageHandler.ShowMessage("Der opstod en fejl ved indlæsning af konfigurationen!", "Fejl", MessageBoxIcon.Error)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns without touching the tabs when the document has no Tab elements, so such a file
    ''' leaves the current custom tabs in place. Otherwise the existing custom tabs are removed, and
    ''' one tab is added per Tab element, with each control configuring itself from its element.
    ''' </summary>
    Private Sub ParseCustomConfig(ByVal XML As XmlDocument)

        Dim XMLTabs As XmlNodeList = XML.GetElementsByTagName(XMLTAG_ELEMENT)
        If XMLTabs Is Nothing OrElse XMLTabs.Count = 0 Then Exit Sub

        'delete all tabs starting with "custom"
        Dim t As TabPage
        For Each t In Me.TabControlBooking.TabPages
            If t.Name.IndexOf(CUSTOM_TAB_NAME) > -1 Then Me.TabControlBooking.TabPages.Remove(t)
        Next

        log.Debug("******BEGIN CUSTOM*****")

        For Each XMLTab As XmlNode In XMLTabs

            t = New TabPage(XMLTab.Attributes.Item(1).InnerText)
            Dim c As IConfigurableControl
            ' Type "0" builds a list control and type "1" a calendar control.
            Select Case XMLTab.Attributes.Item(0).InnerText
                Case "0"
                    c = New ControlBookingList
                Case "1"
                    c = New ControlCalendarBooking
            End Select
            CType(c, Control).Dock = DockStyle.Fill
            t.Controls.Add(CType(c, Control))
            ' Marks the page as custom so that later saves and reloads find it.
            t.Name = CUSTOM_TAB_NAME
            TabControlBooking.TabPages.Add(t)

            ' The page is added before its control reads its settings, and it is removed again if
            ' SetConfigurationFromXML returns False. A bad element therefore drops only its own
            ' tab.
            If Not c.SetConfigurationFromXML(XMLTab) Then
                Me.TabControlBooking.TabPages.Remove(t)
                log.Debug("FAILED TO PARSE PAGE, removed again!")

            End If

        Next

    End Sub

    ''' <summary>
    ''' Only custom tabs are written, as LORVAFENBookingSettings/Tabs. Each control appends its own Tab
    ''' element under Tabs, carrying the tab text as its title.
    ''' </summary>
    Private Function GenerateConfig() As XmlDocument

        Dim xml As New XmlDocument
        ' With no root yet, DocumentElement is Nothing and InsertBefore simply appends, leaving
        ' the declaration as the first node.
        xml.InsertBefore(xml.CreateXmlDeclaration("1.0", "UTF-8", Nothing), xml.DocumentElement)
        Dim root As XmlElement = CType(xml.AppendChild(xml.CreateElement(XMLTAG_HEADER)), XmlElement)
        ' root is reassigned to the Tabs element, which is the parent every control appends to.
        root = CType(root.AppendChild(xml.CreateElement(XMLTAG_ELEMENTS)), XmlElement)

        Dim t As TabPage
        For Each t In CustomTabPages()

            ' Each custom tab's first control must implement IConfigurableControl. Tab order here
            ' becomes element order in the file, and so the order in which tabs are recreated on
            ' load.
            CType(t.Controls(0), IConfigurableControl).GetConfigurationAsXML(t.Text, root)

        Next

        Return xml

    End Function

    ''' <summary>
    ''' Collects the custom pages in their current tab order.
    ''' </summary>
    Private Function CustomTabPages() As ArrayList

        Dim ResultList As New ArrayList
        Dim T As TabPage
        For Each T In TabControlBooking.TabPages
            If CBool(IsCustomTab(T)) Then
                ResultList.Add(T)
            End If
        Next

        Return ResultList

    End Function

    Private Function IsCustomTab(ByVal TP As TabPage)
        If TP.Name.IndexOf(CUSTOM_TAB_NAME) > -1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Handler for the entries in the settings submenu. The menu text is the full file path, so it
    ''' is passed straight to the loader.
    ''' </summary>
    Public Sub LoadConfig(ByVal sender As Object, ByVal e As EventArgs)
        Dim m As MenuItem = CType(sender, MenuItem)
        LoadConfig(m.Text)
    End Sub

    Public Sub SaveConfig(ByVal sender As Object, ByVal e As EventArgs)
        ' Overwrites the file named in the client configuration, which LoadConfig and SaveConfigAs
        ' keep pointing at the last file used.
        GenerateConfig.Save(Statics.LORVAFENConfiguration.BookingSettingsFilename)
    End Sub

    Public Sub SaveConfigAs(ByVal sender As Object, ByVal e As EventArgs)

        Dim xml As XmlDocument = GenerateConfig()
        Dim objSFD As New SaveFileDialog
        objSFD.FileName = "Ny konfiguration"
        objSFD.Filter = "Kalender Konfiguration (*.xml)|*.xml"
        objSFD.FilterIndex = 0
        objSFD.Title = "Vælg en placering samt filnavn på konfigurations filen"

        Try

            ' Cancelling the dialog leaves the file, the configuration and the known-file list
            ' unchanged.
            If objSFD.ShowDialog <> DialogResult.OK Then Exit Sub
            If objSFD.FileName <> "" Then
                ' Any existing file at the chosen path is deleted before the new document is
                ' written.
                IO.File.Delete(objSFD.FileName)
                xml.Save(objSFD.FileName)

                Statics.LORVAFENConfiguration.BookingSettingsFilename = objSFD.FileName
                Statics.LORVAFENConfiguration.SaveClientConfiguration()

            End If
            ' The saved file becomes the current one, which enables plain Save and rescans its
            ' folder.
            LastSuccessfullyLoadedConfigFile = objSFD.FileName
            UpdateKnownConfigFiles(objSFD.FileName)

        Catch ex As Exception
            Framework.Statics.MessageHandler.ShowMessage("Der opstod en fejl, konfigurationen blev måske ikke gemt!", "Fejl", MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub AddTabPageCalendar(ByVal sender As Object, ByVal e As EventArgs)
        ' InputBox returns an empty string on cancel, so cancelling or clearing the name adds no
        ' page.
        Dim name As Object = InputBox("Navn på side", "Opret ny kalender side", "Ny side")
        If Not name = "" Then

            Dim TP As New TabPage(CStr(name))
            Dim CtrlAdd As Control = New ControlCalendarBooking
            CtrlAdd.Dock = DockStyle.Fill
            TP.Controls.Add(CtrlAdd)
            TP.Name = CUSTOM_TAB_NAME
            TabControlBooking.TabPages.Add(TP)
            TabControlBooking.SelectedTab = TP

        End If
    End Sub

    Private Sub AddTabPageListView(ByVal sender As Object, ByVal e As EventArgs)

        Dim name As Object = InputBox("Navn på side", "Opret ny oversigts side", "Ny side")
        If Not name = "" Then

            Dim TP As New TabPage(CStr(name))
            Dim ctr As Control = New ControlBookingList
            ' New list tabs start in the date-span view.
            CType(ctr, ControlBookingList).ViewMode = ControlBookingList.ViewModeOptions.MultiplePatientsDateSpan
            ctr.Dock = DockStyle.Fill
            TP.Controls.Add(ctr)
            TP.Name = CUSTOM_TAB_NAME
            TabControlBooking.TabPages.Add(TP)
            TabControlBooking.SelectedTab = TP

        End If

    End Sub

    Private Sub LoadConfigurationPrompt(ByVal sender As Object, ByVal e As EventArgs)

        Dim objFD As New OpenFileDialog

        If Statics.LORVAFENConfiguration.BookingSettingsFilename <> "" Then
            ' Browsing starts in the folder of the current settings file.
            objFD.InitialDirectory = Main.LORVAFENTools.FileToPath(Statics.LORVAFENConfiguration.BookingSettingsFilename)
        End If

        objFD.Filter = "Kalender Konfiguration (*.xml)|*.xml"
        objFD.FilterIndex = 0
        objFD.Title = "Vælg en konfigurations fil"

        Try

            If objFD.ShowDialog <> DialogResult.OK Then Exit Sub
            If objFD.FileName <> "" Then
                LoadConfig(objFD.FileName)
            End If

        Catch ex As Exception
            MsgBox("error loading")
        End Try

    End Sub

    ''' <summary>
    ''' Swaps the selected page with its left neighbour by assigning each into the other's slot. The
    ''' context menu offers this only for a custom tab that is not the first custom one, so while
    ''' the fixed tabs stay in front, the neighbour is another custom tab.
    ''' </summary>
    Private Sub MoveTabPageLeft(ByVal sender As Object, ByVal e As EventArgs)

        Dim TP As TabPage = TabControlBooking.SelectedTab
        Dim TP2 As TabPage = TabControlBooking.TabPages(TabControlBooking.SelectedIndex - 1)
        Dim index1 As Integer = TabControlBooking.TabPages.IndexOf(TP)
        Dim index2 As Integer = TabControlBooking.TabPages.IndexOf(TP2)

        TabControlBooking.TabPages(index1) = TP2
        TabControlBooking.TabPages(index2) = TP
        TabControlBooking.SelectedTab = TP

    End Sub

    ''' <summary>
    ''' Mirror of the left move. It is offered only when the selected tab is not the last, so index
    ''' + 1 exists.
    ''' </summary>
    Private Sub MoveTabPageRight(ByVal sender As Object, ByVal e As EventArgs)

        Dim TP As TabPage = TabControlBooking.SelectedTab
        Dim TP2 As TabPage = TabControlBooking.TabPages(TabControlBooking.SelectedIndex + 1)
        Dim index1 As Integer = TabControlBooking.TabPages.IndexOf(TP)
        Dim index2 As Integer = TabControlBooking.TabPages.IndexOf(TP2)

        TabControlBooking.TabPages(index1) = TP2
        TabControlBooking.TabPages(index2) = TP
        TabControlBooking.SelectedTab = TP

    End Sub

    ''' <summary>
    ''' The context menu offers removal only when the selected tab is custom.
    ''' </summary>
    Private Sub RemoveTabPage(ByVal sender As Object, ByVal e As EventArgs)

        Dim p As TabPage = TabControlBooking.SelectedTab
        TabControlBooking.TabPages.Remove(p)

    End Sub

    Private Sub RenameTabPage(ByVal sender As Object, ByVal e As EventArgs)

        Dim name As Object = InputBox("Ændre navn på side", "Nyt navn", TabControlBooking.SelectedTab.Text)
        If Not name = "" Then
            TabControlBooking.SelectedTab.Text = CStr(name)
        End If

    End Sub

    ''' <summary>
    ''' The menu is rebuilt on every popup. It is filled only when the pointer is within the top 20
    ''' pixels of the tab control, taken as the tab strip; elsewhere it opens empty. Move, rename
    ''' and remove items appear only when the selected tab is custom.
    ''' </summary>
    Private Sub ContextMenuTabConfig_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles ContextMenuTabConfig.Popup

        ContextMenuTabConfig.MenuItems.Clear()

        Dim ptcli As Point = TabControlBooking.PointToClient(Control.MousePosition)
        Dim TPTabSetupRect As New Rectangle(0, 0, TabControlBooking.Width, 20)
        Dim m As MenuItem

        If TPTabSetupRect.Contains(ptcli) Then

            If CBool(IsCustomTab(TabControlBooking.SelectedTab)) Then

                'let the teabs be rearrange right
                If TabControlBooking.SelectedIndex <> TabControlBooking.TabPages.Count - 1 Then
                    m = New MenuItem("Flyt side >>", New EventHandler(AddressOf MoveTabPageRight))
                    ContextMenuTabConfig.MenuItems.Add(m)
                End If

                'let the teabs be rearrange left
                If TabControlBooking.SelectedIndex <> TabPagesNotCustomCount() Then
                    m = New MenuItem("Flyt side <<", New EventHandler(AddressOf MoveTabPageLeft))
                    ContextMenuTabConfig.MenuItems.Add(m)
                End If

                m = New MenuItem("Omdøb side", New EventHandler(AddressOf RenameTabPage))
                ContextMenuTabConfig.MenuItems.Add(m)
                m = New MenuItem("Fjern side", New EventHandler(AddressOf RemoveTabPage))
                ContextMenuTabConfig.MenuItems.Add(m)

            End If

            m = New MenuItem("Tilføj ny side")
            Dim mitem As MenuItem = New MenuItem("Kalender", New EventHandler(AddressOf AddTabPageCalendar))
            m.MenuItems.Add(mitem)

            mitem = New MenuItem("Oversigt", New EventHandler(AddressOf AddTabPageListView))
            m.MenuItems.Add(mitem)

            ContextMenuTabConfig.MenuItems.Add(m)
            m = New MenuItem("Åbn opsætning", New EventHandler(AddressOf LoadConfigurationPrompt))
            ContextMenuTabConfig.MenuItems.Add(m)


            ' Lists every known settings file and marks the one in use as the default item.
            If LastSuccessfullyLoadedConfigFile <> "" Then
                m = New MenuItem("Opsætninger")
                ContextMenuTabConfig.MenuItems.Add(m)
                Dim s As String
                For Each s In KnownConfigFiles
                    mitem = New MenuItem(s, New EventHandler(AddressOf LoadConfig))
                    If s = LastSuccessfullyLoadedConfigFile Then mitem.DefaultItem = True
                    m.MenuItems.Add(mitem)
                Next
            Else
                m = New MenuItem("Opsætninger")
                m.Enabled = False
                ContextMenuTabConfig.MenuItems.Add(m)
            End If


            If LastSuccessfullyLoadedConfigFile = "" Then
                m = New MenuItem("Gem opsætning")
                m.Enabled = False
            Else
                m = New MenuItem("Gem opsætning (" & LastSuccessfullyLoadedConfigFile & ")", New EventHandler(AddressOf SaveConfig))
            End If

            ContextMenuTabConfig.MenuItems.Add(m)
            m = New MenuItem("Gem opsætning som...", New EventHandler(AddressOf SaveConfigAs))
            ContextMenuTabConfig.MenuItems.Add(m)

        End If

    End Sub

    ''' <summary>
    ''' Called after each successful load or Save As. The list is emptied first, so it reflects a
    ''' single folder. Dir keeps its own enumeration state, which the argument-less Dir() call
    ''' continues.
    ''' </summary>
    Private Sub UpdateKnownConfigFiles(ByVal FileName As String)

        KnownConfigFiles.Clear()
        ' This keeps everything up to the last backslash. Dir then lists each .xml file in that
        ' folder, and only those containing a LORVAFENBookingSettings element are kept.
        Dim path As String = FileName.Substring(0, FileName.LastIndexOf("\")) & "\"
        Dim s As String = Dir(path & "*.xml")
        Do While s <> ""
            Dim fname As String = path & s
            If IsConfigFile(fname) Then
                KnownConfigFiles.Add(fname)
            End If
            s = Dir()
        Loop

    End Sub

    ''' <summary>
    ''' A file qualifies when it parses and contains at least one LORVAFENBookingSettings element
    ''' anywhere. Only XmlException is caught, so other load errors reach the caller.
    ''' </summary>
    Private Function IsConfigFile(ByVal FileName As String) As Boolean

        Dim XML As New XmlDocument
        ' A file that is not well-formed XML is not a config file.
        Try
            XML.Load(FileName)
        Catch ex As XmlException
            Return False
        End Try

        If XML.GetElementsByTagName(XMLTAG_HEADER).Count = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Counts the fixed tabs. For example, five pages of which three are custom gives 2, which is
    ''' the index of the first custom tab while the fixed tabs lead.
    ''' </summary>
    Private Function TabPagesNotCustomCount() As Integer
        Return TabControlBooking.TabPages.Count - CustomTabPages.Count
    End Function

    Private Sub TabControlBooking_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControlBooking.SelectedIndexChanged
        If BeginClearStatusBar Then
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
        End If
    End Sub

    Private Sub FormBooking_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Control Then
            ' Subtracting &H30, the key code of 0, maps Ctrl+1 through Ctrl+9 to 1 through 9.
            ' Ctrl+3 selects the third page, and numbers beyond the page count are ignored.
            Dim idx As Integer = e.KeyValue - &H30
            If (idx >= 1 And idx <= 9) AndAlso idx <= TabControlBooking.TabPages.Count Then
                TabControlBooking.SelectedTab = TabControlBooking.TabPages(idx - 1)
            End If

        Else
            Select Case e.KeyCode

                Case Keys.F5
                    ' F5 requires the selected tab's first control to implement
                    ' ICalendarRefreshableControl; otherwise the cast throws.
                    CType(TabControlBooking.SelectedTab.Controls.Item(0), ICalendarRefreshableControl).RefreshContent()

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes the column layouts of the two fixed tabs back into the client configuration, where
    ''' the constructor reads them the next time the form opens.
    ''' </summary>
    Private Sub FormBooking_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'save column properties
        Dim CtrlDay As ControlBookingList = CType(TabControlBooking.TabPages(0).Controls(0), ControlBookingList)
        Statics.LORVAFENConfiguration.BookingColumnsDay = CtrlDay.GetColumnsAsString

        CtrlDay = CType(TabControlBooking.TabPages(1).Controls(0), ControlBookingList)
        Statics.LORVAFENConfiguration.BookingColumnsSpan = CtrlDay.GetColumnsAsString

    End Sub

End Class
