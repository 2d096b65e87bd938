' Application message filter that turns function keys into session actions: F12 switches user, F11
' picks a deciding dentist, F3 shows a patient search window, and F9 launches function "M4500".
' Checks run in a fixed order: economy flag, SimpleClient, tracking of Shift and Ctrl, IsRunning,
' presence of a user, authentication, then the keys. While the user is not authenticated,
' key-downs aimed at any window outside the login form are swallowed. Modifier state and a single
' FormFindPatients instance live in fields and last as long as the filter.
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Framework

Public Class MessageFilterLogout
    Implements IMessageFilter
    Dim shiftdown As Boolean = False
    Dim ctrldown As Boolean = False
    Dim findPatientsForm As FormFindPatients

    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        ' Exit Function returns False, so while LORVAFENEconomy is True every message passes through.
        If LORVAFENEconomy = True Then Exit Function

        'Deactivating shortcuts in SimpleClient mode
        If LORVAFENConfiguration.SimpleClient Then
            Return False
        End If

        Dim WM_KEYDOWN = &H100
        Dim WM_KEYUP = &H101

        ' The low 16 bits of WParam hold the virtual key code.
        Dim key As System.Windows.Forms.Keys = CType(CInt(m.WParam.ToInt64() And &HFFFFL), System.Windows.Forms.Keys)
        ' Modifiers are tracked before the IsRunning check, so their state is current by the time
        ' the login has been shown.
        If (m.Msg = WM_KEYDOWN) And (key = Keys.ShiftKey) Then
            shiftdown = True
        End If

        If (m.Msg = WM_KEYUP) And (key = Keys.ShiftKey) Then
            shiftdown = False
        End If

        If (m.Msg = WM_KEYDOWN) And (key = Keys.ControlKey) Then
            ctrldown = True
        End If
        If (m.Msg = WM_KEYUP) And (key = Keys.ControlKey) Then
            ctrldown = False
        End If

        If IsRunning = False Then
            ' this should not be active when the login has not been shown
            Return False
        End If


        ' With no user object yet, every message passes through.
        If PrireRel.Framework.Statics.TMCUser Is Nothing Then
            Return False
        End If
        If m.Msg = WM_KEYDOWN Then
            If Not PrireRel.Framework.Statics.TMCUser.Authenticated Then
                Dim LoginFormInstance = GetLoginForm()
                If LoginFormInstance IsNot Nothing Then
                    ' A message whose handle belongs to no Control passes through.
                    Dim ctrl As Control = Control.FromHandle(m.HWnd)
                    If ctrl Is Nothing Then Return False
                    ' Walks up the parent chain until it reaches the login form, a control with no
                    ' parent, or a control that is its own parent.
                    While Not ctrl.Equals(LoginFormInstance) AndAlso ctrl.Parent IsNot Nothing AndAlso Not ctrl.Equals(ctrl.Parent)
                        ctrl = ctrl.Parent
                    End While

                    ' When the chain never reaches the login form, the key-down is consumed, so
                    ' while unauthenticated keys reach only the login form.
                    If Not ctrl.Equals(LoginFormInstance) Then
                        Return True
                    End If
                End If
            End If
        End If

        ' From here on, only an authenticated user's keys are acted on.
        If Not PrireRel.Framework.Statics.TMCUser.Authenticated Then
            Return False
        End If

        ' F12 counts only without Ctrl or Shift held.
        If m.Msg = WM_KEYDOWN AndAlso key = Keys.F12 AndAlso ctrldown = False AndAlso shiftdown = False Then
            Dim LoginFormInstance = GetLoginForm()
            ' An open login form is brought forward instead of starting another logout.
            If LoginFormInstance IsNot Nothing Then
                CType(LoginFormInstance, Form).Activate()
                Return True
            Else

                ' Logout goes ahead only when closing those forms returns True; user configuration
                ' is saved before logout and loaded again only after a successful login.
                If CloseForms_Economy_And_Administration() Then
                    LORVAFENUserConfiguration.Save()
                    PrireRel.Framework.Statics.TMCUser.Logout()
                    If Login() Then
                        Framework.Statics.UIPLinker.DisplayLoginFunction()
                        LORVAFENUserConfiguration.Load()
                    End If
                End If

                ' F12 is consumed whether or not the logout went ahead.
                Return True
            End If
        End If
        ' F11 is handled regardless of modifiers.
        If (m.Msg = WM_KEYDOWN) And (key = Keys.F11) Then
            Using fsd As New FormSelectDentist
                If fsd.ShowDialog() = DialogResult.OK Then
                    SetDecider(fsd.SelectedDeciderDentist)
                    Framework.Statics.UIPLinker.DisplayLoginFunction()
                    InitUIPSystem()
                End If
            End Using
            Return True
        End If

        If (m.Msg = WM_KEYDOWN) And (key = Keys.F3) Then
            ' The form is created once and kept in the field, so later F3 presses reuse it.
            If findPatientsForm Is Nothing Then
                findPatientsForm = New FormFindPatients(Patient.UI.ctrlFindPatients.Modes.Normal)

                findPatientsForm.ReUsed = True
                findPatientsForm.Show()
            Else
                ' A hidden form has its fields cleared and its first tab selected; a form still
                ' visible keeps what it shows.
                If Not findPatientsForm.Visible Then
                    findPatientsForm.c.ClearFields()
                    findPatientsForm.c.TabControl1.SelectTab(0)
                End If
                findPatientsForm.Show()
                findPatientsForm.BringToFront()
                If findPatientsForm.WindowState = FormWindowState.Minimized Then
                    findPatientsForm.WindowState = FormWindowState.Normal
                End If
            End If

            Return True
        End If
        If (m.Msg = WM_KEYDOWN) And (key = Keys.F9) Then
            Dim FuntionArguments As LaunchFunctionEventAgrs
            FuntionArguments = New LaunchFunctionEventAgrs("M4500", Nothing)
            Framework.Statics.UIPLinker.LaunchUIP(FuntionArguments)
            Return True
        End If
        ' F2 and Escape return False like every other message, so they reach the focused control.
        If (m.Msg = WM_KEYDOWN) And (key = Keys.F2) Then
            Return False
        End If

        If (m.Msg = WM_KEYDOWN) And (key = Keys.Escape) Then
            Return False
        End If
        Return False
    End Function

End Class
