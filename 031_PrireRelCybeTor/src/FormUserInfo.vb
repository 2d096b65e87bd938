' Shows a dialog with the logged-in user and the current deciding dentist, both read from shared
' static state in Statics. On load it fills the labels, blanks them when either object is Nothing,
' and joins the user's roles into one comma-separated line of display names. The change button
' lets the user pick a new decider in FormSelectDentist, passes it to Main.SetDecider and then
' refreshes the decider labels.
Option Strict On
Option Explicit On 

Public Class FormUserInfo
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub FormUserInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim role As String
		' Cleared first so the join loop below can treat empty text as "no role added yet", and so
		' no designer text is left when there is no user.
		LabelRoles.Text = ""

		If Not PrireRel.Framework.Statics.TMCUser Is Nothing Then
			LabelTextUserId.Text = PrireRel.Framework.Statics.TMCUser.UserId.ToString()
			LabelTextUserName.Text = PrireRel.Framework.Statics.TMCUser.Name
			LabelTextUserLoginId.Text = PrireRel.Framework.Statics.TMCUser.UserName
		Else
			LabelTextUserId.Text = ""
			LabelTextUserName.Text = ""
			LabelTextUserLoginId.Text = ""
		End If

        If Not PrireRel.Framework.Statics.CurrentDecider Is Nothing Then
            LabelTextDeciderLoginId.Text = PrireRel.Framework.Statics.CurrentDecider.UserName
            LabelTextDeciderDentistId.Text = PrireRel.Framework.Statics.CurrentDecider.UserId.ToString()
            LabelTextDeciderName.Text = PrireRel.Framework.Statics.CurrentDecider.Name
        Else
            LabelTextDeciderLoginId.Text = ""
            LabelTextDeciderDentistId.Text = ""
            LabelTextDeciderName.Text = ""
        End If

        ' With no user there are no roles to list, so LabelRoles stays empty.
        If PrireRel.Framework.Statics.TMCUser Is Nothing Then
            Return
        End If

        ' Matching is case-insensitive, and unknown role names are shown unchanged. For example,
        ' "LORVAFENAdmin", "tmtdentist" and "Other" display as "Administrator, Tandlæge, Other".
        For Each role In PrireRel.Framework.Statics.TMCUser.Roles
            Select Case role.ToLower
                Case "LORVAFENAdmin".ToLower
                    role = "Administrator"
                Case "LORVAFENDentist".ToLower
                    role = "Tandlæge"
                Case "LORVAFENAssistant".ToLower
                    role = "Assistent"
                Case "LORVAFENAccounting".ToLower
                    role = "Regningsansvarlig"
            End Select

            ' Empty text means this is the first role, so no leading separator is added; for
            ' example, two roles become "Administrator, Assistent".
            If LabelRoles.Text.Length > 0 Then
                LabelRoles.Text &= ", " & role
            Else
                LabelRoles.Text = role
            End If
        Next
    End Sub

#Region " Eventhandlere "
	Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
		Me.Close()
	End Sub

#End Region

    Private Sub ButtonChangeDeciderDentist_Click(sender As Object, e As EventArgs) Handles ButtonChangeDeciderDentist.Click
        ' Using disposes the modal dialog once its selection has been read.
        Using newDecider As New FormSelectDentist

        If newDecider.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Main.SetDecider(newDecider.SelectedDeciderDentist)

            ' The labels are read back from Statics, not from the dialog, so they show whatever
            ' SetDecider stored.
            With PrireRel.Framework.Statics.CurrentDecider
                LabelTextDeciderDentistId.Text = .UserId.ToString
                LabelTextDeciderName.Text = .Name
                LabelTextDeciderLoginId.Text = .UserName
            End With
        End If
        End Using
    End Sub
End Class
