' A dialog that lists healthcare codes and marks the ones the current contract requires. A caller
' sets HealthcareDataList and Contract, and may turn off ShowOKButton, before showing the form. On
' load, UpdateListView fills both list views from those values. Afterwards the caller reads
' SelectedItem. Double-clicking closes the dialog with OK only while the OK button is enabled.
Option Strict On
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports PrireRel.CybeTor.Modules.Contract.Data

Partial Class FormHealthcareCodes
    Inherits PrireRel.CybeTor.Controls.FormSuper

    Private _HealthcareDataList As ArrayList

    Private _Contract As PrireRel.CybeTor.Modules.Contract.Data.ContractObject

    Private _ShowOKButton As Boolean = True

    Property HealthcareDataList() As ArrayList
        Get
            Return _HealthcareDataList
        End Get
        Set(ByVal Value As ArrayList)
            _HealthcareDataList = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the HealthcareObject held in the Tag of the first selected row in the contract list,
    ''' or Nothing when no row is selected.
    ''' </summary>
    ReadOnly Property SelectedItem() As HealthcareObject
        Get
            If ListViewHealthcareCodes.SelectedItems IsNot Nothing AndAlso _
               ListViewHealthcareCodes.SelectedItems.Count > 0 AndAlso _
               ListViewHealthcareCodes.SelectedItems(0) IsNot Nothing Then
                Return DirectCast(ListViewHealthcareCodes.SelectedItems(0).Tag, HealthcareObject)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Property ShowOKButton() As Boolean
        Get
            Return _ShowOKButton
        End Get
        Set(ByVal Value As Boolean)
            _ShowOKButton = Value
        End Set
    End Property


    Property Contract() As ContractObject
        Get
            Return _Contract
        End Get
        Set(ByVal Value As ContractObject)
            _Contract = Value
        End Set
    End Property

    ''' <summary>
    ''' Turns a numeric special code into display text through the "healthcareSpecialType" keyword.
    ''' With no keyword manager, 3 comes back as "3". With a manager but no such keyword, it shows a
    ''' message and returns "".
    ''' </summary>
    Private Function GetSpecialInfo(ByVal Special As Integer) As String

        Dim HealthcarespecialType As String = ""

        If PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager Is Nothing Then
            Return Special.ToString
        End If

        Dim key As PrireRel.General.Keyword = _
        DirectCast(PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GetKeyword("healthcareSpecialType")

        If key Is Nothing Then
            MessageBox.Show("Mangler keyword: healthcareSpecialType")
        Else
            HealthcarespecialType = key.GetItemText(Special.ToString)
        End If

        Return HealthcarespecialType
    End Function

    ''' <summary>
    ''' Does nothing when HealthcareDataList is Nothing. Otherwise Contract must already be set,
    ''' because every row reads its HealthcareIds.
    ''' </summary>
    Private Sub UpdateListView()

        Dim HealthcareObj As HealthcareObject
        Dim Item As ListViewItem
        Dim contractNecessaries As List(Of Integer)

        If _HealthcareDataList IsNot Nothing Then

            ListViewHealthcareCodes.Items.Clear()

            For Each HealthcareObj In _HealthcareDataList

                contractNecessaries = _Contract.HealthcareIds

                ' healthcareId must hold an integer string, since CInt converts it below for the
                ' contract lookup.
                Dim healthcareId As String = HealthcareObj.GetItemString("healthcareId")
                Dim description As String = HealthcareObj.GetItemString("description")
                Dim groupId As String
                If HealthcareObj.GroupId.HasValue Then
                    groupId = CStr(HealthcareObj.GroupId.Value)
                Else
                    groupId = ""
                End If
                Dim special As String
                If HealthcareObj.Special.HasValue Then
                    special = GetSpecialInfo(HealthcareObj.Special.Value)
                Else
                    special = ""
                End If

                Item = New ListViewItem(New String() {healthcareId, description, groupId, special})
                Item.Tag = HealthcareObj
                ' Every code goes into the all-codes list, whether or not the contract needs it.
                Me.ListViewHealthcareCodesAll.Items.Add(Item)

                If contractNecessaries.Contains(CInt(healthcareId)) Then

                    ' A ListViewItem can belong to only one ListView, so the contract list gets a
                    ' clone rather than the item already added above.
                    Item = CType(Item.Clone, ListViewItem)

                    ' Only the first code added to the contract list is selected and focused.
                    If ListViewHealthcareCodes.Items.Count = 0 Then
                        Item.Selected = True
                        Item.Focused = True
                    End If

                    ListViewHealthcareCodes.Items.Add(Item)

                End If
            Next

        End If

    End Sub

    Private Sub FormHealthcareCodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateListView()
        ListViewHealthcareCodes.Select()
        ' When the contract list has no rows, Items(0) throws and the exception is ignored,
        ' leaving nothing selected.
        Try
            ListViewHealthcareCodes.Items(0).Focused = True
            ListViewHealthcareCodes.Items(0).Selected = True
        Catch ex As Exception

        End Try
        ButtonOK.Visible = _ShowOKButton
    End Sub

    Private Sub ListViewHealthcareCodes_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewHealthcareCodes.DoubleClick
        ' Without the OK button, a double-click leaves the dialog open.
        If Me.ShowOKButton Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
