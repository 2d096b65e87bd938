Imports System.Reflection
Imports PrireRel.CybeTor
Imports PrireRel.CybeTor.Framework

''' <summary>
''' The error window (FormError) that 022's ErrorHandler opens for an error no job caught, with the
''' client's strings as Main loads them.
''' </summary>
<TestFixture>
Public Class ErrorWindowTests

    ''' <summary>
    ''' A new window is created before each test and disposed after it. Member reads controls from
    ''' whichever window this field holds, and the last test points it at the window the client
    ''' opened itself.
    ''' </summary>
    Private errorWindow As FormError

    <SetUp>
    Public Sub OpenTheErrorWindowForAnError()
        ' The configuration and resource pool must exist before the window is built, because it
        ' takes its strings from them; both paths are the test directory.
        Statics.LORVAFENConfiguration = New ConfigurationManager(TestContext.CurrentContext.TestDirectory, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ", TestContext.CurrentContext.TestDirectory)
        Statics.LORVAFENResourcePool = New ResourcePool
        errorWindow = New FormError(New PrireRel.Framework.ErrorWrapper(New UnableToStartUIPException("No UIP has the function id M80."), Nothing, Nothing, DateTime.Now, Nothing))
        errorWindow.Show()
    End Sub

    <TearDown>
    Public Sub CloseTheErrorWindow()
        ' This runs even when the test has already closed or disposed the window, and calling
        ' Dispose on a disposed control raises no error.
        errorWindow.Dispose()
    End Sub

    <Test>
    Public Sub ItShowsTheErrorsMessage()
        Assert.That(Member(Of RichTextBox)("TextMessage").Text, [Is].EqualTo("No UIP has the function id M80."))
    End Sub

    <Test>
    Public Sub TypingTheShortcutOfOKClosesIt()
        ' The window's keys reach its OK button as a typed "o" does: as the mnemonic of "&OK".
        GetType(ContainerControl).GetMethod("ProcessDialogChar", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(errorWindow, New Object() {"o"c})
        ' ProcessDialogChar is protected on ContainerControl, so reflection feeds a typed o into
        ' the window's mnemonic handling; a shown form that is closed this way ends up disposed.
        Assert.That(errorWindow.IsDisposed, [Is].True)
    End Sub

    <Test>
    Public Sub EnterInTheEmptyPatientListShowsItsErrorAndTheWindowsGoOn()
        ' The SetUp window is disposed first. ErrorHandler is then initialised and given FormError
        ' as its window type, so the unhandled error opens a FormError that the timer below can
        ' find.
        errorWindow.Dispose()
        PrireRel.Framework.ErrorHandler.Initialize()
        PrireRel.Framework.Statics.FormErrorType = GetType(FormError)
        ' FindPatientsUIP is created by name through reflection, from the assembly that holds
        ' ctrlFindPatients.
        Dim uip As BaseUIP = CType(Activator.CreateInstance(GetType(Patient.UI.ctrlFindPatients).Assembly.GetType("PrireRel.CybeTor.Patient.UI.FindPatientsUIP")), BaseUIP)
        uip.startFunction(New FunctionArguments())
        Dim message As String = Nothing, sent As Boolean = False
        Using search As New Form(), tick As New System.Windows.Forms.Timer With {.Interval = 500}
            search.Controls.Add(uip.MainControl)
            ' Each tick does one step. The first tick queues Enter on the empty list. Once a
            ' FormError is open, a tick reads its message and closes it. A tick after that closes
            ' the search form, which ends ShowDialog.
            AddHandler tick.Tick, Sub()
                                      Dim shown As FormError = Application.OpenForms.OfType(Of FormError)().FirstOrDefault()
                                      If Not sent Then
                                          Dim list As Control = uip.MainControl.Controls.Find("CLV", True)(0)
                                          list.Focus()
                                          ' Enter is queued as a typed key (SendKeys needs a window manager under Xvfb).
                                          Dim post As MethodInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, New Type() {GetType(IntPtr), GetType(Form).Assembly.GetType("System.Windows.Forms.Msg"), GetType(IntPtr), GetType(IntPtr)}, Nothing)
                                          ' &H100 is the Win32 key-down message; posting it puts
                                          ' Enter into the queue of the modal loop that ShowDialog
                                          ' runs below.
                                          post.Invoke(Nothing, New Object() {list.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero})
                                          sent = True
                                      ElseIf shown IsNot Nothing Then
                                          errorWindow = shown
                                          message = Member(Of RichTextBox)("TextMessage").Text
                                          shown.Close()
                                      Else
                                          ' The search window's loop went on after the error window.
                                          search.Close()
                                      End If
                                  End Sub
            tick.Start()
            ' ShowDialog runs the loop that both the timer and the posted key need. It returns
            ' only after the last step closes the form, so returning at all shows the loop went on
            ' after the error.
            search.ShowDialog()
        End Using
        Assert.That(message, [Is].EqualTo("Object reference not set to an instance of an object"))
    End Sub

    ''' <summary>The window's controls are Friend members of the client.</summary>
    Private Function Member(Of T As Control)(name As String) As T
        ' The property is looked up among both public and non-public members. A wrong name makes
        ' GetProperty return Nothing, and GetValue then throws a NullReferenceException.
        Return DirectCast(GetType(FormError).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(errorWindow), T)
    End Function

End Class
