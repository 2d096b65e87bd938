''' <summary>
''' Asks whether the calendar should switch to its custom column set-up: one column per day, built
''' from the dentist and chair chosen in the calendar. OK switches (ControlCalendar.SwitchCustomMode).
''' </summary>
Public Class FormCalendarColumSetup
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        LabelText = New System.Windows.Forms.Label
        ButtonOK = New System.Windows.Forms.Button
        ButtonCancel = New System.Windows.Forms.Button

        LabelText.Text = "Vis én kolonne pr. dag for den valgte behandler og stol."
        LabelText.Location = New System.Drawing.Point(12, 12)
        LabelText.Size = New System.Drawing.Size(300, 40)
        ButtonOK.Text = "OK"
        ' A button with a DialogResult closes a modal form when clicked and gives the form that
        ' result, so OK returns DialogResult.OK and Cancel returns DialogResult.Cancel with no
        ' click handlers.
        ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        ButtonOK.Location = New System.Drawing.Point(156, 60)
        ButtonCancel.Text = "Annuller"
        ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ButtonCancel.Location = New System.Drawing.Point(237, 60)

        Me.Text = "Kolonneopsætning"
        ' A fixed dialog border with no maximize or minimize box keeps the 324 by 95 client area
        ' that the hand-placed controls are sized for.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New System.Drawing.Size(324, 95)
        ' Enter clicks OK and Esc clicks Cancel; closing through the title bar's close box also
        ' returns Cancel.
        Me.AcceptButton = ButtonOK
        Me.CancelButton = ButtonCancel
        Me.Controls.AddRange(New System.Windows.Forms.Control() {LabelText, ButtonOK, ButtonCancel})
    End Sub
End Class
