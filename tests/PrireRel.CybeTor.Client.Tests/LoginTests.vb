Imports System.Net
Imports System.Reflection
Imports PrireRel.CybeTor

''' <summary>
''' The dental client's login window against the application-server stand-in (seed user admin/admin)
''' at APPSERVER_URL, else http://127.0.0.1:8080/CYBETOR/XMLController. The client is set up the way
''' Main does it: its configuration (with the server address in a client folder of its own), the
''' string pool and the splash window that the login window reports to.
''' </summary>
<TestFixture>
Public Class LoginTests

    Private Shared ReadOnly ServerUrl As String = If(Environment.GetEnvironmentVariable("APPSERVER_URL"), "http://127.0.0.1:8080/CYBETOR/XMLController")

    ''' <summary>The client set up as SetUpClient does, the seed user logged in, and its data managers.</summary>
    Public Shared Sub LogInAsAdmin()
        Call New LoginTests().SetUpClient()
        PrireRel.Framework.Statics.TMCUser.Login("admin", "admin")
        PrireRel.CybeTor.Framework.UtilityFunctions.SetupDataManagerFactory(True)
    End Sub

    <OneTimeSetUp>
    Public Sub SetUpClient()
        Dim programFolder As String = TestContext.CurrentContext.TestDirectory
        Dim clientFolder As String = Path.Combine(Path.GetTempPath(), "cybetor-client-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(clientFolder)
        File.WriteAllText(Path.Combine(clientFolder, "LORVAFENServerConfig.xml"),
                          File.ReadAllText(Path.Combine(programFolder, "Config", "LORVAFENServerConfig.xml")).Replace("http://127.0.0.1:8080/CYBETOR/XMLController", ServerUrl))

        Statics.LORVAFENConfiguration = New ConfigurationManager(programFolder, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ", clientFolder)
        Statics.LORVAFENConfiguration.LoadConfiguration()
        PrireRel.Configuration.Statics.TMCGeneralConfig = Statics.LORVAFENConfiguration
        PrireRel.Configuration.Statics.TMCServerConfig = Statics.LORVAFENConfiguration
        PrireRel.Configuration.Statics.RenmenoCareApiConfig = Statics.LORVAFENConfiguration

        ' The login window asks the care API's web configuration whether password login is allowed;
        ' the stand-in server answers what it was given.
        Using client As New WebClient()
            client.Headers(HttpRequestHeader.ContentType) = "application/json"
            client.UploadString(PrireRel.CybeTor.Config.HealthschemaConfig.GetHealthschemaUrl() & "/assets/config.json",
                                "{""renmenoCareApi"":""" & ServerUrl.Substring(0, ServerUrl.IndexOf("/XMLController")) & "/careapi""}")
        End Using

        Statics.LORVAFENResourcePool = New ResourcePool
        Main.LORVAFENFormSplash = New FormSplash
        PrireRel.Framework.Statics.TMCUser = New PrireRel.Framework.User
    End Sub

    <Test>
    Public Sub AWrongPasswordIsRefusedWithTheLoginWindowsMessage()
        Dim shownCaption As String = Nothing
        ' The refusal is a modal message box; it is read and closed from its own message loop.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not TypeOf box Is FormLogin AndAlso Not TypeOf box Is FormSplash Then
                        shownCaption = box.Text
                        box.Close()
                    End If
                Next
            End Sub

        Using login As New FormLogin(False, "", "")
            login.Show()
            Control(Of TextBox)(login, "TextLogin").Text = "admin"
            Control(Of TextBox)(login, "TextPwd").Text = "not-the-password"
            closer.Start()
            Control(Of PrireRel.Controls.Button)(login, "ButtonLogin").PerformClick()
            closer.Stop()

            Assert.That(shownCaption, [Is].EqualTo(Statics.LORVAFENConfiguration.FormText & Statics.LORVAFENResourcePool.GetString("WTL_ERR_LOGIN")))
            Assert.That(login.DialogResult, [Is].Not.EqualTo(DialogResult.OK))
            Assert.That(login.Visible, [Is].True)
            Assert.That(PrireRel.Framework.Statics.TMCUser.Authenticated, [Is].False)
        End Using
    End Sub

    ''' <summary>The login window's controls are Friend members of the client.</summary>
    Private Shared Function Control(Of T As System.Windows.Forms.Control)(form As Form, name As String) As T
        Return DirectCast(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form), T)
    End Function

End Class
