''' <summary>
''' Supplies the calendar's drawing colors from a few shared RGB values, so changing one private
''' Color field recolors every brush or pen built from it. The functions that return a SolidBrush or
''' Pen create a new object on every call, which the caller then owns and should dispose.
''' PenCalendarColumnFrameSelected differs: it is a single Pen shared by all callers.
''' </summary>
Public Class Colors
    ''' <summary>
    ''' The light orange marks the selected state: it colors the selected column's frame and date
    ''' background.
    ''' </summary>
    Private Shared ColorOrangeLight As Color = Color.FromArgb(255, 121, 24)
    Private Shared ColorOrange As Color = Color.FromArgb(243, 77, 0)

    ''' <summary>
    ''' Blue3 draws the column frame and date background, Blue4 the title text and Blue5 the grid.
    ''' </summary>
    Private Shared ColorBlue1 As Color = Color.FromArgb(242, 248, 253)
    Private Shared ColorBlue2 As Color = Color.FromArgb(231, 243, 255)
    Private Shared ColorBlue3 As Color = Color.FromArgb(55, 188, 254)
    Private Shared ColorBlue4 As Color = Color.FromArgb(0, 125, 190)
    Private Shared ColorBlue5 As Color = Color.FromArgb(204, 236, 255)

    Private Shared White As Color = Color.FromArgb(255, 255, 255)
    ''' <summary>
    ''' A near-white background that sets the selected column apart from the white of the others.
    ''' </summary>
    Private Shared White2 As Color = Color.FromArgb(245, 245, 245)

    Public Shared Function BrushCalendarColumnTitleBackground() As Brush
        Return New SolidBrush(Color.FromArgb(182, 231, 255))
    End Function

    Public Shared Function BrushCalendarGridColor() As Brush
        Return New System.Drawing.SolidBrush(ColorBlue5)
    End Function

    Public Shared Function BrushCalendarBackGroundView() As Brush
        Dim myBrush As Brush


        Return myBrush
    End Function

    Public Shared Function BrushCalendarBackground() As Brush
        Return New System.Drawing.SolidBrush(White)
    End Function

    Public Shared Function BrushCalendarColumnBackground() As Brush
        Return New System.Drawing.SolidBrush(White)
    End Function

    Public Shared Function BrushCalendarColumnBackgroundSelected() As Brush
        Return New System.Drawing.SolidBrush(White2)
    End Function

    Public Shared Function BrushCalendarColumnFrameSelected() As Brush
        Return New System.Drawing.SolidBrush(ColorOrangeLight)
    End Function

    ''' <summary>
    ''' Created once, when the class is first used, and shared by every caller, so callers must not
    ''' dispose it.
    ''' </summary>
    Public Shared PenCalendarColumnFrameSelected As New Pen(ColorOrangeLight)

    Public Shared Function PenCalendarColumnFrame() As System.Drawing.Pen
        Dim myPen As New Pen(ColorBlue3)
        Return myPen
    End Function

    Public Shared Function BrushCalendarColumnDateBackground() As Brush
        Return New System.Drawing.SolidBrush(ColorBlue3)
    End Function

    Public Shared Function BrushCalendarColumnDateBackgroundSelected() As Brush
        Return New System.Drawing.SolidBrush(ColorOrangeLight)
    End Function

    Public Shared Function BrushCalendarColumnDateFont() As Brush
        Return New SolidBrush(Color.FromArgb(255, 255, 255))
    End Function

    Public Shared Function BrushCalendarColumnTitleFontSelected() As Brush
        Return New SolidBrush(White)
    End Function

    Public Shared Function BrushCalendarColumnTitleFont() As Brush
        Return New SolidBrush(ColorBlue4)
    End Function

    Public Shared Function PenCalendarColumnTitleFont() As Brush
        Return New SolidBrush(Color.FromArgb(255, 255, 255))
    End Function

End Class
