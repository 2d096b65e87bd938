' Sorts ListView rows by comparing the text of one subitem column, ascending unless constructed
' with another SortOrder.
Imports System
Imports System.Windows.Forms
Imports System.Collections

Class FindKlassIDListViewItemComparer
	Implements IComparer

	Private _column As Integer = 0
	Private _Sorting As SortOrder = SortOrder.Ascending

	Public Sub New()
		MyBase.New()
	End Sub

	Public Sub New(column As Integer)
		MyBase.New()
		_column = column
	End Sub

	Public Sub New(column As Integer, Sorting As SortOrder)
		MyBase.New()
		_column = column
		_Sorting = Sorting
	End Sub

	''' <summary>
	''' Any failure, such as a column past an item's subitems, makes the pair compare equal. Any
	''' order but Ascending negates the result, so "a" against "b" gives -1 ascending and 1
	''' otherwise.
	''' </summary>
	Public Function Compare(x As Object, y As Object) As Int32 Implements IComparer.Compare
		Try
			Dim intReturn As Integer = String.Compare(CType(x, ListViewItem).SubItems(_column).Text, CType(y, ListViewItem).SubItems(_column).Text)
			If _Sorting = SortOrder.Ascending Then
				Return intReturn
			Else
				Return intReturn * -1
			End If
		Catch
		End Try
		Return 0
	End Function
End Class
