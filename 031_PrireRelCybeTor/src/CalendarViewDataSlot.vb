' Lays out and paints one calendar entry inside a CalendarViewColumn, with subclasses supplying
' its title, warnings, tooltip text, start and end times and details output. The constructor and
' the Data setter turn StartTime and EndTime into a start minute and a duration. RecalcSlotSize
' then turns those into a pixel rectangle from the view's start hour, minutes per day and pixels
' per minute, and passes the slot's vertical span to Column.SubFromBackground. draw sets
' Conflicting from the given pixel and paints through drawSlotDetails. The Focus and Selected
' setters repaint only the slot's rectangle on the grid, Selected also updates the check marks in
' the details list, and CompareTo sorts slots by start minute.
Imports log4net

''' <summary>
''' A dataslot can be a visit or an appointment or possibly something else - 
''' either way, it should ending up visible on the calendar since you must be able
''' to select it later and present details about it.
''' </summary>
''' <remarks>It should be inherited by any class that we wish to present on the calendar.</remarks>
Public MustInherit Class CalendarViewDataSlot
    Implements IComparable
    Implements IDisposable

    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Used in three ways: as a percentage of the slot width, as the sidebar's pixel cap of 10, and
    ''' as the tooltip's upward offset.
    ''' </summary>
    Private Const SidebarWidthInPercent As Integer = 10

    Private _SidebarColor As Color
    Private SidebarWidth As Integer
    Private _X As Integer
    Private _Y As Integer
    Private _Width As Integer
    Private _Height As Integer
    Private _TotalMinutes As Integer
    ''' <summary>
    ''' Start time as minutes since midnight, so 09:30 gives 570. CompareTo and the Y position both
    ''' read it, so RecalcSlotInfo must run again whenever the times change.
    ''' </summary>
    Public _MinuteOnDay As Integer
    Private _Column As CalendarViewColumn
    Private _Focus As Boolean = False
    Private _Selected As Boolean = False

    Protected _StartTime As DateTime
    Private _Rect As Rectangle

    Private _DataObject As PrireRel.Data.DataObject
    Private HeaderHeight As Integer
    Private _Hover As Boolean = False
    Private _Show As Boolean = True
    ''' <summary>
    ''' Each entry is cast to CalendarViewDataSlot when drawn, and the number of entries decides how
    ''' many warning triangles appear along the slot's bottom edge.
    ''' </summary>
    Public ConflictingSlots As New ArrayList
    Public Conflicting As Boolean = False

    Protected MustOverride ReadOnly Property Title As String
    Protected MustOverride ReadOnly Property Warnings As String
    Protected MustOverride ReadOnly Property ToolTipString As String
    Public MustOverride ReadOnly Property StartTime As Date
    Public MustOverride ReadOnly Property EndTime As Date
    Public MustOverride Sub WriteDetails()

    ''' <summary>
    ''' Layout is computed only when a column is given; without one, the position and size stay at
    ''' zero.
    ''' </summary>
    Public Sub New(ByRef D As PrireRel.Data.DataObject, ByRef Column As CalendarViewColumn)
        _Column = Column
        _DataObject = D
        If Column IsNot Nothing Then
            RecalcSlotInfo()
            RecalcSlotSize()
        End If
    End Sub

    Public Property Show As Boolean
        Get
            Return _Show
        End Get
        Set(value As Boolean)
            _Show = value
        End Set
    End Property

    Public Property Data As PrireRel.Data.DataObject
        Get
            Return _DataObject
        End Get
        Set(Value As PrireRel.Data.DataObject)
            ' A new data object re-derives the start minute, the duration and the pixel rectangle,
            ' so the slot moves and resizes to match the new times.
            _DataObject = Value
            RecalcSlotInfo()
        End Set
    End Property

    Public Property Hover As Boolean
        Get
            Return _Hover
        End Get
        Set(value As Boolean)
            _Hover = value
        End Set
    End Property

    Protected Property SidebarColor As Color
        Get
            Return _SidebarColor
        End Get
        Set(Value As Color)
            _SidebarColor = Value
        End Set
    End Property

    Public Property X As Integer
        Get
            Return _X
        End Get
        Set(Value As Integer)
            _X = Value
        End Set
    End Property

    Public Property Y As Integer
        Get
            Return _Y
        End Get
        Set(Value As Integer)
            _Y = Value
        End Set
    End Property

    Public Property Width As Integer
        Get
            Return _Width
        End Get
        Set(Value As Integer)
            _Width = Value
        End Set
    End Property

    Public Property Height As Integer
        Get
            Return _Height
        End Get
        Set(Value As Integer)
            _Height = Value
        End Set
    End Property

    Public Property Focus As Boolean
        Get
            Return _Focus
        End Get
        Set(Value As Boolean)
            ' Only a real change repaints the slot. Gaining focus also asks the subclass to write
            ' its details, and setting the same value again does nothing.
            If Value <> _Focus Then
                _Focus = Value
                _Column.CCV.PanelGrid.Invalidate(Rect)
                If Value Then Me.WriteDetails()
            End If
        End Set
    End Property

    Public Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(Value As Boolean)
            ' On a real change, the matching row in the details list is checked or unchecked to
            ' match, and then only this slot's rectangle is repainted.
            If _Selected <> Value Then
                _Selected = Value
                _Column.CCV.Details.SetCheckedByDataObject(Me.Data, Me.Selected)
                _Column.CCV.PanelGrid.Invalidate(Rect)
            End If
        End Set
    End Property

    Public Sub ToggleSelected()
        If Selected Then Selected = False Else Selected = True
    End Sub

    Public Property Rect As Rectangle
        Get
            Return _Rect
        End Get
        Set(Value As Rectangle)
            _Rect = Value
        End Set
    End Property

    Public ReadOnly Property CalendarDate As Date
        Get
            Return Column._Date
        End Get
    End Property

    Protected ReadOnly Property Column As CalendarViewColumn
        Get
            Return _Column
        End Get
    End Property

    Public Function StartMinuteOnDay() As Integer
        ' The date part is ignored, so 14:05 gives 845, and an end time on the following day gives
        ' a small number.
        Return StartTime.Hour * 60 + StartTime.Minute
    End Function

    Public Function EndMinuteOnDay() As Integer
        Return EndTime.Hour * 60 + EndTime.Minute
    End Function

    Public Overridable Sub RecalcSlotInfo()
        With StartTime
            _MinuteOnDay = .Hour * 60 + .Minute
        End With
        ' Duration in minutes, converted from a Double to an Integer; 09:00 to 10:30 gives 90.
        _TotalMinutes = EndTime.Subtract(StartTime).TotalMinutes
        RecalcSlotSize()
    End Sub

    Protected Overridable Sub drawSlotDetails()
        Dim g As Graphics = Column.CCV.GetGraphics
        HeaderHeight = Column.CCV.SlotHeight

        Dim HeightLimit As Integer
        Dim SlotBrush As Brush
        Dim DrawRect As Rectangle

        With Rect
            ' Nothing is painted when the slot's rectangle lies outside the current clip, so a
            ' partial repaint only touches slots in the invalidated area.
            If .IntersectsWith(New Rectangle(g.ClipBounds.X, g.ClipBounds.Y, g.ClipBounds.Width, g.ClipBounds.Height)) Then
                ' Height is recomputed from the current minute scale as one pixel less than the
                ' scaled duration; 60 minutes at 1.5 pixels per minute gives 89.
                Height = Math.Ceiling(Column.CCV.MinuteInPixels * _TotalMinutes) - 1
                ' A slot too short for a line of text (text height above Height minus 3), or
                ' narrower than the configured limit, is filled with the sidebar colour only.
                If g.MeasureString("00:00", Column.CCV.SlotFont).ToSize.Height > Height - 3 Or _
                Width < LORVAFENConfiguration.ColumnWidthBeforeColorOnly Then
                    SlotBrush = New SolidBrush(SidebarColor)
                    g.FillRectangle(SlotBrush, New Rectangle(X, Y, Width, Height))
                    SlotBrush.Dispose()
                Else
                    ' In text mode the sidebar takes the full constant width rather than the
                    ' percentage value from RecalcSlotSize, and the triangles further down use
                    ' this value too.
                    SidebarWidth = SidebarWidthInPercent
                    SlotBrush = New SolidBrush(Color.White)
                    g.FillRectangle(SlotBrush, New Rectangle(X + SidebarWidth, Y, Width - SidebarWidth, Height))
                    SlotBrush.Dispose()
                    SlotBrush = New SolidBrush(SidebarColor)
                    g.FillRectangle(SlotBrush, New Rectangle(X, Y, SidebarWidth, Height))
                    SlotBrush.Dispose()
                    SlotBrush = New SolidBrush(Color.Black)
                    Dim slottitle As String = Title
                    Dim shorttitle As String = Nothing
                    ' HeightLimit counts the characters cut from the end. The first shortened
                    ' title that fits beside the sidebar together with ".. 00:00" is used, and if
                    ' anything was cut, one more character is replaced by "..": "Checkup" cut by 2
                    ' becomes "Check" and is shown as "Chec..". If no length fits, shorttitle
                    ' stays Nothing and no title is drawn.
                    For HeightLimit = 0 To (slottitle.Length)
                        'pruning the slot title, till it fits into calendar slot width
                        If g.MeasureString(slottitle.Remove(slottitle.Length - HeightLimit, HeightLimit) & ".. 00:00", Column.CCV.SlotFont).ToSize.Width < Width - SidebarWidth Then
                            shorttitle = slottitle.Remove(slottitle.Length - HeightLimit, HeightLimit)
                            If HeightLimit > 0 And shorttitle <> "" Then
                                shorttitle = shorttitle.Remove(shorttitle.Length - 1, 1) & ".."
                            End If
                            Exit For
                        End If
                    Next

                    If shorttitle <> "" Then
                        ' The warnings text is added after the shortening, so it is not counted in
                        ' the width check.
                        shorttitle = Warnings & shorttitle
                        g.DrawString(shorttitle, Column.CCV.SlotFont, SlotBrush, X + SidebarWidth, Y)
                    End If
                    Dim DT As DateTime
                    ' While the slot is hovered, the shown time is the slot's top converted back
                    ' to a clock time and rounded down to a multiple of five minutes, so 10:13
                    ' shows as 10:10; otherwise the start time is shown.
                    If Me.Hover Then
                        DT = PixelToTime(Y - Column.Y)
                        While DT.Minute Mod 5 <> 0
                            DT = New DateTime(DT.Year, DT.Month, DT.Day, DT.Hour, DT.Minute - 1, 0)
                        End While
                    Else
                        DT = Me.StartTime
                    End If
                    ' The time is right-aligned by subtracting its measured width from the slot's
                    ' right edge.
                    g.DrawString(DT.ToString("HH:mm"), Column.CCV.SlotFont, SlotBrush, X + Width - g.MeasureString(DT.ToString("HH:mm"), Column.CCV.SlotFont).Width, Y)
                    SlotBrush.Dispose()
                End If

                DrawRect = New Rectangle(X, Y, Width - 1, Height - 1)
                ' The double frame is drawn only while the calendar control has focus, and only
                ' for focused or selected slots; Inflate(-1, -1) puts the second ring one pixel
                ' inside the first.
                If (Focus Or Selected) AndAlso Column.CCV.HasFocus Then
                    g.DrawRectangle(Colors.PenCalendarColumnFrameSelected, DrawRect)
                    DrawRect.Inflate(-1, -1)
                    g.DrawRectangle(Colors.PenCalendarColumnFrameSelected, DrawRect)
                End If

                SlotBrush = New SolidBrush(Color.Black)


                If (ConflictingSlots IsNot Nothing) AndAlso (ConflictingSlots.Count > 0) Then
                    Dim triangle_side As Integer = 6
                    ' Triangles are drawn only when the slot is at least 6 pixels tall, and they
                    ' sit on its bottom edge.
                    If triangle_side <= Height Then
                        Dim vertical_offset As Integer = Y + Height - 1

                        Dim number_size As Integer = g.MeasureString(ConflictingSlots.Count & "", Column.CCV.SlotFont).ToSize.Width
                        Dim number_height As Integer = g.MeasureString(ConflictingSlots.Count & "", Column.CCV.SlotFont).ToSize.Height

                        ' Each triangle takes 8 pixels: 6 for the triangle and 2 of spacing. When
                        ' fewer triangles fit than there are conflicts, the room for the count
                        ' text is taken off. Width 100 with a sidebar of 10 fits 11, and with 15
                        ' conflicts and a 12-pixel-wide "15", that becomes 11 − 1 = 10 triangles
                        ' followed by the number.
                        Dim triangle_count As Object = System.Math.Floor((Width - SidebarWidth) / (triangle_side + 2))
                        If triangle_count < ConflictingSlots.Count Then
                            triangle_count -= System.Math.Floor(number_size / (triangle_side + 2))
                        Else
                            triangle_count = ConflictingSlots.Count
                        End If
                        Dim tpen As Pen = New Pen(Color.Black)
                        For i As Object = 0 To triangle_count - 1
                            ' Four points, the last equal to the first, outline a right-pointing
                            ' triangle whose tip is at mid-height.
                            Dim conflicting_triangle(3) As PointF
                            Dim horizontal_offset As Integer = X + SidebarWidth + 2 + i * (triangle_side + 2)
                            'these are the corners of the conflicting warning triangles
                            conflicting_triangle(0) = New PointF(horizontal_offset, vertical_offset - triangle_side)
                            conflicting_triangle(1) = New PointF(horizontal_offset + triangle_side, vertical_offset - (triangle_side / 2))
                            conflicting_triangle(2) = New PointF(horizontal_offset, vertical_offset)
                            conflicting_triangle(3) = New PointF(horizontal_offset, vertical_offset - triangle_side)

                            SlotBrush.Dispose()
                            ' Each triangle takes the sidebar colour of the conflicting slot it
                            ' stands for, in list order.
                            SlotBrush = New SolidBrush(DirectCast(ConflictingSlots(i), CalendarViewDataSlot).SidebarColor)
                            g.FillPolygon(SlotBrush, conflicting_triangle)
                            g.DrawPolygon(tpen, conflicting_triangle)
                        Next
                        tpen.Dispose()

                        ' The total count is drawn at the bottom right whenever not every conflict
                        ' got its own triangle.
                        If triangle_count <> ConflictingSlots.Count Then
                            SlotBrush.Dispose()
                            SlotBrush = New SolidBrush(Color.Black)
                            g.DrawString(ConflictingSlots.Count, Column.CCV.SlotFont, SlotBrush, X + Width - number_size - 4, vertical_offset - (number_height / 2) - 2)
                        End If
                    End If
                End If
                SlotBrush.Dispose()
                SlotBrush = Nothing
            End If
        End With


    End Sub

    ''' <summary>
    ''' Recalculate X, Y and Height. To be used when moving or resizing.
    ''' </summary>
    Public Overridable Sub RecalcSlotSize()
        Width = Column.Width
        X = Column.X
        ' Y is the start minute's offset from the view's start hour, scaled by column height over
        ' minutes per day, plus the column top. With start hour 8, a 09:30 start, 600 minutes per
        ' day and a 1200-pixel column, this gives (570 − 480) × 2 = 180 pixels below the column
        ' top.
        Y = CInt(Math.Ceiling((Me._MinuteOnDay - _Column.CCV._StartHour * 60) * (Column.Height * 1 / _Column.CCV._MinutesOnDay) + _Column.Y))

        ' The slot is inset one pixel on each side of the column.
        X += 1
        Width -= 2

        Height = Math.Ceiling(Column.CCV.MinuteInPixels * _TotalMinutes) - 1
        ' Five minutes' worth of pixels.
        HeaderHeight = CInt(Column.CCV.MinuteInPixels * 5)

        Rect = New Rectangle(X, Y, Width, Height)

        Column.SubFromBackground(Y, Y + Height)

        ' The sidebar is 10 percent of the width, capped at 10 pixels: a 60-pixel slot gets 6 and
        ' a 200-pixel slot gets 10.
        SidebarWidth = CInt(Width * Me.SidebarWidthInPercent / 100.0)
        If SidebarWidth > SidebarWidthInPercent Then
            SidebarWidth = SidebarWidthInPercent
        End If
    End Sub

    ''' <summary>
    ''' Converts a pixel offset from the column top into a clock time on the slot's start date.
    ''' Minutes are rounded up, then split into hours, which are added to the view's start hour, and
    ''' a remainder. 135 pixels at 1.5 pixels per minute is 90 minutes, so with start hour 8 the
    ''' result is 09:30.
    ''' </summary>
    Private Function PixelToTime(ByVal Y As Long) As Date
        Dim d As Date = StartTime
        Dim minutes As Double = Math.Ceiling(Y / Column.CCV.MinuteInPixels)
        Dim H As Integer = CInt(Math.Floor(minutes / 60))
        H += Column.CCV._StartHour
        Dim M As Integer = CInt(minutes Mod 60)
        If M = 60 Then
            M = 0
            H += 1
        End If

        Return New Date(d.Year, d.Month, d.Day, H, M, 0)
    End Function

    Public Function draw(ByVal LatestPixel As Integer) As Object
        ' Conflicting is set when LatestPixel is greater than this slot's Y and cleared otherwise;
        ' painting errors are logged and then rethrown.
        Conflicting = False
        If LatestPixel > Me.Y Then
            Conflicting = True
        End If

        Try
            drawSlotDetails()
        Catch ex As Exception
            log.Error("------error in DRAW SLOT DETAIL------", ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Draws a translucent drop shadow offset by 4 pixels, a filled box with a black border, and
    ''' the tooltip text in 8-point Arial, all on the view's graphics.
    ''' </summary>
    Private Sub DrawToolTip()
        Dim g As Graphics = Column.CCV.GetGraphics
        Dim br As Brush
        Dim cnv As New ColorConverter
        br = New SolidBrush(Color.FromArgb(50, 0, 0, 0))
        g.FillRectangle(br, ToolTipRect.X + 4, ToolTipRect.Y + 4, ToolTipRect.Width, ToolTipRect.Height)
        br.Dispose()

        br = New SolidBrush(cnv.ConvertFromString("&HFFFFE1"))
        g.FillRectangle(br, ToolTipRect)
        br.Dispose()

        Dim pn As New Pen(Color.Black)
        g.DrawRectangle(pn, ToolTipRect)

        br = New SolidBrush(Color.Black)
        Dim f As Font = New Font("Arial", 8)
        g.DrawString(ToolTipString, f, br, ToolTipRectF)
        br.Dispose()
        br = Nothing

        f.Dispose()
        f = Nothing

        pn.Dispose()
        pn = Nothing


    End Sub

    Private Function ToolTipRect() As Rectangle
        ' The tooltip box is the slot's size, shifted 50 pixels left and 10 pixels up.
        Return New Rectangle(_X - 50, _Y - SidebarWidthInPercent, _Width, _Height)
    End Function

    Private Function ToolTipRectF() As RectangleF
        Return New RectangleF(_X - 50, _Y - SidebarWidthInPercent, _Width, _Height)
    End Function

    ''' <summary>
    ''' Orders by start minute only, so slots that start in the same minute compare equal whatever
    ''' their length.
    ''' </summary>
    Public Overridable Function CompareTo(obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim other As CalendarViewDataSlot = CType(obj, CalendarViewDataSlot)
        If _MinuteOnDay < other._MinuteOnDay Then
            CompareTo = -1
        ElseIf _MinuteOnDay > other._MinuteOnDay Then
            CompareTo = 1
        Else
            CompareTo = 0
        End If
    End Function

    ''' <summary>
    ''' True when this slot starts inside the other one, or starts earlier and ends later than it.
    ''' 09:00–10:00 against 09:30–11:00 gives False, while the same pair with the roles swapped
    ''' gives True.
    ''' </summary>
    Public Overridable Function IsConflictingWith(slot As CalendarViewDataSlot) As Object
        'These two will handle two simultaneous events
        If StartMinuteOnDay() >= slot.StartMinuteOnDay AndAlso StartMinuteOnDay() < slot.EndMinuteOnDay Then Return True
        If StartMinuteOnDay() < slot.StartMinuteOnDay AndAlso EndMinuteOnDay() > slot.EndMinuteOnDay Then Return True

        Return False
    End Function

    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Only the column reference is released.
        _Column = Nothing
    End Sub


End Class
