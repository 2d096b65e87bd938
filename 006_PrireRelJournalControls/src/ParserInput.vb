Imports PrireRel.Journal.Parser
Imports PrireRel.Journal.Controls.WinAPI
Imports log4net
Imports System.Reflection
Imports System.Text
Imports System.Xml
Imports System.Runtime.InteropServices
Imports antlr

''' <summary>
''' Control for providing syntax highlighting and checking of journal input language
''' </summary>
Public Class ParserInput
    Inherits UserControl

#Region "Private variables"
    ' Main parser component for journal syntax input
    Private parser As PrireRel.Journal.Parser.JournalParser

    ' Store position of cursor upon popping up dropdown for selecting keywords
    Private cursorPositionBeforeDropDown As Integer
    ' Stores the content of a word before drop down, which can be used for completing
    ' whatever user might have entered. Eks: 'TX 994' the unknown portion of text could
    ' be the letter 'T' which should be removed before doing substitution with selected text
    Private wordPositionBeforeDropDown As WordPostion

    Private isDebug As Boolean = False

    Private isSyntaxHighlighting As Boolean = True

    ''' <summary>
    ''' Holds a Boolean. It is set when text is underlined and cleared only by ClearUnderlining.
    ''' While it is True, SyntaxColorizeLine does nothing.
    ''' </summary>
    Private errorMarked As Object = False

    ''' <summary>
    ''' Holds a Boolean. It is set on every text change and cleared after a coloring pass. Setting
    ''' it through UncolorizedChanges forces a pass on the next tick.
    ''' </summary>
    Private IsUncolorizedChanges As Object = False

    ' consts designating Window actions
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_KEYUP As Integer = &H101

#End Region

#Region "Nested types"
    Private Structure WordPostion
        Friend Word As String
        Friend Column As Int32
        Friend Row As Int32
    End Structure
#End Region

    Private JournalSearchDataProvider As IJournalSearchDataProvider
#Region "Logger"
    Public ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
#End Region

#Region "Constructor and Initialization"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Initialize helper object for doing the actual parsing
        Init()
    End Sub

    Private Sub Init()
        Me.RichTextBoxInput = New JournalTextBox()
        Me.RichTextBoxInput.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxInput.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBoxInput.Name = "RichTextBoxInput"
        Me.RichTextBoxInput.Size = New System.Drawing.Size(536, 200)
        Me.RichTextBoxInput.TabIndex = 0
        Me.RichTextBoxInput.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RichTextBoxInput.Text = ""
        Me.Controls.Add(Me.RichTextBoxInput)


        ' Created hidden and added to this control, so its Location is given in ParserInput
        ' coordinates.
        ComboBoxCompletion = New CompletionComboBox()
        ComboBoxCompletion.Name = "ComboBoxCompletion"
        ComboBoxCompletion.Size = New System.Drawing.Size(221, 21)
        ComboBoxCompletion.Text = ""
        ComboBoxCompletion.DropDownStyle = ComboBoxStyle.DropDown
        ComboBoxCompletion.Visible = False
        Me.Controls.Add(ComboBoxCompletion)
    End Sub

    Public Sub Initialize(ByVal kwFilename As String, ByVal fsFilename As String, ByVal dpJournalSearchDataProvider As IJournalSearchDataProvider)
        ' The Shared initialize runs before each new parser instance, so every Initialize overload
        ' rebuilds the parser after reloading.
        PrireRel.Journal.Parser.JournalParser.initialize(kwFilename, fsFilename)
        parser = Nothing
        parser = New PrireRel.Journal.Parser.JournalParser()

        Me.JournalSearchDataProvider = dpJournalSearchDataProvider
    End Sub

    Public Sub Initialize(ByVal kwDoc As XmlDocument, ByVal fsDoc As XmlDocument, ByVal dpJournalSearchDataProvider As IJournalSearchDataProvider)
        PrireRel.Journal.Parser.JournalParser.initialize(kwDoc, fsDoc)
        parser = Nothing
        parser = New PrireRel.Journal.Parser.JournalParser()

        Me.JournalSearchDataProvider = dpJournalSearchDataProvider
    End Sub

    Public Sub Initialize(ByVal diagMap As Hashtable, ByVal interMap As Hashtable, ByVal medMap As Hashtable,
                ByVal medUnitMap As Hashtable, anatomyMap As Hashtable, softPartsMap As Hashtable, fsFilename As String, ByVal dpJournalSearchDataProvider As IJournalSearchDataProvider)

        ' The file is checked before the parser is touched. The user sees the message, and the
        ' exception also stops the caller.
        If Not System.IO.File.Exists(fsFilename) Then

            Dim msg = "Journal konfigurations filen mangler på stien : " & fsFilename

            MessageBox.Show(msg)
            Throw New ApplicationException(msg)
        End If

        PrireRel.Journal.Parser.JournalParser.initialize(diagMap, interMap, medMap, medUnitMap, anatomyMap, softPartsMap, fsFilename)
        parser = Nothing
        parser = New PrireRel.Journal.Parser.JournalParser()

        Me.JournalSearchDataProvider = dpJournalSearchDataProvider
    End Sub


#End Region

#Region "Keyboard handlers, popup etc"

    '
    ' Overrides to "listen" for global keydown events that might interfere
    ' with behavior of this control
    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean

        ' For WM_KEYDOWN, WParam carries the virtual key code. Escape closes the dropdown without
        ' inserting anything, and returning True stops the key there.
        If (m.WParam.ToInt32 = Keys.Escape) And (m.Msg = WM_KEYDOWN) AndAlso ComboBoxCompletion.Visible Then
            ' Escape pressed when drop down visible, skip it
            ReturnControlFromCombo(Nothing, Nothing)
            Return True

        Else
            ' Normal key event - pass it on
            Return MyBase.ProcessKeyPreview(m)
        End If

    End Function

    ''' <summary>
    ''' Suppresses error markings active in the edit control
    ''' </summary>
    Private Sub ClearErrorDisplay()
        ClearUnderlining()
    End Sub

#End Region

#Region "Textbox manipulation"

    Public Property SyntaxHighlighting() As Boolean
        Get
            Return Me.isSyntaxHighlighting
        End Get
        Set(ByVal value As Boolean)
            Me.isSyntaxHighlighting = value
        End Set
    End Property
    Public Property UncolorizedChanges() As Boolean
        Get
            Return Me.IsUncolorizedChanges
        End Get
        Set(ByVal value As Boolean)
            Me.IsUncolorizedChanges = value
        End Set
    End Property

    Public Property DebugMode() As Boolean
        Get
            Return Me.isDebug
        End Get
        Set(ByVal value As Boolean)
            Me.isDebug = value

            If Me.isDebug Then
                Me.LabelDebug.Show()
            Else
                Me.LabelDebug.Hide()
            End If
        End Set
    End Property
#End Region

#Region "Actions and control functions"

    Public Function ParseInput() As Parser.Model.JournalEntry
        Return parser.parseEntry(Me.RichTextBoxInput.Text)
    End Function
    Public Function ParseCurrentLine() As Parser.Model.JournalEntry
        ' Parses only up to the caret, and passes Nothing when the caret is at 0.
        Return parser.parseEntry(GetCurrentLineToCursor())
    End Function

    Public Function CheckInput() As Boolean
        Try
            Dim entry As Parser.Model.JournalEntry = parser.parseEntry(Me.RichTextBoxInput.Text)
            System.Windows.Forms.Help.ShowPopup(Me.RichTextBoxInput, "Alt OK: " & Environment.NewLine & entry.ToString, GetHelpPopupPosition())
            Return True

        Catch ex As Exceptions.JournalParserException
            DisplayErrorMessage(ex)
            Return False
        End Try
    End Function

    ' Displays error help message to user, underlining detected problem as needed
    Private Sub DisplayErrorMessage(ByVal ex As Exceptions.JournalParserException)

        errorMarked = True

        Dim semantError = ex.HelpMessage

        ' Get ONLY erronous line to display in Help popup, PLUS highlight
        Dim lineText As Object = ""

        ' Line is 1-based. A line beyond the box content leaves lineText empty, so the underline
        ' length becomes 0.
        If semantError.Line - 1 < Me.RichTextBoxInput.Lines.Length Then
            lineText = Me.RichTextBoxInput.Lines(semantError.Line - 1)
        End If

        If semantError.UnknownText IsNot Nothing Then

            ' Highlighting text and displaying help popup, relative to the part
            ' of the line in error
            Dim patternIdx As Integer = lineText.LastIndexOf(semantError.UnknownText)

            UnderlineSelection(ex.Line, patternIdx, semantError.UnknownText.Length)


        ElseIf semantError.MarkLine Then

            ' Highlight the entire line where errors occured
            UnderlineSelection(ex.Line, 0, lineText.Length)

        Else

            '  Highlight whole line, ie. from beginning of the exceptions line (which may 
            '  already be offset from the actual text line in the textbox if errors
            '  exists in mutli line domain text)
            UnderlineSelection(ex.Line, 0, lineText.Length)

        End If

        GoToLineAndColumn(Me.RichTextBoxInput, ex.Line, 0)
        ' GetHelpPopupPosition reads the caret, so the popup follows the caret moved just above.
        System.Windows.Forms.Help.ShowPopup(Me.RichTextBoxInput, semantError.Message, GetHelpPopupPosition)

    End Sub

    '
    ' Inserts text at a specific position, deselects all text and moves the cursor
    ' to end of inserted text
    Private Sub InsertTextAtPosition(ByVal text As String, ByVal pos As Integer)

        ' Remove all unknown text behind cursor (which will be replaced by the inserted text)
        Dim behindText As String = ""
        ' What lies abehind cursor
        If pos <= Me.RichTextBoxInput.Text.Length Then
            ' Substring(pos) is valid when pos equals Length and then yields an empty string.
            behindText = Me.RichTextBoxInput.Text.Substring(pos)
        End If
        ' Remove text to end
        Me.RichTextBoxInput.Text = Me.RichTextBoxInput.Text.Substring(0, Math.Min(pos, Me.RichTextBoxInput.Text.Length))

        ' Add new text at current position
        Me.RichTextBoxInput.Text = Me.RichTextBoxInput.Text + text

        ' Add remainder
        Me.RichTextBoxInput.Text = Me.RichTextBoxInput.Text + behindText

        Dim rowNo = Me.RichTextBoxInput.GetLineFromCharIndex(pos) + 1

        Me.RichTextBoxInput.Select(pos + text.Length, 0)

    End Sub

    ''' <summary>
    ''' Returns the text from the last CR or LF before the caret up to the caret, or Nothing when
    ''' the caret is at 0. For example, "AB" &amp; vbLf &amp; "CD E" with the caret at the end gives
    ''' "CD E".
    ''' </summary>
    Private Function GetCurrentLineToCursor() As String
        Dim pos As Integer = Me.RichTextBoxInput.SelectionStart
        Dim text As String = ""

        If pos > 0 Then

            Dim linetext As String = Me.RichTextBoxInput.Text
            Dim nextPos As Integer = pos
            Dim foundBreak As Boolean = False

            While nextPos > 0 AndAlso foundBreak = False

                Dim r As Char = linetext.Chars(nextPos - 1)

                If (Asc(r) = 10) Or (Asc(r) = 13) Then
                    foundBreak = True
                Else
                    nextPos -= 1
                End If

            End While

            ' Get extra unknown text to next word following previously matched text
            If foundBreak Or nextPos = 0 Then
                ' Remove front and end line breaks
                text = linetext.Substring(nextPos, pos - nextPos)
            End If

            Return text

        Else
            Return Nothing

        End If
    End Function

    '
    ' Returns text following last matched token in line of user input
    ' from the line of text char or number
    ' given a string of text (its ASSUMED GIVEN TEXT IS PRECEEDED BY A PARSED TOKEN)
    Private Function GetWordAfterLastMatch(ByVal currentLine As String, ByVal lastMatch As String, ByVal absolutColumn As Integer) As WordPostion

        Dim untilText As WordPostion
        Dim strippedText As String

        If (currentLine IsNot Nothing) AndAlso (currentLine.Length > 0) Then

            If (lastMatch Is Nothing) OrElse (lastMatch.Length = 0) Then
                untilText.Word = currentLine
                ' With no matched token, the whole line up to the caret is the unknown word. The
                ' Column arithmetic assumes the caret sits at the end of currentLine, which holds
                ' for text from GetCurrentLineToCursor.
                untilText.Column = RichTextBoxInput.SelectionStart - currentLine.Length

            Else
                ' Find where we stopped matching keywords, and return the remaining part of
                ' the line
                strippedText = lastMatch.TrimEnd()
                ' The last occurrence is used because the partial parse stops at the latest
                ' matched token. If the same token text occurs twice on the line, the later one is
                ' the boundary.
                Dim idx As Integer = currentLine.LastIndexOf(strippedText)

                If idx > -1 Then

                    ' The extra 1 skips the separator after the matched token. For example, line
                    ' "TX 994 T" with lastMatch "994 " gives idx 3, pos 7, Word "T". With the
                    ' caret at 20 and the line starting at 12, Column is 20 - 8 + 7 = 19.
                    Dim pos = idx + strippedText.Length + 1 ' Skip over chars
                    ' When the match ends at the end of the line, pos would be Length + 1 and
                    ' Substring would throw.
                    pos = Math.Min(currentLine.Length, pos)
                    untilText.Word = currentLine.Substring(pos)
                    untilText.Column = RichTextBoxInput.SelectionStart - currentLine.Length + pos

                Else
                    untilText.Word = ""
                    untilText.Column = RichTextBoxInput.SelectionStart

                End If

            End If

        Else
            untilText.Word = ""
            untilText.Column = RichTextBoxInput.SelectionStart

        End If

        Return untilText

    End Function

    '
    ' Used for testing and informational purposes (ie. for showing tags on page)
    Public Sub UnderlineSelection(ByVal line As Integer, ByVal fromIndex As Integer, ByVal len As Integer)
        errorMarked = True
        Dim orgPos As Integer = Me.RichTextBoxInput.SelectionStart
        Dim abs As Object = fromIndex

        ' A negative line means fromIndex is already an absolute character index.
        If line > -1 Then
            Me.GoToLineAndColumn(MyClass.RichTextBoxInput, line, fromIndex)
            abs = Me.RichTextBoxInput.SelectionStart
        End If

        ' Clamps the underline to the end of the text, so a stale position cannot select past it.
        len = Math.Min(Me.RichTextBoxInput.Text.Length - abs, len)
        Me.RichTextBoxInput.Select(abs, len)
        ' Error mode is switched on only while the error range is selected. It is switched off
        ' again after the caret is restored to its earlier position.
        Me.RichTextBoxInput.ErrorMode(True)
        Me.RichTextBoxInput.Select(orgPos, 0)
        Me.RichTextBoxInput.ErrorMode(False)
    End Sub

    '
    ' Removes any active underlining for marked errors in script 
    Private Sub ClearUnderlining()
        If errorMarked Then
            Dim org As Integer = Me.RichTextBoxInput.SelectionStart
            ' The whole text is selected to clear every underline, then the caret goes back to
            ' where it was.
            Me.RichTextBoxInput.Select(0, Me.RichTextBoxInput.Text.Length)
            Me.RichTextBoxInput.SelectionUnderlineStyle = JournalTextBox.UnderlineStyle.None
            Me.RichTextBoxInput.Select(org, 0)
            errorMarked = False
        End If
    End Sub

    '
    ' Sets keword returned from Find Begreb form for semantic id completion
    Friend Sub ReturnFromFormFindKlassID(ByVal strBegreb As String)

        Dim pos As Integer = Me.wordPositionBeforeDropDown.Column

        ' Removes the full stored length of the word, like ReturnControlFromCombo, before
        ' inserting.
        If Me.wordPositionBeforeDropDown.Word.Length > 0 Then
            ' Remove the unknown text behind current position before
            ' adding the selected text
            Dim remove As Integer = Me.wordPositionBeforeDropDown.Word.Length
            Me.RichTextBoxInput.Text = Me.RichTextBoxInput.Text.Remove(pos, remove)
        End If

        InsertTextAtPosition(strBegreb, pos)

    End Sub

    '
    ' Captures and performs custom functions on key event in text box control
    Private Sub RichTextBoxInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBoxInput.KeyDown

        If e.Control AndAlso (e.KeyCode = Keys.B) Then
            If (e.Shift) Then
                ' Scriptbasen - journal script phrase engine
                Dim frm = New FormJournalParserPhrases(Me.JournalSearchDataProvider)
                Dim ret = frm.ShowDialog()
                If ret = Windows.Forms.DialogResult.OK Then
                    InsertTextAtPosition(frm.Phrase, Me.RichTextBoxInput.SelectionStart)
                End If
                frm.Dispose()
            Else
                ' GetUnidentifiedText also stores wordPositionBeforeDropDown, which
                ' ReturnFromFormFindKlassID reads. The argument is evaluated before the dialog is
                ' built, so the stored word belongs to this keystroke.
                Dim frm = New FormFindKlassID(Me, GetUnidentifiedText(), JournalSearchDataProvider)
                frm.ShowDialog()
                frm.Dispose()
            End If


        End If

        ' Every key down clears error underlining, including the shortcut keys handled above.
        ClearErrorDisplay()

        If e.Control AndAlso (e.KeyCode = Keys.Space) Then

            ' Completion combo
            PrepareCompletionCombo()
            ' Suppress default control key handler
            e.Handled = True
        End If

    End Sub

    Private Sub RichTextBoxInput_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RichTextBoxInput.KeyPress

        If e.KeyChar = " " Then
            ' Suppress "beep" on CTRL-space pressed
            If Control.ModifierKeys <> Keys.None Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub RichTextBoxInput_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBoxInput.TextChanged
        ' Only sets the flag. Coloring waits for TimerColorize, so a burst of keystrokes leads to
        ' one pass.
        Me.IsUncolorizedChanges = True
    End Sub


    ' Returns content of input line without leading whitespace
    Private Function GetLineContent(ByVal line As Integer) As String
        ' Skip current line
        Dim pos = 0
        Dim x As Integer = 0
        While x < line - 1 AndAlso x < Me.RichTextBoxInput.Lines.Length
            pos += Me.RichTextBoxInput.Lines(x).Length + 1 ' Ignore linefeed char
            x += 1
        End While

        Return ""

    End Function

    '
    ' Returns absolute column in text based from a line and caret relative column value
    Private Function GetAbsoluteColumn(ByVal line As Integer, ByVal col As Integer)

        Dim pos = 0
        Dim x As Integer = 0
        While x < line - 1 AndAlso x < Me.RichTextBoxInput.Lines.Length
            pos += Me.RichTextBoxInput.Lines(x).Length + 1 ' Ignore linefeed char
            x += 1
        End While

        Return x + col

    End Function

    '
    ' Gets word behind current position in text buffer
    Private Function GetCurrentWord() As String
        Dim text As String = ""
        Dim pos As Integer = Me.RichTextBoxInput.SelectionStart

        If pos > 1 Then

            Dim linetext As String = Me.RichTextBoxInput.Text
            Dim nextPos As Integer = pos
            Dim foundBreak As Boolean = False

            While nextPos > 0 AndAlso foundBreak = False
                If Char.IsWhiteSpace(linetext.Chars(nextPos - 1)) Then
                    foundBreak = True
                Else
                    nextPos -= 1
                End If

            End While

            ' Get extra unknown text to next word following previously matched text
            If foundBreak Or nextPos = 0 Then
                ' Remove front and end line breaks
                text = linetext.Substring(nextPos, pos - nextPos)
            End If

            Return text

        Else
            Return Nothing

        End If

    End Function


    '
    ' Returns the entire word, the caret is located at, directly behing or after
    ' Normally the unknown (unmatched) part of text is located directly behind
    ' text, the user is typing (except, if user is editing an older part
    ' of the line)
    Private Function GetUnidentifiedText() As String
        ' Locate last matched token
        ' The returned text from matching, is the unmatched text, also bringing
        ' us to the first non matched word, the leftover part of that word
        ' is the unknown text, which we will use when completing text, attempting
        ' to select values from user input (ie. values might not from now be semantical parsed)
        Dim absText As String = GetCurrentLineToCursor()
        Dim pos As Integer = Me.RichTextBoxInput.SelectionStart
        ' Saved so that cancelling completion can restore the caret.
        Me.cursorPositionBeforeDropDown = pos
        Dim followSet As FollowSet
        Try
            ' Use partial parser - to parse a part or an entire line, even though
            ' error might exist
            followSet = parser.partialParse(absText)

        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

        Dim lastMatch As String = If(followSet IsNot Nothing, followSet.LastMatchedTokenValue, Nothing)
        Me.wordPositionBeforeDropDown = GetWordAfterLastMatch(absText, lastMatch, 0)

        ' Only leading spaces are trimmed.
        Return Me.wordPositionBeforeDropDown.Word.TrimStart(" ")

    End Function


    '
    ' Removes last word, without postioning cursor - ALTHOUGH it returns
    ' length of word - could be used for positionoing cursor
    Private Function DeleteCurrentWord() As Integer
        ' Removes the characters between the previous whitespace and the caret and returns their
        ' count. For example, "AB CD" with the caret at 5 removes "CD" and returns 2. Setting Text
        ' also moves the caret.
        Dim pos As Integer = Me.RichTextBoxInput.SelectionStart

        If pos > 0 Then

            Dim linetext As String = Me.RichTextBoxInput.Text
            Dim nextPos As Integer = pos
            Dim foundBreak As Boolean = False

            While nextPos > 0 AndAlso foundBreak = False
                Dim c As Char = linetext.Chars(nextPos - 1)
                Dim i As Integer = Asc(linetext.Chars(nextPos - 1))
                If Char.IsWhiteSpace(c) Then
                    foundBreak = True
                Else
                    nextPos -= 1
                End If

            End While

            ' Get extra unknown text to next word following previously matched text
            If foundBreak Or nextPos = 0 Then
                ' Remove front and end line breaks
                Me.RichTextBoxInput.Text = Me.RichTextBoxInput.Text.Remove(nextPos, pos - nextPos)
                Return (pos - nextPos)
            End If
        End If

        Return 0

    End Function

    '
    ' Returns the curent textboxes position based on the caret of the current
    ' line breaks of text which may contain newlines or wordwrapped text
    Private Function GetCurrentTextBoxPosition() As Drawing.Point

        Dim curPos As Point = ParserInput.PosFromChar(Me.RichTextBoxInput, Me.RichTextBoxInput.SelectionStart)
        ' Adds the box offset so the point is in ParserInput coordinates, the parent the
        ' completion combo is placed in.
        curPos.Y += Me.RichTextBoxInput.Top
        curPos.X += Me.RichTextBoxInput.Left

        Return curPos

    End Function
    '
    ' Returns the line ("row") and column deduced from the current caret position
    ' in the content of the text box (chars are treated as a single block of text)
    ' This method does not account for linebreaks, ie. the row of position caused by
    ' wordwrapping
    Private Function GetTextBoxPositionOld() As Point
        ' Get row from index
        Dim pos = Me.RichTextBoxInput.GetLineFromCharIndex(Me.RichTextBoxInput.SelectionStart) + 1

        Console.WriteLine("Row: " & pos.ToString())

        ' Get col (based from line index)
        Console.WriteLine("Current col: " & Me.RichTextBoxInput.SelectionStart.ToString)
        ' Get character index of first char on row
        Me.RichTextBoxInput.GetCharIndexFromPosition(Me.RichTextBoxInput.GetPositionFromCharIndex(Me.RichTextBoxInput.SelectionStart))
        Dim idx1 As Integer = WinAPI.General.SendMessage(Me.RichTextBoxInput.Handle, WinAPI.General.EditControl.EM_LINEINDEX, -1, 0).ToInt32()
        ' Get col by itself
        Dim col As Integer = Me.RichTextBoxInput.SelectionStart - idx1 + 1 ' Make "1" based
        Console.WriteLine("Col:" & col.ToString)

        Dim p = New Point(pos, col)
        Return p

    End Function

    ''' <summary>
    ''' Sets caret in textbox to specific line and column
    ''' </summary>
    ''' <param name="RTB"></param>
    ''' <param name="Line"></param>
    ''' <param name="Column"></param>
    ''' <remarks></remarks>
    Private Sub GoToLineAndColumn(ByVal RTB As RichTextBox, ByVal Line As Integer, ByVal Column As Integer)
        Dim int_Start As Integer = 0
        Dim i As Integer = 0
        While i < Line - 1 AndAlso i < RTB.Lines.Length 'Update int_Start to point to the start of the neccessary line (Minus 1 to zero base)
            int_Start += RTB.Lines(i).Length + 1 'Add one for linebreak
            i += 1
        End While
        ' Focus is taken first so the caret placed by Select is visible.
        RTB.Focus()
        RTB.[Select](int_Start + Column, 0) 'Select Text
    End Sub

    Public Function GetHelpPopupPosition() As Point

        Dim textPos As Point = GetCurrentTextBoxPosition()

        ' Dialog shown centered in dialog below text
        Dim pt As Point = Me.RichTextBoxInput.PointToScreen(textPos)

        ' Dialog placed over to the right on text box area
        pt.X = pt.X + 25
        ' Dialog placed slightly below to anchor text
        pt.Y = pt.Y + 25

        ' Return location relative to screen
        Return pt

    End Function

    ''' <summary>
    ''' Returns the position of a character relative to another textbox
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function PosFromChar(ByVal rtb As RichTextBox, ByVal charindex As Integer) As Point
        ' The Point(Integer) constructor takes X from the low 16 bits of the result and Y from the
        ' high 16 bits.
        Return New Point(WinAPI.General.SendMessage(rtb.Handle, 1062, charindex, 0).ToInt32)
    End Function

#End Region

#Region "Syntax colorization"

    '
    ' Syntax colorizes current line
    Private Sub SyntaxColorizeLine()

        ' Nothing is colored while highlighting is off or an error is underlined. errorMarked is
        ' reset only by ClearUnderlining, which runs on every key down, so coloring starts again
        ' from the next keystroke.
        If Not (Not isSyntaxHighlighting Or errorMarked) Then

            Dim startPos, curLen As Integer

            Try

                ' Painting is suspended while the selection is moved token by token. The Finally
                ' block turns it back on and invalidates the box even when the coloring throws.
                WinAPI.General.SendMessage(Me.RichTextBoxInput.Handle, WinAPI.General.EditControl.WM_SETREDRAW, 0, 0)

                ' Find start (ie. find first linefeed backwards)
                Dim startInd As Integer = 0
                Dim stopInd As Integer = 0
                If Me.RichTextBoxInput.SelectionStart > 0 Then
                    startInd = Me.RichTextBoxInput.SelectionStart - 1
                    While (startInd >= 1)

                        If Me.RichTextBoxInput.Text(startInd) = vbLf Then
                            startInd = startInd + 1
                            Exit While
                        End If

                        startInd = startInd - 1
                    End While
                End If

                For stopInd = RichTextBoxInput.SelectionStart To Me.RichTextBoxInput.Text.Length - 1

                    If Me.RichTextBoxInput.Text(stopInd) = vbLf Then
                        Exit For
                    End If

                Next

                If startInd >= 0 Then
                    Dim line As String = Me.RichTextBoxInput.Text.Substring(startInd, stopInd - startInd)
                    startPos = Me.RichTextBoxInput.SelectionStart
                    curLen = Me.RichTextBoxInput.SelectionLength
                    Dim idx As Int32 = startInd

                    Dim lexer As PrireRel.Journal.Parser.CariesJournalLexer = New PrireRel.Journal.Parser.CariesJournalLexer(New System.IO.StringReader(line))
                    Dim t As antlr.Token
                    Dim text As String

                    ' Whitespace must come back as tokens. idx advances only by token lengths, so
                    ' skipping whitespace would shift every later token's color range to the left.
                    lexer.skipWSToken = False

                    Try

                        t = lexer.nextToken()
                        While Not t Is Nothing AndAlso Not t.Type = PrireRel.Journal.Parser.CariesJournalParserTokenTypes.EOF

                            text = t.getText

                            ' Each token is first reset to the default color and font, so coloring
                            ' left from earlier text at the same position is overwritten.
                            RichTextBoxInput.SelectionStart = idx
                            RichTextBoxInput.SelectionLength = text.Length

                            RichTextBoxInput.SelectionColor = KeywordManager.DEFAULT_COLOR
                            RichTextBoxInput.SelectionFont = KeywordManager.DEFAULT_FONT

                            Select Case t.Type
                                Case CariesJournalParserTokenTypes.DIAGNOSIS

                                    RichTextBoxInput.SelectionColor = KeywordManager.DIAGNOSIS_COLOR
                                    RichTextBoxInput.SelectionFont = KeywordManager.DIAGNOSIS_FONT
                                    RichTextBoxInput.SelectedText = text

                                Case CariesJournalParserTokenTypes.INTERVENTION

                                    RichTextBoxInput.SelectionColor = KeywordManager.INTERVENTION_COLOR
                                    RichTextBoxInput.SelectionFont = KeywordManager.INTERVENTION_FONT
                                    RichTextBoxInput.SelectedText = text

                                Case CariesJournalParserTokenTypes.MEDICATION

                                    RichTextBoxInput.SelectionColor = KeywordManager.MEDICATION_COLOR
                                    RichTextBoxInput.SelectionFont = KeywordManager.MEDICATION_FONT
                                    RichTextBoxInput.SelectedText = text

                                Case CariesJournalParserTokenTypes.UNIT

                                    RichTextBoxInput.SelectionColor = System.Drawing.Color.SaddleBrown
                                    RichTextBoxInput.SelectionFont = KeywordManager.MEDICATION_FONT
                                    RichTextBoxInput.SelectedText = text

                                Case CariesJournalParserTokenTypes.NOTE

                                    RichTextBoxInput.SelectionColor = KeywordManager.NOTE_COLOR
                                    RichTextBoxInput.SelectionFont = KeywordManager.NOTE_FONT

                                Case CariesJournalParserTokenTypes.NUM_INT

                                    RichTextBoxInput.SelectionColor = KeywordManager.NUMBER_COLOR
                                    RichTextBoxInput.SelectionFont = KeywordManager.NUMBER_FONT

                                Case Else

                                    RichTextBoxInput.SelectionColor = KeywordManager.DEFAULT_COLOR
                                    RichTextBoxInput.SelectionFont = KeywordManager.DEFAULT_FONT

                            End Select
                            idx = idx + text.Length
                            t = lexer.nextToken()

                        End While
                    Catch ex As Exception

                    End Try

                    ' The caret and selection length saved before the loop are restored, so the
                    ' user's caret does not jump to the last colored token.
                    RichTextBoxInput.SelectionStart = startPos
                    RichTextBoxInput.SelectionLength = curLen

                End If
            Finally
                WinAPI.General.SendMessage(Me.RichTextBoxInput.Handle, WinAPI.General.EditControl.WM_SETREDRAW, 1, 0)
                Me.RichTextBoxInput.Invalidate()
            End Try
        End If

    End Sub

    '
    ' Colorizes a section of text (from a fromInd to a len and removes any error
    ' underline style if currently any text is underlined)
    Private Sub SetTextColor(ByVal col As Color, ByVal fromInd As Integer, ByVal len As Integer)
        SetCharFormatColour(col)
    End Sub

    Private Sub SetCharFormatColour(ByVal col As Color)
        Dim test As RichEditControl.CharFormat2 = New RichEditControl.CharFormat2

        ' cbSize must hold the structure size or the rich edit control rejects the message. The
        ' mask limits the change to the text color of the current selection.
        test.cbSize = Marshal.SizeOf(test)
        test.dwMask = RichEditControl.CFM_COLOR
        test.crTextColor = ColorTranslator.ToOle(col)

        Dim res = RichEditControl.SendMessageA(Me.RichTextBoxInput.Handle.ToInt32, RichEditControl.EM_SETCHARFORMAT, RichEditControl.SCF_SELECTION, test)

        ' A zero result means the format was not applied.
        If res = 0 Then

            MsgBox(WinAPI.General.GetLastErrorMessageDescription())
            ' use ERROR_SUCESS to verify it worked without errors.
        End If

    End Sub

#End Region

#Region "Completion engine"

    ' Offer completion from combo box
    '
    ' HOW IT WORKS
    '
    ' When user hits CTRL-Space a complete combo box with all options following the 
    ' portions of text not currently resolved/parsed is displayed
    ' The last part of the line, will be used to lookup matches for tokens, which
    ' can be one or more correct options. 
    ' Combobox will hide, when a token is failsing and the remaining part of journal
    ' line after parsing: "red..." will remain active in the input box - thus following a
    ' potential part of the line as the user types.
    ' If user now "fastforward" selecting a completion combo item via CTRL-SPACE, all
    ' currently non-parsed text ("red" not part of a quality token eq. "red marked foreen")
    ' will be removed when a selection has been committed within the popup.
    ' If user fastforwards, the entire
    ' text will be removed by GUI layer, and complete committed, when no wordchars are
    ' visible in the unresolved portion of the parsed line:
    '
    ' As user types characters they are added to the editbox to later be removed
    ' when the user commits.
    '
    ' Most textovers of journal parser input maintains and user on input formats maintain
    ' the head of the input text unchanged - meaning autocomplete does not need to track
    ' and handle text changes within the line.
    '
    ' A more complex variant, however, would include GUI editing support on "lookedup"
    ' tokens/text via the combo box - this would alter the visible text after head, and matching tokens.
    ' and they would no longer be valid when reparsed.
    ' i.e. text OUTSIDE A PARSED TEXT TOKEN - as seen by the parser must be collected
    ' (not just tokes which are correctly matched).
    Private Sub PrepareCompletionCombo()

        ' Locate last matched token
        ' The returned text from matching, is the unmatched text, also bringing
        ' us to the first non matched word, the leftover part of that word
        ' is the unknown text, which we will use when completing text, attempting
        ' to select values from user input (ie. values might not from now be semantical parsed)
        Dim absText As String = GetCurrentLineToCursor()
        Dim pos As Integer = Me.RichTextBoxInput.SelectionStart
        Me.cursorPositionBeforeDropDown = pos
        Dim followSet As FollowSet
        Try
            ' Use partial parser - to parse a part or an entire line, even though
            ' error might exist
            followSet = parser.partialParse(absText)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Return
        End Try

        LabelHelp.Text = "Tilladt: " & GetHelpString(followSet.ValidDisplayTokens)
        LabelDebug.Text = "Sidste match: " & followSet.LastMatchedTokenValue & "(" & followSet.LastMatchedRule & ")"
        LabelHelp.Show()

        ' Send list of keywords to combo control
        Dim validTokens As DataView = followSet.ValidTokenValuesView
        ' The combo lists the Text column of the view of tokens valid after the last match.
        ComboBoxCompletion.DataSource = validTokens
        ComboBoxCompletion.DisplayMember = "Text"

        Dim lastMatch As String = followSet.LastMatchedTokenValue

        Dim unknown As WordPostion = GetWordAfterLastMatch(absText, lastMatch, 0)

        wordPositionBeforeDropDown = unknown

        ' Position selection on word, which will be replaced by any completion selection
        Me.RichTextBoxInput.Select(pos - unknown.Word.Length, 0)

        FocusCompletionCombo(GetCurrentTextBoxPosition, unknown.Word.Trim())


    End Sub

    ' Returns keyword options separated by comma
    Private Function GetHelpString(ByVal tokenList() As String) As String
        Dim sb As New StringBuilder
        ' Set help text
        If tokenList IsNot Nothing Then
            For ix As Integer = 0 To tokenList.Length - 1
                sb.Append(tokenList(ix))
                ' Joins the entries with ", ". For example, {"A","B"} gives "A, B". An empty array
                ' gives "", and Nothing gives the error text.
                If ix < tokenList.Length - 1 Then
                    sb.Append(", ")
                End If
            Next
        Else
            ' No valid keywords (most likely because input is invalid)
            sb.Append("Ingen valgmuligheder fundet - der er en fejl på linien.")
        End If

        Return sb.ToString

    End Function

    '
    ' Puts focus on a completion dropdown box for current keyword search, at
    ' a point in the parent control, as defined by point p.
    ' The selected text will be used to initialized the selection.
    Private Sub FocusCompletionCombo(ByVal p As Point, ByVal initialText As String)

        ' Set popup position at caret
        ComboBoxCompletion.Location = p
        ' Clears any earlier selection so nothing is preselected. The combo takes focus so typed
        ' keys go to it.
        ComboBoxCompletion.SelectedIndex = -1
        ComboBoxCompletion.Show()
        ComboBoxCompletion.DroppedDown = True
        ComboBoxCompletion.BringToFront()
        ComboBoxCompletion.Focus()
        ' Set initial search parameters using "first key spelled"
        Dim idx As Integer = 0
        ' The initial text is replayed through AppendComboText, so it filters the list exactly as
        ' live typing would.
        While idx < initialText.Length
            AppendComboText(ComboBoxCompletion, initialText.Chars(idx))
            idx += 1
        End While

    End Sub

    '
    ' Replaces the unknown text with input provided by completion combo
    Private Sub ReturnControlFromCombo(ByVal input As String, extraChar As String)

        ' Hidden first, so the insertion below happens with focus moving back to the text box.
        ComboBoxCompletion.Hide()

        If input IsNot Nothing Then

            ' Removes any existing yet unvalidated text before
            ' inserting selected text from Combo
            Dim pos As Integer = Me.wordPositionBeforeDropDown.Column

            ' Column is the absolute index where the unknown word starts, and the full untrimmed
            ' length is removed there. For example, with line "TX 994 T" at Column 19, Word "T",
            ' input "Karies" and extraChar " ", the "T" is replaced by "Karies " and the caret
            ' ends after the space.
            If Me.wordPositionBeforeDropDown.Word.Length > 0 Then
                ' Remove the unknown text behind current position before
                ' adding the selected text
                Dim remove As Integer = Me.wordPositionBeforeDropDown.Word.Length
                ' Clamps the removal to the end of the text, so Remove does not throw when the
                ' stored word reaches past it.
                remove = Math.Min(Me.RichTextBoxInput.Text.Length - pos, remove)
                Me.RichTextBoxInput.Text = Me.RichTextBoxInput.Text.Remove(pos, remove)
            End If

            InsertTextAtPosition(input + extraChar, pos)

        Else
            ' Cancel (Escape, or Tab/Enter with nothing selected) puts the caret back where it was
            ' when the dropdown opened.
            Me.RichTextBoxInput.Select(cursorPositionBeforeDropDown, 0)
        End If

        LabelHelp.Hide()
        Me.RichTextBoxInput.Focus()

    End Sub

    '
    ' Sets focus to the control
    Public Sub SetFocus()
        MyBase.Select()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' TimerParse starts disabled, unlike TimerColorize, and the parse result here is not used.
    ''' </summary>
    Private Sub TimerParse_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerParse.Tick

        ' For providing real time parser feedback to user - even if input fields
        ' shows no active feedback to user.
        Dim absText As String = GetCurrentLineToCursor()

        Try
            ' Use partial parser - to parse a part or an entire line, even though
            ' error might exist
            Dim followSet As FollowSet = parser.partialParse(absText)
        Catch ex As Exception
            ' The message appears in LabelDebug, which is hidden unless DebugMode is on.
            Me.LabelDebug.Text = "Parsed: " & ex.Message
        End Try

    End Sub

    Private Sub TimerColorize_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerColorize.Tick
        If IsUncolorizedChanges Then
            SyntaxColorizeLine()
            ' The flag is cleared only after the pass. SyntaxColorizeLine rewrites SelectedText,
            ' which raises TextChanged and sets the flag again. Clearing it afterwards stops the
            ' colorizer's own edits from scheduling another pass every 500 ms.
            IsUncolorizedChanges = False
        End If
    End Sub
#End Region

#Region "Additional Methods on Combobox for Completing"

    '
    ' Adds text to combobox
    Private Sub ComboBoxCompletion_KeyDown(
            ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
            ComboBoxCompletion.KeyDown

        ' Ctrl+B inside the combo opens the lookup with the combo as its target, rather than the
        ' text box.
        If e.Control AndAlso (e.KeyValue = Keys.B) Then
            Dim frm As New FormFindKlassID(Me.ComboBoxCompletion, JournalSearchDataProvider)
            frm.ShowDialog()
            frm.Dispose()
        End If

    End Sub

    Private Sub ComboBoxCompletion_KeyPress(
            ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBoxCompletion.KeyPress

        Dim ascChar As Integer = Asc(e.KeyChar)

        With Me.ComboBoxCompletion
            ' Keys.Tab and Keys.Enter equal the ASCII codes 9 and 13 that KeyPress delivers. Text
            ' is committed only when a list item is selected; otherwise Nothing is passed, which
            ' cancels.
            If (ascChar = Keys.Tab) OrElse (ascChar = Keys.Enter) Then

                'skip other character functions and pass complete selectedtext to completion 
                .SelectionLength = 0

                Dim input As String = Nothing
                If .SelectedItem IsNot Nothing Then
                    input = .Text
                End If

                Dim append As String = Nothing
                If ascChar = Keys.Tab Then
                    ' Add a space to selected text, as completed
                    append = " "
                End If

                ReturnControlFromCombo(input, append)
            Else
                Dim ret As Boolean = AppendComboText(ComboBoxCompletion, e.KeyChar)
                ' Handled is True when AppendComboText has already put the character into the
                ' combo text, so the default handler does not insert it a second time. Backspace,
                ' Escape and Enter return False and get default handling.
                e.Handled = ret
            End If

        End With
    End Sub

    ''' <summary>
    ''' Custom text appender for combo box with text completion code
    ''' Creates a substring (while any textbox selection active exists)
    ''' and adds the new keyChar - Though, currently a seemingly naiive
    ''' implementation where selected text will be aborted and
    ''' the remainder of text removed - patterned on what makes sense
    ''' in completion dropdowns (ie. not attemting to keep away previous
    ''' existing text)
    ''' </summary>
    ''' <param name="combo"></param>
    ''' <param name="keyChar"></param>
    ''' <remarks></remarks>
    Private Function AppendComboText(ByVal combo As ComboBox, ByVal keyChar As Char) As Boolean
        Dim wh As ComboBox = combo
        Dim curText As String
        With wh
            ' Backspace (8), Escape (27) and Enter (13) are left to the combo's own handling.
            If Not (keyChar = Convert.ToChar(Keys.Back) Or keyChar = Convert.ToChar(Keys.Escape) Or keyChar = Convert.ToChar(Keys.Enter)) Then


                If (.SelectionLength > 0) Then
                    ' With a selection active, the selected tail (the autocompleted part) is
                    ' dropped and the typed character is appended. For example, with "Karies"
                    ' shown and "ries" selected, typing "r" gives "Kar".
                    curText = .Text.Substring(0, .SelectionStart) & keyChar
                Else
                    curText = .Text & keyChar
                End If
                ' FindString matches by prefix without regard to case and returns -1 when no item
                ' matches.
                Dim idx = .FindString(curText)
                If idx < 0 Then
                    ' Set autocompletion back to just match current
                    .Text = curText
                    .SelectionStart = curText.Length + 1
                Else
                    ' Select current part not matched - the part 
                    ' the user has typed
                    .SelectedIndex = idx
                    ' The part beyond what was typed is selected, so the next typed character
                    ' replaces it.
                    .SelectionStart = curText.Length
                    .SelectionLength = .Text.Length - .SelectionStart + 1
                End If
                Return True
            End If
        End With
        Return False
    End Function

    Private Sub AppendComboTextOld(ByVal combo As ComboBox, ByVal key As Char)

        Dim ascKey As Integer = Asc(key)
        log.Debug("DISP CHAR")

        combo.Text = combo.Text.Remove(combo.SelectionStart, combo.SelectionLength)
        combo.SelectionStart = combo.Text.Length

        If ascKey = 8 Then ' Backspace
            If combo.Text.Length > 0 Then
                combo.Text = combo.Text.Substring(0, Len(combo.Text) - 1)
                combo.SelectionStart = combo.Text.Length
            End If
        Else
            log.Debug("Before append: " & combo.Text)
            combo.Text += key
            combo.SelectionStart = combo.Text.Length
        End If

        Dim i As Integer = combo.FindString(combo.Text)
        log.Debug(i & " - >" & combo.Text & "<")

        If i > -1 Then

            ' Text completion (ala kconqueror), when querying for text
            Dim prev = combo.Text
            log.Debug("Found, prev: " & prev)

            combo.SelectedItem = combo.Items(i)
            combo.Text = combo.SelectedItem.ToString

            log.Debug("Found, selected: " & combo.Text)

            combo.Select(prev.Length, combo.Text.Length - prev.Length)

            If combo.SelectionLength > 0 Then
                log.Debug("SelText: " & combo.SelectedText)
            End If
        Else
            ' New text does not match - remove unmatching char
            log.Debug("Text len: " & combo.Text.Length)
            If combo.Text.Length > 1 Then
                log.Debug("Sel start: " & combo.SelectionStart)
                If combo.SelectionStart > 1 Then

                    ' Remove key from current cursor position (and include previose inserted keys)

                    Dim pos = combo.SelectionStart - 1

                    Dim newVal As String = combo.Text.Substring(0, combo.SelectionStart - 1)
                    log.Debug("New val: " & newVal)
                    If combo.Text.Length > combo.SelectionStart Then
                        newVal += combo.Text.Substring(combo.SelectionStart, combo.Text.Length - combo.SelectionStart)
                        log.Debug("New val 2: " & newVal)
                    End If

                    combo.Text = newVal
                    combo.SelectionStart = pos
                Else

                    ' Remove first char on line (caret at beginning)
                    combo.Text = combo.Text.Substring(1, combo.Text.Length - 1)

                End If

                i = combo.FindString(combo.Text)
                log.Debug("Find 2: " & i & " - >" & combo.Text & "<")

                If i > 0 Then

                    Dim prev = combo.Text
                    log.Debug("Found again: " & combo.Text)

                    combo.SelectedItem = combo.Items(i)
                    combo.Select(prev.Length, combo.Text.Length - prev.Length)

                End If
            Else
                ' reset combo text
                combo.Text = ""

            End If

        End If

    End Sub

#End Region


End Class
