' Fills the new-status combo box from keyword lists and reports the status the user chose and
' whether the delete box is ticked. The list specific to the event is bound first, if it exists.
' The general default list, ordered by SortNo, is then appended after it. SetEventIdForLookup must
' run before the dialog is shown so that the combo box has items.
Option Strict On 
Option Explicit On 


Partial Public Class FormEventStatus
    Inherits System.Windows.Forms.Form

    Public Function GetStatus() As String
		' Text returns the displayed text, so it can differ from any list item if the user types
		' into the box.
		Return Me.ComboBoxNewStatus.Text
	End Function

    Public Function GetDeleteOption() As Boolean
        Return Me.CheckBoxDelete.Checked
    End Function

    Public Function SetEventIdForLookup(ByVal eventIdForLookup As String) As Boolean
        Dim keyword As General.Keyword

        ' The event-specific keyword name is formed by appending the event id to the base prefix.
        keyword = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("patientEventDefaultText_" + eventIdForLookup)

        If Not keyword Is Nothing Then
            PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.Populate("patientEventDefaultText_" + eventIdForLookup, Me.ComboBoxNewStatus)
        End If


        keyword = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("patientEventDefaultText")

        If Not keyword Is Nothing Then
            ' DataSource is expected to be Nothing or an ArrayList here. CType throws on any other
            ' list type.
            Dim statusList As ArrayList = CType(Me.ComboBoxNewStatus.DataSource, ArrayList)

            If statusList Is Nothing Then
                statusList = New ArrayList
                statusList.AddRange(keyword.Items.OrderBy(Function(kw) kw.SortNo).ToArray())

                Me.ComboBoxNewStatus.DataSource = statusList
            Else
                statusList.AddRange(keyword.Items.OrderBy(Function(kw) kw.SortNo).ToArray())

                With Me.ComboBoxNewStatus
                    ' An ArrayList sends no change notifications, so binding is suspended and
                    ' resumed around reassigning the same list. This makes the appended items
                    ' appear.
                    .BindingContext(.DataSource).SuspendBinding()

                    .DataSource = statusList

                    .BindingContext(.DataSource).ResumeBinding()
                End With
            End If
        End If

        ' Returns True only when at least one status is available, and selects the first status as
        ' the default.
        If Me.ComboBoxNewStatus.Items.Count > 0 Then
            Me.ComboBoxNewStatus.SelectedIndex = 0

            Return True
        Else
            Return False
        End If
    End Function

    Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

End Class
