Imports PrireRel.Data

Partial Public Class ControlAdminChairEdit

    Private Chair As PrireRel.General.ChairObject

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        If Not Me.DesignMode Then
            Call init()
        End If

    End Sub

    Private Sub init()

        If Not Me.DesignMode Then

            ' Get the list of clinics
            Me.ComboBoxClinic.Bind(Data.DataManagerFactory.ClinicDataManager.GetDataList(), "Name")

            ' Add the items to the Xray-dropdown
            Me.ComboBoxX.Items.Add("Ja")
            Me.ComboBoxX.Items.Add("Nej")

        End If

    End Sub

    Public Overrides Sub SetDataObject(ByRef DataObject As PrireRel.Data.DataObject)

        ' Tjek om det drejer sig om et nyt stol
        If DataObject Is Nothing Then
            Chair = New PrireRel.General.ChairObject()
            ' The clinic list needs at least one entry, or setting index 0 throws.
            Me.ComboBoxClinic.SelectedIndex = 0
            Me.ComboBoxX.SelectedIndex = 0
            Me.TextBoxName.Text = "Ny stol"
            ' A new chair counts as changed so it can be saved unedited.
            Me.HasChanges = True
            Exit Sub
        End If

        Chair = DataObject

        ' Loop gennem de klinikker der er i combo-box'en 
        ' Hvis klinikkens-id stemmer overens med der's der er tilknyttet stolen
        ' så vælges den som den valgte
        Dim c As PrireRel.General.ClinicObject
        For Each c In Me.ComboBoxClinic.Items
            If (c.ClinicId = Chair.ClinicId) Then
                Me.ComboBoxClinic.SelectedItem = c
                Exit For
            End If
        Next

        ' Vælg Ja/Nej
        If Chair.HasXray Then
            ' Index 0 is the first item added in init, so the order there decides which choice
            ' means X-ray, here and in GetDataObject.
            Me.ComboBoxX.SelectedIndex = 0
        Else
            Me.ComboBoxX.SelectedIndex = 1
        End If

        Me.TextBoxName.Text = Chair.Name

        ' Keep this after the name is set, because assigning TextBoxName.Text raises
        ' TextChanged, which sets HasChanges back to True.
        Me.HasChanges = False

    End Sub

    Public Overrides Function GetDataObject() As PrireRel.Data.DataObject

        ' Update the DataObject with form data before returning it
        Chair.Name = Me.TextBoxName.Text

        ' A clinic must be selected, or c is Nothing and reading ClinicId throws.
        Dim c As PrireRel.General.ClinicObject = CType(Me.ComboBoxClinic.SelectedItem(), PrireRel.General.ClinicObject)
        Chair.ClinicId = c.ClinicId

        ' Select HasXray from selected index
        If Me.ComboBoxX.SelectedIndex = 0 Then
            Chair.HasXray = True
        Else
            Chair.HasXray = False
        End If

        Chair.IsActive = True

        Return Chair

    End Function

    Private Sub TextBoxName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxName.TextChanged

        If Not Me.DesignMode Then
            Me.HasChanges = True
        End If

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on user choices, not when SetDataObject sets the
    ''' selection in code.
    ''' </summary>
    Private Sub ComboBoxClinic_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxClinic.SelectionChangeCommitted

        If Not Me.DesignMode Then
            Me.HasChanges = True
        End If

    End Sub

    Private Sub ComboBoxX_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxX.SelectionChangeCommitted

        If Not Me.DesignMode Then
            Me.HasChanges = True
        End If

    End Sub

End Class
