Imports System.Reflection
Imports PrireRel.CybeTor
Imports PrireRel.CybeTor.Framework

''' <summary>
''' The error window (FormError) that 022's ErrorHandler opens for an error no job caught, with the
''' client's strings as Main loads them.
''' </summary>
<TestFixture>
Public Class ErrorWindowTests

    Private errorWindow As FormError

    <SetUp>
    Public Sub OpenTheErrorWindowForAnError()
        Statics.LORVAFENConfiguration = New ConfigurationManager(TestContext.CurrentContext.TestDirectory, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ", TestContext.CurrentContext.TestDirectory)
        Statics.LORVAFENResourcePool = New ResourcePool
        errorWindow = New FormError(New PrireRel.Framework.ErrorWrapper(New UnableToStartUIPException("No UIP has the function id M80."), Nothing, Nothing, DateTime.Now, Nothing))
        errorWindow.Show()
    End Sub

    <TearDown>
    Public Sub CloseTheErrorWindow()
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
        Assert.That(errorWindow.IsDisposed, [Is].True)
    End Sub

    ''' <summary>The window's controls are Friend members of the client.</summary>
    Private Function Member(Of T As Control)(name As String) As T
        Return DirectCast(GetType(FormError).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(errorWindow), T)
    End Function

End Class
