' Wraps a UPnP device so its text form is the device's friendly name, or a fixed placeholder when
' no device is held.
Imports UPNPLib

Public Class UPnPDeviceListItemWrapper
    Public UPnPDevice As UPnPDevice = Nothing
    Public Sub New(ByVal UPnPDevice As UPnPDevice)
        Me.UPnPDevice = UPnPDevice
    End Sub

    Public Overrides Function ToString() As String
        If Not UPnPDevice Is Nothing Then
            Return UPnPDevice.FriendlyName
        Else
            Return "Not Set!"
        End If

    End Function
End Class
