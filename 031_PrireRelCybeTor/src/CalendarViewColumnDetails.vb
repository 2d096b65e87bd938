''' <summary>
''' Shows the data objects of one calendar column as a checkable list, and keeps the checked rows in
''' step with the slots marked selected in that column. Assigning Column clears the rows, passes
''' each slot's data object to Populate with the format from CCV, then checks the rows of selected
''' slots and resizes the list. FillMode stays True for the whole rebuild and is reset to False on
''' both normal exits, including the early one for a column with no slots. CCV must be set before
''' Column is assigned a column that has slots. Height is 23 pixels per row plus 40, capped at 20
''' pixels less than the column height, so 5 rows give 155, and width is fixed at 380. Focus,
''' mouse-down and key events hand focus straight back to CCV, and SetCheckedByDataObject matches a
''' row by reference on its Tag and stops at the first match.
''' </summary>
Public Class CalendarViewColumnDetails
    Inherits PrireRel.Controls.ListView

    Public CCV As ControlCalendarView

    Private _Column As CalendarViewColumn

    Public FillMode As Boolean = False

    Public Sub SetCheckedByDataObject(DataObj As PrireRel.Data.DataObject, Checked As Boolean)
        For Each LI As ListViewItem In Items
            If LI.Tag Is DataObj Then
                LI.Checked = Checked
                Exit Sub
            End If
        Next
    End Sub

    Public Sub New(Headers As ArrayList)
        If Main.IsRunning Then
            For Each s As String In Headers
                Dim c As New ColumnHeader
                c = New ColumnHeader
                c.Text = s
                Columns.Add(c)
            Next
            FullRowSelect = True
            AllowColumnReorder = False
            CheckBoxes = False
            Visible = False
            Sorting = SortOrder.Ascending
            AllowColumnToggling = False
            HideSelection = False
            SetStyle(ControlStyles.Selectable, False)
            CheckBoxes = True
        End If
    End Sub

    Public Property Column As CalendarViewColumn
        Get
            Return _Column
        End Get
        Set(Value As CalendarViewColumn)
            FillMode = True
            _Column = Value
            Items.Clear()
            If Not Value Is Nothing Then
                If Value._Slots.Count <= 0 Then FillMode = False : Exit Property
                Dim slotData As New ArrayList
                For Each Slot As CalendarViewDataSlot In Column._Slots
                    slotData.Add(Slot.Data)
                Next
                Populate(slotData, CCV.GetDetailViewFormat)
                For Each Slot As CalendarViewDataSlot In Column._Slots
                    If Slot.Selected Then CheckDataObject(Slot.Data, True)
                Next

                RecalcSize()
            End If
            FillMode = False
        End Set
    End Property

    Public Sub RecalcSize()
        BeginUpdate()
        AutoSizeColumns()
        Height = (Items.Count * 23) + 40
        If Not Column Is Nothing Then
            If Height > Column.Height - 20 Then Height = Column.Height - 20
        End If
        Width = 380
        EndUpdate()
    End Sub

    Private Sub ControlColumnDetails_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        CCV.Focus()
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        CCV.Focus()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        CCV.Focus()
    End Sub

    Private Sub CL_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        CCV.Focus()
    End Sub

    Private Sub CalendarViewColumnDetails_ContentChanged() Handles MyBase.ContentChanged
        RecalcSize()
        Invalidate()
    End Sub

End Class
