' Represents one day of the calendar grid as a horizontal band of CalendarViewColumn objects
' inside a ControlCalendarView. RecalcSizeVariables places the day right after the day before it
' in CCV._Days, sizes it to its column count, and then has each column recalculate. Draw paints
' the columns only when the day's full area meets the current clip, while DrawDate paints the
' day's header in the head panel. Data object updates and removals are passed on to every column,
' and an update ends with each column choosing its visible slots.
Imports log4net

Public Class CalendarViewDay
    Implements IDisposable

    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private _X As Integer
    Private _Y As Integer
    Private _Width As Integer
    Private _Height As Integer
    Public _Columns As New List(Of CalendarViewColumn)
    Protected _CCV As ControlCalendarView
    Public _Date As DateTime
    Private _Selected As Boolean = False

    ''' <summary>
    ''' Created on the first DrawDate call and released in Dispose.
    ''' </summary>
    Private DateFont As Font

    Public Property CCV As CybeTor.ControlCalendarView
        Get
            Return _CCV
        End Get
        Set(ByVal value As CybeTor.ControlCalendarView)
            _CCV = value
        End Set
    End Property

    Public Property X As Integer
        Get
            Return _X
        End Get
        Set(value As Integer)
            _X = value
        End Set
    End Property

    Public Property Y As Integer
        Get
            Return _Y
        End Get
        Set(value As Integer)
            _Y = value
        End Set
    End Property

    Public Property Width As Integer
        Get
            Return _Width
        End Get
        Set(value As Integer)
            _Width = value
        End Set
    End Property

    Public Property Height As Integer
        Get
            Return _Height
        End Get
        Set(value As Integer)
            _Height = value
        End Set
    End Property

    Public Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(value As Boolean)
            ' A real change repaints the date headers.
            If _Selected <> value Then
                _Selected = value
                Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the first column of type Joker, or Nothing if there is none.
    ''' </summary>
    Public Function GetJokerColumn() As CalendarViewColumn
        For Each Column As CalendarViewColumn In Columns
            If Column.Type = CalendarViewColumn.Types.Joker Then
                Return Column
            End If
        Next
        Return Nothing
    End Function

    Public Sub Invalidate()
        ' Invalidates the header rectangle of every day in CCV._Days, not only this one.
        For Each ccvd As CalendarViewDay In CCV._Days
            CCV.PanelHead.Invalidate(ccvd.DateRect)
        Next
    End Sub

    Public Function GetDateAsTitle() As String
        ' Day and week spans give "dd/MM", such as 07/03, while a month span gives only the day,
        ' such as 07; any other span mode returns Nothing.
        Select Case CCV.ParentControl.CalendarView.SpanMode
            Case ControlCalendarView.SpanModeOptions.DayAll
                Return _Date.Date.ToString("dd") & "/" & _Date.Date.ToString("MM")
            Case ControlCalendarView.SpanModeOptions.WeekAll
                Return _Date.Date.ToString("dd") & "/" & _Date.Date.ToString("MM")
            Case ControlCalendarView.SpanModeOptions.MonthAll
                Return _Date.Date.ToString("dd")
        End Select
    End Function

    Public Sub New(ByRef CCV As ControlCalendarView)
        _CCV = CCV
        RecalcSizeVariables()
    End Sub

    Public Function NormalizeToFiveMinutes(Pos As Integer) As Integer
        ' Returns the top of the first timeline rectangle, in list order, whose vertical range
        ' includes Pos with both borders counted, or 0 when none matches.
        For Each Rect As Rectangle In CCV.TimeLinePoints
            If Rect.Y <= Pos AndAlso (Rect.Y + Rect.Height) >= Pos Then Return Rect.Y
        Next
        Return 0
    End Function

    Public Function DateRect() As Rectangle
        ' A 15-pixel-high header strip at the top of the head panel, aligned to the day's X.
        Return New Rectangle(X, 0, Width, 15)
    End Function

    Public Function FullRect() As Rectangle
        ' The day's area, widened by 5 pixels on each side and running the control's full height
        ' plus 5; it is used for the clip test in Draw.
        Return New Rectangle(X - 5, 0, Width + 10, CCV.Height + 5)
    End Function

    Public Sub DrawDate(ByVal g As Graphics)
        With DateRect()
            Dim r As New Rectangle(.X, .Y, .Width - 1, .Height)
            ' The header is highlighted only when this day matches the date picker's date and the
            ' view has focus.
            If CCV.ParentControl.DateTimePickerDate.Value.Date = _Date.Date And CCV.HasFocus Then
                g.FillRectangle(Colors.BrushCalendarColumnDateBackgroundSelected, r)
            Else
                g.FillRectangle(Colors.BrushCalendarColumnDateBackground, r)
            End If
            Dim H As Integer
            If DateFont Is Nothing Then DateFont = New Font(LORVAFENConfiguration.CalendarFont, 8, FontStyle.Bold)
            ' The title is centred on the day: left = X + Width / 2 − text width / 2.
            H = CInt(X + Width / 2 - g.MeasureString(GetDateAsTitle, DateFont).Width / 2)
            g.DrawString(GetDateAsTitle, DateFont, Colors.BrushCalendarColumnDateFont, H, r.Y + 2)
        End With
    End Sub

    Public Sub RecalcSizeVariables()
        ' The first day starts at _GridX, and a later day starts 1 pixel after the previous day's
        ' right edge: X 100 with width 239 gives 340. A day not yet in _Days, as during
        ' construction, is placed after the last day.
        If _CCV._Days.Count = 0 Then
            X = _CCV._GridX
        Else
            If _CCV._Days(0) Is Me Then
                X = _CCV._GridX
            ElseIf _CCV._Days.Contains(Me) Then
                With CType(_CCV._Days(_CCV._Days.IndexOf(Me) - 1), CalendarViewDay)
                    X = .X + .Width + 1
                End With
            Else
                With CType(_CCV._Days(_CCV._Days.Count - 1), CalendarViewDay)
                    X = .X + .Width + 1
                End With
            End If
        End If

        ' Width is the column width times the column count, minus one, so 3 columns of 80 give
        ' 239; with no columns yet, as in the constructor, it is −1.
        Width = CCV.ColumnWidth * Columns.Count - 1
        Y = _CCV._GridY
        Height = _CCV._GridHeight

        For Each Column As CalendarViewColumn In _Columns
            Column.RecalcSizeVariables()
        Next
    End Sub

    Public Sub DrawColumns()
        Dim toListAL As ArrayList = New ArrayList

        If _Columns IsNot Nothing Then
            ' Columns are drawn from last to first.
            For i As Integer = _Columns.Count - 1 To 0 Step -1
                _Columns(i).Draw()
            Next
        End If
    End Sub

    Public Property Columns As List(Of CalendarViewColumn)
        Get
            Return _Columns
        End Get
        Set(Value As List(Of CalendarViewColumn))
            _Columns = Value
        End Set
    End Property

    Public Overridable Sub Draw()
        With CCV.GetGraphics
            ' The columns are skipped when the widened day area lies outside the current clip.
            If FullRect.IntersectsWith(New Rectangle(.ClipBounds.X, .ClipBounds.Y, .ClipBounds.Width, .ClipBounds.Height)) Then
                DrawColumns()
            End If
        End With
    End Sub

    Public Overridable Sub UpdateDataObjects(ByVal Objects As PrireRel.Data.DataObject())
        For Each Obj As PrireRel.Data.DataObject In Objects
            For Each Column As CalendarViewColumn In Columns
                Column.UpdateDataObject(Obj)
            Next
        Next
        ' Visible slots are worked out once per column, after every object has been applied.
        For Each Column As CalendarViewColumn In Columns
            Column.DetermineVisibleSlots()
        Next
    End Sub

    Public Overridable Sub RemoveDataObjects(ByVal Objects As PrireRel.Data.DataObject())
        log.Debug(">>>CalendarViewDay : RemoveDataObjects function begin!")
        For Each Obj As PrireRel.Data.DataObject In Objects
            For Each Column As CalendarViewColumn In Columns
                Column.RemoveDataObject(Obj)
            Next
        Next
        log.Debug(">>>CalendarViewDay : RemoveDataObjects function end!")
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Disposes the date font and every column, then drops the view and column references.
        If DateFont IsNot Nothing Then DateFont.Dispose()
        _CCV = Nothing
        For Each Column As CalendarViewColumn In Columns
            Column.Dispose()
        Next
        Columns = Nothing
    End Sub

End Class
