' Edit panel for a single institution. SetDataObject loads a record into the text boxes, or starts
' a blank one when given Nothing. GetDataObject checks the boxes and writes them back into that
' same object. Edits to the text boxes set HasChanges, so the host can tell the record was
' modified.
Imports PrireRel.Data
Imports PrireRel.General

Public Class ControlAdminInstitutionEdit
    Inherits PrireRel.CybeTor.Admin.UI.EditableDataObjectControl

    Private Institution As InstitutionObject

    Private Sub init()
        If DesignMode Then Return
    End Sub

    Public Overrides Sub SetDataObject(ByRef DataObject As PrireRel.Data.DataObject)
        ' Nothing means a new record, and only in this case is the Id box unlocked; an existing
        ' record keeps its Id fixed.
        If DataObject Is Nothing Then
            Institution = New InstitutionObject()
            Me.TextBoxName.Text = "Ny institution"
            Me.TextBoxId.Text = ""
            Me.TextBoxId.Enabled = True

            HasChanges = True
        Else
            Institution = CType(DataObject, InstitutionObject)
            TextBoxName.Text = Institution.Name
            TextBoxShortName.Text = Institution.ShortName
            TextBoxSortOrder.Text = Institution.SortOrder.ToString
            TextBoxId.Text = Institution.InstitutionId.ToString()
            TextBoxId.Enabled = False
            ' This is set last because filling the boxes above fires TextChanged, which would
            ' otherwise leave an untouched record flagged as changed.
            HasChanges = False
        End If
    End Sub

    Public Overrides Function GetDataObject() As PrireRel.Data.DataObject
        ' An empty sort order is allowed and becomes 0. Any other non-numeric text returns Nothing
        ' before the object is modified.
        If Not IsNumeric(TextBoxSortOrder.Text) AndAlso TextBoxSortOrder.Text <> String.Empty Then
            MsgBox("Feltet 'Sorteringsrækkefølge' har en ugyldig værdi. Feltet skal være tomt eller indeholde en talværdi.")
            Return Nothing
        End If

        Institution.Name = TextBoxName.Text
        Institution.ShortName = TextBoxShortName.Text
        If IsNumeric(TextBoxSortOrder.Text) Then
            Institution.SortOrder = CInt(TextBoxSortOrder.Text)
        Else
            Institution.SortOrder = 0 ' Default value.
        End If

        Dim Id As Integer
        ' The Id must parse as a nonzero integer, so "" or "0" fails. Name, ShortName and
        ' SortOrder are already written at this point, so a failure here still leaves those values
        ' on the object.
        If Integer.TryParse(TextBoxId.Text, Id) AndAlso Id <> 0 Then
            Institution.InstitutionId = Id
        Else
            MsgBox("ID skal være udfyldt, og være forskelligt fra '0'")
            Return Nothing ' signal cancellation or error.
        End If

        Return Institution
    End Function


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        If Not DesignMode Then
            init()
        End If
    End Sub

    Private Sub TextBoxName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxName.TextChanged, TextBoxShortName.TextChanged, TextBoxSortOrder.TextChanged
        If DesignMode Then Return
        HasChanges = True
    End Sub

    Private Sub ComboBoxClinic_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        If DesignMode Then Return
        HasChanges = True
    End Sub

    Private Sub ComboBoxX_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        If DesignMode Then Return
        HasChanges = True
    End Sub
End Class
