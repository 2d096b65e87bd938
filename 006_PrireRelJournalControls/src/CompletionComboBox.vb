Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing
Imports PrireRel.Journal.Parser

Public Class CompletionComboBox
    Inherits PrireRel.Controls.ComboBox
    Private Const WM_KEYDOWN As Integer = &H100
    ' Windows message for KEYDOWN
    Public Sub New()
        MyBase.New()
        ' Make this a 'owner-drawn' control so color and font can be set
        ' for individual lines of text independently.
        Me.DrawMode = DrawMode.OwnerDrawFixed
    End Sub
    Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean
        Dim retval As Boolean
        ' The low 16 bits of WParam hold the virtual-key code.
        Dim key As Keys = CType(msg.WParam.ToInt32() And &HFFFF, Keys)
        ' Returning False without calling the base lets a Tab keydown reach the form's normal
        ' handling, so focus moves on instead of the combo box consuming the key.
        If msg.Msg = WM_KEYDOWN And key = Keys.Tab Then
            retval = False
        Else
            retval = MyBase.PreProcessMessage(msg)
        End If
        Return retval
    End Function

    Public Overrides Property SelectedIndex() As Integer
        Get
            Return MyBase.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            Dim old As Integer = MyBase.SelectedIndex
            MyBase.SelectedIndex = value
            Dim newval As Integer = MyBase.SelectedIndex
            ' the following added to fix a bug in the base control's setter.
            If old <> 0 AndAlso value = -1 AndAlso newval = 0 Then
                ' Clearing the selection can leave index 0 selected; setting -1 again keeps it
                ' cleared. A previous index of 0 is left as it is.
                MyBase.SelectedIndex = -1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Draw a line item.
    ''' </summary>
    ''' <param name="e">A System.Windows.Forms.DrawItemEventArgs providing
    ''' draw information for the item.</param>
    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        Dim x As Integer = e.Bounds.Left
        Dim y As Integer = e.Bounds.Top
        Try
            ' Index -1 means there is no item to draw. Returning here also skips the base call
            ' at the end.
            If e.Index = -1 Then
                Return
            End If
            Dim data As Object = Me.Items(e.Index)
            If TypeOf data Is System.Data.DataRowView Then
                Dim style As Integer = 1
                Dim row As DataRowView = CType(Me.Items(e.Index), DataRowView)
                Dim text As String = row.Item("Text").ToString()
                Dim type1 As String = row.Item("Type").ToString()
                Dim itemColor As Color = CType(KeywordManager.itemColorMap(type1), Color)
                Dim itemFont As Font = CType(KeywordManager.itemFontMap(type1), Font)
                Dim textColor As Color
                If (style <> 0) Then
                    ' The ItemHeight property must be greater than the height
                    ' of the font used to draw the item to accomodate the focus
                    ' rectangle. (The font height plus 2 is a good rule of thumb.)
                    e.DrawBackground()
                    e.DrawFocusRectangle()
                    textColor = itemColor
                Else
                    textColor = SystemColors.GrayText
                End If
                Using textBrush As New SolidBrush(textColor)
                    e.Graphics.DrawString(text, itemFont, textBrush, x, y)
                End Using
            Else
                ' Let the base control draw if it is not a DataRowView
                MyBase.OnDrawItem(e)
                Return
            End If
        Catch
            ' A missing "Text" or "Type" column or any drawing error shows "?" at the item's
            ' corner rather than failing the paint.
            Using fallbackFont As New Font("Verdana", 8, FontStyle.Regular), fallbackBrush As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString("?", fallbackFont, fallbackBrush, x, y)
            End Using
        End Try
        ' The base handler runs after the custom drawing. The earlier Return keeps it from
        ' running twice for other items.
        MyBase.OnDrawItem(e)
    End Sub
End Class
