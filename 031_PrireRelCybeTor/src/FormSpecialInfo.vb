' Shows a list of SpecialInfoBag entries in a list view, one row each with created date, special,
' text, invoice id and external invoice id. Entries marked as conflicts get a red background and
' are counted into a label. Assigning Specials is what rebuilds the rows and the count.
Imports PrireRel.CybeTor.Modules.Economy.Controls

Public Class FormSpecialInfo


    Private _Specials As ArrayList
    Public Property Specials() As ArrayList
        Get
            Return _Specials
        End Get
        Set(ByVal Val As ArrayList)
            _Specials = Val
            ' Rows reflect the list at the moment of assignment, so later changes to the same
            ' ArrayList stay hidden until it is assigned again.
            UpdateListView()
        End Set
    End Property


    Private Sub UpdateListView()
        Dim LVI As ListViewItem

        Dim SPI As SpecialInfoBag
        Dim Index As Integer = 0
        Dim FirstConflictIndex As Object = -1
        ' The count is reset here because each assignment rebuilds the list from scratch.
        ConflictCount = 0
        ListViewSpecials.Items.Clear()

        For Each SPI In _Specials
            LVI = New ListViewItem(New String() {SPI.Created.ToShortDateString, SPI.Special.ToString, SPI.SpecialText, SPI.InvoiceId, SPI.ExternalInvoiceId})
            If SPI.IsConflict Then
                LVI.BackColor = Drawing.Color.Red
                ConflictCount += 1
                If FirstConflictIndex = -1 Then
                    FirstConflictIndex = Index
                End If
            End If

            ' The row's Tag holds its source entry, so code reading a row can get back the
            ' SpecialInfoBag.
            LVI.Tag = SPI
            Index += 1
            ListViewSpecials.Items.Add(LVI)
        Next

        LabelConflictCount.Text = ConflictCount.ToString

    End Sub

    Private ConflictCount As Integer = 0


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
