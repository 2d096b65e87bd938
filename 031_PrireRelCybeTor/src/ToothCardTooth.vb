' Draws one tooth cell of a tooth card and keeps per-face colours and texts for it. RecalcSize
' reads X, Y, Width, Height, Removed and Type, splits the cell into info, tooth and name bands,
' and builds the face paths through GenerateFaces and FaceGenerator, so those values must be set
' before it runs. AppendJournalVisualElementObjects maps journal elements onto face slots through
' SetColor, SetText and GetFace, then invalidates the cell on the parent's panel. Paint draws
' through the parent's Graphics, brushes, pens and font, while the face paths belong to this
' object until DisposeFaces or Dispose.
Imports PrireRel.Journal
Imports PrireRel.CybeTor.Data

Public Class ToothCardTooth
    Implements IDisposable

    Public Enum FaceNames
        North = 0
        East = 1
        South = 2
        West = 3
        Center = 4
    End Enum

    Public Enum Positions
        UpperLeft = 0
        UpperRight = 1
        LowerLeft = 2
        LowerRight = 3
    End Enum

    Public Enum Types
        Molo = 0
        Front = 1
    End Enum

    ''' <summary>
    ''' Parent control that supplies the Graphics, font, brushes, pens and panel; the constructor
    ''' also changes its PenFrame.
    ''' </summary>
    Private CTC As ControlToothCard

    ''' <summary>
    ''' Cell bounds; every drawing rectangle and face path is derived from them, so RecalcSize must
    ''' run again after they change.
    ''' </summary>
    Public X, Y, Width, Height As Integer

    ''' <summary>
    ''' Face paths from GenerateFaces; item i is drawn with FaceColor(i) and FaceText(i). The count
    ''' is 1 for a removed tooth, 5 for Molo and 4 for Front.
    ''' </summary>
    Private Faces As ArrayList

    ''' <summary>
    ''' Five slots indexed like FaceNames (0 North to 4 Center); Nothing means the face is left
    ''' unfilled or without text. Indexes come from GetFace, not straight from journal face numbers.
    ''' </summary>
    Private FaceColor(4) As Object
    Private FaceText(4) As String

    Public Present As Boolean = False 'Hvis den findes fysisk
    Public Removed As Boolean = False 'Hvis den er udtrukket eller der kb

    ''' <summary>
    ''' Tooth card index: picks the label in GetName and is compared with the index computed from
    ''' each journal element's anatomy id.
    ''' </summary>
    Private Id As Integer

    Private RectTooth As Rectangle
    Private Rect As Rectangle
    Private RectInfo As Rectangle
    Private RectName As Rectangle

    ''' <summary>
    ''' A third of the height left over after the square tooth area; the info band is one of these
    ''' and the name band two, and DrawTooth uses it as size and grid step for face text cells.
    ''' </summary>
    Private OneRow As Single
    Private SpaceBetweenRows As Integer

    Public Milk As Boolean = False


    Private DEFAULTTOOTHPENCOLOR As Color = Color.FromArgb(55, 188, 254)
    Private toothPenColor As Color = DEFAULTTOOTHPENCOLOR

    Public [Type] As Types
    Public Position As Positions

    ''' <summary>
    ''' Looks up the label in a 64-entry table: milk teeth use Id directly and permanent teeth use
    ''' Id + 32, so Id must stay within 0 to 31 for a permanent tooth. For example Id 3 gives "-05"
    ''' as milk and "-5" as permanent; slots holding an empty entry give an empty label.
    ''' </summary>
    Private Function GetName() As String
        Dim arrToothNames As String() = {"", "", "", "-05", "-04", "-03", "-02", "-01", "01-", "02-", "03-", "04-", "05-", "", "", "", "", "", "", "+05", "+04", "+03", "+02", "+01", "01+", "02+", "03+", "04+", "05+", "", "", "", "-8", "-7", "-6", "-5", "-4", "-3", "-2", "-1", "1-", "2-", "3-", "4-", "5-", "6-", "7-", "8-", "+8", "+7", "+6", "+5", "+4", "+3", "+2", "+1", "1+", "2+", "3+", "4+", "5+", "6+", "7+", "8+"}

        Dim Index As Integer = Id

        If Milk = False Then
            Index += 32
        End If

        Return arrToothNames(Index)
    End Function

    ''' <summary>
    ''' Stores parent, quadrant, shape and card index; no geometry exists until RecalcSize. The dash
    ''' pattern (1 on, 3 off) is set on the parent's shared PenFrame, used by DrawBackGround for the
    ''' cell frame, so each new tooth rewrites the same pen.
    ''' </summary>
    Sub New(ByVal Parent As ControlToothCard, ByVal Index As Integer, ByVal TypeParam As Types, ByVal PositionParam As Positions)
        CTC = Parent
        Position = PositionParam
        [Type] = TypeParam
        Id = Index

        Dim P As Single() = New Single() {1.0!, 3.0!}
        CTC.PenFrame.DashPattern = P
    End Sub

    ''' <summary>
    ''' Builds one open side of a rounded square: the second half of a corner arc, the straight
    ''' edge, then the first half of the next corner arc, each arc 45 degrees of a Diameter-wide
    ''' corner circle. Because each side stops on the corner diagonal, sides 0 North, 1 East, 2
    ''' South and 3 West join into a full rounded outline. Any other side value returns Nothing.
    ''' </summary>
    Private Function FaceGenerator(ByVal Rect As Rectangle, ByVal side As Integer, ByVal Diameter As Integer) As Drawing2D.GraphicsPath
        Dim RectGlobal As Rectangle = New Rectangle(Rect.Location, New Size(Diameter, Diameter))
        Dim NewFace As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        Dim Radius As Single = CSng(Diameter / 2)


        Select Case side
            Case 0
                NewFace.AddArc(RectGlobal, 225, 45)
                NewFace.AddLine(NewFace.GetLastPoint, New PointF(Rect.Right - Radius, Rect.Y))
                RectGlobal.X = Rect.Right - Diameter
                NewFace.AddArc(RectGlobal, 270, 45)
                Return NewFace
            Case 1
                RectGlobal.X = Rect.Right - Diameter
                NewFace.AddArc(RectGlobal, 315, 45)
                NewFace.AddLine(NewFace.GetLastPoint, New PointF(Rect.Right, Rect.Bottom - Radius))
                RectGlobal.Y = Rect.Bottom - Diameter
                NewFace.AddArc(RectGlobal, 360, 45)
                Return NewFace
            Case 2
                RectGlobal.X = Rect.Right - Diameter
                RectGlobal.Y = Rect.Bottom - Diameter
                NewFace.AddArc(RectGlobal, 45, 45)
                NewFace.AddLine(NewFace.GetLastPoint, New PointF(Rect.X + Radius, Rect.Bottom))
                RectGlobal.X = Rect.X
                NewFace.AddArc(RectGlobal, 90, 45)
                Return NewFace
            Case 3
                RectGlobal.Y = Rect.Bottom - Diameter
                NewFace.AddArc(RectGlobal, 135, 45)
                NewFace.AddLine(NewFace.GetLastPoint, New PointF(Rect.X, Rect.Y + Radius))
                RectGlobal.Y = Rect.Y
                NewFace.AddArc(RectGlobal, 180, 45)
                Return NewFace
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the face paths for the tooth square: one combined outline when Removed, five faces
    ''' for Molo (four bands around a middle square, then the square), otherwise four wedges meeting
    ''' at the middle point. The caller owns the returned paths; the temporary side paths are
    ''' disposed before each return.
    ''' </summary>
    Private Function GenerateFaces(ByVal BaseRect As Rectangle) As ArrayList
        Dim RetVal As ArrayList = New ArrayList()
        ' The middle face is the centre third of the square: with a 30-pixel square FaceSize is 10
        ' and CenterRect covers 10 to 20 on both axes from the square's corner.
        Dim FaceSize As Single = BaseRect.Width / 3
        Dim RoundEdges As Integer = 10

        Dim CenterRect As Rectangle = New Rectangle(New Point(BaseRect.X + FaceSize, BaseRect.Y + FaceSize), New Size(FaceSize, FaceSize))

        'Clean up old faces - so we dont hog memory
        If Not Faces Is Nothing Then DisposeFaces()

        'Create Outer Faces ( must be done in counterclockwize direction)
        Dim North As Drawing2D.GraphicsPath = FaceGenerator(BaseRect, 0, RoundEdges)
        Dim East As Drawing2D.GraphicsPath = FaceGenerator(BaseRect, 1, RoundEdges)
        Dim South As Drawing2D.GraphicsPath = FaceGenerator(BaseRect, 2, RoundEdges)
        Dim West As Drawing2D.GraphicsPath = FaceGenerator(BaseRect, 3, RoundEdges)

        'Create Center Face (must be done in clockwize direction)
        Dim Center As Drawing2D.GraphicsPath

        ' A removed tooth gets one path tracing the whole outline, so only slot 0 of FaceColor and
        ' FaceText can apply to it.
        If Removed = True Then
            Center = New Drawing2D.GraphicsPath
            Center.AddPath(North, False)
            Center.AddPath(East, False)
            Center.AddPath(South, False)
            Center.AddPath(West, True)

            RetVal.Add(Center)
            North.Dispose() : East.Dispose() : South.Dispose() : West.Dispose()
            Return RetVal
        End If

        If [Type] = Types.Molo Then
            'This need to be done clockwize
            Dim iNorth As Drawing2D.GraphicsPath = FaceGenerator(CenterRect, 0, RoundEdges)
            Dim iEast As Drawing2D.GraphicsPath = FaceGenerator(CenterRect, 1, RoundEdges)
            Dim iSouth As Drawing2D.GraphicsPath = FaceGenerator(CenterRect, 2, RoundEdges)
            Dim iWest As Drawing2D.GraphicsPath = FaceGenerator(CenterRect, 3, RoundEdges)

            'Create North Face
            Center = New Drawing2D.GraphicsPath
            Center.AddPath(North, False)

            ' Reversing the inner side makes the figure run out along the outer edge and back
            ' along the inner one, so CloseFigure closes a band between the two edges.
            iNorth.Reverse()
            Center.AddPath(iNorth, True)
            Center.CloseFigure()

            RetVal.Add(Center)

            'Create East Face
            Center = New Drawing2D.GraphicsPath
            Center.AddPath(East, False)

            iEast.Reverse()
            Center.AddPath(iEast, True)
            Center.CloseFigure()

            RetVal.Add(Center)

            'Create south Face
            Center = New Drawing2D.GraphicsPath
            Center.AddPath(South, False)

            iSouth.Reverse()
            Center.AddPath(iSouth, True)
            Center.CloseFigure()

            RetVal.Add(Center)

            'Create West Face
            Center = New Drawing2D.GraphicsPath
            Center.AddPath(West, False)

            iWest.Reverse()
            Center.AddPath(iWest, True)
            Center.CloseFigure()

            RetVal.Add(Center)

            'Create the "make minimum face" 
            Center = New Drawing2D.GraphicsPath
            ' The inner sides are reversed again to their first direction so they join end to end
            ' into the middle square, which lands at item 4, the Center slot.
            iNorth.Reverse()
            Center.AddPath(iNorth, False)
            iEast.Reverse()
            Center.AddPath(iEast, True)
            iSouth.Reverse()
            Center.AddPath(iSouth, True)
            iWest.Reverse()
            Center.AddPath(iWest, True)
            RetVal.Add(Center)

            iNorth.Dispose() : iEast.Dispose() : iSouth.Dispose() : iWest.Dispose()
            North.Dispose() : East.Dispose() : South.Dispose() : West.Dispose()
            Return RetVal
        End If

        'Create Regulare Front face
        Dim Center_End As PointF = New PointF(CenterRect.X + (CenterRect.Width / 2), CenterRect.Y + (CenterRect.Height / 2))


        Center = New Drawing2D.GraphicsPath()
        Center.AddPath(North, False)
        Center.AddLine(Center.GetLastPoint, Center_End)
        Center.CloseFigure()
        RetVal.Add(Center)

        Center = New Drawing2D.GraphicsPath()
        Center.AddPath(East, False)
        Center.AddLine(Center.GetLastPoint, Center_End)
        Center.CloseFigure()
        RetVal.Add(Center)

        Center = New Drawing2D.GraphicsPath()
        Center.AddPath(South, False)
        Center.AddLine(Center.GetLastPoint, Center_End)
        Center.CloseFigure()
        RetVal.Add(Center)

        Center = New Drawing2D.GraphicsPath()
        Center.AddPath(West, False)
        Center.AddLine(Center.GetLastPoint, Center_End)
        Center.CloseFigure()
        RetVal.Add(Center)

        North.Dispose() : East.Dispose() : South.Dispose() : West.Dispose()
        Return RetVal
    End Function

    ''' <summary>
    ''' Splits the cell into a square tooth area (Width by Width) and thirds of the remaining
    ''' height: one for info, two for the name. Example: Width 30 and Height 90 leave 60, so OneRow
    ''' is 20 and an upper tooth has info at Y to Y+20, tooth at Y+20 to Y+50 and name at Y+50 to
    ''' Y+90. Lower teeth stack name, tooth, info instead; a Height below Width gives negative
    ''' bands.
    ''' </summary>
    Public Sub RecalcSize()

        Dim RestOfRoom As Object
        'Height that is free after removing the ToothSize
        RestOfRoom = Me.Width

        SpaceBetweenRows = 20

        RestOfRoom = Me.Height - RestOfRoom
        OneRow = CSng(RestOfRoom / 3)

        Rect = New Rectangle(Me.X, Me.Y, Width, Height)

        If Me.Position = Positions.UpperLeft Or Me.Position = Positions.UpperRight Then
            RectInfo = New Rectangle(Me.X, Me.Y, Me.Width, CInt(OneRow))
            RectTooth = New Rectangle(Me.X, RectInfo.Y + RectInfo.Height, Me.Width, Me.Width)
            RectName = New Rectangle(Me.X, RectTooth.Y + RectTooth.Height, Me.Width, CInt(OneRow * 2))

        Else
            RectName = New Rectangle(Me.X, Me.Y, Me.Width, CInt(OneRow * 2))
            RectTooth = New Rectangle(Me.X, RectName.Y + RectName.Height, Me.Width, Me.Width)
            RectInfo = New Rectangle(Me.X, RectTooth.Y + RectTooth.Height, Me.Width, CInt(OneRow))

        End If

        ' Rebuilding here is what makes changes to Removed or Type take effect; GenerateFaces
        ' disposes the previous paths first.
        Faces = GenerateFaces(RectTooth)

    End Sub


    ''' <summary>
    ''' Nothing is drawn when the cell lies outside the current clip bounds. Background and dashed
    ''' frame are drawn without anti-aliasing, tooth, name and info with it, and the mode is reset
    ''' to Default on the shared Graphics afterwards.
    ''' </summary>
    Public Sub Paint()
        If Rect.IntersectsWith(New Rectangle(G.ClipBounds.X, G.ClipBounds.Y, G.ClipBounds.Width, G.ClipBounds.Height)) Then
            DrawBackGround()

            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            DrawTooth()
            DrawName()
            DrawInfo()

            G.SmoothingMode = Drawing2D.SmoothingMode.Default

        End If
    End Sub

    ''' <summary>
    ''' Only for present teeth: a rounded box in InfoColor inset 2 pixels on each side, then
    ''' InfoText centred with a shadow; each part is skipped while its value is Nothing.
    ''' </summary>
    Private Sub DrawInfo()
        If Me.Present Then
            Dim RectInfoGlobal As Rectangle = New Rectangle(Me.RectInfo.X, Me.RectInfo.Y, Me.RectInfo.Width, Me.RectInfo.Height)
            RectInfoGlobal.X += 2
            RectInfoGlobal.Y += 2
            RectInfoGlobal.Height -= 4
            RectInfoGlobal.Width -= 4

            If Not InfoColor Is Nothing Then
                Dim B As Brush = New SolidBrush(CType(InfoColor, Color))
                Dim InfoPath As Drawing2D.GraphicsPath = GetRoundedRectanglePath(RectInfoGlobal, 10)
                G.FillPath(B, InfoPath)
                InfoPath.Dispose() : InfoPath = Nothing
                B.Dispose() : B = Nothing
            End If

            If Not InfoText Is Nothing Then
                DrawTextInCenterOfRect(RectInfoGlobal, CTC.GlobalFont, CTC.BrushToothInfoTextColor, InfoText, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Centres text by shifting the rectangle's midpoint by half the measured text size; the layout
    ''' rectangle keeps DrawRect's size, so long text runs past its right and bottom. With Shadow
    ''' the text is first drawn in black one pixel down and right, and the real brush paints over
    ''' it.
    ''' </summary>
    Private Sub DrawTextInCenterOfRect(ByVal DrawRect As Rectangle, ByVal F As Font, ByVal B As Brush, ByVal Text As String, Optional ByVal Shadow As Boolean = False)
        Dim TextSize As SizeF = G.MeasureString(Text, CTC.GlobalFont)
        Dim TextRect As RectangleF = New RectangleF(DrawRect.X + (DrawRect.Width / 2) - (TextSize.Width / 2), DrawRect.Y + (DrawRect.Height / 2) - (TextSize.Height / 2), DrawRect.Width, DrawRect.Height)
        Dim TextRectShadow As RectangleF = TextRect

        If Shadow = True Then
            TextRectShadow.X += 1
            TextRectShadow.Y += 1
            Dim BS As Brush = New SolidBrush(Color.Black)
            G.DrawString(Text, F, BS, TextRectShadow)
            BS.Dispose() : BS = Nothing
        End If

        G.DrawString(Text, F, B, TextRect)
    End Sub

    Private Function GetRoundedRectanglePath(ByVal Rect As Rectangle, ByVal Diameter As Integer) As Drawing2D.GraphicsPath
        Return GetRoundedRectanglePath(Rect.X, Rect.Y, Rect.Width, Rect.Height, Diameter)
    End Function

    ''' <summary>
    ''' Traces a rounded rectangle clockwise with corner circles of the given diameter; the figure
    ''' is left open, and FillPath closes it when filling.
    ''' </summary>
    Private Function GetRoundedRectanglePath(ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal Diameter As Integer) As Drawing2D.GraphicsPath
        Dim RoundedRect As New Drawing2D.GraphicsPath
        Dim Arc As New RectangleF(CSng(X), CSng(Y), CSng(Width), CSng(Height))
        Dim ArcTmp As New RectangleF(Arc.Location, New SizeF(CSng(Diameter), CSng(Diameter)))

        RoundedRect.AddArc(ArcTmp, 180, 90) 'The TopLeft Corner
        RoundedRect.AddLine(X + CInt(Diameter / 2), Y, X + Width - CInt(Diameter / 2), Y) 'The Top Line
        ArcTmp.X = Arc.Right - Diameter
        RoundedRect.AddArc(ArcTmp, 270, 90) 'The TopRight Corner
        RoundedRect.AddLine(X + Width, Y + CInt(Diameter / 2), X + Width, Y + Height - CInt(Diameter / 2)) 'The Right Line
        ArcTmp.Y = Arc.Bottom - Diameter
        RoundedRect.AddArc(ArcTmp, 0, 90) 'The Bottomright Corner
        RoundedRect.AddLine(X + CInt(Diameter / 2), Y + Height, X + Width - CInt(Diameter / 2), Y + Height) 'The Bottom Line
        ArcTmp.X = Arc.Left
        RoundedRect.AddArc(ArcTmp, 90, 90) 'The BottomLeft Corner
        RoundedRect.AddLine(X, Y + CInt(Diameter / 2), X, Y + Height - CInt(Diameter / 2)) 'The LEft Line

        Return RoundedRect
    End Function

    ''' <summary>
    ''' Filled with the parent's background brush and framed with the dashed PenFrame.
    ''' </summary>
    Private Sub DrawBackGround()
        G.FillRectangle(CTC.BrushToothBackGround, Rect)
        G.DrawRectangle(CTC.PenFrame, Rect)
    End Sub

    ''' <summary>
    ''' The label from GetName is shown only for present teeth.
    ''' </summary>
    Private Sub DrawName()
        If Me.Present Then
            DrawTextInCenterOfRect(RectName, CTC.GlobalFont, CTC.BrushToothNameTextColor, GetName)
        End If
    End Sub

    ''' <summary>
    ''' For a present tooth, fills each face whose FaceColor slot is set, outlines every face with
    ''' toothPenColor and draws the matching FaceText in a OneRow-sized cell. Cells sit on a grid
    ''' stepped by OneRow from the tooth's top-left: slot 0 top middle, 1 right middle, 2 bottom
    ''' middle, 3 left middle, 4 centre.
    ''' </summary>
    Private Sub DrawTooth()

        If Me.Present Then

            Dim PenTooth As Pen = New Pen(toothPenColor)
            Dim BrushTooth As Brush = Nothing

            If Not Faces Is Nothing Then
                Dim TextRect As New Rectangle
                Dim FaceIndex As Integer
                TextRect.Width = CInt(Me.OneRow)
                TextRect.Height = CInt(Me.OneRow)
                For FaceIndex = 0 To Faces.Count - 1
                    Dim CurrentFace As Drawing2D.GraphicsPath = CType(Faces.Item(FaceIndex), Drawing2D.GraphicsPath)

                    If Not Me.FaceColor(FaceIndex) Is Nothing Then
                        BrushTooth = New SolidBrush(CType(Me.FaceColor(FaceIndex), Color))
                        G.FillPath(BrushTooth, CurrentFace)
                        BrushTooth.Dispose() : BrushTooth = Nothing
                    End If

                    G.DrawPath(PenTooth, CurrentFace)

                    If Not Me.FaceText(FaceIndex) Is Nothing Then
                        TextRect.Location = RectTooth.Location

                        Select Case FaceIndex
                            Case 0
                                TextRect.X += OneRow
                                TextRect.Y += 0
                            Case 1
                                TextRect.X += OneRow + OneRow
                                TextRect.Y += OneRow
                            Case 2

                                TextRect.X += OneRow
                                TextRect.Y += OneRow + OneRow
                            Case 3
                                TextRect.X += 0
                                TextRect.Y += OneRow
                            Case 4
                                TextRect.X += OneRow
                                TextRect.Y += OneRow
                        End Select


                        DrawTextInCenterOfRect(TextRect, CTC.GlobalFont, CTC.BrushToothFaceTextColor, Me.FaceText(FaceIndex), True)
                    End If
                Next
            End If

            ' The brush is already released inside the loop, so this only catches one left over;
            ' the pen created above is released here.
            Try
                If Not BrushTooth Is Nothing Then BrushTooth.Dispose() : BrushTooth = Nothing
            Catch ex As Exception

            End Try
            Try
                If Not PenTooth Is Nothing Then PenTooth.Dispose() : PenTooth = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fetches the parent's Graphics on each access; all drawing in this class goes through it.
    ''' </summary>
    Private ReadOnly Property G() As Graphics
        Get
            Return CTC.GetGraphics()
        End Get
    End Property

    ''' <summary>
    ''' Wraps one element in a list; Nothing is passed on as Nothing, which still clears the face
    ''' colours and repaints the cell.
    ''' </summary>
    Public Sub AppendJournalVisualElementObject(ByVal JVEO As JournalVisualElementObject)

        If JVEO IsNot Nothing Then
            Dim AL As New List(Of JournalVisualElementObject)
            AL.Add(JVEO)
            AppendJournalVisualElementObjects(AL)
        Else
            AppendJournalVisualElementObjects(Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Marks that metadata gave no colour; a stored colour whose integer value is -1 is treated the
    ''' same way and not applied.
    ''' </summary>
    Private Const DEFAULTCOLOR As Integer = -1


#Region "Control stuff"


    ''' <summary>
    ''' Resets face colours, then applies each element whose whole-tooth anatomy id maps to this
    ''' tooth's Id. The face number is the element's anatomy id minus its whole-tooth id, so 0
    ''' targets the info band, 1 the centre and 2 to 5 the sides through GetFace. Last, the cell's
    ''' rectangle is invalidated on the parent's panel so it is redrawn.
    ''' </summary>
    Public Sub AppendJournalVisualElementObjects(ByVal AL As IEnumerable(Of JournalVisualElementObject))
        Dim jem As JournalEntryManager = CType(DataManagerFactory.JournalEntryDataManager, JournalEntryManager)

        ClearInfo()

        If AL IsNot Nothing Then
            For Each JVEO As JournalVisualElementObject In AL

                Dim ThisToothIndex As Integer = PrireRel.Journal.JournalHelper.AnatomyIdToToothCardIndex(PrireRel.Journal.JournalHelper.LastWholeTooth(JVEO.AnatomyId))

                If ThisToothIndex = Id Then
                    'its all ok - this visual element should be shown in this ToothCard Tooth
                    'The Id is not related to DB just to ToothCard index

                    Dim actual_face = JVEO.AnatomyId - PrireRel.Journal.JournalHelper.LastWholeTooth(JVEO.AnatomyId)


                    ' A milk tooth skips elements that are both permanent-tooth and tooth-face; a
                    ' permanent tooth skips every element that is not permanent-tooth.
                    If Me.Milk Then
                        If PrireRel.Journal.JournalHelper.PermanentTooth(JVEO.AnatomyId) AndAlso PrireRel.CybeTor.Journal.JournalHelper.IsToothFace(JVEO.AnatomyId) Then
                            Continue For
                        End If
                    Else
                        If PrireRel.Journal.JournalHelper.PermanentTooth(JVEO.AnatomyId) Then
                        Else
                            Continue For
                        End If
                    End If


                    Dim ColorToSet As Integer = DEFAULTCOLOR
                    Dim TextToSet = ""

                    ' The colour comes from the visual metadata for the element's class id and is
                    ' converted to an integer through its string form.
                    If jem.GetJournalVisualMetaDataObject(JVEO.ClassId) IsNot Nothing Then
                        If jem.GetJournalVisualMetaDataObject(JVEO.ClassId).Color IsNot Nothing Then
                            ColorToSet = jem.GetJournalVisualMetaDataObject(JVEO.ClassId).Color.ToString
                        End If


                    End If

                    If ColorToSet <> DEFAULTCOLOR Then
                        ' The value is read as ARGB and rebuilt from R, G and B only, so the fill
                        ' is opaque whatever alpha was stored.
                        Dim rgb As Color = Color.FromArgb(ColorToSet)
                        rgb = Color.FromArgb(rgb.R, rgb.G, rgb.B)

                        SetColor(actual_face, rgb)
                    End If

                    ' TextToSet is never filled in, so each matched element sets its face text to
                    ' an empty string, including InfoText when the face is 0.
                    SetText(actual_face, TextToSet)

                End If

            Next
        End If
        CTC.PanelMain.Invalidate(Rect)

    End Sub

    ''' <summary>
    ''' Turns a journal face number into a FaceColor/FaceText slot. Face 1 is always the centre (4);
    ''' faces 2 to 5 are mirrored per quadrant, e.g. face 2 becomes East (1) on left quadrants and
    ''' West (3) on right ones, and face 3 becomes North (0) on upper quadrants and South (2) on
    ''' lower ones. Any other number, 0 included, returns 0.
    ''' </summary>
    Private Function GetFace(ByVal face As Integer) As Integer
        Dim Retface As Integer
        If face = 1 Then
            Retface = 4
            Return Retface
        End If
        Select Case Me.Position
            Case Positions.UpperLeft
                If face = 2 Then
                    Retface = 1
                ElseIf face = 3 Then
                    Retface = 0
                ElseIf face = 4 Then
                    Retface = 3
                ElseIf face = 5 Then
                    Retface = 2
                End If
            Case Positions.UpperRight
                If face = 2 Then
                    Retface = 3
                ElseIf face = 3 Then
                    Retface = 0
                ElseIf face = 4 Then
                    Retface = 1
                ElseIf face = 5 Then
                    Retface = 2
                End If
            Case Positions.LowerLeft
                If face = 2 Then
                    Retface = 1
                ElseIf face = 3 Then
                    Retface = 2
                ElseIf face = 4 Then
                    Retface = 3
                ElseIf face = 5 Then
                    Retface = 0
                End If
            Case Positions.LowerRight
                If face = 2 Then
                    Retface = 3
                ElseIf face = 3 Then
                    Retface = 2
                ElseIf face = 4 Then
                    Retface = 1
                ElseIf face = 5 Then
                    Retface = 0
                End If

        End Select
        Return Retface
    End Function

    ''' <summary>
    ''' Default indexed property: index 0 reads and writes InfoText, any other index the face text
    ''' slot chosen by GetFace.
    ''' </summary>
    Default Public Property Text(ByVal Face As Integer) As String
        Get
            If Face = 0 Then
                Return InfoText
            Else
                Return Me.FaceText(GetFace(Face))
            End If
        End Get
        Set(ByVal value As String)
            SetText(Face, value)
        End Set
    End Property
#End Region
    Private Sub SetText(ByVal Face As Integer, ByVal S As String)

        If Face = 0 Then
            InfoText = S
        Else
            FaceText(GetFace(Face)) = S
        End If

    End Sub

#Region "Control Stuff"
    ''' <summary>
    ''' Face 0 always sets InfoColor; side and centre colours are ignored on a removed tooth, so its
    ''' single outline path stays unfilled by this route.
    ''' </summary>
    Private Sub SetColor(ByVal Face As Integer, ByVal C As Color)
        If Face = 0 Then
            InfoColor = C
            Exit Sub
        End If

        If Removed Then Exit Sub

        FaceColor(GetFace(Face)) = C
    End Sub


    ''' <summary>
    ''' Clears only the five face colours; InfoColor, InfoText and the face texts keep their values
    ''' until overwritten.
    ''' </summary>
    Private Sub ClearInfo()
        For I As Integer = 0 To UBound(FaceColor)
            FaceColor(I) = Nothing
        Next
    End Sub

    Private InfoColor As Object = Nothing
    Private InfoText As String = Nothing

#End Region

    ''' <summary>
    ''' Releases only the face paths; the parent's pens, brushes and Graphics are left alone.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Me.DisposeFaces()
    End Sub

    ''' <summary>
    ''' Disposes each path but leaves them in Faces; GenerateFaces calls this before replacing the
    ''' list.
    ''' </summary>
    Public Sub DisposeFaces()
        If Not Faces Is Nothing Then
            For Each GP As Drawing2D.GraphicsPath In Faces
                GP.Dispose()
            Next GP
        End If
    End Sub


End Class
