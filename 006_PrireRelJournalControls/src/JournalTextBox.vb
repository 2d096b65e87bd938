' Adds underline style and color for the current selection to the rich text box, read and written
' by sending character-format messages to the native control. Style sits in the low four bits and
' color in the high four bits of one underline byte. Each property's setter therefore reads the
' other property first and writes both values together. ErrorMode uses this to mark a selection
' with a thick red underline or to clear it.
Imports System.Runtime.InteropServices

Public Class JournalTextBox
	Inherits RichTextBox

#Region "API Declarations"

	' Underline type mask
	Private CFM_UNDERLINETYPE As Integer = &H800000

	' SET Character formatting message
	Private EM_SETCHARFORMAT As Integer = &H444

	' GET Character formatting message
	Private EM_GETCHARFORMAT As Integer = &H43A

	' SET Mask to indicate allowable message responses
	Private EM_SETEVENTMASK As Integer = &H431

	Private EM_GETPARAFORMAT As Integer = &H43D

	' SET paragraph formatting message
	Private EM_SETPARAFORMAT As Integer = 1095

	Private EM_SETTYPOGRAPHYOPTIONS As Integer = &H4CA

	Private WM_SETREDRAW As Integer = &HB
	Private TO_ADVANCEDTYPOGRAPHY As Integer = 1
	Private PFM_ALIGNMENT As Integer = 8
	Private SCF_SELECTION As Integer = 1

#End Region

	Public Enum UnderlineStyle
		None = 0
		[Normal] = 1
		Word = 2
		DoubleD = 3
		Dotted = 4
		Dash = 5
		DashDot = 6
		DashDotDot = 7
		Wave = 8
		Thick = 9
		HairLine = 10
		DoubleWave = 11
		HeavyWave = 12
		LongDash = 13
	End Enum

	Public Enum UnderlineColor
		Black = &H0
		Blue = &H10
		Cyan = &H20
		LimeGreen = &H30
		Magenta = &H40
		Red = &H50
		Yellow = &H60
		White = &H70
		DarkBlue = &H80
		DarkCyan = &H90
		Green = &HA0
		DarkMagenta = &HB0
		Brown = &HC0
		OliveGreen = &HD0
		DarkGray = &HE0
		Gray = &HF0
	End Enum

	''' <summary>
	''' Style is set before color because the color setter forces Black while the style is None.
	''' </summary>
	Public Sub ErrorMode(setting As Boolean)

		If setting Then
			SelectionUnderlineStyle = UnderlineStyle.Thick
			SelectionUnderlineColor = UnderlineColor.Red
		Else
			SelectionUnderlineStyle = UnderlineStyle.None
		End If
	End Sub

	Public Property SelectionUnderlineStyle As UnderlineStyle
		Get
			Dim strcfm As New WinAPI.RichEditControl.CharFormat2()
			strcfm.cbSize = Marshal.SizeOf(strcfm)
			WinAPI.RichEditControl.SendMessageA(Handle.ToInt32(), EM_GETCHARFORMAT, SCF_SELECTION, strcfm)
			' When the returned mask lacks the underline-type bit, the selection reports no
			' underline.
			If (strcfm.dwMask And CFM_UNDERLINETYPE) = 0 Then Return UnderlineStyle.None
			Return CType(CByte(strcfm.bUnderlineType And &HF), UnderlineStyle)
		End Get
		Set(value As UnderlineStyle)
			Dim cText As UnderlineColor = SelectionUnderlineColor
			' Clearing the style also resets the color, so None writes a zero byte.
			If value = UnderlineStyle.None Then cText = UnderlineColor.Black

			Dim strcfm As New WinAPI.RichEditControl.CharFormat2()
			strcfm.cbSize = Marshal.SizeOf(strcfm)
			strcfm.dwMask = CFM_UNDERLINETYPE
			' For example, Thick (9) Or Red (&H50) writes &H59.
			strcfm.bUnderlineType = CByte(value) Or CByte(cText)
			WinAPI.RichEditControl.SendMessageA(Handle.ToInt32(), EM_SETCHARFORMAT, SCF_SELECTION, strcfm)
		End Set
	End Property

	Public Property SelectionUnderlineColor As UnderlineColor
		Get
			Dim strcfm As New WinAPI.RichEditControl.CharFormat2()
			strcfm.cbSize = Marshal.SizeOf(strcfm)
			WinAPI.RichEditControl.SendMessageA(Handle.ToInt32(), EM_GETCHARFORMAT, SCF_SELECTION, strcfm)
			If (strcfm.dwMask And CFM_UNDERLINETYPE) = 0 Then Return UnderlineColor.Black
			' Keeps only the high nibble, so &H59 reads back as Red.
			Return CType(CByte(strcfm.bUnderlineType And &HF0), UnderlineColor)
		End Get
		Set(value As UnderlineColor)
			Dim underStyle As UnderlineStyle = SelectionUnderlineStyle
			' A color is not kept without an underline, so while the style is None the color is
			' stored as Black.
			If underStyle = UnderlineStyle.None Then value = UnderlineColor.Black

			Dim strcfm As New WinAPI.RichEditControl.CharFormat2()
			strcfm.cbSize = Marshal.SizeOf(strcfm)
			strcfm.dwMask = CFM_UNDERLINETYPE
			strcfm.bUnderlineType = CByte(underStyle) Or CByte(value)
			WinAPI.RichEditControl.SendMessageA(Handle.ToInt32(), EM_SETCHARFORMAT, SCF_SELECTION, strcfm)
		End Set
	End Property
End Class
