' Replacement for the MSComm serial ActiveX control (AxMSCommLib.AxMSComm), which cannot run here. It does the real
' work on System.IO.Ports.SerialPort. The device path of COMn is taken from the environment variable WATCHMAN_COMn
' (for instance a pseudo-terminal standing in for the GSM modem), else "COMn". Mono's SerialPort refuses a device
' without modem-control lines (a pseudo-terminal: "Inappropriate ioctl for device" after it has set the line up), so
' such a device is then written as a file.
Imports System.ComponentModel
Imports System.IO.Ports

Namespace AxMSCommLib

    Public Class AxMSComm
        Inherits Control
        Implements ISupportInitialize

        Private port As SerialPort
        Private device As IO.FileStream
        Public CommPort As Short = 1
        Public Settings As String = "9600,n,8,1"
        Public InputLen As Integer
        Public OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property PortOpen() As Boolean
            Get
                Return (port IsNot Nothing AndAlso port.IsOpen) OrElse device IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Not PortOpen Then
                    Dim name As String = Environment.GetEnvironmentVariable("WATCHMAN_COM" & CommPort)
                    If name = "" Then name = "COM" & CommPort
                    Dim s As String() = Settings.Split(","c)
                    Dim parities As String = "noems"
                    port = New SerialPort(name, CInt(s(0)), CType(parities.IndexOf(s(1).ToLower()), Parity), CInt(s(2)), CType(CInt(s(3)), StopBits))
                    Try
                        port.Open()
                    Catch ex As IO.IOException When IO.File.Exists(name)
                        port = Nothing
                        device = New IO.FileStream(name, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
                    End Try
                ElseIf Not value Then
                    If port IsNot Nothing Then port.Close()
                    If device IsNot Nothing Then device.Close()
                    port = Nothing
                    device = Nothing
                End If
            End Set
        End Property

        Public WriteOnly Property Output() As String
            Set(ByVal value As String)
                If device Is Nothing Then
                    port.Write(value)
                Else
                    Dim data As Byte() = System.Text.Encoding.ASCII.GetBytes(value)
                    device.Write(data, 0, data.Length)
                    device.Flush()
                End If
            End Set
        End Property
    End Class

End Namespace
