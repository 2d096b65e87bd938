Imports PrireRel.Data
Imports PrireRel.CybeTor.Modules.Contract
Imports PrireRel.CybeTor.Modules.Contract.Data
Imports PrireRel.CybeTor.Localization
Imports System.Data
Imports PrireRel.CybeTor.Modules.Healthcare
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Presentation
Imports PrireRel.CybeTor.Modules.Economy
Imports PrireRel.CybeTor.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Modules.Economy.Localization
Imports System.Runtime.InteropServices

Namespace Modules.Economy.Controls

''' <summary>
''' Invoice datagrid usercontrol support class.
''' </summary>
Public Class InvoiceDataGrid
    Inherits DataGrid

#Region " Private Properties "
    Private _HasBeenEdited As Boolean
    ''' <summary>
    ''' Holds a reference to the datalist containing the AccountObjects that are foreign keys for this class.
    ''' </summary>
    Private _HealthcareDataList As DataList
    ''' <summary>
    ''' Caches the contract
    ''' </summary>
    Private _Contract As ContractObject
#End Region


#Region " Constructors "
    Public Sub New()
        MyBase.New()
        _HasBeenEdited = False
    End Sub
#End Region

#Region " Public Methods "


    <DllImport("user32", EntryPoint:="SendMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
    End Function

    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean
        ' Assumes DataSource is a DataSet holding a table named InvoiceLineDataTable; the cast
        ' throws for any other source.
        Dim dt As DataTable = CType(Me.DataSource, DataSet).Tables("InvoiceLineDataTable")
        ' Every previewed key message sets the flag, including plain navigation, before any key is
        ' checked.
        _HasBeenEdited = True
        ' Message 256 is WM_KEYDOWN and key 13 is Enter, so this branch handles only Enter being
        ' pressed down.
        If m.WParam.ToInt32() = Keys.Enter And m.Msg = 256 Then
            Dim dataGridTextBox As DataGridTextBoxColumn = CType(Me.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn)
            Dim tb As TextBox = dataGridTextBox.TextBox
            Dim dg_cell As DataGridCell = Me.CurrentCell
            Dim selectresult As DialogResult

            ' An empty code cell opens the picker; if the picker is cancelled, the key falls
            ' through to normal grid processing.
            If dg_cell.ColumnNumber = 0 And tb.Text = "" Then
                Dim frm As New FormHealthcareCodes()
                frm.HealthcareDataList = HealthcareDataList.ToArrayList
                frm.Contract = _Contract
                selectresult = frm.ShowDialog()

                If (selectresult = DialogResult.OK) Then
                    ' A row index equal to the row count is the grid's new-row placeholder, so a
                    ' real row is added first to give the assignments below a target.
                    If dt.Rows.Count = Me.CurrentRowIndex Then
                        Dim healthcareRow As DataRow = dt.NewRow()
                        dt.Rows.Add(healthcareRow)
                    End If
                    'Insert the selected Healthcare
                    Dim selectedRow As HealthcareObject = frm.SelectedItem
                    Dim value As String = selectedRow.GetItemString("healthcareId")
                    Me.Item(dg_cell.RowNumber, dg_cell.ColumnNumber) = value
                    ' Keeps the open editor showing the same code as the cell.
                    tb.Text = value

                    'Insert the matching description.
                    Me.Item(dg_cell.RowNumber, 2) = selectedRow.Description


                    'Insert the first column back to the dg.
                    dg_cell.ColumnNumber = dg_cell.ColumnNumber + 1
                    Me.CurrentCell = dg_cell

                    'Move the cell one row down
                    Me.CurrentRowIndex = Me.CurrentRowIndex + 1

                    Me.BeginEdit(dataGridTextBox, Me.CurrentRowIndex)
                    ' Returning True consumes the Enter so the base grid does not act on it again.
                    Return True
                End If
            ElseIf dg_cell.ColumnNumber = 0 Then
                ' Non-numeric text is no code, so nothing is looked up.
                Dim TxtID As Integer
                If Integer.TryParse(tb.Text, TxtID) Then
                    Dim selRow As HealthcareObject = CType(DataManagerFactory.HealthcareDataManager.GetDataList( _
                     New SingleFieldFilter("healthcareId", TxtID) _
                     ).GetDataObjectByKey(TxtID.ToString), HealthcareObject)
                    ' An unknown code leaves the description unchanged and commits nothing.
                    If Not selRow Is Nothing Then
                        Me.Item(dg_cell.RowNumber, 2) = selRow.Description
                        TriggerRowUpdate()
                    End If
                End If
            Else
                Select Case m.WParam.ToInt32()

                    Case Keys.Enter ' Pga. pkt kodeindtastning. Dette 'virke'.
                        TriggerRowUpdate()
                End Select
            End If
        Else
            Select Case m.WParam.ToInt32()
                Case Keys.Up, Keys.Down ' Up, down
                    TriggerRowUpdate()
            End Select
        End If
        Return MyBase.ProcessKeyPreview(m)
    End Function

    ''' <summary>
    ''' Mono hands Enter from the cell editor to the grid here rather than to ProcessKeyPreview, as
    ''' Windows does; it goes on to ProcessKeyPreview, so the code typed in the first column is
    ''' looked up on both.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            Dim m As Message = Message.Create(Me.Handle, 256, New IntPtr(13), IntPtr.Zero)
            If Me.ProcessKeyPreview(m) Then Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    ''' <summary>
    ''' Entered on the new-row placeholder with no new row begun, a row is added first, as the picker
    ''' above does: Mono begins the new row only when the current cell moves onto it (Windows on the
    ''' first key typed), so the first code typed would otherwise have no row to go into.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        If Me.CurrentRowIndex = Me.BindingContext(Me.DataSource, Me.DataMember).Count Then
            Dim dt As DataTable = CType(Me.DataSource, DataSet).Tables("InvoiceLineDataTable")
            dt.Rows.Add(dt.NewRow())
        End If
        MyBase.OnEnter(e)
    End Sub
    ''' <summary>
    ''' Commits the pending cell edit by stepping one column sideways and back. With 4 columns,
    ''' column 3 steps left to 2 and column 0 steps right to 1, so the step stays inside the grid.
    ''' </summary>
    Private Sub TriggerRowUpdate()
        Dim dt As DataTable = CType(Me.DataSource, DataSet).Tables("InvoiceLineDataTable")
        Dim current_cell As DataGridCell = Me.CurrentCell
        Dim column_num As Integer = current_cell.ColumnNumber
        If dt.Columns.Count / 2 < current_cell.ColumnNumber Then
            current_cell.ColumnNumber = current_cell.ColumnNumber - 1
        Else
            current_cell.ColumnNumber = current_cell.ColumnNumber + 1
        End If
        Me.CurrentCell = current_cell
        current_cell.ColumnNumber = column_num
        Me.CurrentCell = current_cell
    End Sub
#End Region


#Region " Public Methods "


    ''' <summary>
    ''' Gets or sets the datalist containing the possible healthcares.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>This property needs to get set, if more than 1 healthcharges can be used on the 
    ''' invoices created on this Contract.</remarks>
    Public Property HealthcareDataList() As DataList
        Get
            Return _HealthcareDataList
        End Get
        Set(ByVal Value As DataList)
            _HealthcareDataList = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the contract to get the Healthcards for.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Setting this block  the HealthcareDataList</remarks>
    Public Property Contract() As ContractObject
        Get
            Return _Contract
        End Get
        Set(ByVal Value As ContractObject)
            _Contract = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns true if he table has been modified.
    ''' </summary>
    Public Property HasBeenEdited() As Boolean
        Get
            Return _HasBeenEdited
        End Get
        Set(ByVal Value As Boolean)
            _HasBeenEdited = Value
        End Set
    End Property

#End Region


#Region " Public Overridden Methods "
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Drops the cached references so the grid no longer holds the list or contract.
        _HealthcareDataList = Nothing
        _Contract = Nothing
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class

End Namespace
