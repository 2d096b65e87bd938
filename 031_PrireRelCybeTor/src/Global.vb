' Defines the LORVAFEN colours. From those colours it builds the solid brushes, the frame pen and
' two 8-point Verdana fonts (regular and bold) that drawing code uses.
Imports System.Drawing.Text

''' <summary>
''' Drawing resources shared by the whole process for the LORVAFEN look. Nothing in this file disposes
''' them.
''' </summary>
Module [Global]
    Public LORVAFENBckMouseOverColor As Color = Color.White
    Public LORVAFENBckColor As Color = Color.FromArgb(231, 243, 255)
    Public LORVAFENFrameColor As Color = Color.FromArgb(55, 188, 254)
    Public LORVAFENFontColor As Color = Color.FromArgb(85, 85, 85)
    Public LORVAFENDisabledFontColor As Color = Color.FromArgb(195, 195, 195)
    Public LORVAFENFontMouseOverColor As Color = Color.FromArgb(243, 77, 0)

    ''' <summary>
    ''' The brushes and the pen copy their colours when the module's fields are initialized. Fields
    ''' initialize in textual order, so the colours must stay declared above them. Assigning a new
    ''' value to a colour field later does not change an existing brush or pen.
    ''' </summary>
    Public backgroundBrush As Brush = New SolidBrush(LORVAFENBckColor)
    Public backgroundMouseOverBrush As Brush = New SolidBrush(LORVAFENBckMouseOverColor)
    Public MOFontBrush As Brush = New SolidBrush(LORVAFENFontMouseOverColor)
    Public FontBrush As Brush = New SolidBrush(LORVAFENFontColor)
    Public DisabledFontBrush As Brush = New SolidBrush(LORVAFENDisabledFontColor)
    Public framePen As New Pen(LORVAFENFrameColor)

    Public LORVAFENFont As Font = New Font("Verdana", 8, FontStyle.Regular)
    Public TMTMOFont As Font = New Font("Verdana", 8, FontStyle.Bold)

End Module
