''' <summary>
''' Models one column of a calendar grid whose title comes from a chair, a dentist or the Joker
''' type, and keeps the slots built from data objects that pass IncludeItem, with AllocSlot creating
''' each slot. RecalcSizeVariables places the column right after the column before it in the owner's
''' ColumnsArrayList, and the constructor calls it, so the owner's grid metrics must be set before
''' any column is created. Draw paints the background bands, frame, slots, selection line and
''' create-new block, each checked against the Graphics clip bounds. UpdateDataObject,
''' RemoveDataObject and RemoveSlot keep _Slots sorted, invalidate the affected areas and rerun
''' DetermineVisibleSlots. Setting FocusedSlot on a selected column sends the focus on to the
''' owner's details view, zoom mode and selected index.
''' </summary>
Public MustInherit Class CalendarViewColumn
    Implements IDisposable

    ''' <summary>
    ''' Bounds of the column in grid pixels, set by RecalcSizeVariables and read by every rectangle
    ''' and draw method.
    ''' </summary>
    Private _X As Integer
    Private _Y As Integer
    Private _Width As Integer
    Private _Height As Integer

    Private _FrameX As Integer
    Private _FrameY As Integer
    Private _FrameWidth As Integer
    Private _FrameHeight As Integer

    ''' <summary>
    ''' Kept ordered by List.Sort with the slots' default comparer; DrawSlots, DetermineVisibleSlots
    ''' and RemoveDataObject's refocus all depend on this order.
    ''' </summary>
    Public _Slots As New List(Of CalendarViewDataSlot)
    Protected _CCV As ControlCalendarView
    Public _Date As Date
    ''' <summary>
    ''' Read by ChairId and by Title when _Type is Chair; may be Nothing.
    ''' </summary>
    Public Chair As General.ChairObject
    Public Dentist As CybeTor.Dentist.DL.DentistObject

    Private _Selected As Boolean = False
    Private _IsFirstColumnInDay As Boolean = False
    Private _IsLastColumnInDay As Boolean = False
    ''' <summary>
    ''' Chooses which branch Title uses.
    ''' </summary>
    Public _Type As Types
    Protected _LatestPixel
    ''' <summary>
    ''' Vertical pixel spans (BackgroundArea) still free in this column; RecalcSizeVariables resets
    ''' the list to one span covering the whole column height, and SubFromBackground cuts pieces out
    ''' of it.
    ''' </summary>
    Public BackgroundAreas As New ArrayList
    ''' <summary>
    ''' Every add, update and removal path sets this to True; nothing in this class clears it.
    ''' </summary>
    Private _DataChanged As Boolean
    ''' <summary>
    ''' Created on the first DrawTitle call, reused after that, and disposed in Dispose.
    ''' </summary>
    Private TitleFont As Font

    Public ParentSlot As CalendarViewDataSlot

    ''' <summary>
    ''' Subclasses build the slot for a data object; UpdateDataObject calls it only for objects that
    ''' pass IncludeItem.
    ''' </summary>
    Public MustOverride Function AllocSlot(ByVal DObj As PrireRel.Data.DataObject, ByVal CVC As CalendarViewColumn) As CalendarViewDataSlot

    ''' <summary>
    ''' Comparison delegate that orders columns by their Title text.
    ''' </summary>
    Public Shared Function CompareColumnsByTitle(ByVal x As CalendarViewColumn, ByVal y As CalendarViewColumn) As Integer
        Return x.Title.CompareTo(y.Title)
    End Function

    ''' <summary>
    ''' The base version accepts every object; when an override returns False for an object that
    ''' already has a slot, UpdateDataObject removes that slot.
    ''' </summary>
    Public Overridable Function IncludeItem(ByVal DObj As PrireRel.Data.DataObject) As Boolean
        Return True
    End Function
    Public Property DataChanged() As Boolean
        Get
            Return _DataChanged
        End Get
        Set(ByVal Value As Boolean)
            _DataChanged = Value
        End Set
    End Property

    Public Property IsFirstColumnInDay() As Boolean
        Get
            Return _IsFirstColumnInDay
        End Get
        Set(ByVal Value As Boolean)
            _IsFirstColumnInDay = Value
        End Set
    End Property
    Public Property IsLastColumnInDay() As Boolean
        Get
            Return _IsLastColumnInDay
        End Get
        Set(ByVal Value As Boolean)
            _IsLastColumnInDay = Value
        End Set
    End Property
    Public Property CCV() As ControlCalendarView
        Get
            Return _CCV
        End Get
        Set(ByVal Value As ControlCalendarView)
            _CCV = Value
        End Set
    End Property
    Public Property X() As Integer
        Get
            Return _X
        End Get
        Set(ByVal Value As Integer)
            _X = Value
        End Set
    End Property
    Public Property Y() As Integer
        Get
            Return _Y
        End Get
        Set(ByVal Value As Integer)
            _Y = Value
        End Set
    End Property
    Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal Value As Integer)
            _Width = Value
        End Set
    End Property
    Public Property Height() As Integer
        Get
            Return _Height
        End Get
        Set(ByVal Value As Integer)
            _Height = Value
        End Set
    End Property
    Public Property FocusedSlot() As CalendarViewDataSlot
        Get
            ' Returns the first slot with Focus set, or Nothing when no slot has it.
            Dim DS As CalendarViewDataSlot
            For Each DS In _Slots
                If DS.Focus Then
                    Return DS
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal Value As CalendarViewDataSlot)
            ' Focus goes only to Value; if Value is not in _Slots, every slot loses focus and
            ' FocusDS stays Nothing.
            Dim DS As CalendarViewDataSlot
            Dim FocusDS As CalendarViewDataSlot
            For Each DS In _Slots
                If DS Is Value Then
                    DS.Focus = True
                    FocusDS = DS
                Else
                    DS.Focus = False
                End If
            Next
            ' The owner-side effects below run only while this column is selected.
            If Selected Then
                If Not FocusDS Is Nothing Then
                    If CCV._Scroll Then CCV.ScrollToSlot()
                    ' Details open by themselves only in Keyboard navigator mode; if they are
                    ' already visible they are just retargeted to the focused data.
                    If Not CCV.Details.Visible Then
                        If CCV.NavigatorMode = ControlCalendarView.NavigatorModeOptions.Keyboard Then
                            CCV.Details.Visible = True
                            CCV.Details.SelectObject(FocusDS.Data, True)
                        End If
                    Else
                        CCV.Details.SelectObject(FocusDS.Data, True)
                    End If

                    ' The zoom half switches when the focused slot lies outside it: in AM mode a
                    ' start hour at or after _EndHour moves to PM, and in PM mode a start hour
                    ' before _StartHour moves back to AM.
                    Select Case CCV.ZoomMode
                        Case ControlCalendarView.ZoomModeOptions.AM
                            If FocusDS.StartTime.Hour >= CCV._EndHour Then CCV.ZoomMode = ControlCalendarView.ZoomModeOptions.PM
                        Case ControlCalendarView.ZoomModeOptions.PM
                            If FocusDS.StartTime.Hour < CCV._StartHour Then CCV.ZoomMode = ControlCalendarView.ZoomModeOptions.AM
                    End Select
                    CCV.SelectedIndex = SlotToTimeSlotIndex(FocusDS)
                    CCV.IndexOfFocusedSlotInRow = CCV.SlotsInIndex.IndexOf(FocusDS)
                Else
                    ' With no focused slot, an open details view is hidden.
                    If CCV.Details.Visible Then CCV.Details.Visible = False
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Turns a slot's start into its five-minute row counted from _StartHour, rounding down inside
    ''' the row. For example, with _StartHour 8 and a slot at minute 563, MinutesOnPanel is 83, the
    ''' remainder is 3, and the result is (83-3)/5 = 16.
    ''' </summary>
    Public Function SlotToTimeSlotIndex(ByVal CVDS As CalendarViewDataSlot) As Integer
        Dim MinutesOnPanel As Integer = CVDS.StartMinuteOnDay - CCV._StartHour * 60
        Dim Remainder As Integer
        Math.DivRem(MinutesOnPanel, 5, Remainder)
        Return CInt((MinutesOnPanel - Remainder) / 5)
    End Function

    ''' <summary>
    ''' One-based position of the focused slot in _Slots; 0 means no slot is focused.
    ''' </summary>
    Public Property FocusedSlotNumber() As Integer
        Get
            Dim Counter As Integer
            Dim DS As CalendarViewDataSlot
            For Each DS In _Slots
                If DS.Focus Then Return Counter + 1
                Counter += 1
            Next
            Return 0
        End Get
        Set(ByVal Value As Integer)
            ' A negative value selects the last slot. Zero or a value beyond Count matches no
            ' slot, so the focus is left as it is.
            If Value < 0 Then
                Value = _Slots.Count
            End If
            Dim Counter As Integer
            Dim DS As CalendarViewDataSlot
            For Each DS In _Slots
                If Counter = Value - 1 Then
                    ' Goes through the FocusedSlot setter so that the owner-side updates also run.
                    FocusedSlot = DS
                    Exit Property
                End If
                Counter += 1
            Next
        End Set
    End Property
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal Value As Boolean)
            ' Acts only on a real change; deselecting clears every slot's focus before the
            ' repaint.
            If _Selected <> Value Then
                _Selected = Value
                If Value = False Then
                    Dim DS As CalendarViewDataSlot
                    For Each DS In _Slots
                        DS.Focus = False
                    Next
                End If
                Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Nullable, so it is Nothing when no chair is assigned instead of a default id.
    ''' </summary>
    Public ReadOnly Property ChairId() As Integer?
        Get
            If Not Chair Is Nothing Then
                Return Chair.ChairId
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property DentistId() As Integer?
        Get
            If Not Dentist Is Nothing Then
                Return Dentist.DentistId
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public Property Type() As Types
        Get
            Return _Type
        End Get
        Set(ByVal Value As Types)
            _Type = Value
        End Set
    End Property
    ''' <summary>
    ''' Joker columns show "*"; a Chair or Dentist column whose object is missing, or an unknown
    ''' type, shows a fixed placeholder text.
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            Select Case _Type
                Case Types.Joker
                    Return "*"
                Case Types.Chair
                    If Chair Is Nothing Then Return "(ukendt stol)"
                    Return Chair.Name
                Case Types.Dentist
                    If Dentist Is Nothing Then Return "(ukendt behandler)"
                    Return Dentist.Name
                Case Else
                    Return "(ukendt)"
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Queues a repaint of the frame in the grid panel, of the title band in the header panel, and
    ''' of every day's date area in the header panel.
    ''' </summary>
    Public Sub Invalidate()
        _CCV.PanelGrid.Invalidate(FrameRect)
        _CCV.PanelHead.Invalidate(TitleRect)
        Dim CVD As CalendarViewDay
        For Each CVD In _CCV._Days
            _CCV.PanelHead.Invalidate(CVD.DateRect)
        Next
    End Sub
    ''' <summary>
    ''' _CCV must be set before RecalcSizeVariables, which reads the owner's column list and grid
    ''' metrics.
    ''' </summary>
    Sub New(ByRef CCV As ControlCalendarView)
        _CCV = CCV
        RecalcSizeVariables()
    End Sub
    ''' <summary>
    ''' Clears both flags on every slot but queues no repaint; callers must invalidate.
    ''' </summary>
    Public Sub SelectNoSlots()
        Dim DS As CalendarViewDataSlot
        For Each DS In _Slots
            DS.Selected = False
            DS.Focus = False
        Next
    End Sub
    ''' <summary>
    ''' Removes the span beginY..endY from the free background spans. Spans lying fully inside it
    ''' are collected and removed after the loop, spans that overlap one end are trimmed, and a span
    ''' that contains it is trimmed or split, after which the method returns at once. For example,
    ''' [0,100] minus [30,50] leaves [0,30] and [50,100].
    ''' </summary>
    Public Sub SubFromBackground(ByVal beginY As Integer, ByVal endY As Integer)
        Dim SubBA As New BackgroundArea(beginY, endY)
        Dim RemoveBA As BackgroundArea
        Dim alRemove As New ArrayList
        Dim Counter As Integer
        Dim BA As BackgroundArea
        For Counter = 0 To BackgroundAreas.Count - 1
            BA = CType(BackgroundAreas(Counter), BackgroundArea)
            If BA.y1 >= SubBA.y1 And BA.y2 <= SubBA.y2 Then
                alRemove.Add(BA)
            ElseIf BA.y1 <= SubBA.y1 And BA.y2 >= SubBA.y2 Then
                If BA.y1 = SubBA.y1 Then
                    BA.y1 = SubBA.y2
                ElseIf BA.y2 = SubBA.y2 Then
                    BA.y2 = SubBA.y1
                Else
                    ' Split case: N keeps the lower part and is inserted right after BA, so the
                    ' list stays ordered by position.
                    Dim N As New BackgroundArea(SubBA.y2, BA.y2)
                    Dim Index As Integer = BackgroundAreas.IndexOf(BA)
                    BA.y2 = SubBA.y1
                    BackgroundAreas.Insert(Index + 1, N)
                End If
                Exit Sub
            Else
                If BA.y1 <= SubBA.y1 And BA.y2 >= SubBA.y1 Then
                    BA.y2 = SubBA.y1
                ElseIf BA.y1 <= SubBA.y2 And BA.y2 >= SubBA.y2 Then
                    BA.y1 = SubBA.y2
                End If
            End If
        Next
        For Each RemoveBA In alRemove
            BackgroundAreas.Remove(RemoveBA)
        Next
    End Sub
    ''' <summary>
    ''' Snaps a pixel Y to the top of the first TimeLinePoints rectangle that contains it, so a
    ''' boundary pixel shared by two rows maps to the upper row. Example: a row at Y=100 with Height
    ''' 10 and Pos 107 gives 100. Returns 0 when no row contains Pos.
    ''' </summary>
    Public Function NormalizeToFiveMinutes(ByVal Pos As Integer) As Integer
        Dim R As Rectangle
        For Each R In CCV.TimeLinePoints
            If R.Y <= Pos AndAlso R.Y + R.Height >= Pos Then Return R.Y
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Counts the rows before the one containing Pos and adds five minutes for each, starting from
    ''' _StartHour; the date part is fixed, so only the time of day carries meaning. Example:
    ''' _StartHour 8 and Pos in the fourth row gives 08:15.
    ''' </summary>
    Public Function GetTimeAt(ByVal Pos As Integer) As Date
        Dim J As Object = 0
        For Each R As Object In CCV.TimeLinePoints
            If R.Y <= Pos AndAlso R.Y + R.Height >= Pos Then Exit For
            J += 1
        Next
        Return New Date(1970, 1, 1, CCV._StartHour, 0, 0, 0).AddMinutes(J * 5)
    End Function
    ''' <summary>
    ''' Column area with a 5-pixel margin on each side and the owner's full height; Draw uses it to
    ''' skip columns outside the clip area.
    ''' </summary>
    Public Function FullRect() As Rectangle
        Return New Rectangle(X - 5, 0, Width + 10, CCV.Height + 5)
    End Function

    ''' <summary>
    ''' Two pixels taller than the column; used both to invalidate the column and to place the drawn
    ''' frame.
    ''' </summary>
    Public Function FrameRect() As Rectangle
        Return New Rectangle(X, Y, Width, Height + 2)
    End Function

    ''' <summary>
    ''' An 18-pixel band starting 21 pixels below Y, where DrawTitle paints the title.
    ''' </summary>
    Function TitleRect() As Rectangle
        Return New Rectangle(X, Y + 21, Width, 18)
    End Function

    Sub DrawTitle(ByVal g As Graphics)
        Dim S As String = Title
        If TitleFont Is Nothing Then
            TitleFont = New Font(LORVAFENConfiguration.CalendarFont, 8, FontStyle.Regular)
        End If
        ' Titles wider than the column are shortened by removing 0, 1, 2... trailing characters
        ' and adding "..", keeping the first result that fits with 5 pixels to spare; if none
        ' fits, an empty string is drawn.
        If g.MeasureString(S, TitleFont).Width + 5 > Width Then
            Dim SS As String = ""
            Dim Index As Object
            For Index = 0 To S.Length
                If (g.MeasureString(S.Remove(S.Length - CInt(Index), CInt(Index)) & "..", TitleFont).ToSize.Width + 5) < Width Then
                    SS = S.Remove(S.Length - CInt(Index), CInt(Index)) & ".."
                    Exit For
                End If
            Next
            S = SS
        End If
        Dim DrawFont As Font = TitleFont
        ' A bold copy is made for this draw only and disposed at the end, while TitleFont itself
        ' is kept.
        If Selected And CCV.HasFocus Then
            DrawFont = New Font(TitleFont, FontStyle.Bold)
        End If
        Dim bX As Integer
        ' Centres the text in the title band, but never lets it start left of pixel 2.
        bX = CInt(X + (TitleRect.Width / 2) - (g.MeasureString(S, DrawFont).Width / 2))
        If bX < 2 Then
            bX = 2
        End If
        If Selected And CCV.HasFocus Then
            g.FillRectangle(Colors.BrushCalendarColumnFrameSelected, TitleRect)
            g.DrawRectangle(Colors.PenCalendarColumnFrameSelected, TitleRect)
            g.DrawString(S, DrawFont, Colors.BrushCalendarColumnTitleFontSelected, bX, TitleRect.Y + 2)
            ' When selected, the full title is set as the grid tooltip, since the drawn text may
            ' be shortened.
            CCV.ToolTip1.SetToolTip(CCV.PanelGrid, Title)
        Else
            g.DrawRectangle(Colors.PenCalendarColumnFrame, TitleRect)
            g.DrawString(S, DrawFont, Colors.BrushCalendarColumnTitleFont, bX, TitleRect.Y + 2)
        End If
        If Not DrawFont Is TitleFont Then
            DrawFont.Dispose()
        End If
    End Sub
    Public Sub DrawFrame()
        Dim g As Graphics
        g = _CCV.GetGraphics
        Dim P As Pen = Colors.PenCalendarColumnFrame
        If Selected AndAlso CCV.HasFocus Then P = Colors.PenCalendarColumnFrameSelected
        Dim R As Rectangle = FrameRect()
        ' The frame is drawn one pixel inside FrameRect, and only its left, right and bottom edges
        ' are drawn.
        R.Inflate(-1, -1)
        g.DrawLine(P, R.X, R.Y, R.X, R.Y + R.Height)
        g.DrawLine(P, R.X + R.Width, R.Y, R.X + R.Width, R.Y + R.Height)
        g.DrawLine(P, R.X, R.Y + R.Height, R.X + R.Width, R.Y + R.Height)
    End Sub
    Public Sub RecalcSizeVariables()
        Dim OtherCVC As CalendarViewColumn
        ' The first column, or any column while the list is empty, starts at _GridX; every other
        ' column starts one pixel after its predecessor. A column not yet in the list is placed
        ' after the last one. Example: predecessor X=100, Width=79 gives X=180. Columns must
        ' therefore be recalculated in list order.
        If _CCV.ColumnsArrayList.Count = 0 Then
            X = _CCV._GridX
        Else
            If _CCV.ColumnsArrayList(0) Is Me Then
                X = _CCV._GridX
            Else
                If _CCV.ColumnsArrayList.Contains(Me) Then
                    OtherCVC = _CCV.ColumnsArrayList(_CCV.ColumnsArrayList.IndexOf(Me) - 1)
                    X = OtherCVC.X + OtherCVC.Width + 1
                Else
                    OtherCVC = _CCV.ColumnsArrayList(_CCV.ColumnsArrayList.Count - 1)
                    X = OtherCVC.X + OtherCVC.Width + 1
                End If
            End If
        End If
        Width = CCV.ColumnWidth - 1

        Y = _CCV._GridY
        Height = _CCV._GridHeight
        ' Resets the free background to a single full-height span before the slots are
        ' recalculated for the new geometry.
        BackgroundAreas.Clear()
        BackgroundAreas.Add(New BackgroundArea(Y, Y + Height))
        Dim DS As CalendarViewDataSlot
        For Each DS In _Slots
            DS.RecalcSlotSize()
        Next
    End Sub
    Public Sub DrawSlots()
        Dim alDS As New ArrayList
        Dim DS As CalendarViewDataSlot
        Dim LLeft As Integer = 0
        Dim alFS As New ArrayList
        If Not _Slots Is Nothing Then
            Dim Counter As Integer
            Dim FS As CalendarViewDataSlot = Nothing
            ' Paints from the last slot to the first, so earlier slots end up on top of later
            ' ones. Each unselected slot gets the top of the slot painted just before it, and
            ' selected slots and the focused slot are held back.
            For Counter = _Slots.Count - 1 To 0 Step -1
                DS = _Slots(Counter)
                If DS.Focus Then
                    FS = DS
                    LLeft = DS.Rect.Top
                Else
                    If DS.Selected Then
                        alFS.Add(DS)
                    Else
                        DS.draw(LLeft)
                        LLeft = DS.Rect.Top
                    End If
                End If
            Next
            ' Selected slots are painted after every unselected one, and the focused slot comes
            ' last, so it is always on top.
            For Counter = alFS.Count - 1 To 0 Step -1
                DS = CType(alFS(Counter), CalendarViewDataSlot)
                DS.draw(0)
            Next
            If Not FS Is Nothing Then FS.draw(0)
        End If
    End Sub
    Private Sub DrawBackground()
        Dim g As Graphics = _CCV.GetGraphics

        Dim Counter As Integer = 0
        ' R is a copy of each Rectangle structure, so widening it to the column interior leaves
        ' TimeLinePoints unchanged.
        For Each R As Rectangle In CCV.TimeLinePoints
            R.X = X + 1
            R.Width = Width - 2
            If R.IntersectsWith(New Rectangle(CInt(g.ClipBounds.X), CInt(g.ClipBounds.Y), CInt(g.ClipBounds.Width), CInt(g.ClipBounds.Height))) Then
                If _Selected And CCV.HasFocus Then
                    g.FillRectangle(CCV.ColorsSelected(Counter), R)
                Else
                    g.FillRectangle(CCV.ColorsUnselected(Counter), R)
                End If
            End If

            Counter += 1
            ' The colour index wraps on the bound of ColorsSelected, so ColorsUnselected needs at
            ' least as many entries.
            If Counter > UBound(CCV.ColorsSelected) Then Counter = 0
        Next
    End Sub
    ''' <summary>
    ''' The order sets the layering: background, then frame, then slots, then the selection line and
    ''' the create-new block on top.
    ''' </summary>
    Public Overridable Sub Draw()
        Dim g As Graphics = CCV.GetGraphics
        Dim R As Rectangle = FullRect()
        If R.IntersectsWith(New Rectangle(CInt(g.ClipBounds.X), CInt(g.ClipBounds.Y), CInt(g.ClipBounds.Width), CInt(g.ClipBounds.Height))) Then
            DrawBackground()
            DrawFrame()
            DrawSlots()
            DrawTimeSlotRect()
            DrawCreateNewRect()
        End If
    End Sub
    Public Sub DrawCreateNewRect()
        Dim g As Graphics = _CCV.GetGraphics
        ' Drawn only while this column is selected, the owner has focus and create-new mode is
        ' active.
        If _Selected And CCV.HasFocus And CCV.CreateNewMode Then
            Dim R As Rectangle
            R = CreateNewRect
            If R.IntersectsWith(New Rectangle(CInt(g.ClipBounds.X), CInt(g.ClipBounds.Y), CInt(g.ClipBounds.Width), CInt(g.ClipBounds.Height))) Then
                g.FillRectangle(Colors.BrushCalendarColumnFrameSelected, R)
            End If
        End If
    End Sub
    Public ReadOnly Property CreateNewRect() As Rectangle
        Get
            ' Spans from the row at the start index to the row at the end index, with the end
            ' clamped to the last row. Example: start row at Y=200 and end row at Y=230, Height
            ' 10, gives height 40. Equal indexes give a single row.
            Dim RectFirst As Rectangle = CType(CCV.TimeLinePoints.Item(CCV.CreateNewDataSlotStartIndex), Rectangle)
            RectFirst.X = X + 1
            RectFirst.Width = Width - 2
            If Not (CCV.CreateNewDataSlotStartIndex = CCV.CreateNewDataSlotEndIndex) Then
                Dim RectLast As Rectangle
                If CCV.CreateNewDataSlotEndIndex > CCV.TimeLinePoints.Count - 1 Then
                    RectLast = CType(CCV.TimeLinePoints.Item(CCV.TimeLinePoints.Count - 1), Rectangle)
                Else
                    RectLast = CType(CCV.TimeLinePoints.Item(CCV.CreateNewDataSlotEndIndex), Rectangle)
                End If

                RectFirst.Height = RectLast.Y + RectLast.Height - RectFirst.Y
            End If
            Return RectFirst
        End Get
    End Property
    Public ReadOnly Property CreateNewRectInvalidate() As Rectangle
        Get
            ' Grown by one pixel on every side so that invalidating it also covers pen edges.
            Dim R As Rectangle = CreateNewRect
            R.X = R.X - 1
            R.Y = R.Y - 1
            R.Width = R.Width + 2
            R.Height = R.Height + 2
            Return R
        End Get
    End Property
    Sub DrawTimeSlotRect()
        Dim g As Graphics = _CCV.GetGraphics
        ' The selection line appears only when no slot is focused; it is filled in create-new mode
        ' and outlined otherwise.
        If _Selected And CCV.HasFocus AndAlso FocusedSlot Is Nothing Then
            Dim R As Rectangle
            R = SelectionLineRect
            If R.IntersectsWith(New Rectangle(CInt(g.ClipBounds.X), CInt(g.ClipBounds.Y), CInt(g.ClipBounds.Width), CInt(g.ClipBounds.Height))) Then
                If CCV.CreateNewMode Then
                    g.FillRectangle(Colors.BrushCalendarColumnFrameSelected, R)
                Else
                    g.DrawRectangle(Colors.PenCalendarColumnFrameSelected, R)
                End If
            End If
        End If
    End Sub
    Public ReadOnly Property SelectionLineRect() As Rectangle
        Get
            Dim R As Rectangle
            Dim TT As Date = CCV.SelectedIndexDateTime
            ' Row index of the owner's selected time, counted in five-minute steps from
            ' _StartHour. CInt rounds, so with start hour 8, 9:27 gives row 17 and 9:28 gives row
            ' 18.
            Dim Index As Integer = CInt(((TT.Hour - CCV._StartHour) * 60 + TT.Minute) / 5)
            Dim Counter As Integer = 0
            For Each R In CCV.TimeLinePoints
                R.X = X + 1
                R.Width = Width - 2
                ' If the column is not selected, or no row matches, the loop ends without a match
                ' and the default empty Rectangle is returned.
                If _Selected And CCV.HasFocus AndAlso Counter = Index Then Return R
                Counter += 1
            Next
        End Get
    End Property
    Public ReadOnly Property SelectionLineRectInvalidate() As Rectangle
        Get
            Dim R As Rectangle = SelectionLineRect
            R.X = R.X - 1
            R.Y = R.Y - 1
            R.Width = R.Width + 2
            R.Height = R.Height + 2
            Return R
        End Get
    End Property

    ''' <summary>
    ''' Removes the slot, repaints its old area, and, when this column is selected and details are
    ''' showing, takes the slot's data out of the details view and hides it once empty. Visibility
    ''' is then recomputed.
    ''' </summary>
    Public Function RemoveSlot(ByVal Slot As CalendarViewDataSlot)
        _Slots.Remove(Slot)
        _CCV.PanelGrid.Invalidate(Slot.Rect)
        If CCV.SelectedColumn Is Me AndAlso CCV.IsShowingDetails Then
            CCV.Details.RemoveDataObject(Slot.Data)
            If CCV.Details.Items.Count = 0 Then
                CCV.Details.Visible = False
            End If
        End If
        DetermineVisibleSlots()
    End Function

    Public Function UpdateDataObject(ByVal DataObj As PrireRel.Data.DataObject) As Boolean
        Dim DS As CalendarViewDataSlot
        For Each DS In _Slots
            ' Slots are matched by object reference, not by value.
            If DS.Data Is DataObj Then
                If IncludeItem(DataObj) Then
                    Dim OldDS As CalendarViewDataSlot = DS
                    DS.Data = DataObj
                    _CCV.PanelGrid.Invalidate(OldDS.Rect)
                    _CCV.PanelGrid.Invalidate(DS.Rect)
                    If CCV.SelectedColumn Is Me Then CCV.Details.UpdateDataObject(DataObj)
                    DataChanged = True
                    ' Resorted because the updated object's times may have changed its place in
                    ' the order.
                    _Slots.Sort()
                    If CCV.SelectedColumn Is Me Then CCV.Details.Column = Me
                    If CCV.SelectedColumn Is Me Then CCV.SelectedColumn.FocusedSlot = DS
                    Return True
                Else
                    DataChanged = True
                    ' The object no longer belongs in this column; returning right away means the
                    ' enumeration does not continue over the list that was just changed.
                    RemoveSlot(DS)
                    Return False
                End If
            End If
        Next
        ' Not found: a new slot is allocated only if the object belongs here. Returns True when a
        ' slot is kept or added, and False when one is removed or none is added.
        If IncludeItem(DataObj) Then
            DS = AllocSlot(DataObj, Me)
            _Slots.Add(DS)
            _CCV.PanelGrid.Invalidate(DS.Rect)
            _Slots.Sort()
            If CCV.SelectedColumn Is Me Then CCV.Details.Column = Me
            If CCV.SelectedColumn Is Me Then CCV.SelectedColumn.FocusedSlot = DS
            DataChanged = True
            DetermineVisibleSlots()
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub RemoveDataObject(ByRef DataObj As PrireRel.Data.DataObject)
        Dim DS As CalendarViewDataSlot
        For Each DS In _Slots
            If DS.Data Is DataObj Then
                ' Remembered so that focus can move to the slot just before the removed one, or to
                ' the new first slot when the first was removed. Example: removing index 3 focuses
                ' the new index 2.
                Dim Index As Integer = _Slots.IndexOf(DS)
                DataChanged = True
                _Slots.Remove(DS)
                DetermineVisibleSlots()
                _CCV.PanelGrid.Invalidate(DS.Rect)
                If CCV.SelectedColumn Is Me Then
                    CCV.Details.RemoveDataObject(DataObj)
                    If CCV.Details.Items.Count = 0 Then CCV.Details.Visible = False
                End If
                If CCV.SelectedColumn Is Me AndAlso _Slots.Count > 0 Then
                    If Index > 0 Then Index -= 1
                    CCV.SelectedColumn.FocusedSlot = _Slots(Index)
                End If
                ' Leaves at once because _Slots was changed, and continuing the For Each would
                ' throw.
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Focuses the slot whose Y is nearest to Slot.Y, keeping the earlier slot on ties, and returns
    ''' it. With no slots, Nothing is focused and returned.
    ''' </summary>
    Public Function FocusClosestSlot(ByVal Slot As CalendarViewDataSlot) As CalendarViewDataSlot
        Dim DS As CalendarViewDataSlot
        Dim ClosestDS As CalendarViewDataSlot
        For Each DS In _Slots
            If ClosestDS Is Nothing Then
                ClosestDS = DS
            Else
                If Math.Abs(Slot.Y - DS.Y) < Math.Abs(Slot.Y - ClosestDS.Y) Then
                    ClosestDS = DS
                End If
            End If
        Next
        FocusedSlot = ClosestDS
        Return ClosestDS
    End Function


    Public Sub DetermineVisibleSlots()
        Dim timeBegin As Date = Date.Now
        Dim Previous As CalendarViewDataSlot
        Dim DS As CalendarViewDataSlot

        ' Walks the sorted slots. A slot that conflicts with the slot just before it, shown or
        ' not, is hidden, and each shown slot collects every other slot that conflicts with it.
        ' Hidden slots keep an empty ConflictingSlots list.
        For Each DS In _Slots
            DS.ConflictingSlots.Clear()
            If Previous Is Nothing Then
                DS.Show = True
            ElseIf DS.IsConflictingWith(Previous) Then
                DS.Show = False
            Else
                DS.Show = True
            End If
            If DS.Show Then
                Dim TestDS As CalendarViewDataSlot
                For Each TestDS In _Slots
                    If Not TestDS Is DS AndAlso CBool(TestDS.IsConflictingWith(DS)) Then
                        DS.ConflictingSlots.Add(TestDS)
                    End If
                Next
            End If
            Previous = DS
        Next
    End Sub

    ''' <summary>
    ''' Byte-backed kind of column; Title uses it to pick its text.
    ''' </summary>
    Public Enum Types As Byte
        Joker
        Dentist
        Chair
    End Enum
    ''' <summary>
    ''' A mutable vertical pixel span from y1 to y2, changed in place by SubFromBackground.
    ''' </summary>
    Public Class BackgroundArea
        Public y1 As Integer
        Public y2 As Integer
        Public Sub New(ByVal beginY As Integer, ByVal endY As Integer)
            y1 = beginY
            y2 = endY
        End Sub
    End Class
    ''' <summary>
    ''' Disposes the title font and every slot, then clears the references, so the column cannot be
    ''' used again after this call.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        If Not TitleFont Is Nothing Then
            TitleFont.Dispose()
        End If
        _CCV = Nothing
        For Each Slot As CalendarViewDataSlot In _Slots
            Slot.Dispose()
        Next
        _Slots = Nothing
        BackgroundAreas = Nothing
    End Sub
End Class
