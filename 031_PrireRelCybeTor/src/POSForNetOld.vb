''' <summary>
''' Shared state and routines for one Microsoft.PointOfService scanner: the explorer, the active
''' scanner and an IsOpen flag. ActivateScanner switches device by deactivating the current one,
''' then creating, opening, claiming and enabling the new one; DeactivateScanner releases and closes
''' it. posexplorer must be assigned before ActivateScanner is called, since it is read there
''' directly.
''' </summary>
Public Class POSForNetOld
#Region "member variables"
    Public Shared posexplorer As Microsoft.PointOfService.PosExplorer
    Public Shared activeScanner As Microsoft.PointOfService.Scanner
    Public Shared deviceInfo As Microsoft.PointOfService.DeviceInfo
    Public Shared IsOpen As Boolean
#End Region

#Region "subclass"
    ' Helper Class 
    Public Class PosDevice
        ''' <summary>
        ''' The constructor sets only this field; posCommon is left Nothing.
        ''' </summary>
        Public DeviceInfo As Microsoft.PointOfService.DeviceInfo
        Public posCommon As Microsoft.PointOfService.PosCommon
        Public Sub New(ByVal deviceInfo__1 As Microsoft.PointOfService.DeviceInfo)
            DeviceInfo = deviceInfo__1
        End Sub
    End Class
#End Region

    Public Sub New(ByVal explorer As Microsoft.PointOfService.PosExplorer)
    End Sub

    Public Shared Sub SetOutOfService(ByVal oos As Boolean)

    End Sub
    ''' <summary>
    ''' Release runs before Close only if the device is claimed; a PosException from either is
    ''' swallowed.
    ''' </summary>
    Public Shared Sub DeactivateScanner()
        If activeScanner IsNot Nothing Then
            Try
                If activeScanner.Claimed Then activeScanner.Release()
                activeScanner.Close()
            Catch ex As Microsoft.PointOfService.PosException
            Finally
                ' Runs even after a PosException, so afterwards no scanner is held and IsOpen is
                ' False.
                activeScanner = Nothing
                SetOutOfService(True)
                IsOpen = False
            End Try
        End If
    End Sub

    Public Shared Sub ActivateScanner(ByVal di As Microsoft.PointOfService.DeviceInfo)
        ' The device is reopened only when di does not describe the scanner already active.
        If Not di.IsDeviceInfoOf(activeScanner) Then
            DeactivateScanner()
            Try
                activeScanner = CType(posexplorer.CreateInstance(di), Microsoft.PointOfService.Scanner)
                activeScanner.Open()
                ' Claim waits up to 1000 milliseconds for exclusive access.
                activeScanner.Claim(1000)
                ' The device is enabled before decoding and data events are switched on.
                activeScanner.DeviceEnabled = True
                activeScanner.DecodeData = True
                activeScanner.DataEventEnabled = True
                IsOpen = True
            Catch ex As Microsoft.PointOfService.PosException
                ' On failure IsOpen becomes False and the user sees the message that the scanner
                ' is not available.
                IsOpen = False
                Windows.Forms.MessageBox.Show("Scanneren er ikke tilgængelig")

            End Try
        Else
            IsOpen = False
            Windows.Forms.MessageBox.Show("Scanneren er ikke tilgængelig")

        End If
    End Sub

    Public Shared Sub co_OnStatusUpdateEvent(ByVal source As Object, ByVal d As Microsoft.PointOfService.StatusUpdateEventArgs)
    End Sub
    Public Shared Sub co_OnDirectIOEvent(ByVal source As Object, ByVal d As Microsoft.PointOfService.DirectIOEventArgs)

    End Sub
    Public Shared Sub co_OnErrorEvent(ByVal source As Object, ByVal d As Microsoft.PointOfService.DeviceErrorEventArgs)
        If TypeOf source Is Microsoft.PointOfService.PosCommon Then
            d.ToString()
        End If
    End Sub


    Public Shared Sub co_OnOutputCompleteEvent(ByVal source As Object, ByVal d As Microsoft.PointOfService.OutputCompleteEventArgs)
    End Sub
End Class
