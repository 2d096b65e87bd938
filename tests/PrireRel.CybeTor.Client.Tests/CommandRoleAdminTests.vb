Imports PrireRel.CybeTor

''' <summary>
''' Administration's "Kommando/rolle relationer" tab (ControlCommandACL on ControlAdmin's grid) against
''' the application-server stand-in (seed user admin/admin) at APPSERVER_URL, else
''' http://127.0.0.1:8080/CYBETOR/XMLController, with the client set up as LoginTests sets it up.
''' </summary>
<TestFixture>
Public Class CommandRoleAdminTests

    <Test>
    Public Sub ARowTypedOnTheNewRowLineIsCreatedAndListedAgain()
        LoginTests.LogInAsAdmin()
        Dim command As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)

        Using form As New Form
            Dim grid As DataGrid = ShowTab(form, New ControlCommandACL)
            ' No edit box is left showing over a cell the cursor is not in.
            Assert.That(grid.Controls.OfType(Of TextBox)().Where(Function(b) b.Visible), [Is].Empty)
            ' Typed as a user types it on the new-row line, Tab ending in the hidden isOld column.
            Dim row As Integer = grid.BindingContext(grid.DataSource, grid.DataMember).Count
            grid.CurrentCell = New DataGridCell(row, 1)
            CType(grid.TableStyles(0).GridColumnStyles(1), DataGridTextBoxColumn).TextBox.Text = command
            grid.CurrentCell = New DataGridCell(row, 2)
            CType(grid.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn).TextBox.Text = "admin"
            grid.CurrentCell = New DataGridCell(row, 3)
            CType(form.Controls.Find("ButtonSave", True)(0), PrireRel.Controls.Button).PerformClick()

            Assert.That(Main.LORVAFENStatusMessageHandler.GetHistory().Cast(Of String)().Last(), [Does].EndWith("1 kommando/rolle relationer gemt (1 oprettet, 0 modificeret)."))
        End Using
        Using form As New Form
            Dim grid As DataGrid = ShowTab(form, New ControlCommandACL)
            Dim count As Integer = grid.BindingContext(grid.DataSource, grid.DataMember).Count
            Assert.That(Enumerable.Range(0, count).Where(Function(i) grid(i, 1).ToString() = command).Select(Function(i) grid(i, 2)), [Is].EqualTo({"admin"}))
        End Using
    End Sub

    <Test>
    Public Sub HentDataFraServerMarksNoRowAsChanged()
        LoginTests.LogInAsAdmin()
        Dim entry As New PrireRel.General.CommandACLEntry With {.CommandId = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)}
        entry.Roles.Add("admin")
        PrireRel.CybeTor.Data.DataManagerFactory.SystemRequestDataManager.CreateCommandACLEntry(entry)

        Using form As New Form
            Dim grid As DataGrid = ShowTab(form, New ControlCommandACL)
            CType(form.Controls.Find("ButtonGet", True)(0), PrireRel.Controls.Button).PerformClick()
            ' As Tab moves on from the first row's checkbox.
            grid.CurrentCell = New DataGridCell(0, 1)

            Dim count As Integer = grid.BindingContext(grid.DataSource, grid.DataMember).Count
            Assert.That(Enumerable.Range(0, count).Where(Function(i) CBool(grid(i, 0))), [Is].Empty)
            Assert.That(CType(form.Controls.Find("ButtonSave", True)(0), PrireRel.Controls.Button).Enabled, [Is].False)
        End Using
    End Sub

    <Test>
    Public Sub ClosingWithARowThatCannotBeSavedStaysOpen()
        LoginTests.LogInAsAdmin()

        Using form As New Form
            Dim tab As New ControlCommandACL
            Dim grid As DataGrid = ShowTab(form, tab)
            ' Only the role typed on the new-row line, though the command must be filled in.
            Dim row As Integer = grid.BindingContext(grid.DataSource, grid.DataMember).Count
            grid.CurrentCell = New DataGridCell(row, 2)
            CType(grid.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn).TextBox.Text = "admin"
            grid.CurrentCell = New DataGridCell(row, 3)

            ' Closing the Administration window: its question answered Yes, the empty-field message closed.
            Dim answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Administration" OrElse f.Text = "Fejl").SelectMany(Function(f) f.Controls.OfType(Of Button)()).Where(Function(b) b.Text = "Yes" OrElse b.Text = "OK").ToList().ForEach(Sub(b) b.PerformClick())
            answer.Start()
            Dim result As DialogResult = tab.CloseQuery()
            answer.Stop()

            Assert.AreEqual(DialogResult.Cancel, result)
        End Using
    End Sub

    <Test>
    Public Sub DeletingEveryRoleOfTheLastListedCommandRemovesIt()
        LoginTests.LogInAsAdmin()
        Dim entry As New PrireRel.General.CommandACLEntry With {.CommandId = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)}
        entry.Roles.Add("admin")
        entry.Roles.Add("user")
        PrireRel.CybeTor.Data.DataManagerFactory.SystemRequestDataManager.CreateCommandACLEntry(entry)

        Using form As New Form
            Dim tab As New ControlCommandACL
            Dim grid As DataGrid = ShowTab(form, tab)
            CType(form.Controls.Find("ButtonGet", True)(0), PrireRel.Controls.Button).PerformClick()
            grid.CurrentCell = New DataGridCell(0, 1)
            Dim last As Integer = tab.MaxRowsToLoop()
            ' The server lists the command created last as the last rows of the table, one per role.
            Dim rows As Integer() = Enumerable.Range(0, last + 1).Where(Function(i) grid(i, 1).ToString() = entry.CommandId).ToArray()
            Assert.That(rows.Length, [Is].EqualTo(2))
            For Each i As Integer In rows
                grid(i, 0) = True
            Next
            ' As the delete button does once the user has answered Yes.
            tab.DeleteSelectedRows()

            Assert.That(Main.LORVAFENStatusMessageHandler.GetHistory().Cast(Of String)().Last(), [Does].EndWith(" - 1 kommando/rolle relation slettet, 0 opdateret."))
            Assert.That(tab.MaxRowsToLoop(), [Is].EqualTo(last - 2))
        End Using
    End Sub

    ''' <summary>A tab's control, shown as the Administration window shows it; its grid.</summary>
    Friend Shared Function ShowTab(form As Form, tab As ControlAdmin) As DataGrid
        tab.Dock = DockStyle.Fill
        form.Controls.Add(tab)
        form.Show()
        Return CType(form.Controls.Find("DataGrid", True)(0), DataGrid)
    End Function

End Class
