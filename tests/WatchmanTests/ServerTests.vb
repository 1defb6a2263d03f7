Imports System.Net
Imports System.Reflection

''' <summary>
''' The mobile web server as frmwebcam starts it (startmobileserver: host address, port t1c8). Run in a network
''' namespace with only loopback.
''' </summary>
Public Class ServerTests
    Private Const Priv As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Run(ByVal f As Watchman.frmwebcam, ByVal name As String) As Object
        Return GetType(Watchman.frmwebcam).GetMethod(name, Priv).Invoke(f, If(name = "startmobileserver", Nothing, New Object() {f, EventArgs.Empty}))
    End Function

    Private Shared Function StartServer(ByVal port As Integer) As Watchman.frmwebcam
        Dim f As New Watchman.frmwebcam
        f.t1c8.Value = port
        Run(f, "startmobileserver")
        Return f
    End Function

    Private Shared Sub StopServer(ByVal f As Watchman.frmwebcam)
        CType(GetType(Watchman.frmwebcam).GetField("mobileserver", Priv).GetValue(f), Watchman.httpserver).stop()
    End Sub

    ' GET as a browser sends it, in one write (the server reads a request with one Receive), after wait ms; gives the
    ' body and the head.
    Private Shared Function Fetch(ByVal port As Integer, ByVal p As String, Optional ByRef head As String = Nothing, Optional ByVal wait As Integer = 0) As Byte()
        Using c As New Sockets.TcpClient(Dns.GetHostByName(Dns.GetHostName).AddressList(0).ToString, port), all As New MemoryStream
            c.ReceiveTimeout = 20000
            Threading.Thread.Sleep(wait)
            Dim req = Text.Encoding.ASCII.GetBytes("GET " & p & " HTTP/1.1" & vbCrLf & "Host: watchman" & vbCrLf & vbCrLf)
            c.GetStream.Write(req, 0, req.Length)
            c.GetStream.CopyTo(all)
            Dim n = Text.Encoding.ASCII.GetString(all.ToArray).IndexOf(vbCrLf & vbCrLf) + 4
            head = Text.Encoding.ASCII.GetString(all.ToArray, 0, n)
            Return all.ToArray.Skip(n).ToArray
        End Using
    End Function

    <Fact>
    Public Sub GridPageAndCameraImagesOnceBroadcastIsOn()
        Dim f = StartServer(8091)
        Try
            f.ListBox1.Items.AddRange(New Object() {"Camera 1", "Camera 2"})
            f.CamMonitor1 = New Watchman.CameraMonitor1(New PictureBox, Nothing, "Camera1")
            f.CamMonitor2 = New Watchman.CameraMonitor2(New PictureBox, Nothing, "Camera2")
            f.CamMonitor1.btmp = New Bitmap(320, 240)
            f.CamMonitor2.btmp = New Bitmap(320, 240)
            Run(f, "bb3_Click")
            Assert.True(f.brdtmr.Enabled)
            Run(f, "brdtmr_Tick")
            Dim page = Text.Encoding.UTF8.GetString(Fetch(8091, "/allcam"))
            Assert.Contains(":8091/cam2');", page)
            Assert.DoesNotContain(":8091/cam3');", page)
            Using img = Image.FromStream(New MemoryStream(Fetch(8091, "/cam2")))
                Assert.Equal(New Size(160, 120), img.Size)
            End Using
        Finally
            StopServer(f)
        End Try
    End Sub

    <Fact>
    Public Sub StartBroadcastRequestIsCarriedOutByTimer3()
        Dim f = StartServer(8092)
        Try
            ' A phone on a slow network: the request comes half a second after the connection.
            Assert.Contains("watchman:true", Text.Encoding.UTF8.GetString(Fetch(8092, "/startbroadcast", Nothing, 500)))
            Assert.False(f.brdon)
            Run(f, "Timer3_Tick")
            Assert.True(f.brdon)
            Assert.True(f.brdtmr.Enabled)
        Finally
            StopServer(f)
        End Try
    End Sub

    <Fact>
    Public Sub MissingFileGets404()
        Dim f = StartServer(8093)
        Try
            Dim head As String = Nothing
            Fetch(8093, "/nosuchfile.jpg", head)
            Assert.StartsWith("HTTP/1.1 404 Not Found", head)
            ' A type the server does not serve, such as the icon a browser asks for.
            Fetch(8093, "/favicon.ico", head)
            Assert.StartsWith("HTTP/1.1 404 Not Found", head)
        Finally
            StopServer(f)
        End Try
    End Sub
End Class
