' Replacement for the MSComm serial ActiveX control (AxMSCommLib.AxMSComm), which cannot run here. It does the real
' work on System.IO.Ports.SerialPort. The device path of COMn is taken from the environment variable WATCHMAN_COMn
' (for instance a pseudo-terminal standing in for the GSM modem), else "COMn".
Imports System.ComponentModel
Imports System.IO.Ports

Namespace AxMSCommLib

    Public Class AxMSComm
        Inherits Control
        Implements ISupportInitialize

        Private port As SerialPort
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
                Return port IsNot Nothing AndAlso port.IsOpen
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Not PortOpen Then
                    Dim name As String = Environment.GetEnvironmentVariable("WATCHMAN_COM" & CommPort)
                    If name = "" Then name = "COM" & CommPort
                    Dim s As String() = Settings.Split(","c)
                    Dim parities As String = "noems"
                    port = New SerialPort(name, CInt(s(0)), CType(parities.IndexOf(s(1).ToLower()), Parity), CInt(s(2)), CType(CInt(s(3)), StopBits))
                    port.Open()
                ElseIf Not value AndAlso port IsNot Nothing Then
                    port.Close()
                    port = Nothing
                End If
            End Set
        End Property

        Public WriteOnly Property Output() As String
            Set(ByVal value As String)
                port.Write(value)
            End Set
        End Property
    End Class

End Namespace
