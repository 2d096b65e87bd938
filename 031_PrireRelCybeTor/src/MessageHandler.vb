' Shows the application's localized confirmation and error dialogs, with each title built from the
' configured form text followed by a resource string. The Yes/No prompts return True only for Yes,
' while the save prompts return the raw DialogResult as an Integer so callers can tell Cancel
' apart. ShowMessageAndError fills an error form with the message, the exception text and a system
' icon, logs the error, and then shows the form. The logger is the only shared state.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Reflection

Imports log4net

Public Class MessageHandler
    Implements IDisposable
    Implements PrireRel.CybeTor.Framework.IMessageHandler


    ''' <summary>
    ''' The logger is named after the declaring type, so entries are tagged with this class.
    ''' </summary>
    Public ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' ClassName returns this value, and nothing in the class changes it.
    ''' </summary>
    Private _Name As String = "TMTUIMessageHandler"

    Public ReadOnly Property ClassName As String
        Get
            Return _Name
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose releases nothing; it only suppresses finalization.
        GC.SuppressFinalize(Me)
    End Sub

    Private Const IDI_APPLICATION As Integer = 32512
    Private Const IDI_HAND As Integer = 32513
    Private Const IDI_QUESTION As Integer = 32514
    Private Const IDI_EXCLAMATION As Integer = 32515
    Private Const IDI_ASTERISK As Integer = 32516
    Private Const IDI_WINLOGO As Integer = 32517

    ''' <summary>
    ''' Binds to the ANSI LoadIconA. Passing hInstance 0 with an integer ID loads one of the
    ''' predefined system icons named by the IDI constants above.
    ''' </summary>
    <DllImport("user32", EntryPoint:="LoadIconA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function TweakedLoadIcon(ByVal hInstance As Integer, ByVal lpIconName As Integer) As IntPtr
    End Function

    Public Function LoadClinicEvents(ClinicId As String, ClinicName As String) As Boolean
        ' LoadClinicEvents
        Dim Title As String = Statics.LORVAFENConfiguration.FormText & Statics.LORVAFENResourcePool.GetString("WTL_LOAD_CLINIC_EVENTS")
        ' The single placeholder receives two blank lines and then the name and ID, for example
        ' "Main (12)".
        Return MessageBox.Show(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_LOAD_CLINIC_EVENTS"), vbCrLf & vbCrLf & ClinicName & " (" & ClinicId & ")"),
                               Title,
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Information).Equals(DialogResult.Yes)
    End Function

    Public Function SearchWithoutCriteria() As Boolean
        Dim Title As String = Statics.LORVAFENConfiguration.FormText & Statics.LORVAFENResourcePool.GetString("WTL_NO_PATIENT_SEARCH_CRITERIA")
        ' The same two-blank-line break is passed twice, so the resource text can use both {0} and
        ' {1}.
        Return MessageBox.Show(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_NO_PATIENT_SEARCH_CRITERIA"), vbCrLf & vbCrLf, vbCrLf & vbCrLf),
                               Title,
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Warning).Equals(DialogResult.Yes)
    End Function

    Public Function ShouldSaveChanges() As Integer
        Dim Title As String = Statics.LORVAFENConfiguration.FormText & Statics.LORVAFENResourcePool.GetString("WTL_SAVE_CHANGES")
        ' The DialogResult is converted to its enum value (Yes=6, No=7, Cancel=2), and callers
        ' must compare against those values.
        Return CInt(MessageBox.Show(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_SAVE_CHANGES"), vbCrLf & vbCrLf),
                                      Title,
                                      MessageBoxButtons.YesNoCancel,
                                      MessageBoxIcon.Warning))
    End Function

    Public Function ShouldSaveEventChanges() As Integer
        Dim Title As String = Statics.LORVAFENConfiguration.FormText & Statics.LORVAFENResourcePool.GetString("WTL_PATIENTEVENTS_NOT_SAVED")
        ' Works like ShouldSaveChanges, but uses the resource pair for unsaved patient events.
        Return CInt(MessageBox.Show(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_PATIENTEVENTS_NOT_SAVED"), vbCrLf & vbCrLf),
                                      Title,
                                      MessageBoxButtons.YesNoCancel,
                                      MessageBoxIcon.Warning))
    End Function

    Public Function ShouldQuitApp() As Boolean
        ' Stop the app or not ?
        Dim Title As String = Statics.LORVAFENConfiguration.FormText & Statics.LORVAFENResourcePool.GetString("WTL_QUIT_APP")
        Dim Result As DialogResult = MessageBox.Show(String.Format(Statics.LORVAFENResourcePool.GetString("MSG_QUIT_APP"), vbCrLf & vbCrLf),
                                                     Title,
                                                     MessageBoxButtons.YesNo,
                                                     MessageBoxIcon.Question)
        ' Any result other than Yes, including a closed dialog, is treated as "do not quit".
        If Result = DialogResult.Yes Then
            ShouldQuitApp = True
        Else
            ShouldQuitApp = False
        End If
    End Function

    Public Sub ShowMessage(ByVal sErr As String, ByVal sHeader As String, ByVal ErrorType As System.Windows.Forms.MessageBoxIcon) Implements Framework.IMessageHandler.ShowMessage
        ' sHeader is passed ByVal, so adding the prefix does not change the caller's string.
        sHeader = Statics.LORVAFENConfiguration.FormText & sHeader
        MessageBox.Show(sErr, sHeader, MessageBoxButtons.OK, ErrorType)
    End Sub

    Public Sub ShowMessageAndError(sMsg As String, Ex As Exception, Icon As Integer)

        ' Create a new instance
        Dim Err As New FormError

        Dim hIcon As IntPtr
        ' Icon is compared against MsgBoxStyle values, so Critical (16) and Information (64) get
        ' their own icons and any other value, including Question or zero, falls back to the
        ' exclamation icon. Where user32 lacks LoadIcon (Mono) the form keeps its own picture.
        Try
            If Icon = MsgBoxStyle.Critical Then
                hIcon = TweakedLoadIcon(0, IDI_HAND)
            ElseIf Icon = MsgBoxStyle.Information Then
                hIcon = TweakedLoadIcon(0, IDI_ASTERISK)
            Else
                hIcon = TweakedLoadIcon(0, IDI_EXCLAMATION)
            End If

            ' FromHandle does not take ownership of the handle, and the shared system icon is only
            ' copied into a bitmap.
            Dim sysicon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(hIcon)

            Err.PictureBox1.Image = sysicon.ToBitmap
        Catch iconMissing As EntryPointNotFoundException
        End Try

        Err.TextMessage.Text = sMsg
        ' Ex must not be Nothing. A StackTrace that is Nothing joins as empty text.
        Err.TextSystemError.Text = Ex.Message & vbCrLf & Ex.StackTrace
        ' The error is logged before the form is shown, so the entry exists even while the dialog
        ' stays open.
        log.Error("Error reported to user : " + sMsg, Ex)

        Err.ShowErr()
    End Sub

End Class
