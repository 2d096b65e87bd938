' Booking defaults settings panel: when the user is authenticated, the constructor fills the type
' and status combo boxes from the data managers. LoadItems then copies the stored configuration
' into the controls, and SaveItems writes the controls back. The constructor must run before
' LoadItems so that the combos hold items to select. Authentication decides whether the controls
' are enabled and whether anything is saved. The checkbox handlers enable each combo only while
' its checkbox is ticked.
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Data

Public Class ControlSettingsBooking
    Implements ISettingsControl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If PrireRel.Framework.Statics.TMCUser.Authenticated Then
            ComboBoxDefaultBookingType.Enabled = True
            CheckBoxUseDefaultBookingType.Enabled = True
            ComboBoxDefaultBookingStatus.Enabled = True
            CheckBoxUseDefaultBookingStatus.Enabled = True
            ' If no booking type manager exists, the type combo stays empty and LoadItems'
            ' ContainsValue check selects nothing.
            If DataManagerFactory.BookingTypeDataManager IsNot Nothing Then
                ' Only types whose isArchived field is False are listed, with Description as the
                ' display text, and the configured default type is passed along.
                DataManagerFactory.BookingTypeDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("isArchived", False)).PopulateEnsurePresence(ComboBoxDefaultBookingType, Statics.LORVAFENConfiguration.DefaultBookingType, "Description")
            End If

            ' Populate the combo box with all the booking status keywords
            DataManagerFactory.KeywordDataManager.Populate("bookingStatus", ComboBoxDefaultBookingStatus)
        Else
            ' Unauthenticated users get all four controls disabled, and neither combo is
            ' populated.
            ComboBoxDefaultBookingType.Enabled = False
            CheckBoxUseDefaultBookingType.Enabled = False
            ComboBoxDefaultBookingStatus.Enabled = False
            CheckBoxUseDefaultBookingStatus.Enabled = False
        End If
    End Sub

    Private ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Aftale"
        End Get
    End Property

    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        ' Tick off the checkbox if specified in config.
        CheckBoxUseDefaultBookingType.Checked = Statics.LORVAFENConfiguration.UseDefaultBookingType

        ' Select the correct item in the combobox.
        ' It's important to do it this way, or else the data manager will
        ' convert items' tostring()-function, we don't want that in this particular case.
        If ComboBoxDefaultBookingType.ContainsValue(Statics.LORVAFENConfiguration.DefaultBookingType.ToString) Then
            ' When the stored value is not in the list, the combo keeps whatever selection it
            ' already had.
            ComboBoxDefaultBookingType.SelectedValue = Statics.LORVAFENConfiguration.DefaultBookingType.ToString
        End If

        ' Setting Checked above can fire the CheckedChanged handler, which enables the combo on
        ' the checkbox alone, so this line must come afterwards to reapply the authentication
        ' condition.
        ComboBoxDefaultBookingType.Enabled = CheckBoxUseDefaultBookingType.Checked AndAlso PrireRel.Framework.Statics.TMCUser.Authenticated

        CheckBoxUseDefaultBookingStatus.Checked = Statics.LORVAFENConfiguration.UseDefaultBookingStatus

        If ComboBoxDefaultBookingStatus.ContainsValue(Statics.LORVAFENConfiguration.DefaultBookingStatus.ToString) Then
            ComboBoxDefaultBookingStatus.SelectedValue = Statics.LORVAFENConfiguration.DefaultBookingStatus.ToString
        End If

        ComboBoxDefaultBookingStatus.Enabled = CheckBoxUseDefaultBookingStatus.Checked AndAlso PrireRel.Framework.Statics.TMCUser.Authenticated

        ' The integer offset is shown as text, for example 5 becomes "5".
        TextBoxWarningStatusChangeFutureOffset.Text = CType(Statics.LORVAFENConfiguration.BookingWarningStatusChangeFutureOffset, String)
    End Sub

    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        ' Without authentication the method returns and leaves the configuration untouched.
        If PrireRel.Framework.Statics.TMCUser.Authenticated = True Then
            ' Save which value has been selected in the combobox.
            Statics.LORVAFENConfiguration.UseDefaultBookingType = CheckBoxUseDefaultBookingType.Checked

            ' The type is stored only while its checkbox is ticked, whereas the status below is
            ' stored whatever its checkbox says.
            If CheckBoxUseDefaultBookingType.Checked Then
                If ComboBoxDefaultBookingType.SelectedValue IsNot Nothing Then
                    Statics.LORVAFENConfiguration.DefaultBookingType = CType(ComboBoxDefaultBookingType.SelectedValue, Integer)
                End If
            End If

            Statics.LORVAFENConfiguration.UseDefaultBookingStatus = CheckBoxUseDefaultBookingStatus.Checked

            If ComboBoxDefaultBookingStatus.SelectedValue IsNot Nothing Then
                ' The selected value passes through Integer before becoming a string, so a
                ' non-numeric value throws here.
                Statics.LORVAFENConfiguration.DefaultBookingStatus = CType(CType(ComboBoxDefaultBookingStatus.SelectedValue, Integer), String)
            End If

            Try
                ' Empty or non-numeric text such as "abc" fails the conversion, and the catch then
                ' stores 0.
                Statics.LORVAFENConfiguration.BookingWarningStatusChangeFutureOffset = CType(TextBoxWarningStatusChangeFutureOffset.Text, Integer)
            Catch ex As Exception
                Statics.LORVAFENConfiguration.BookingWarningStatusChangeFutureOffset = 0
            End Try

        End If
    End Sub

    Private Sub CheckBoxUseDefaultBookingType_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseDefaultBookingType.CheckedChanged
        ' This handler ignores authentication, so only the disabled checkbox stops an
        ' unauthenticated user from changing it.
        ComboBoxDefaultBookingType.Enabled = CheckBoxUseDefaultBookingType.Checked
    End Sub

    Private Sub CheckBoxUseDefaultBookingStatus_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseDefaultBookingStatus.CheckedChanged
        ComboBoxDefaultBookingStatus.Enabled = CheckBoxUseDefaultBookingStatus.Checked
    End Sub
End Class
