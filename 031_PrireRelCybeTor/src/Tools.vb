' Keeps a bounded history of cut, copy and delete operations on data objects, and reverses the
' newest one through a DataManager once the user confirms. Alongside it sit helpers for CPR and
' date strings, XML lookups, font fitting, file search, thread shutdown and memory trimming.
' UndoManager.Add and Undo share the States list: Add appends steps, and both rewrite object
' references in older steps so that a recreated deleted object stays reachable from them.
' ConvertStringToParseableDateString is the common base that MassageDateString and
' ConvertStringToServerDateString reshape. The nested TextBoxSynchronization mirrors text across a
' group of text boxes until one of them is disposed.
Imports System.Runtime.InteropServices
Imports System.Xml

Imports System.Text
Imports System.Threading

''' <summary>
''' Management class for undo funcitonality
''' </summary>
Public Class UndoManager

  ''' <summary>
  ''' Every undo goes through this object: copies are removed, cut objects are updated and deleted
  ''' objects are recreated. Only the constructor assigns it.
  ''' </summary>
  Private DataManager As PrireRel.Data.DataManager

  Public Enum Actions As Byte
    Cut
    Copy
    Delete
  End Enum

  ''' <summary>
  ''' One undoable step. Objects and OldValues are index-aligned: for Cut, OldValues(n) must be a
  ''' Hashtable mapping field name to prior value for Objects(n), while undoing Copy or Delete never
  ''' reads OldValues.
  ''' </summary>
  Private Class State
    Public OldValues As ArrayList
    Public Objects As ArrayList
    Public Action As UndoManager.Actions

    Public Sub New(ByVal Act As UndoManager.Actions, ByVal AL As ArrayList, Optional ByVal OldVal As ArrayList = Nothing)
      Me.Objects = AL
      Me.OldValues = OldVal
      Me.Action = Act
    End Sub
  End Class

  ''' <summary>
  ''' Oldest step first; Undo only ever takes the last entry, so the list works as a stack capped at
  ''' _MaxUndos.
  ''' </summary>
  Private States As New ArrayList
  Private _MaxUndos As Integer

  Private Const MAX_UNDO_DEFAULT As Integer = 10

  Public Property MaxUndos() As Integer
    Get
      Return Me._MaxUndos
    End Get
    Set(ByVal Value As Integer)
      ' Changing the limit discards the whole history instead of trimming it, so even raising the
      ' limit empties the stack.
      _MaxUndos = Value
      States.Clear()
    End Set
  End Property

  Public Sub Add(ByVal Action As UndoManager.Actions, ByVal DataObjects As System.Collections.ArrayList, Optional ByVal OldValues As ArrayList = Nothing)

    ' A limit below 1 turns recording off, and the step is dropped silently.
    If Me._MaxUndos < 1 Then
      Exit Sub
    End If

    ' States grows only here, one step at a time, and the setter clears it, so an equality check
    ' is enough to cap it. With a limit of 10 and 10 states, the 11th Add first drops index 0.
    If States.Count = _MaxUndos Then
      States.RemoveAt(0)
    End If

    Dim NewState As State

    If Action = UndoManager.Actions.Delete Then
      'clone objects
      For n As Integer = DataObjects.Count - 1 To 0 Step -1
        Dim Clone As PrireRel.Data.DataObject = DirectCast(DirectCast(DataObjects.Item(n), PrireRel.Data.DataObject).Clone(), PrireRel.Data.DataObject)
        UpdateObjectInStates(CType(DataObjects.Item(n), PrireRel.Data.DataObject).UniqueKey, Clone, False)
        DataObjects.Item(n) = Clone
      Next
    End If

    'Make a new state object.
    NewState = New State(Action, DataObjects, OldValues)

    States.Add(NewState)
  End Sub

  ''' <summary>
  ''' Replaces every object whose UniqueKey equals OldKey, in the states from index Max down to 0.
  ''' DontProcessLastState leaves out the newest state, which Undo relies on because that state is
  ''' removed right afterwards.
  ''' </summary>
  Private Sub UpdateObjectInStates(ByVal OldKey As String, ByVal NewDataObject As PrireRel.Data.DataObject, ByVal DontProcessLastState As Boolean)
    Dim S As State
    Dim n, Max As Integer

    If DontProcessLastState Then
      Max = States.Count - 2
    Else
      Max = States.Count - 1
    End If

    For n = Max To 0 Step -1
      S = DirectCast(States.Item(n), State)
      For i As Integer = S.Objects.Count - 1 To 0 Step -1
        If (DirectCast(S.Objects.Item(i), PrireRel.Data.DataObject).UniqueKey.Equals(OldKey)) Then
          S.Objects.Item(i) = NewDataObject
        End If
      Next
    Next

  End Sub

  ''' <summary>
  ''' Returns False when undo is disabled, nothing is recorded or the user declines; Nothing
  ''' converts to False here. Otherwise it reverses the newest step, removes it and returns True.
  ''' </summary>
  Public Function Undo() As Boolean
    Dim S As State
    If Me._MaxUndos < 1 Then
      MessageBox.Show("Fortrydelse er slået fra, gå til indstillinger og forøg værdien.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Undo = False
      Exit Function
    End If
    If States.Count = 0 Then
      Return Nothing
    Else
      S = DirectCast(States.Item(States.Count - 1), State)
    End If

    'Determine current error message text.
    Dim ErrorText As String
    ErrorText = "Er du sikker på at du ønsker at fortryde "

    Select Case S.Action
      Case UndoManager.Actions.Copy
        ErrorText = ErrorText & "kopieringen"
      Case UndoManager.Actions.Delete
        ErrorText = ErrorText & "sletningen"
      Case UndoManager.Actions.Cut
        ErrorText = ErrorText & "flytningen"
    End Select

    ErrorText = ErrorText & " af "
    ' The confirmation names the action and the object count, and uses singular wording only for
    ' exactly one object.
    ErrorText = ErrorText & S.Objects.Count

    If S.Objects.Count = 1 Then
      ErrorText = ErrorText & " element?"
    Else
      ErrorText = ErrorText & " elementer?"
    End If

    If MessageBox.Show(ErrorText, "Fortryd", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
      Main.LORVAFENStatusMessageHandler.SetStatusMessage("Fortryder...", False)

      Dim D As PrireRel.Data.DataObject
      For n As Integer = (S.Objects.Count - 1) To 0 Step -1
        D = DirectCast(S.Objects.Item(n), PrireRel.Data.DataObject)
        Select Case S.Action
          Case UndoManager.Actions.Copy
            ' Undoing a copy deletes the copies themselves.
            DataManager.Remove(D)
          Case UndoManager.Actions.Cut
            ' Writes every saved field value back before persisting, so any field missing from the
            ' Hashtable keeps its current value.
            Dim OldObjectValues As Hashtable = DirectCast(S.OldValues(n), Hashtable)
            For Each Key As String In OldObjectValues.Keys
              D.SetItem(Key, OldObjectValues.Item(Key))
            Next

            DataManager.Update(D)
          Case UndoManager.Actions.Delete
            ' The key is read before Create so the lookup matches what older states hold. The
            ' recreated object then replaces the clone in those states, skipping this last state
            ' because it is removed at the end.
            Dim K As String = D.UniqueKey
            Dim NO As PrireRel.Data.DataObject = DataManager.Create(D)
            UpdateObjectInStates(K, NO, True)
        End Select
      Next
      Main.LORVAFENStatusMessageHandler.SetStatusMessage("", False)

      ' The step is removed only after every object has been reversed; if DataManager throws
      ' partway through, the step stays in the list.
      States.Remove(S)

      Undo = True
    Else
      Undo = False
    End If
  End Function

  Public Sub New(ByVal DM As PrireRel.Data.DataManager, Optional ByVal OptionalMaxUndos As Integer = MAX_UNDO_DEFAULT)
    _MaxUndos = OptionalMaxUndos
    DataManager = DM
  End Sub

End Class

''' <summary>
''' Many helpers here (dates, CPR formatting, fonts, files, XML setters) are instance methods, so
''' callers need a Tools object to use them.
''' </summary>
Public Class Tools
  ''' <summary>
  ''' The log4net logger.
  ''' </summary>
  Public Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
  ''' <summary>
  ''' Win32 call used by SaveMemory; passing -1 for both sizes asks Windows to trim the process
  ''' working set.
  ''' </summary>
  <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
  Private Shared Function SetProcessWorkingSetSize(ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As Integer, ByVal dwMaximumWorkingSetSize As Integer) As Integer
  End Function

  Public Shared Sub PrintForm(ByVal F As Form)
    PrireRel.Framework.PrintTools.PrintForm(F, PrireRel.CybeTor.Framework.Statics.StyleSheetFileName)
  End Sub

  Dim f As New Font("arial", 8, FontStyle.Regular, GraphicsUnit.Pixel)

  ''' <summary>
  ''' s must hold at least one character, because indexing an empty StringBuilder throws. Only the
  ''' first character changes, so "aB" becomes "AB".
  ''' </summary>
  Public Function MakeFirstCharUpperCase(ByVal s As String)
    Dim sb As New System.Text.StringBuilder(s)
    sb(0) = System.Char.ToUpper(sb(0))
    Return sb.ToString
  End Function

  ''' <summary>
  ''' Aborts a live thread and waits up to 20 seconds for it to end, swallowing any exception.
  ''' Because the parameter is ByRef, the caller's variable is set to Nothing whether or not the
  ''' thread was alive.
  ''' </summary>
  Public Shared Sub TerminateThread(ByRef aThread As Thread)
    If aThread IsNot Nothing Then
      If aThread.IsAlive() Then
        Try
          aThread.Abort()
          aThread.Join(20000)
        Catch ex As Exception
        End Try
      End If
      aThread = Nothing
    End If
  End Sub

  Public Sub ListViewAutoSizeColumns(ByRef LV As ListView)
    For Each CH As System.Windows.Forms.ColumnHeader In LV.Columns
      ' A width of -2 makes the ListView size each column to its header.
      CH.Width = -2
    Next
  End Sub

  ''' <summary>
  ''' Checks if S is really a CPR-Number (or possibly foreign citizen number)
  ''' </summary>
  Public Shared Function IsStringCPR(ByVal S As String) As Boolean
    If S Is Nothing Then Return False
    ' Dashes are stripped first, so "123456-7890" passes as ten characters that Long.Parse
    ' accepts. Anything else, including Nothing, returns False.
    S = S.Replace("-", "")
    If S.Length <> 10 Then
      Return False
    End If
    Try
      Dim LS As Long = Long.Parse(S)
    Catch ex As Exception
      Return False
    End Try
    Return True
  End Function

  ''' <summary>
  ''' Formats a CPR number string, suitable for displaying to the user.
  ''' </summary>
  Public Function MassageCPRString(ByVal S As String) As String
    If S Is Nothing Then Return S
    ' Only a ten-character string is split, so "1234567890" becomes "123456-7890". Any other
    ' length, or Nothing, comes back unchanged.
    If S.Length = 10 Then
      Return Left(S, 6) + "-" + Right(S, 4)
    Else
      Return S
    End If
  End Function

  ''' <summary>
  ''' Normalises day-month-year input to dd-MM-yyyy, so "5/3/76" becomes "05-03-1976". Input that
  ''' the parser rejects is returned unchanged.
  ''' </summary>
  Public Function MassageDateString(ByVal S As String) As String
    Dim RS As String
    Dim Day, Month, Year As String

    RS = Me.ConvertStringToParseableDateString(S)

    If RS <> "" Then
      ' The parseable form is yyyy-MM-ddT..., so after cutting at T the segments arrive year
      ' first.
      RS = RS.Substring(0, RS.IndexOf("T"))

      Year = RS.Substring(0, RS.IndexOf("-", 0))
      RS = RS.Remove(0, Year.Length + 1)

      Month = RS.Substring(0, RS.IndexOf("-", 0))
      RS = RS.Remove(0, Month.Length + 1)

      Day = RS

      RS = Day + "-" + Month + "-" + Year

      Return RS
    Else
      Return S
    End If

  End Function

  ''' <summary>
  ''' Converts a string suitable for DK display to a string suitable for sending to database.
  ''' 15-09-76 -> 19760915
  ''' </summary>
  Public Function ConvertStringToServerDateString(ByVal s As String) As String
    Dim RS As String
    Dim Day, Month, Year As String

    RS = Me.ConvertStringToParseableDateString(s)

    If RS <> "" Then
      RS = RS.Substring(0, RS.IndexOf("T"))

      ' The parseable form is year first, so Day receives the year and Year receives the day.
      ' Concatenating them in that order yields yyyyMMdd, so "5.3.76" becomes "19760305".
      Day = RS.Substring(0, RS.IndexOf("-", 0))
      RS = RS.Remove(0, Day.Length + 1)

      Month = RS.Substring(0, RS.IndexOf("-", 0))
      RS = RS.Remove(0, Month.Length + 1)

      Year = RS

      RS = Day + Month + Year

      Return RS
    Else
      Return s
    End If
  End Function

  ''' <summary>
  ''' Accepts day, month and year separated by / . , - or a space, and returns
  ''' yyyy-MM-ddT00:00:00.0. It returns "" for empty input, including Nothing, which VB compares
  ''' equal to "".
  ''' </summary>
  Public Function ConvertStringToParseableDateString(ByVal s As String) As String
    If s = "" Then Return ""
    Dim Day, Month, Year As String

    Try
      s = s.Trim()
      s = s.Replace("/", "-")
      s = s.Replace(".", "-")
      s = s.Replace(",", "-")
      s = s.Replace(" ", "-")

      Day = s.Substring(0, s.IndexOf("-", 0))
      s = s.Remove(0, Day.Length + 1)
      ' A single-digit day or month gets a leading zero so the result has a fixed width.
      If Day.Length = 1 Then Day = "0" + Day

      Month = s.Substring(0, s.IndexOf("-", 0))
      s = s.Remove(0, Month.Length + 1)
      If Month.Length = 1 Then Month = "0" + Month

      Year = s

      ' Two-digit years pivot at 50, so "49" becomes 2049 and "50" becomes 1950. Four-digit years
      ' pass through, and one- or three-digit years are rejected.
      If (Year.Length = 1) Or (Year.Length = 3) Then
        Return ""
      ElseIf Year.Length = 2 Then
        If CInt(Year) >= 50 Then
          Year = "19" + Year
        Else
          Year = "20" + Year
        End If
      End If

      s = Year + "-" + Month + "-" + Day + "T00:00:00.0"
      ' The parse only validates. A missing separator, a non-numeric part or an impossible date
      ' such as 31-02 throws into the Catch, which returns "".
      Date.Parse(s)
      Return s
    Catch
      Return ""
    End Try
  End Function

  Public Function DateTimeToXML(ByVal dt As Date) As String
    Dim s As String = ""
    ' Only the milliseconds are zero-padded, and a space separates date from time; XMLToDateTime turns that
    ' space back into T.
    s = s & dt.Year.ToString & "-" & dt.Month.ToString & "-" & dt.Day.ToString
    s = s & " " & dt.Hour.ToString & ":" & dt.Minute.ToString & ":" & dt.Second.ToString & "." & dt.Millisecond.ToString("000")

    Return s
  End Function

  ''' <summary>
  ''' Inverse of DateTimeToXML. Empty input gives Nothing, which is the default Date, and unreadable
  ''' text makes Date.Parse throw to the caller.
  ''' </summary>
  Public Function XMLToDateTime(ByVal s As String) As Date
    If s = "" Then Return Nothing
    s = s.Replace(" ", "T")
    Return Date.Parse(s)
  End Function

  ''' <summary>
  ''' Returns the largest point size from 10 down to 2 whose measured text fits within both Height
  ''' and Width. If none fits, the size-2 font is returned anyway. The caller owns the returned
  ''' Font.
  ''' </summary>
  Public Function ReturnFontThatWillFitInPixel(ByRef G As Graphics, ByVal FontName As String, ByVal Text As String, ByVal Height As Integer, ByVal Width As Integer) As Font
    Dim f As Font
    If (FontName Is Nothing) Or (FontName = "") Then FontName = "Verdana"

    ' Without a Graphics nothing can be measured, so a size-8 font is returned after a message
    ' box.
    If G Is Nothing Then
      MsgBox("gfx not set in font tool!")
      Return New Font(FontName, 8)
    End If

    For n As Integer = 10 To 2 Step -1
      f = New Font(FontName, n)
      Try
        If (G.MeasureString(Text, f).ToSize.Height <= Height) And (G.MeasureString(Text, f).ToSize.Width <= Width) Then
          Exit For
        End If
      Catch ex As Exception
        ' A measuring failure stops the search and returns the font that was just tried.
        log.Debug("AAAAAAAAAAAAAAAAAAAAAAAAARG")
        Exit For
      End Try
      ' Every rejected font is disposed except size 2, which is kept as the fallback return value.
      If n > 2 Then f.Dispose()
    Next

    Return f
  End Function

  'gives you the file path without the filename (with the backslash)
  Public Function FileToPath(ByVal FullFileName As String) As String
    ' Keeps everything up to and including the last backslash, so "C:\a\b.txt" gives "C:\a\". A
    ' name with no backslash makes Substring throw.
    Return (FullFileName.Substring(0, FullFileName.LastIndexOf("\")) + "\")
  End Function

  Public Function SaveMemory() As Integer
    Dim mem As Long = GC.GetTotalMemory(True)
    ' Collecting twice with a finalizer wait in between also reclaims objects that became
    ' unreachable only after their finalizers ran.
    GC.Collect()
    GC.WaitForPendingFinalizers()
    GC.Collect()
    GC.WaitForPendingFinalizers()

    Dim freedmem As Long = GC.GetTotalMemory(True) - mem
    ' Where kernel32 lacks the call (Mono) nothing is trimmed and 0 is returned.
    Try
      ' Returns the Win32 result, which is nonzero on success.
      Return SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess.Handle, -1, -1)
    Catch ex As EntryPointNotFoundException
      Return 0
    End Try
  End Function

  Public Shared Function GetValueByTagName(ByRef TagName As String, ByRef XMLDoc As XmlDocument) As String
    Dim RS As String = Nothing
    ' TagName is used as an XPath step after //, so the name must be valid XPath. The first
    ' matching element anywhere in the document is taken.
    Dim N As Xml.XmlNode = XMLDoc.SelectSingleNode("//" + TagName)
    If N IsNot Nothing Then
      ' For a text-only element the first child is its text node. An element with no children
      ' yields its empty InnerText, and no match returns Nothing.
      If N.HasChildNodes Then
        RS = N.FirstChild.InnerText
      Else
        RS = N.InnerText
      End If
    End If

    N = Nothing
    Return RS
  End Function

  Public Sub SetValueByTagName(ByRef TagName As String, ByRef Value As String, ByRef XMLDoc As XmlDocument)
    Dim N As Xml.XmlNode
    If XMLDoc Is Nothing Then
      MsgBox("Tools.SetValueByTagName : XML Document was nothing!")
      Exit Sub
    End If
    ' Only the first match anywhere in the document is set, and a missing element is ignored.
    ' Setting InnerText replaces all of the node's children.
    N = XMLDoc.SelectSingleNode("//" + TagName)
    If N IsNot Nothing Then
      N.InnerText = Value
    End If
  End Sub

  Public Sub SetValueByTagName(ByRef TagName As String, ByRef Value As String, ByRef Node As XmlNode)
    Dim N As Xml.XmlNode
    If Node Is Nothing Then
      MsgBox("Tools.SetValueByTagName : XML Node was nothing!")
      Exit Sub
    End If
    ' There is no // prefix here, so TagName is resolved relative to Node, matching its children
    ' only.
    N = Node.SelectSingleNode(TagName)
    If N IsNot Nothing Then
      N.InnerText = Value
    End If
  End Sub

  Public Function GetNodeByTagName(ByRef TagName As String, ByRef XMLDoc As XmlDocument) As XmlNode
    Dim N As Xml.XmlNode
    N = XMLDoc.SelectSingleNode("//" + TagName)
    If N IsNot Nothing Then
      Return N
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Loads the dentists selected by a clinic-id filter and hands them to Populator with the Name
  ''' and DentistId fields. Any exception is swallowed.
  ''' </summary>
  Public Sub BindDentistsToComboBox(ClinicId As Integer, ComboBox As ComboBox)
    Dim ClinicIdString As String
    ClinicIdString = ClinicId
    If Not ClinicIdString = "" Then
      Try
        Dim L As ArrayList
        Dim DCF As New PrireRel.General.Dentist.DentistClinicFilter(ClinicIdString)
        Dim DM As PrireRel.Data.DataManager = Data.DataManagerFactory.DentistDataManager
        L = DM.GetDataList(DCF).ToArrayList
        PrireRel.Framework.Populator.Populate(ComboBox, L, "Name", "DentistId", True, "Name")
        L = Nothing
      Catch ex As Exception
      End Try
    End If

  End Sub

  Public Shared Function GetDentist(ByVal UserId As String) As Dentist.DL.DentistObject

    ' Matches UserId against the dentistId field. When several rows match only the first is
    ' returned, and no match gives Nothing.
    Dim DL As PrireRel.Data.DataList = Data.DataManagerFactory.DentistDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("dentistId", UserId))
    If DL.Count = 0 Then
      Return Nothing
    Else
      Return DirectCast(DL.First, Dentist.DL.DentistObject)
    End If
  End Function

  'returns the files with a path + nested search and stuff
  Public Function DirSearch(ByVal Dir As String, ByVal File As String) As ArrayList
    ' Collects Dir's own matches first, then those of each subdirectory depth-first; File is a
    ' GetFiles search pattern. Any exception, such as an unreadable folder, ends the search and
    ' returns what was found so far.
    Dim AL As New ArrayList
    Try
      Dim s As String
      For Each s In System.IO.Directory.GetFiles(Dir, File)
        AL.Add(s)
      Next
      DirSearchInternal(Dir, File, AL)
    Catch ex As Exception
      log.Debug("file search : " & ex.Message)
    End Try
    Return AL
  End Function

  ''' <summary>
  ''' AL is shared across the whole recursion, and each subdirectory's matches are appended before
  ''' descending further.
  ''' </summary>
  Private Sub DirSearchInternal(ByVal Dir As String, ByVal File As String, ByRef AL As ArrayList)
    Dim s, d As String
    For Each d In System.IO.Directory.GetDirectories(Dir)
      For Each s In System.IO.Directory.GetFiles(d, File)
        AL.Add(s)
      Next
      DirSearchInternal(d, File, AL)
    Next
  End Sub

  ''' <summary>
  ''' Appends " - DEC/USR - " (the decider's and user's initials, upper-cased) followed by the
  ''' product name and version. A missing decider or user leaves its initials empty and logs a
  ''' warning instead of failing.
  ''' </summary>
  Public Shared Function AppendSysInfo(ByVal s As String) As String
    Dim decInitials As String = ""
    Dim brugInitials As String = ""

    If Not PrireRel.Framework.Statics.CurrentDecider Is Nothing Then
      If Not PrireRel.Framework.Statics.CurrentDecider.Initials Is Nothing Then
        decInitials = PrireRel.Framework.Statics.CurrentDecider.Initials.ToUpper
      Else
        log.Warn("weird, decider.initials was null")
      End If
    Else
      log.Warn("weird, decider was null")
    End If

    If Not PrireRel.Framework.Statics.CurrentUser Is Nothing Then
      If Not PrireRel.Framework.Statics.CurrentUser.Initials Is Nothing Then
        brugInitials = PrireRel.Framework.Statics.CurrentUser.Initials.ToUpper
      Else
        log.Warn("weird, user.initials was null")
      End If
    Else
      log.Warn("weird, user was null")
    End If

    Return s & " - " & decInitials & "/" & brugInitials + " - " & System.Windows.Forms.Application.ProductName & " v" & System.Windows.Forms.Application.ProductVersion
  End Function


  ''' <summary>
  ''' Static class to synchronize the Text-properties of TextBox-controls.
  ''' </summary>
  Public Class TextBoxSynchronization

    ''' <summary>
    ''' Contains the synchronized TextBox-instances.
    ''' </summary>
    Protected textboxes As New System.Collections.Generic.List(Of System.Windows.Forms.TextBox)

    ''' <summary>
    ''' Contains all TextBoxSynchronization-instances so each instance does not get garbage-collected.
    ''' </summary>
    Private Shared instances As New System.Collections.Generic.List(Of Tools.TextBoxSynchronization)

    ''' <summary>
    ''' Synchronizes the Text-property of the given TextBox-instances.
    ''' </summary>
    Public Shared Sub Synchronize(ByVal ParamArray textboxes As System.Windows.Forms.TextBox())
      ' The instance is not kept here; the constructor adds it to instances, which keeps it alive.
      Dim synchronizer As New Tools.TextBoxSynchronization(textboxes)
    End Sub

    ''' <summary>
    ''' Synchronizes the Text-property of the given TextBox-instances.
    ''' </summary>
    Private Sub New(ByVal ParamArray textboxes As System.Windows.Forms.TextBox())

      ' Every box gets the shared Disposed handler, so disposing any one of them ends the syncing
      ' for the whole group.
      For Each textbox As System.Windows.Forms.TextBox In textboxes
        AddHandler textbox.TextChanged, AddressOf Me.HandleTextChanged
        AddHandler textbox.Disposed, AddressOf Tools.TextBoxSynchronization.HandleTextBoxDisposed
        Me.textboxes.Add(textbox)
      Next

      instances.Add(Me)
    End Sub

    ''' <summary>
    ''' Updates the text-property of all children when a textbox gets updated.
    ''' </summary>
    ''' <remarks>Recursion is prevented by unregistering the event-handler for each textbox.</remarks>
    Friend Sub HandleTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' Every other box in the group receives the sender's text; the sender itself is left alone.
      For Each textbox As System.Windows.Forms.TextBox In Me.textboxes
        If sender.Equals(textbox) = False Then
          RemoveHandler textbox.TextChanged, AddressOf Me.HandleTextChanged
          textbox.Text = DirectCast(sender, System.Windows.Forms.TextBox).Text
          AddHandler textbox.TextChanged, AddressOf Me.HandleTextChanged
        End If
      Next
    End Sub

    ''' <summary>
    ''' Removes the TextBoxSynchronization-instance from instances.
    ''' </summary>
    Friend Shared Sub HandleTextBoxDisposed(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' FindAll returns a separate list, so removing from instances inside the loop is allowed.
      ' Each group containing the disposed box is dropped and its TextChanged handlers are
      ' detached from all its boxes, so the remaining boxes stop mirroring; their Disposed
      ' handlers stay attached.
      For Each synchronizer As Tools.TextBoxSynchronization In instances.FindAll(Function(x) x.textboxes.Contains(DirectCast(sender, System.Windows.Forms.TextBox)))
        instances.Remove(synchronizer)
        For Each box As System.Windows.Forms.TextBox In synchronizer.textboxes
          RemoveHandler box.TextChanged, AddressOf synchronizer.HandleTextChanged
        Next
      Next
    End Sub

  End Class

End Class
