Imports System.Reflection
Imports PrireRel.CybeTor

''' <summary>
''' The Server page of the settings window (ControlSettingsServer), with the client set up as the login tests do it.
''' </summary>
<TestFixture>
Public Class ServerSettingsTests

    <Test>
    Public Sub ClearingTheHistoryKeepsTheCurrentServerListed()
        Call New LoginTests().SetUpClient()
        Using window As New Form(), page As New ControlSettingsServer()
            window.Controls.Add(page)
            window.Show()
            page.LoadItems()
            Dim servers As ComboBox = page.Controls.Find("ComboBoxServerURL", True)(0)
            Dim current As String = Statics.LORVAFENConfiguration.GetServerURL

            ' "Ryd historik" in the server box's context menu.
            page.GetType().GetMethod("ClearHistory", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(page, {servers, EventArgs.Empty})

            Assert.That(servers.Items.Cast(Of String)(), [Is].EqualTo({current}))
        End Using
    End Sub

End Class
