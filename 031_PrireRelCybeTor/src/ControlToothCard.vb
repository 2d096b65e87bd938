' A user control that draws a dental chart of 32 tooth elements in two rows of 16 and fills them
' from journal data. Init runs once at construction. InitTeeth builds the elements, and DoResize
' lays them out. The Paint handler then asks each element to draw itself. The SCORValues and
' JournalVisualStatusObject setters write per-tooth state into the same Elements array and then
' force a relayout and repaint. Checkbox handlers and a note button report user choices outward
' through events.
Imports System.Drawing.Drawing2D
Imports PrireRel.Journal

Partial Public Class ControlToothCard

    ''' <summary>
    ''' Teeth per row; DoResize divides the panel width by this value.
    ''' </summary>
    Private Const CONST_ELEMENTS_IN_A_ROW As Integer = 16
    Public Const CONST_ROWS As Integer = 2

    Private Const CONST_SPACE_BETWEEN_ELEMENTS As Integer = 0
    Private Const CONST_SPACE_BETWEEN_ROWS As Integer = 10
    Private Const CONST_SPACE_AROUND_TEETH As Integer = 10

    ''' <summary>
    ''' Holds 32 elements. Indexes 0-15 form the lower row and 16-31 the upper row, and within each
    ''' row the higher index is drawn further left.
    ''' </summary>
    Private Elements(31) As ToothCardTooth
    ''' <summary>
    ''' Stays False until InitTeeth has filled Elements, so the resize handler never lays out empty
    ''' slots.
    ''' </summary>
    Private InitDone As Boolean = False
    Private MiddleRect As Rectangle

    ''' <summary>
    ''' Drawing resources created once per control instance and exposed as public fields.
    ''' </summary>
    Public GlobalFont As New Font("Verdana", 7, FontStyle.Bold)
    Public PenFrame As New Pen(Color.FromArgb(55, 188, 254))

    Public BrushToothBackGround As Brush = New SolidBrush(Color.FromArgb(231, 243, 255))
    Public BrushToothNameTextColor As SolidBrush = New SolidBrush(Color.Black)
    Public BrushToothInfoTextColor As New SolidBrush(Color.White)
    Public BrushToothFaceTextColor As New SolidBrush(Color.White)

    Public Sub New()
        InitializeComponent()
        Init()
    End Sub

    ''' <summary>
    ''' Runs only when Main.IsRunning is true, so at design time the panels and teeth are left
    ''' untouched. PanelMain is moved into PanelPad with 10-pixel side padding. InitDone is set
    ''' after InitTeeth and before the direct resize call, which would otherwise do nothing.
    ''' </summary>
    Private Sub Init()
        If Main.IsRunning Then
            Dim UseBackgroundColor As Color = Color.FromArgb(242, 248, 253)
            PanelPad.DockPadding.Left = 10
            PanelPad.DockPadding.Right = 10
            PanelPad.Controls.Add(PanelMain)
            PanelMain.Dock = DockStyle.Fill
            PanelMain.BringToFront()
            PanelSettings.BackColor = UseBackgroundColor
            PanelPad.BackColor = UseBackgroundColor
            PanelMain.BackColor = UseBackgroundColor

            InitTeeth()
            InitDone = True
            ToothCardControl_Resize(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Each anatomy id is split into a whole-tooth id and a surface number, which is their
    ''' difference. The marker goes onto that surface only when the element's Milk flag agrees with
    ''' whether JournalHelper treats the tooth id as primary or permanent.
    ''' </summary>
    Private Sub SetTextFromScorValues(ByVal Values As ArrayList, ByVal Marker As String)
        For Each anatomyId As Integer In Values
            Dim ToothId As Integer = JournalHelper.LastWholeTooth(anatomyId)
            Dim SurfaceNumber As Integer = anatomyId - ToothId
            If Elements(ToothIdxFromAnatomyId(ToothId)).Milk = Not JournalHelper.PermanentTooth(ToothId) Then
                Elements(ToothIdxFromAnatomyId(ToothId))(SurfaceNumber) = Marker
            End If
        Next
    End Sub

    Private objSCOR As Journal.BM.SCOR.SCORSchemaDataObject
    ''' <summary>
    ''' Codes are applied in the order 0, 1, 2, D, 3 to 9, so when two codes name the same surface
    ''' the later one wins. Code D is shown with the marker "2".
    ''' </summary>
    Public WriteOnly Property SCORValues() As Journal.BM.SCOR.SCORSchemaDataObject
        Set(value As Journal.BM.SCOR.SCORSchemaDataObject)
            objSCOR = value
            SetTextFromScorValues(objSCOR.ScorCode0, "0")
            SetTextFromScorValues(objSCOR.ScorCode1, "1")
            SetTextFromScorValues(objSCOR.ScorCode2, "2")
            SetTextFromScorValues(objSCOR.ScorCodeD, "2")
            SetTextFromScorValues(objSCOR.ScorCode3, "3")
            SetTextFromScorValues(objSCOR.ScorCode4, "4")
            SetTextFromScorValues(objSCOR.ScorCode5, "5")
            SetTextFromScorValues(objSCOR.ScorCode6, "6")
            SetTextFromScorValues(objSCOR.ScorCode7, "7")
            SetTextFromScorValues(objSCOR.ScorCode8, "8")
            SetTextFromScorValues(objSCOR.ScorCode9, "9")
            DoResize()
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Upper-jaw teeth map to 31 minus the grid column and lower-jaw teeth to 15 minus it. For
    ''' example, upper column 0 gives index 31 and lower column 15 gives index 0. Columns must be
    ''' 0-15 to stay inside Elements.
    ''' </summary>
    Private Function ToothIdxFromAnatomyId(ByVal AnatomyId As Integer) As Integer
        If JournalHelper.UpperJawTooth(AnatomyId) Then
            Return 31 - JournalHelper.AnatomyIdToGridColumn(AnatomyId)
        Else
            Return 15 - JournalHelper.AnatomyIdToGridColumn(AnatomyId)
        End If
    End Function

    ''' <summary>
    ''' Nothing is ignored. Otherwise InitTeeth first recreates all 32 elements, then bit n of each
    ''' mask drives element n.
    ''' </summary>
    Public WriteOnly Property JournalVisualStatusObject() As JournalVisualStatusObject
        Set(value As JournalVisualStatusObject)
            If Not value Is Nothing Then
                InitTeeth()
                Dim lngToothPresent As Integer
                Dim lngToothStatus As Integer
                Dim lngToothPermanent As Integer
                lngToothPresent = value.ToothPresent
                lngToothStatus = value.ToothStatus
                lngToothPermanent = value.ToothPermanent
                Dim cnt As Integer
                cnt = 16
                Do
                    Elements(cnt).Present = False
                    Elements(cnt).Milk = True
                    Elements(cnt).Removed = False
                    ' A set status bit means present. A set permanent bit clears Milk, and a clear
                    ' present bit marks the tooth removed. For example, status bit 3 set with
                    ' permanent and present bits 3 clear gives a present, removed primary tooth at
                    ' index 3.
                    If ((lngToothStatus >> cnt) And 1) <> 0 Then
                        Elements(cnt).Present = True
                        If ((lngToothPermanent >> cnt) And 1) <> 0 Then
                            Elements(cnt).Milk = False
                        End If
                        If ((lngToothPresent >> cnt) And 1) = 0 Then
                            Elements(cnt).Removed = True
                        End If
                    End If
                    cnt += 1
                Loop While cnt <= 31

                ' The lower row, indexes 0-15, uses the same bit rules as the upper-row loop.
                cnt = 0
                Do
                    Elements(cnt).Present = False
                    Elements(cnt).Milk = True
                    Elements(cnt).Removed = False
                    If ((lngToothStatus >> cnt) And 1) <> 0 Then
                        Elements(cnt).Present = True
                        If ((lngToothPermanent >> cnt) And 1) <> 0 Then
                            Elements(cnt).Milk = False
                        End If
                        If ((lngToothPresent >> cnt) And 1) = 0 Then
                            Elements(cnt).Removed = True
                        End If
                    End If
                    cnt += 1
                Loop While cnt <= 15


                DoResize()
                Me.Refresh()

                ' Each element receives the whole visual-element array, not just its own entries,
                ' and only when the list is non-empty.
                For cnt = 0 To UBound(Elements)
                    If value.VisualElements.Count > 0 Then
                        Elements(cnt).AppendJournalVisualElementObjects(value.VisualElements.ToArray())
                    End If
                Next

            End If
        End Set
    End Property

    ''' <summary>
    ''' Indexes 5-10 and 21-26, the middle six of each row, become Front teeth and the rest Molo.
    ''' The quadrants are 0-7 LowerRight, 8-15 LowerLeft, 16-23 UpperRight and 24-31 UpperLeft.
    ''' </summary>
    Private Sub InitTeeth()
        Dim cnt As Integer
        For cnt = 0 To 31
            Dim Type As ToothCardTooth.Types = ToothCardTooth.Types.Molo
            If (cnt >= 5 And cnt <= 10) Or _
               (cnt >= 21 And cnt <= 26) Then
                Type = ToothCardTooth.Types.Front
            End If

            Dim Position As ToothCardTooth.Positions
            If cnt <= 7 Then
                Position = ToothCardTooth.Positions.LowerRight
            End If
            If cnt >= 8 And cnt <= 15 Then
                Position = ToothCardTooth.Positions.LowerLeft
            End If
            If cnt >= 16 And cnt <= 23 Then
                Position = ToothCardTooth.Positions.UpperRight
            End If
            If cnt >= 24 Then
                Position = ToothCardTooth.Positions.UpperLeft
            End If
            ' The control passes itself to every element.
            Elements(cnt) = New ToothCardTooth(Me, cnt, Type, Position)
        Next
        DoResize()
    End Sub

    Private Sub ToothCardControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Before InitDone, DoResize would dereference the empty Elements slots.
        If InitDone Then
            DoResize()
            PanelMain.Invalidate()
        End If
    End Sub

    Public Function GetGraphics() As Graphics
        GetGraphics = PanelMain.Graphics
    End Function

    Private ToothHeight As Integer
    ''' <summary>
    ''' Teeth fill the width at twice their width in height, unless two rows plus the gap would not
    ''' fit the height. In that case they are sized from the height and centred. Example with width
    ''' 481 and height 200: ToothWidth=30, ToothHeight=60, and 130&lt;200, so no centring. With
    ''' height 110: ToothHeight=(110-12)/2=49, ToothWidth=CInt(24.5)=24,
    ''' AroundTeeth=(481-384)/2=48.5.
    ''' </summary>
    Private Sub DoResize()
        ' Calculate new size
        Dim ToothWidth As Single = ((PanelMain.Width - 1) / CONST_ELEMENTS_IN_A_ROW) - 0
        ToothHeight = ToothWidth * CONST_ROWS
        Dim AroundTeeth As Single = 0
        If (ToothHeight * CONST_ROWS) + CONST_SPACE_BETWEEN_ROWS >= PanelMain.Height Then
            ToothHeight = ((PanelMain.Height - CONST_SPACE_BETWEEN_ROWS - 2) / CONST_ROWS)
            ToothWidth = CInt(ToothHeight / CONST_ROWS)
            AroundTeeth = (PanelMain.Width - (ToothWidth * CONST_ELEMENTS_IN_A_ROW)) / 2
        End If
        Dim OffsetX As Single = AroundTeeth

        ' The loop runs from right index to left, so indexes 31 and 15 sit at the left edge and 16
        ' and 0 at the right edge.
        For Cnt As Integer = CONST_ELEMENTS_IN_A_ROW - 1 To 0 Step -1
            With Elements(Cnt + CONST_ELEMENTS_IN_A_ROW)
                .Y = 0
                .X = OffsetX
                .Width = ToothWidth
                .Height = ToothHeight
                .RecalcSize()
            End With

            With Elements(Cnt)
                .X = OffsetX
                ' The lower row starts below the upper row plus the fixed gap.
                .Y = ToothHeight + CONST_SPACE_BETWEEN_ROWS
                .Width = ToothWidth
                .Height = ToothHeight
                .RecalcSize()
            End With
            OffsetX += ToothWidth + CONST_SPACE_BETWEEN_ELEMENTS
        Next

        ' The band between the two rows, spanning the control's full width.
        MiddleRect = New Rectangle(0, ToothHeight, Me.Width, CONST_SPACE_BETWEEN_ROWS)
    End Sub

    Private Sub PanelMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelMain.Paint
        For Each Element As ToothCardTooth In Elements
            Element.Paint()
        Next
    End Sub

    ''' <summary>
    ''' Posts its own handler name as the status message.
    ''' </summary>
    Private Sub LabelColorHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("LabelColorHelp_Click")
    End Sub

    ''' <summary>
    ''' Arguments are the six filter checkbox states; RaiseFilterChangedEvent sets their order.
    ''' </summary>
    Public Event FilterSettingsChanged(ByVal Sender As Object, ShowPlanned As Boolean, ShowInPogress As Boolean, ShowCancelled As Boolean, ShowStopped As Boolean, ShowHiddenLines As Boolean, ShowMarkedAsError As Boolean)

    ''' <summary>
    ''' Every filter checkbox change re-raises the event with the full current state of all six
    ''' boxes, not just the one that changed.
    ''' </summary>
    Private Sub CheckBoxIgnoreDoNotShowInContinuation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxIgnoreDoNotShowInContinuation.CheckedChanged
        RaiseFilterChangedEvent()
    End Sub

    Private Sub CheckBoxShowCancelled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowCancelled.CheckedChanged
        RaiseFilterChangedEvent()
    End Sub

    Private Sub CheckBoxShowAdministrativelyStopped_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowAdministrativelyStopped.CheckedChanged
        RaiseFilterChangedEvent()
    End Sub

    Private Sub CheckBoxShowOnlyOpen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowOnlyOpen.CheckedChanged
        RaiseFilterChangedEvent()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowPlanned.CheckedChanged
        RaiseFilterChangedEvent()
    End Sub

    Private Sub CheckBoxShowMarkedAsError_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxShowMarkedAsError.CheckedChanged
        RaiseFilterChangedEvent()
    End Sub

    ''' <summary>
    ''' Mapping: ShowPlanned comes from CheckBoxShowPlanned, ShowInPogress from
    ''' CheckBoxShowOnlyOpen, ShowStopped from CheckBoxShowAdministrativelyStopped and
    ''' ShowHiddenLines from CheckBoxIgnoreDoNotShowInContinuation. The other two come from the
    ''' checkboxes of the same name.
    ''' </summary>
    Public Sub RaiseFilterChangedEvent()
        RaiseEvent FilterSettingsChanged(Me, CheckBoxShowPlanned.Checked, CheckBoxShowOnlyOpen.Checked, CheckBoxShowCancelled.Checked, CheckBoxShowAdministrativelyStopped.Checked, CheckBoxIgnoreDoNotShowInContinuation.Checked, CheckBoxShowMarkedAsError.Checked)
    End Sub

    Public Event OnClickYellowNote()
    ''' <summary>
    ''' Forwards the note button click to listeners; this control does nothing else with it.
    ''' </summary>
    Private Sub ToolNote_Click(sender As Object, e As EventArgs) Handles ToolNote.Click
        RaiseEvent OnClickYellowNote
    End Sub

    ''' <summary>
    ''' Only switches the note button icon: image 1 when a note exists, image 0 otherwise.
    ''' </summary>
    Public WriteOnly Property HasYellowNote() As Boolean
        Set(value As Boolean)
            If value Then
                ToolNote.ImageIndex = 1
            Else
                ToolNote.ImageIndex = 0
            End If
        End Set
    End Property

End Class
