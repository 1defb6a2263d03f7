' Replacement for the MSComm serial ActiveX control (AxMSCommLib.AxMSComm), which cannot run here. It does the real
' work on System.IO.Ports.SerialPort. The device path of COMn is taken from the environment variable WATCHMAN_COMn
' (for instance a pseudo-terminal standing in for the GSM modem), else "COMn". Mono's SerialPort refuses a device
' without modem-control lines (a pseudo-terminal: "Inappropriate ioctl for device" after it has set the line up), so
' such a device is then opened, written and read (without waiting) through the C library.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Namespace AxMSCommLib

    Public Class AxMSComm
        Inherits Control
        Implements ISupportInitialize

        Private port As SerialPort
        Private device As Integer = -1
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
                Return (port IsNot Nothing AndAlso port.IsOpen) OrElse device >= 0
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
                        ' O_RDWR | O_NOCTTY | O_NONBLOCK
                        device = open(name, 2 Or &H100 Or &H800)
                    End Try
                ElseIf Not value Then
                    If port IsNot Nothing Then port.Close()
                    If device >= 0 Then close(device)
                    port = Nothing
                    device = -1
                End If
            End Set
        End Property

        Public WriteOnly Property Output() As String
            Set(ByVal value As String)
                If device < 0 Then
                    port.Write(value)
                Else
                    Dim data As Byte() = System.Text.Encoding.ASCII.GetBytes(value)
                    ' A full buffer (nothing written) is tried again; a short text goes out whole.
                    Do While write(device, data, CType(data.Length, IntPtr)).ToInt32() < 0
                        Threading.Thread.Sleep(1)
                    Loop
                End If
            End Set
        End Property

        ' What has come in since the last call (InputLen 0: all of it), "" when nothing has.
        Public ReadOnly Property Input() As Object
            Get
                If device < 0 Then Return port.ReadExisting()
                Dim buf(1023) As Byte
                Dim n As Integer = read(device, buf, CType(buf.Length, IntPtr)).ToInt32()
                Return System.Text.Encoding.ASCII.GetString(buf, 0, Math.Max(n, 0))
            End Get
        End Property

        ' Bytes written and not yet sent; a device is written at once.
        Public ReadOnly Property OutBufferCount() As Integer
            Get
                If device < 0 Then Return port.BytesToWrite
                Return 0
            End Get
        End Property

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function open(ByVal path As String, ByVal flags As Integer) As Integer
        End Function

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function read(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
        End Function

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function write(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
        End Function

        <DllImport("libc")>
        Private Shared Function close(ByVal fd As Integer) As Integer
        End Function
    End Class

End Namespace
