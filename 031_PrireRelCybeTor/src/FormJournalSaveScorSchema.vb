''' <summary>
''' Collects a save choice for the caller. Three buttons each store a SCORSaveMode in the public
''' Mode field and close the form with OK. Button2 closes with Cancel and leaves Mode unchanged,
''' which starts as WithoutContinuation, so the caller reads Mode after the dialog returns.
''' </summary>
Public Class FormJournalSaveScorSchema

	Public Mode As SCORSaveMode = SCORSaveMode.WithoutContinuation

	Public Enum SCORSaveMode
		WithoutContinuation
		WithContinuation
		DontSave
	End Enum

	Private Sub ButtonDiscardAdmJournalNote_Click(sender As Object, e As EventArgs) Handles ButtonDiscardAdmJournalNote.Click
		Me.Mode = SCORSaveMode.WithContinuation
		Me.DialogResult = DialogResult.OK
	End Sub

	Private Sub ButtonAddAdmJournalNote_Click(sender As Object, e As EventArgs) Handles ButtonAddAdmJournalNote.Click
		Me.Mode = SCORSaveMode.WithoutContinuation
		Me.DialogResult = DialogResult.OK
	End Sub

	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		Me.DialogResult = DialogResult.Cancel
	End Sub

	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		Me.Mode = SCORSaveMode.DontSave
		Me.DialogResult = DialogResult.OK
	End Sub
End Class
