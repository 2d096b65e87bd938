Imports System.Data
Imports PrireRel.CybeTor.Modules.Economy.Controls

''' <summary>
''' Typing a free-choice invoice's lines into its grid (InvoiceDataGrid), bound as InvoiceLineControl
''' binds it: a table InvoiceLineDataTable whose columns the column styles map by number.
''' </summary>
<TestFixture>
Public Class InvoiceLineEntryTests

    Private form As Form
    Private grid As InvoiceDataGrid
    Private table As DataTable

    <SetUp>
    Public Sub ShowAnEmptyInvoiceGrid()
        Dim data As New DataSet()
        table = data.Tables.Add("InvoiceLineDataTable")
        Dim style As New DataGridTableStyle With {.MappingName = "InvoiceLineDataTable"}
        ' This creates two columns, named 0 and 1, with defaults of empty and 1. Each column style
        ' maps to its column by that number, so style n edits column n.
        For Each defaultValue As String In {"", "1"}
            table.Columns.Add(table.Columns.Count.ToString()).DefaultValue = defaultValue
            style.GridColumnStyles.Add(New DataGridTextBoxColumn With {.MappingName = (table.Columns.Count - 1).ToString()})
        Next
        grid = New InvoiceDataGrid()
        grid.TableStyles.Add(style)
        grid.SetDataBinding(data, "InvoiceLineDataTable")
        form = New Form()
        form.Controls.Add(New TextBox())
        form.Controls.Add(grid)
        form.Show()
        ' The grid gets the focus so its cell editors take typed text as they do for a user.
        grid.Focus()
    End Sub

    <TearDown>
    Public Sub CloseTheGrid()
        form.Dispose()
    End Sub

    <Test>
    Public Sub TheFirstCodeTypedIntoTheEmptyGridIsKeptInALine()
        Editor(0).Text = "1101"
        ' Moving the current cell to column 1 ends the edit in column 0, and that must add the
        ' first row to the empty table.
        grid.CurrentCell = New DataGridCell(0, 1)

        Assert.That(table.Rows.Count, [Is].EqualTo(1))
        Assert.That(table.Rows(0)(0), [Is].EqualTo("1101"))
    End Sub

    <Test>
    Public Sub EnterInTheAmountCellTakesTheAmountTyped()
        Editor(0).Text = "1101"
        grid.CurrentCell = New DataGridCell(0, 1)
        Editor(1).Text = "2"

        Dim enter As Message = Message.Create(Editor(1).Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
        ' &H100 is the Win32 key-down message; PreProcessMessage passes Enter through the editor's
        ' key handling as a real key press would.
        Editor(1).PreProcessMessage(enter)

        Assert.That(table.Rows(0)(1), [Is].EqualTo("2"))
    End Sub

    <Test>
    Public Sub EnterInAHealthcareIdCellOpensNoDialog()
        table.Columns.Add("2")
        Dim column As New DataGridHealthcareIdColumn With {.MappingName = "2"}
        ' This adds a third column, named 2, shown through a DataGridHealthcareIdColumn.
        grid.TableStyles(0).GridColumnStyles.Add(column)
        Editor(0).Text = "1101"
        grid.CurrentCell = New DataGridCell(0, 2)
        Dim dialogs As New List(Of String)
        ' Every form other than the test's own is recorded by title and closed. The timer can only
        ' tick while a modal loop runs, so an empty list means no dialog opened during the key
        ' press.
        Using tick As New Timer With {.Interval = 100}
            AddHandler tick.Tick, Sub()
                                      For Each shown As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                          dialogs.Add(shown.Text)
                                          shown.Close()
                                      Next
                                  End Sub
            ' OnKeyPress is protected, so reflection raises KeyPress with character 13, Enter, on
            ' the column's TextBox.
            tick.Start()
            ' Enter typed in the cell's editor, as the grid hands it on.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(column.TextBox, New Object() {New KeyPressEventArgs(ChrW(13))})
        End Using

        Assert.That(dialogs, [Is].Empty)
    End Sub

    <Test>
    Public Sub EnterOnACodeThatIsNoNumberLooksNothingUp()
        Editor(0).Text = "abc"

        Dim enter As Message = Message.Create(Editor(0).Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)

        ' A code that is not a number must pass through Enter handling without throwing.
        Assert.DoesNotThrow(Sub() Editor(0).PreProcessMessage(enter))
    End Sub

    ''' <summary>
    ''' Every column style in this grid is a DataGridTextBoxColumn, and its TextBox is the editor
    ''' the grid shows in that column's cells.
    ''' </summary>
    Private Function Editor(column As Integer) As TextBox
        Return CType(grid.TableStyles(0).GridColumnStyles(column), DataGridTextBoxColumn).TextBox
    End Function

End Class
