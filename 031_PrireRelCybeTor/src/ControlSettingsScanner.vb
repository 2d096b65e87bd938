' Provides the scanner page of the settings dialog. LoadItems copies the stored device id, preview
' flag and target DPI from the shared configuration into the controls, and SaveItems writes them
' back. The select button opens the WIA device picker and updates both the kept id and the
' displayed name.
Imports log4net
Imports WIA
Imports System.Runtime.InteropServices

Partial Public Class ControlSettingsScanner
    Implements ISettingsControl

    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Holds the id that SaveItems stores, because the text box shows only the device name.
    ''' </summary>
    Private scannerDeviceId As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Scanner"
        End Get
    End Property

    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        scannerDeviceId = Statics.LORVAFENConfiguration.GetScannerDeviceId()
        Me.TextBoxScannerId.Text = GetScannerNameFromId(scannerDeviceId)
        Me.CheckBoxShowPreview.Checked = Statics.LORVAFENConfiguration.GetScannerShowPreview()
        ' DPI round-trips as text: it is shown with CStr here and parsed back with CInt in
        ' SaveItems.
        Me.ComboBoxDPI.Text = CStr(Statics.LORVAFENConfiguration.GetScannerTargetDPI())
    End Sub

    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        Statics.LORVAFENConfiguration.SetScannerDeviceId(scannerDeviceId)
        Statics.LORVAFENConfiguration.SetScannerShowPreview(Me.CheckBoxShowPreview.Checked)
        Statics.LORVAFENConfiguration.SetScannerTargetDPI(CInt(Me.ComboBoxDPI.Text))
    End Sub

    Private Sub ButtonFontSel_Click(sender As Object, e As EventArgs) Handles ButtonFontSel.Click

        Dim dlg As New CommonDialogClass()
        Dim selectedDevice As Device
        Try
            ' With the cancel-error flag False, a cancelled dialog yields Nothing, which the check
            ' below skips, so the current id stays.
            selectedDevice = dlg.ShowSelectDevice(WiaDeviceType.ScannerDeviceType, True, False)
        Catch ex As COMException
            ' Only this error code ends the click with a message to the user. Any other COM error
            ' is logged and rethrown.
            If ex.ErrorCode = &H80210015 Then
                log.Error("No WIA compatible scanner attached...", ex)
                MessageBox.Show("Ingen WIA kompatibel scanner er tilsluttet.")
                Return
            End If
            log.Error("Unknown COM error ", ex)
            Throw ex
        End Try

        If selectedDevice IsNot Nothing Then
            scannerDeviceId = selectedDevice.DeviceID
            Me.TextBoxScannerId.Text = GetScannerNameFromId(selectedDevice.DeviceID)
        End If
    End Sub

    ''' <summary>
    ''' The name of the attached WIA device with this id; empty when no attached device has it.
    ''' </summary>
    Private Function GetScannerNameFromId(ByVal deviceId As String) As String
        ' Enumerates only devices attached now. An id stored for an unplugged scanner shows an
        ' empty name but is still kept and saved.
        For Each info As DeviceInfo In New DeviceManager().DeviceInfos
            If info.DeviceID = deviceId Then
                Return CStr(info.Properties("Name").Value)
            End If
        Next
        Return ""
    End Function

End Class
