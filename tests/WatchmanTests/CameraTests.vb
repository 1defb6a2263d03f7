''' <summary>
''' Cameras and recording: webcams come from the stand-in (WATCHMAN_WEBCAMS, one
''' subfolder of images per camera), IP cameras from ipcamera.mul beside the exe.
''' </summary>
Public Class CameraTests
    Implements IDisposable
    ''' <summary>
    ''' A separate folder per test instance, holding the camera folders and the recordings.
    ''' </summary>
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), "camtest" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(work)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Cleared so the cameras of this instance are not listed by later tests.
        Environment.SetEnvironmentVariable("WATCHMAN_WEBCAMS", Nothing)
        ' A failed delete is ignored, so cleanup cannot fail a test that already passed.
        Try
            Directory.Delete(work, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>A camera folder of the stand-in with one 640 x 480 image of the colour.</summary>
    Private Function Webcam(ByVal name As String, ByVal c As Color) As String
        ' Under WATCHMAN_WEBCAMS each subfolder of cams is one camera; the folder path is also
        ' what Recorder passes to VideoCaptureDevice.
        Dim dir As String = Path.Combine(work, "cams", name)
        Directory.CreateDirectory(dir)
        Picture(c).Save(Path.Combine(dir, "1.jpg"), Imaging.ImageFormat.Jpeg)
        Return dir
    End Function

    Private Shared Function Picture(ByVal c As Color) As Bitmap
        Dim b As New Bitmap(640, 480)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
        End Using
        Return b
    End Function

    Private Shared Sub Connect(ByVal f As Watchman.frmwebcam)
        ' connectcam is private, so it is invoked by reflection; it lists one ListBox1 item per
        ' camera found.
        GetType(Watchman.frmwebcam).GetMethod("connectcam", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
    End Sub

    ''' <summary>Pumps frames as Timer3 does until the condition holds or 15 s pass.</summary>
    Private Shared Function Pump(ByVal m As Watchman.CameraMonitor1, ByVal done As Func(Of Boolean)) As Boolean
        ' Calls startgetframe every 20 ms. done is evaluated once more at the end, so the result
        ' reflects the final state even on timeout.
        Dim until As Date = Now.AddSeconds(15)
        While Not done() AndAlso Now < until
            m.startgetframe(True)
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    Private Shared Function Near(ByVal p As Color, ByVal c As Color) As Boolean
        ' Each channel may differ by up to 39, which absorbs JPEG error: (30, 230, 10) still
        ' counts as Lime (0, 255, 0).
        Return Math.Abs(CInt(p.R) - c.R) < 40 AndAlso Math.Abs(CInt(p.G) - c.G) < 40 AndAlso Math.Abs(CInt(p.B) - c.B) < 40
    End Function

    <Fact>
    Public Sub WebcamFramesReachThePanel()
        Webcam("a", Color.Lime)
        Environment.SetEnvironmentVariable("WATCHMAN_WEBCAMS", Path.Combine(work, "cams"))
        Dim f As New Watchman.frmwebcam()
        ' The blank image is kept by reference, so any new frame object assigned to Panel1 ends
        ' the pump.
        Dim blank As Image = f.Panel1.Image
        Connect(f)
        Assert.Equal(1, f.ListBox1.Items.Count)
        Assert.True(Pump(f.CamMonitor1, Function() f.Panel1.Image IsNot blank))
        ' Capture stops before the pixel is read, so no later frame replaces the checked image.
        f.CamMonitor1.StopCapture()
        Assert.True(Near(CType(f.Panel1.Image, Bitmap).GetPixel(320, 240), Color.Lime))
    End Sub

    <Fact>
    Public Sub IpCameraOfIpcameraMulShowsItsJpeg()
        Environment.SetEnvironmentVariable("WATCHMAN_WEBCAMS", Nothing)
        Dim jpeg As New MemoryStream()
        Picture(Color.Red).Save(jpeg, Imaging.ImageFormat.Jpeg)
        ' Random's upper bound is exclusive, so the port is 20000 to 39999.
        Dim port As Integer = New Random().Next(20000, 40000)
        Dim server As New Net.HttpListener()
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        Dim serve As New Threading.Thread(Sub()
                                    While server.IsListening
                                        Try
                                            Dim c As Net.HttpListenerContext = server.GetContext()
                                            ' The password contains a comma, so the server returns
                                            ' a frame only if the quoted field in ipcamera.mul is
                                            ' read whole; otherwise it answers 401 and no red
                                            ' image appears.
                                            If c.Request.Headers("Authorization") = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("admin:p,w")) Then
                                                c.Response.OutputStream.Write(jpeg.ToArray(), 0, CInt(jpeg.Length))
                                            Else
                                                c.Response.StatusCode = 401
                                            End If
                                            ' Errors are swallowed so that server.Stop, which
                                            ' makes GetContext throw, ends the loop once
                                            ' IsListening turns False.
                                            c.Response.Close()
                                        Catch ex As Exception
                                        End Try
                                    End While
                                End Sub)
        ' As a background thread it does not keep the test process alive if it is still blocked.
        serve.IsBackground = True
        serve.Start()
        Dim mul As String = Path.Combine(Application.StartupPath, "ipcamera.mul")
        Dim f As New Watchman.frmwebcam()
        Try
            ' One camera per line: address, user, quoted password, then a trailing comma.
            File.WriteAllText(mul, "http://127.0.0.1:" & port & "/cam.jpg,admin,""p,w""," & vbCrLf)
            f.encrypt(mul)
            Dim blank As Image = f.Panel1.Image
            Connect(f)
            Assert.Equal(1, f.ListBox1.Items.Count)
            ' The Tag "ip" shows the camera was taken as an IP camera rather than a webcam.
            Assert.Equal("ip", f.Panel1.Tag)
            Assert.True(Pump(f.CamMonitor1, Function() f.Panel1.Image IsNot blank))
            Assert.True(Near(CType(f.Panel1.Image, Bitmap).GetPixel(320, 240), Color.Red))
        Finally
            ' CamMonitor1 is checked for Nothing because Finally also runs when the connect
            ' failed.
            If f.CamMonitor1 IsNot Nothing Then f.CamMonitor1.StopCapture()
            server.Stop()
            File.Delete(mul)
        End Try
    End Sub

    ''' <summary>A monitor of one stand-in webcam, recording under work\out as bb1 sets it up.</summary>
    Private Function Recorder(ByVal cam As String, ByVal onmotion As Boolean) As Watchman.CameraMonitor1
        ' The name "Camera1" gives the CAM1 folder that Stills looks in.
        Dim m As New Watchman.CameraMonitor1(New PictureBox(), New AForge.Video.DirectShow.VideoCaptureDevice(cam), "Camera1")
        m.drv = True
        m.jpgq = "High"
        m.recordingresolution = "640 X 480"
        m.recordonmotion = onmotion
        m.recpt = Path.Combine(work, "out")
        ' With RecordingPath empty and recpt set, stills go under work\out\CAM1\<today>\1.
        m.RecordingPath = ""
        m.StartRecording()
        Return m
    End Function

    Private Function Stills() As String()
        Dim dir As String = Path.Combine(work, "out", "CAM1", Date.Today.ToString("dd-MM-yyyy"), "1")
        ' Returns an empty array until the first still creates the folder, so conditions can poll
        ' from the start.
        If Not Directory.Exists(dir) Then Return New String() {}
        Return Directory.GetFiles(dir)
    End Function

    <Fact>
    Public Sub RecordingWritesNumberedStillsWithTheDemoStamp()
        Dim m As Watchman.CameraMonitor1 = Recorder(Webcam("a", Color.Lime), False)
        Assert.True(Pump(m, Function() Stills().Length >= 3))
        m.StopRecording()
        m.StopCapture()
        Dim first As String = Nothing
        For Each s As String In Stills()
            ' Names are a counter then hh-mm-ss and AM or PM, the same form MakeStills copies in
            ' ToolsTests.
            Assert.Matches("^\d+-\d\d-\d\d-\d\d-(AM|PM)\.jpg$", Path.GetFileName(s))
            If Path.GetFileName(s).StartsWith("1-") Then first = s
        Next
        Using still As New Bitmap(first)
            Assert.True(Near(still.GetPixel(20, 400), Color.Lime))
            Assert.True(Near(still.GetPixel(480, 285), Color.Black))
            Dim red As Integer = 0
            ' This samples 176 points along one row; more than 20 red ones count as the stamp's
            ' letters.
            For x As Integer = 140 To 490 Step 2
                If Near(still.GetPixel(x, 235), Color.Red) Then red += 1
            Next
            Assert.True(red > 20, "DEMO letters")
        End Using
    End Sub

    <Fact>
    Public Sub RecordOnMotionStopsOnAStillSceneAndResumesOnChange()
        Dim cam As String = Webcam("a", Color.White)
        Dim m As Watchman.CameraMonitor1 = Recorder(cam, True)
        ' Starting at -1 makes the first poll record a change; the pump then ends once the count
        ' has stayed the same for 2 s.
        Dim count As Integer = -1
        Dim changed As Date = Now
        Assert.True(Pump(m, Function()
                                If Stills().Length <> count Then
                                    count = Stills().Length
                                    changed = Now
                                End If
                                Return count > 0 AndAlso Now > changed.AddSeconds(2)
                            End Function))
        ' A steady scene must first produce at least 100 stills before recording stops.
        Assert.True(count >= 100)
        Picture(Color.Blue).Save(Path.Combine(cam, "1.jpg"), Imaging.ImageFormat.Jpeg)
        ' Swapping the camera's only image for blue is the change that must bring new stills.
        Assert.True(Pump(m, Function() Stills().Length > count))
        m.StopRecording()
        m.StopCapture()
    End Sub

    <Fact>
    Public Sub FlusholderdataKeepsTheThreeNewestDaysInDemo()
        ' With dmv True, the oldest day by date must go. The expected names are sorted as text,
        ' not by date.
        Dim days As String() = {"28-11-2026", "30-11-2026", "01-12-2026", "02-12-2026"}
        For Each d As String In days
            Directory.CreateDirectory(Path.Combine(work, "CAM1", d))
        Next
        Dim f As New Watchman.frmwebcam()
        f.t3c2.Text = work
        ' Public is included in the flags, so the field is found whether or not it is public.
        GetType(Watchman.frmwebcam).GetField("recordingpath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).SetValue(f, work)
        GetType(Watchman.frmwebcam).GetField("dmv", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).SetValue(f, True)
        GetType(Watchman.frmwebcam).GetMethod("flusholderdata", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
        Dim left As New List(Of String)
        For Each s As String In Directory.GetDirectories(Path.Combine(work, "CAM1"))
            left.Add(Path.GetFileName(s))
        Next
        left.Sort()
        Assert.Equal(New String() {"01-12-2026", "02-12-2026", "30-11-2026"}, left.ToArray())
    End Sub
End Class
