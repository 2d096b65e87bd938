' Edits one HealthcareObject through code, group and name text boxes and a special-type combo box.
' SetDataObject either starts a new object with an editable code or fills the controls from an
' existing object and locks its code. GetDataObject writes the control values back into that same
' held object and returns it, so SetDataObject must run first. Any edit in the four controls sets
' HasChanges, and loading fills the combo and fetches the contract list.
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports PrireRel.Data
Imports PrireRel.CybeTor.Data

Public Class ControlAdminHealthcareEdit

    Dim Healthcare As HealthcareObject
    Dim contracts As DataList

    ''' <summary>
    ''' Initializes controls.
    ''' </summary>
    Private Sub init()
        ' Or evaluates both checks; if either manager is missing, neither the combo nor the
        ' contract list is filled.
        If DataManagerFactory.KeywordDataManager Is Nothing Or DataManagerFactory.ContractDatamanager Is Nothing Then Exit Sub

        ComboBoxSpecial.SuspendLayout()
        ' The combo's items come from the keyword list "healthcareSpecialType", with layout
        ' suspended while they are added.
        DataManagerFactory.KeywordDataManager.Populate("healthcareSpecialType", ComboBoxSpecial, Nothing)
        ComboBoxSpecial.ResumeLayout()
        If (DataManagerFactory.ContractDatamanager IsNot Nothing) Then
            contracts = DataManagerFactory.ContractDatamanager.GetDataList()
        End If
    End Sub

    ''' <summary>
    ''' Sets data object for editing.
    ''' </summary>
    ''' <param name="DataObject">Data object to edit.</param>
    Public Overrides Sub SetDataObject(ByRef DataObject As PrireRel.Data.DataObject)
        If DesignMode Then Exit Sub

        If DataObject Is Nothing Then
            Healthcare = New HealthcareObject
            TextBoxCode.Text = ""
            TextBoxCode.ReadOnly = False
            TextBoxGroup.Text = ""
            TextBoxName.Text = ""
            ' A new record starts with the combo item whose value is 0.
            ComboBoxSpecial.SelectedValue = 0
        Else
            Healthcare = CType(DataObject, HealthcareObject)
            TextBoxCode.Text = Healthcare.HealthcareId.ToString
            ' The code identifies an existing record, so it can only be typed for a new one.
            TextBoxCode.ReadOnly = True
            If Healthcare.GroupId.HasValue Then
                TextBoxGroup.Text = Healthcare.GroupId.Value.ToString
            Else
                TextBoxGroup.Text = ""
            End If
            TextBoxName.Text = Healthcare.Description
            If Healthcare.Special.HasValue Then
                ComboBoxSpecial.SelectedValue = Healthcare.Special.Value.ToString
            Else
                ComboBoxSpecial.SelectedValue = "0"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gets the modified data object.
    ''' </summary>
    ''' <returns>Modified data object.</returns>
    Public Overrides Function GetDataObject() As PrireRel.Data.DataObject
        ' In the designer Exit Function returns Nothing.
        If DesignMode Then Exit Function

        Dim result As Integer

        ' The code must be an integer; text such as "12a" throws before any field of the held
        ' object is changed.
        If Integer.TryParse(TextBoxCode.Text, result) Then
            Healthcare.HealthcareId = result
        Else
            Throw New NotSupportedException("HealthcareId - number could not be parsed from textbox content.")
        End If
        ' The group is optional: blank or non-numeric text stores Nothing instead of failing.
        If Integer.TryParse(TextBoxGroup.Text, result) Then
            Healthcare.GroupId = result
        Else
            Healthcare.GroupId = Nothing
        End If
        Healthcare.Description = TextBoxName.Text

        If ComboBoxSpecial.SelectedIndex = -1 Then
            Healthcare.Special = Nothing
        Else
            ' The selected value's text is parsed, so a non-numeric value would throw a
            ' FormatException.
            Healthcare.Special = Integer.Parse(ComboBoxSpecial.SelectedValue.ToString)
        End If

        Return Healthcare

    End Function

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' For the combo, SelectionChangeCommitted fires only on a user's choice, whereas TextChanged
    ''' also fires when code assigns Text.
    ''' </summary>
    Private Sub TextBoxName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCode.TextChanged, TextBoxGroup.TextChanged, ComboBoxSpecial.SelectionChangeCommitted, TextBoxName.TextChanged
        If DesignMode Then Exit Sub

        HasChanges = True
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If DesignMode Then Exit Sub
        ' Controls are filled at load rather than in the constructor, and the designer skips this.
        init()
    End Sub

    Private Sub ControlAdminHealthcareEdit_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
