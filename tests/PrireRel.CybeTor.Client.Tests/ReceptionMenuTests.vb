Imports System.Reflection
Imports PrireRel.CybeTor

''' <summary>
''' The front window's menus on the way into reception mode and back (FormFront.ChangeModus), with
''' the client's configuration in a folder of its own, as ChangeModus saves the mode there. The window
''' reads the keywords of the application-server stand-in (seed user admin/admin) at APPSERVER_URL,
''' else http://127.0.0.1:8080/CYBETOR/XMLController.
''' </summary>
<TestFixture>
Public Class ReceptionMenuTests

    <Test>
    Public Sub TheViewMenuShowsTheSameItemsAfterReceptionAndBack()
        Dim clientFolder As String = Path.Combine(Path.GetTempPath(), "cybetor-reception-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(clientFolder)
        Statics.LORVAFENConfiguration = New ConfigurationManager(TestContext.CurrentContext.TestDirectory, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ", clientFolder)
        Statics.LORVAFENConfiguration.LoadConfiguration()
        PrireRel.Configuration.Statics.TMCServerConfig = New PrireRel.CybeTor.Config.ServerConfig With {
            .ServerURL = If(Environment.GetEnvironmentVariable("APPSERVER_URL"), "http://127.0.0.1:8080/CYBETOR/XMLController"), .ServerTimeout = 10000}
        PrireRel.Framework.Statics.TMCUser = New PrireRel.Framework.User
        PrireRel.Framework.Statics.TMCUser.Login("admin", "admin")
        PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager = New PrireRel.CybeTor.Data.KeywordManager
        ' Main's log, which ChangeModus writes to, is set when the program starts.
        GetType(Main).GetField("log", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, log4net.LogManager.GetLogger(GetType(Main)))

        Using front As New FormFront
            Dim view As MenuItem = front.Menu.MenuItems.Cast(Of MenuItem)().Single(Function(m) m.Name = "Show")
            Dim shown As List(Of MenuItem) = view.MenuItems.Cast(Of MenuItem)().Where(Function(i) i.Visible).ToList()
            Assert.That(shown.Count, [Is].LessThan(view.MenuItems.Count))

            front.ChangeModus(True)
            front.ChangeModus(False)

            Assert.That(view.MenuItems.Cast(Of MenuItem)().Where(Function(i) i.Visible), [Is].EqualTo(shown))
        End Using
    End Sub

End Class
