Imports PrireRel.CybeTor

''' <summary>
''' Administration's "Kommuner" tab (ControlMunicipal, a read-only grid on ControlAdmin) against the
''' application-server stand-in, set up as CommandRoleAdminTests sets it up.
''' </summary>
<TestFixture>
Public Class MunicipalAdminTests

    <Test>
    Public Sub HentDataFraServerListsTheSeededMunicipalityAgain()
        LoginTests.LogInAsAdmin()

        Using form As New Form
            Dim grid As DataGrid = CommandRoleAdminTests.ShowTab(form, New ControlMunicipal)
            CType(form.Controls.Find("ButtonGet", True)(0), PrireRel.Controls.Button).PerformClick()

            Dim count As Integer = grid.BindingContext(grid.DataSource, grid.DataMember).Count
            Assert.That(grid.ReadOnly)
            Assert.That(Enumerable.Range(0, count).Where(Function(i) grid(i, 1).ToString() = "751").Select(Function(i) grid(i, 2)), [Is].EqualTo({"Aarhus Kommune"}))
        End Using
    End Sub

End Class
