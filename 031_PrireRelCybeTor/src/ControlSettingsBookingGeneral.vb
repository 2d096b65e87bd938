' Settings page that moves two print-preview flags, one for cards and one for lists, between the
' shared configuration and two checkboxes. LoadItems fills the boxes from the configuration, and
' SaveItems writes their checked states back.
Imports log4net
Imports PrireRel.Controls
Imports System.Windows.Forms
Imports RenmenoCare.Api.Client.V1
Imports PrireRel.CybeTor.JournalControls
Imports PrireRel.CybeTor.JournalControls.JournalDiagnosisControl

Public Class ControlSettingsBookingGeneral
    Implements ISettingsControl


    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Aftalebog"
        End Get
    End Property

    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        CheckBoxUsePrinterPreview.Checked = Statics.LORVAFENConfiguration.PrinterPreviewCards
        CheckBoxPreviewLists.Checked = Statics.LORVAFENConfiguration.PrinterPreviewLists
    End Sub

    ''' <summary>
    ''' Overwrites both configuration values with whatever the boxes show, so it should follow
    ''' LoadItems.
    ''' </summary>
    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        Statics.LORVAFENConfiguration.PrinterPreviewCards = CheckBoxUsePrinterPreview.Checked
        Statics.LORVAFENConfiguration.PrinterPreviewLists = CheckBoxPreviewLists.Checked
    End Sub
End Class
