' Lets the user pick a default printer and a card printer, plus a paper tray for each, from the
' installed printers, and stores the choices in LORVAFENConfiguration. LoadItems fills both
' printer lists, then selects the stored printer and tray values. Selecting a printer raises
' SelectedIndexChanged, which refills that printer's tray list, so a printer must be selected
' before its tray. SaveItems writes the four current selections back.
Imports System.Drawing.Printing

Public Class ControlSettingsPrinter
    Implements ISettingsControl

    Public Sub New()

        ' Dette kald er påkrævet af designeren.
        InitializeComponent()

    End Sub

    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Udskrift"
        End Get
    End Property

    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        init()
    End Sub

    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        LORVAFENConfiguration.PrinterName = ComboBoxDefaultPrinter.SelectedItem
        LORVAFENConfiguration.PrinterPaperSource = ComboBoxDefaultPaperSource.SelectedItem

        LORVAFENConfiguration.CardPrinterName = ComboBoxCardPrinter.SelectedItem
        LORVAFENConfiguration.CardPrinterPaperSource = ComboBoxCardPaperSource.SelectedItem
    End Sub

    Private Sub init()

        Cursor.Current = Cursors.WaitCursor

        GetPrinters(ComboBoxDefaultPrinter)
        GetPrinterTrays(ComboBoxDefaultPrinter, ComboBoxDefaultPaperSource)

        GetPrinters(ComboBoxCardPrinter)
        GetPrinterTrays(ComboBoxCardPrinter, ComboBoxCardPaperSource)

        ' Each printer is selected before its tray because the selection change is what fills the
        ' tray list that the next call searches.
        SetSelectedValue(ComboBoxDefaultPrinter, LORVAFENConfiguration.PrinterName)
        SetSelectedValue(ComboBoxDefaultPaperSource, LORVAFENConfiguration.PrinterPaperSource)

        SetSelectedValue(ComboBoxCardPrinter, LORVAFENConfiguration.CardPrinterName)
        SetSelectedValue(ComboBoxCardPaperSource, LORVAFENConfiguration.CardPrinterPaperSource)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SetSelectedValue(ByRef comboBox As ComboBox, val As String)

        ' Matching is by exact string. A stored name that is no longer installed leaves the box
        ' with no selection, and then its tray list is cleared as well.
        If (comboBox.Items.Contains(val)) Then
            comboBox.SelectedItem = val
        Else
            comboBox.SelectedItem = Nothing
        End If
    End Sub

    Private Sub GetPrinters(ByRef box As ComboBox)
        box.Items.Clear()
        ' Index 0 is a blank entry that stands for "no printer". If enumerating the printers
        ' fails, the disabled box holds only this entry.
        box.Items.Add("")

        Try
            For Each printer As String In PrinterSettings.InstalledPrinters
                box.Items.Add(printer)
            Next
        Catch ex As Exception
            box.Enabled = False
        End Try

        If box.Items.Count > 0 Then
            ' Clear resets the index to -1, so setting 0 raises SelectedIndexChanged, and the
            ' handler clears the matching tray list.
            box.SelectedIndex = 0
        End If
    End Sub

    Private Sub GetPrinterTrays(ByRef printerBox As ComboBox, ByRef trayBox As ComboBox)
        Dim Printer As String = printerBox.SelectedItem
        trayBox.Items.Clear()

        ' A Nothing selection compares equal to "" here, so neither a blank selection nor no
        ' selection loads any trays.
        If Printer <> "" Then

            Dim prtPrinter As PrintDocument = New PrintDocument
            prtPrinter.PrinterSettings.PrinterName = Printer

            ' Setting PrinterName makes PaperSources list the trays of that printer. The first
            ' tray found becomes the default choice.
            For Each source As PaperSource In prtPrinter.PrinterSettings.PaperSources
                trayBox.Items.Add(source.SourceName)
            Next
            If trayBox.Items.Count > 0 Then trayBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub GetOldTrays(PrinterName As String)
        If PrinterName <> "" Then
            Dim prtPrinter As PrintDocument = New PrintDocument
            prtPrinter.PrinterSettings.PrinterName = ComboBoxDefaultPrinter.SelectedItem
            For Each source As PaperSource In prtPrinter.PrinterSettings.PaperSources
                ComboBoxDefaultPaperSource.Items.Add(source.SourceName)
            Next
            If ComboBoxDefaultPaperSource.Items.Count > 0 Then
                ComboBoxDefaultPaperSource.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ComboBoxDefaultPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDefaultPrinter.SelectedIndexChanged
        GetPrinterTrays(ComboBoxDefaultPrinter, ComboBoxDefaultPaperSource)
    End Sub

    Private Sub ComboBoxCardPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCardPrinter.SelectedIndexChanged
        GetPrinterTrays(ComboBoxCardPrinter, ComboBoxCardPaperSource)
    End Sub
End Class
