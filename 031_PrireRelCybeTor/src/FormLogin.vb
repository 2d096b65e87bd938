' Shows a login dialog that signs the user in with a login ID and password or, when configuration
' disallows password login, through an identity server. In the identity-server path, the access
' token is written into TextBoxToken, and that box's TextChanged handler then performs the token
' login. Each successful path stores a new User in the framework statics, may make the current
' user the current decider, sets DialogResult to OK and closes the form. Closing without an
' authenticated user is cancelled unless the message handler confirms quitting. Constructors
' prefill the fields, and the Shown handler clicks the login button once when auto-login is set.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Configuration
Imports System.Security.Principal
Imports log4net
Imports System.Reflection
Imports System.Xml
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Controls
Imports PrireRel.Identity
Imports PrireRel.Configuration

Public Class FormLogin

    ''' <summary>
    ''' Cleared in FormLogin_Shown before the click, so an auto-login attempt happens only once per
    ''' form.
    ''' </summary>
    Private autoLogin As Boolean = False
    Private autoLoginUsername As String = ""
    Private autoLoginPassword As String = ""
    ''' <summary>
    ''' Set on Load from configuration and used only for control visibility and initial focus;
    ''' btnLogin_Click reads the configuration again instead of this field.
    ''' </summary>
    Private passwordLoginAllowed As Boolean = True

    ' set up application logging
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub formLogin_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setting minimum and maximum to the current size stops the user from resizing the dialog.
        Me.MinimumSize = New Size(Me.Size.Width, Me.Size.Height)
        Me.MaximumSize = New Size(Me.Size.Width, Me.Size.Height)

        passwordLoginAllowed = PrireRel.Configuration.Statics.RenmenoCareApiConfig.AllowPasswordLogin

        TextLogin.Visible = passwordLoginAllowed
        TextPwd.Visible = passwordLoginAllowed
        LablePwd.Visible = passwordLoginAllowed
        LabelLogin.Visible = passwordLoginAllowed

        ' The form is shown before Focus is called because Focus only takes effect on a control
        ' that is visible.
        Me.Show()

        If passwordLoginAllowed Then
            TextPwd.Focus()
        Else
            ButtonLogin.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The "//" XPath prefix matches the first element with this name anywhere in the document, so
    ''' the element's nesting does not matter; the function returns Nothing when no such element
    ''' exists.
    ''' </summary>
    Private Shared Function GetXmlElementValue(ByVal Doc As XmlDocument, ByVal elementName As String) As String
        Dim node As XmlNode = Doc.SelectSingleNode("//" & elementName)
        If Not node Is Nothing Then
            Return node.InnerText
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Collects the text of "role" children of every "roles" element, skipping other child names
    ''' and empty text; for example,
    ''' &lt;roles&gt;&lt;role&gt;a&lt;/role&gt;&lt;x&gt;b&lt;/x&gt;&lt;role/&gt;&lt;/roles&gt;
    ''' yields a list holding only "a".
    ''' </summary>
    Private Shared Function CopyXmlRoles(ByVal XmlDoc As XmlDocument) As ArrayList
        Dim machinelist As New ArrayList()
        Dim items As XmlNodeList = XmlDoc.GetElementsByTagName("roles")
        Dim i As Integer, s As String
        Dim role As XmlNode
        For i = 0 To items.Count - 1
            s = ""
            For Each role In items.Item(i).ChildNodes
                ' Resetting per child keeps the previous role's text from being added again when a
                ' child is not named "role".
                s = "" 'ikke p-tu, dev-tu osv.
                If role.Name = "role" Then s = role.InnerText
                If s <> "" Then machinelist.Add(s)
            Next role
        Next i
        Return machinelist
    End Function

    Private Sub btnLogin_Click(ByVal sender As Object, e As EventArgs) Handles ButtonLogin.Click
        Dim ok As Boolean = True

        ' With password login off, the button runs the identity-server flow, so auto-login clicks
        ' and the Enter key take that path as well.
        If Not PrireRel.Configuration.Statics.RenmenoCareApiConfig.AllowPasswordLogin Then
            Button2_Click(sender, e)
            Exit Sub
        End If

        ' Both fields are checked before stopping, so both error icons can appear at once; an
        ' empty message clears an earlier error.
        If TextLogin.Text.Trim().Equals("") Then
            ErrorProvider.SetError(TextLogin, Statics.LORVAFENResourcePool.GetString("MSG_MISSING_LOGINID_FIELD"))
            ok = False
        Else
            ErrorProvider.SetError(TextLogin, "")
        End If
        If TextPwd.Text.Trim().Equals("") Then
            'set the error icon around the center of the textbox
            ErrorProvider.SetIconPadding(TextPwd, 2)
            ErrorProvider.SetError(TextPwd, Statics.LORVAFENResourcePool.GetString("MSG_MISSING_PASSWORD_FIELD"))
            ok = False
        Else
            ErrorProvider.SetError(TextPwd, "")
        End If

        If ok Then
            LORVAFENFormSplash.SetStatusProgress(10, Statics.LORVAFENResourcePool.GetString("STS_LOGIN_START"))
            Try
                ' A new User is stored before Login runs, so a failed login leaves an
                ' unauthenticated user in the statics, and FormLogin_Closing then blocks closing.
                PrireRel.Framework.Statics.TMCUser = New PrireRel.Framework.User()
                PrireRel.Framework.Statics.TMCUser.Login(TextLogin.Text, TextPwd.Text)

            Catch execption As Exception ' BadLoginException
                LORVAFENMessageHandler.ShowMessage(Statics.LORVAFENResourcePool.GetString("ERR_BAD_LOGIN"), Statics.LORVAFENResourcePool.GetString("WTL_ERR_LOGIN"), MessageBoxIcon.Exclamation)
                ' Selecting the text lets the user retype over it after the error message.
                TextLogin.SelectAll()
                TextPwd.SelectAll()
                Exit Sub
            End Try
            LORVAFENFormSplash.SetStatusProgress(20, Statics.LORVAFENResourcePool.GetString("STS_LOGIN_OK"))

            ' The current user becomes the decider when the checkbox is ticked, when no decider
            ' exists, or when the decider's UserId is -1.
            If CheckBoxSetUserAsApprover.Checked OrElse (PrireRel.Framework.Statics.CurrentDecider Is Nothing) OrElse PrireRel.Framework.Statics.CurrentDecider.UserId = -1 Then
                PrireRel.Framework.Statics.CurrentDecider = PrireRel.Framework.Statics.CurrentUser
            End If

            ' Close raises FormLogin_Closing, and because the user is now authenticated, the close
            ' goes through.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles KeyDown only on the password box; pressing Enter there runs the login with Nothing
    ''' for both arguments.
    ''' </summary>
    Private Sub txtLogin_KeyDown(ByVal sender As Object, e As KeyEventArgs) Handles TextPwd.KeyDown
        If (Not Form.ActiveForm Is Nothing) Then
            If Form.ActiveForm.Focus() = Form.ActiveForm.Focus() Then
                If e.KeyCode.ToString() = "Enter" Then
                    btnLogin_Click(Nothing, Nothing)
                End If
            End If
        End If
    End Sub

    Private Sub FormLogin_Closing(ByVal sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' If no authenticated user exists and the user does not confirm quitting, the dialog stays
        ' open.
        If Not PrireRel.Framework.Statics.TMCUser.Authenticated AndAlso Not LORVAFENMessageHandler.ShouldQuitApp() Then
            log.Debug("User cancelled application quit. Login prompt remains open.")
            e.Cancel = True
        End If
    End Sub


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


        If (PrireRel.Framework.Statics.TMCApprover.UserId.Equals("")) Then
            ' With an empty approver id, the checkbox is forced on and locked, so a successful
            ' login always makes the current user the decider.
            CheckBoxSetUserAsApprover.Checked = True
            CheckBoxSetUserAsApprover.Enabled = False
        Else
            CheckBoxSetUserAsApprover.Enabled = True
        End If

        ' The login field is prefilled only when IsRunning is true; otherwise the constructor
        ' leaves the fields untouched.
        If (IsRunning) Then
            TextLogin.Text = GetWindowsUserName()
            ' In client mode the login ID can't be edited, so only the Windows account name can be
            ' used.
            TextLogin.ReadOnly = GetClientMode()
            Return
        End If
    End Sub

    Public Sub New(ByVal autoLogin As Boolean, ByVal autoLoginUsername As String, ByVal autoLoginPassword As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.autoLogin = autoLogin
        Me.autoLoginUsername = autoLoginUsername
        Me.autoLoginPassword = autoLoginPassword

        If (PrireRel.Framework.Statics.TMCApprover.UserId.Equals("")) Then
            CheckBoxSetUserAsApprover.Checked = True
            CheckBoxSetUserAsApprover.Enabled = False
        Else
            CheckBoxSetUserAsApprover.Enabled = True
        End If

        If (IsRunning) Then
            If autoLogin Then
                ' Auto-login fills both fields, and FormLogin_Shown then clicks the login button.
                TextLogin.Text = Me.autoLoginUsername
                TextPwd.Text = Me.autoLoginPassword
            Else
                TextLogin.Text = GetWindowsUserName()
            End If
            TextLogin.ReadOnly = GetClientMode()
            Return
        End If
    End Sub

    Private Function GetWindowsUserName() As String
        ' Strips a domain prefix: "DOMAIN\alice" gives "alice"; a name with no backslash, or one
        ' at position 0, is returned unchanged.
        Dim backslashPos As Integer = WindowsIdentity.GetCurrent().Name.LastIndexOf("\")
        If backslashPos > 0 Then
            Return WindowsIdentity.GetCurrent().Name.Substring(backslashPos + 1)
        Else
            Return WindowsIdentity.GetCurrent().Name
        End If
    End Function

    ''' <summary>
    ''' Reads the "sl" app setting as a Boolean; a missing key or a value that can't convert raises
    ''' InvalidOperationException, which is treated as False.
    ''' </summary>
    Private Function GetClientMode() As Boolean
        Dim val = New System.Configuration.AppSettingsReader
        Try
            If Not val.GetValue("sl", GetType(Boolean)) Then Return False
        Catch ex As InvalidOperationException
            Return False
        End Try
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As Object, e As EventArgs) Handles Button1.Click
        ' The settings dialog is modal and is disposed once it closes.
        Dim settingsForm = New FormSettings()
        settingsForm.ShowDialog()
        settingsForm.Dispose()
    End Sub

    Private Sub TextLogin_Enter(ByVal sender As Object, e As EventArgs) Handles TextLogin.Enter
        TextLogin.SelectAll()
    End Sub

    Private Sub TextPwd_Enter(ByVal sender As Object, e As EventArgs) Handles TextPwd.Enter
        TextPwd.SelectAll()
    End Sub

    Private Sub FormLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If autoLogin Then
            ' The flag is cleared before the click so that the auto-login click cannot trigger
            ' itself a second time.
            autoLogin = False
            ButtonLogin.PerformClick()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBoxToken.TextChanged
        ' The login uses loginAuthData, not the box's text; the text only serves as the trigger
        ' set by Button2_Click.
        If Not String.IsNullOrEmpty(TextBoxToken.Text) Then
            LORVAFENFormSplash.SetStatusProgress(10, Statics.LORVAFENResourcePool.GetString("STS_LOGIN_START"))
            Try
                PrireRel.Framework.Statics.TMCUser = New PrireRel.Framework.User()
                PrireRel.Framework.Statics.TMCUser.LoginWithToken(loginAuthData)

            Catch execption As Exception ' BadLoginException
                LORVAFENMessageHandler.ShowMessage(Statics.LORVAFENResourcePool.GetString("ERR_BAD_LOGIN"), Statics.LORVAFENResourcePool.GetString("WTL_ERR_LOGIN"), MessageBoxIcon.Exclamation)
                TextLogin.SelectAll()
                TextPwd.SelectAll()
                Exit Sub
            End Try
            LORVAFENFormSplash.SetStatusProgress(20, Statics.LORVAFENResourcePool.GetString("STS_LOGIN_OK"))

            If CheckBoxSetUserAsApprover.Checked OrElse (PrireRel.Framework.Statics.CurrentDecider Is Nothing) OrElse PrireRel.Framework.Statics.CurrentDecider.UserId = -1 Then
                PrireRel.Framework.Statics.CurrentDecider = PrireRel.Framework.Statics.CurrentUser
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Written by Button2_Click before it sets TextBoxToken, and read by the TextChanged handler
    ''' that this assignment triggers.
    ''' </summary>
    Dim loginAuthData As AuthData
    ''' <summary>
    ''' Async Sub: after the Await, execution resumes on the UI thread, so setting TextBoxToken
    ''' there is allowed.
    ''' </summary>
    Private Async Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not PrireRel.Configuration.Statics.RenmenoCareApiConfig.AllowPasswordLogin Then

            Dim client = New IdentityClient(PrireRel.Configuration.Statics.RenmenoCareApiConfig.IdentityServerUrl, "WinClient", "String", "openid RenmenoCareApi")
            Try
                loginAuthData = Await client.LoginAsync()
            Catch ex As Exception
                log.Error("Identity server login failed.", ex)
                LORVAFENMessageHandler.ShowMessage(Statics.LORVAFENResourcePool.GetString("ERR_BAD_LOGIN"), Statics.LORVAFENResourcePool.GetString("WTL_ERR_LOGIN"), MessageBoxIcon.Exclamation)
                Exit Sub
            End Try

            ' When loginAuthData is Nothing, the text ends up empty and the IsNullOrEmpty check
            ' skips the token login; a token equal to the current text raises no TextChanged.
            TextBoxToken.Text = loginAuthData?.AccessToken
        End If


    End Sub
End Class
