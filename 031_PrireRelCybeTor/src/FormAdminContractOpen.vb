' Shows one contract's healthcare ids in a list and copies the selected id into a text box. The
' element comes from the constructor, and LoadData fills the title and list from it.
Imports PrireRel.CybeTor.Modules.Contract.Data

Public Class FormAdminContractOpen
    Inherits System.Windows.Forms.Form


    Dim Element As ContractObject 

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The list is not filled here, so LoadData must be called afterwards.
    ''' </summary>
    Public Sub New(Element As ContractObject)
        InitializeComponent()
        Me.Element = Element
        
    End Sub


    Private Sub ListBoxSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxSelection.SelectedIndexChanged


        Dim lvi As ListViewItem = ListBoxSelection.SelectedItem
        ' Each item's Tag holds the same id as its text.
        TextBox1.Text = lvi.Tag
    End Sub

    Public Sub LoadData()
        Text = "Kontrakt " & Element.ContractId & " ("  & Element.Description & ")"
        For Each hid As String In Element.HealthcareIds
            Dim record As New ListViewItem
            record.Text = hid
            record.Tag = hid
            ListBoxSelection.Items.Add(record)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        LoadData()
    End Sub
End Class
