''' -----------------------------------------------------------------------------
''' <summary>
''' The note to the user shown in the teeth
''' </summary>
''' -----------------------------------------------------------------------------
Public Class FormYellowNote
  Inherits Controls.FormSuper


#Region " Private Events.... "

  Private Sub FormYellowNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Klargør for indskrivning.
    TextYellowNote.Focus()
  End Sub

  ''' <summary>
  ''' Shows the note for editing
  ''' </summary>
  ''' <returns></returns>
  Public Function ShowNote() As DialogResult

    Return Me.ShowDialog()

  End Function


  ''' <summary>
  ''' Gets the note from the teeth
  ''' </summary>
  ''' <returns></returns>
  Public Function GetNote() As String

    Return TextYellowNote.Text

  End Function

  Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
    ' The designer gives this button DialogResult OK, which ShowNote returns.
    Me.Close()
  End Sub

  Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
    Me.Close()
  End Sub

#End Region
  ''' <summary>
  ''' Class constructor
  ''' </summary>
  Public Sub New()
    MyBase.New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.Text = Statics.LORVAFENResourcePool.GetString("WTL_APP_NAME") & Statics.LORVAFENResourcePool.GetString("WTL_INTERNAL_NOTES")
  End Sub
  ''' <summary>
  ''' Creates a new YellowNote window with the given text
  ''' </summary>
  ''' <param name="NoteText">The note text</param>
  Public Sub New(ByVal NoteText As String)
    MyBase.New
    InitializeComponent()
    Me.Text = "Gul seddel"
    ' Collapse CRLF to LF first so the next step does not turn an existing CRLF into CR CR LF; for
    ' example "a\r\nb\nc" becomes "a\r\nb\r\nc". A null note is left as is.
    If NoteText IsNot Nothing Then
      'Clear all lingering \r characters
      NoteText = NoteText.Replace(vbCrLf, vbLf)
      'Replace singular \n with \r\n to be backwards compatible with older data
      NoteText = NoteText.Replace(vbLf, vbCrLf)
    End If
    TextYellowNote.Text = NoteText
    ' This is the same count as TextChanged uses, and 255 must match the MaxLength set in the
    ' designer. A 10-character note shows "245/255".
    LabelRemainingChars.Text = (255 - TextYellowNote.Text.Length).ToString & "/255"
  End Sub
  ''' <summary>
  ''' Update the remaining chars to be entered in the note
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  Private Sub TextYellowNote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYellowNote.TextChanged
    ' Each line break counts as two characters toward the limit.
    LabelRemainingChars.Text = (255 - TextYellowNote.Text.Length).ToString & "/255"
  End Sub
End Class
