''' <summary>
''' Motion detection of frmwebcam (day mode in the form, night mode in a started Watchman) on the stand-in webcam, and
''' the SMS alert of frmsendsms through the modem on a pseudo-terminal.
''' </summary>
Public Class MotionTests
    Implements IDisposable
    ''' <summary>
    ''' A fresh folder per test instance for recordings, snapshots, webcams and the installed copy;
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly output As String = Path.Combine(Path.GetTempPath(), "motiontests-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(output) Then Directory.Delete(output, True)
    End Sub

    Private Shared Function Member(ByVal f As Object, ByVal name As String) As Object
        ' Returns the first instance member of that name, public or not; a missing name throws on
        ' the index.
        Return f.GetType().GetMember(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)(0)
    End Function

    Private Shared Sub Invoke(ByVal f As Object, ByVal name As String, ByVal ParamArray args As Object())
        ' The member must be a method, or the cast fails.
        DirectCast(Member(f, name), Reflection.MethodInfo).Invoke(f, args)
    End Sub

    ''' <summary>A white scene, with a black square in it when something moved.</summary>
    Private Shared Function Scene(ByVal moved As Boolean) As Bitmap
        ' The black square covers 120 x 120 = 14400 of the 76800 pixels, 18.75 % of the scene.
        Dim b As New Bitmap(320, 240)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            If moved Then g.FillRectangle(Brushes.Black, 100, 60, 120, 120)
        End Using
        Return b
    End Function

    ''' <summary>The form in day mode as getset leaves it with the default settings, output into a fresh folder.</summary>
    Private Function DayForm() As Watchman.frmwebcam
        Dim f As New Watchman.frmwebcam
        ' Every key must name a field, since each member is cast to FieldInfo.
        Dim values As New Dictionary(Of String, Object) From {{"motionmode", "day"}, {"ax1", 20}, {"ax2", 20}, {"restartmin", 1}, {"curmotioncam", "Camera 1"}, {"recordingpath", output}}
        For Each v In values
            DirectCast(Member(f, v.Key), Reflection.FieldInfo).SetValue(f, v.Value)
        Next
        f.RadioButton2.Checked = True
        Return f
    End Function

    Private ReadOnly Property Snapshots() As Integer
        Get
            ' Zero while the motiondetection folder does not yet exist.
            If Not Directory.Exists(Path.Combine(output, "motiondetection")) Then Return 0
            Return Directory.GetFiles(Path.Combine(output, "motiondetection"), "*.jpg").Length
        End Get
    End Property

    <Theory, InlineData(False), InlineData(True)>
    Public Sub CompareDotFindsMotionOnlyInAChangedScene(ByVal moved As Boolean)
        ' Compare_Dot returns True for identical scenes. A changed scene returns False and writes
        ' exactly one snapshot.
        Assert.Equal(Not moved, DayForm().Compare_Dot(Scene(False), Scene(moved)))
        Assert.Equal(If(moved, 1, 0), Snapshots)
    End Sub

    ''' <summary>One stand-in webcam showing the still scene; returns its folder.</summary>
    Private Function Webcam() As String
        ' WATCHMAN_WEBCAMS points at the parent, so cam1 is the only camera; the test changes what
        ' it shows by rewriting frame.png.
        Dim cam As String = Path.Combine(output, "webcams", "cam1")
        Directory.CreateDirectory(cam)
        Scene(False).Save(Path.Combine(cam, "frame.png"))
        Environment.SetEnvironmentVariable("WATCHMAN_WEBCAMS", Path.GetDirectoryName(cam))
        Return cam
    End Function

    <Fact>
    Public Sub DayModeSnapshotsAChangeOnTheStandInWebcam()
        Dim cam As String = Webcam()
        Dim f As Watchman.frmwebcam = DayForm()
        Invoke(f, "connectcam")
        Dim nextFrame = Sub()
                            ' btmp is compared by reference, so a new frame object ends the wait;
                            ' it gives up after 100 x 50 ms = 5 s.
                            Dim old As Bitmap = f.CamMonitor1.btmp
                            f.CamMonitor1.startgetframe(False)
                            For i = 1 To 100
                                If f.CamMonitor1.btmp IsNot old Then Exit For
                                Threading.Thread.Sleep(50)
                            Next
                        End Sub
        nextFrame()
        ' bb2, motmr and a first motiontmr tick run in turn on the still scene, and one more frame
        ' and tick follow; neither tick may write a snapshot.
        f.bb2_Click(f.bb2, EventArgs.Empty)
        Invoke(f, "motmr_Tick", f.motmr, EventArgs.Empty)
        Invoke(f, "motiontmr_Tick", f.motiontmr, EventArgs.Empty)
        nextFrame()
        Invoke(f, "motiontmr_Tick", f.motiontmr, EventArgs.Empty)
        Assert.Equal(0, Snapshots)

        ' Only after the scene changes does a tick write the one snapshot.
        Scene(True).Save(Path.Combine(cam, "frame.png"))
        nextFrame()
        Invoke(f, "motiontmr_Tick", f.motiontmr, EventArgs.Empty)
        Assert.Equal(1, Snapshots)
        f.CamMonitor1.StopCapture()
    End Sub

    <Fact>
    Public Sub DayModeTickWithoutACameraFrameEnds()
        Dim f As Watchman.frmwebcam = DayForm()
        ' rsmcnt and the deleted first.jpg set up a tick that needs a first snapshot from a camera
        ' that never delivered a frame.
        DirectCast(Member(f, "rsmcnt"), Reflection.FieldInfo).SetValue(f, 1)
        File.Delete(Path.Combine(Application.StartupPath, "first.jpg"))
        ' No camera has delivered a frame, so the "first" snapshot cannot be taken.
        Dim tick As New Threading.Thread(Sub() Invoke(f, "motiontmr_Tick", f.motiontmr, EventArgs.Empty))
        ' The tick runs on a background thread, so a hang fails the Join after 10 s instead of
        ' blocking the run.
        tick.IsBackground = True
        tick.Start()
        Assert.True(tick.Join(10000))
    End Sub

    <Fact>
    Public Sub NightModeWithNoCameraCheckedRaisesNoAlert()
        Dim f As Watchman.frmwebcam = DayForm()
        ' Night mode with a large mcounter and motion on; the five checkboxes below uncheck every
        ' camera choice.
        For Each v In New Dictionary(Of String, Object) From {{"motionmode", "night"}, {"mcounter", 1000}, {"motonoff", "on"}}
            DirectCast(Member(f, v.Key), Reflection.FieldInfo).SetValue(f, v.Value)
        Next
        ' Timer3 would drive the listed camera, which is not connected here.
        f.Timer3.Enabled = False
        ' One listed camera and recording on, but no camera checked for watching.
        f.recordingon = True
        f.ListBox1.Items.Add(1)
        For Each c As CheckBox In {f.t4c19, f.t4c20, f.t4c21, f.t4c22, f.t4c23}
            c.Checked = False
        Next
        f.motiontmr.Enabled = True
        Invoke(f, "motiontmr_Tick", f.motiontmr, EventArgs.Empty)
        ' The timer state is read before it is switched off, so the check sees what the tick left
        ' and no further tick runs.
        Dim monitoring As Boolean = f.motiontmr.Enabled
        f.motiontmr.Enabled = False
        Assert.True(monitoring)
    End Sub

    <Fact>
    Public Sub NightModeChangeStartsRecordingAndStopsMonitoring()
        Dim cam As String = Webcam()
        ' Settings saved by the program itself: its defaults, then night mode watching all cameras after 1 minute,
        ' motion monitoring resumed at start (act.mul), recordings into the output folder.
        Dim f As New Watchman.frmwebcam
        ' Savedata writes settings.mul beside the test exe, where the copy below picks it up.
        Invoke(f, "setalldefault")
        f.t4c1.Checked = False : f.t4c10.Value = 1 : f.t4c19.Checked = True : f.t1c4.Checked = True : f.t3c2.Text = output
        Invoke(f, "Savedata")
        ' A fresh demo installation (its run counters in step), as LicenceTests starts Watchman.
        Dim dir As String = Path.Combine(output, "install")
        DemoCopy(dir)
        ' Over any settings.mul that a run of Watchman left in install/.
        File.Copy(Path.Combine(Application.StartupPath, "settings.mul"), Path.Combine(dir, "settings.mul"), True)
        ' Removed so later forms in this process do not load these settings.
        File.Delete(Path.Combine(Application.StartupPath, "settings.mul"))
        Dim act As String = Path.Combine(dir, "act.mul")
        ' The test expects the first two lines to read 1 and 0 after the change; the third line is
        ' not checked.
        File.WriteAllLines(act, {"0", "1", "0"})
        Dim watchman As Diagnostics.Process = StartWatchman(dir)
        ' The first comparison (first1.jpg against last1.jpg, the same scene) comes a minute after the start.
        For i = 1 To 240
            If File.Exists(Path.Combine(dir, "last1.jpg")) Then Exit For
            Threading.Thread.Sleep(500)
        Next
        ' The scene changes only after that comparison, so the next one sees the black square.
        Scene(True).Save(Path.Combine(cam, "frame.png"))
        Dim recorded As Integer
        ' Polls for up to 30 s until any jpg appears anywhere under output\CAM1.
        For i = 1 To 60
            Threading.Thread.Sleep(500)
            If Directory.Exists(Path.Combine(output, "CAM1")) Then recorded = Directory.GetFiles(Path.Combine(output, "CAM1"), "*.jpg", SearchOption.AllDirectories).Length
            If recorded > 0 Then Exit For
        Next
        ' act.mul is read before the kill, so it holds what the running program wrote.
        Dim state As String() = File.ReadAllLines(act)
        ' Killing unshare also kills Watchman through --kill-child in StartWatchman.
        watchman.Kill()
        watchman.WaitForExit()
        Assert.True(recorded > 0)
        Assert.Equal({"1", "0"}, state.Take(2))
    End Sub

    <Fact>
    Public Sub SmsAlertSendsTheAtSequenceToEachMobileThroughTheModem()
        Directory.CreateDirectory(output)
        Dim modem As String = Path.Combine(output, "modem"), term As String = Path.Combine(output, "term")
        ' socat links two pseudo-terminals: the program opens the modem end through WATCHMAN_COM3,
        ' and the test plays the modem on the term end.
        Dim socat As Diagnostics.Process = Diagnostics.Process.Start("socat", "pty,raw,echo=0,link=" & modem & " pty,raw,echo=0,link=" & term)
        ' Waits up to 5 s for socat to create both links.
        For i = 1 To 100
            If File.Exists(modem) AndAlso File.Exists(term) Then Exit For
            Threading.Thread.Sleep(50)
        Next
        ' The port number 3 written in the settings below makes the program open COM3, which this
        ' variable maps to the modem end.
        Environment.SetEnvironmentVariable("WATCHMAN_COM3", modem)
        ' settings.mul as the settings save it: line 26 port, 27 baud, 28 mobiles joined, 29-33 mobiles, 34 text.
        Dim lines As String() = Enumerable.Repeat("0", 77).ToArray()
        lines(25) = "3" : lines(26) = "9600" : lines(27) = "9876543210,,1234567890,,"
        lines(28) = "9876543210" : lines(30) = "1234567890" : lines(29) = "" : lines(31) = "" : lines(32) = ""
        lines(33) = "INTRUDER AT HOME"
        Dim settings As String = Path.Combine(Application.StartupPath, "settings.mul")
        ' The same +25 shift the settings use, in its Unicode form.
        Dim encoded As String() = lines.Select(Function(l) String.Concat(l.Select(Function(c) ChrW(AscW(c) + 25)))).ToArray()
        File.WriteAllLines(settings, encoded)

        Dim received As New Text.StringBuilder
        ' hold keeps the modem's side open between the sends, which open and close the port each time.
        Using hold As New FileStream(modem, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), reader As New FileStream(term, FileMode.Open, FileAccess.ReadWrite)
            ' The modem answers each command after a moment, and what comes before its ">" prompt is lost.
            Dim answer = Sub(s As String)
                             ' Every string sent is ASCII, so s.Length is also its byte count.
                             reader.Write(Text.Encoding.ASCII.GetBytes(s), 0, s.Length)
                             reader.Flush()
                         End Sub
            Dim listener As New Threading.Thread(Sub()
                                           Dim buf(255) As Byte, n As Integer
                                           Try
                                               Do
                                                   ' Each chunk is split at CRLF. Every complete line
                                                   ' is recorded and answered after 300 ms: "> " after
                                                   ' AT+CMGS and OK after anything else. A tail with no
                                                   ' CRLF is the message ending in Chr(26) and gets
                                                   ' +CMGS and OK.
                                                   n = reader.Read(buf, 0, buf.Length)
                                                   Dim rest As String = Text.Encoding.ASCII.GetString(buf, 0, n)
                                                   Do While rest <> ""
                                                       Dim k As Integer = rest.IndexOf(vbCrLf)
                                                       Dim part As String = If(k < 0, rest, rest.Substring(0, k + 2))
                                                       SyncLock received
                                                           received.Append(part)
                                                       End SyncLock
                                                       If k < 0 Then
                                                           answer(vbCrLf & "+CMGS: 1" & vbCrLf & vbCrLf & "OK" & vbCrLf)
                                                           Exit Do
                                                       End If
                                                       Threading.Thread.Sleep(300)
                                                       ' Exit Do drops the rest of the chunk.
                                                       If part.StartsWith("AT+CMGS") Then
                                                           answer(vbCrLf & "> ")
                                                           Exit Do
                                                       End If
                                                       answer(vbCrLf & "OK" & vbCrLf)
                                                       rest = rest.Substring(k + 2)
                                                   Loop
                                               Loop While n > 0
                                           Catch ex As Exception
                                           End Try
                                       End Sub)
            listener.IsBackground = True
            listener.Start()
            Dim sms As New Watchman.frmsendsms
            ' Showing the form starts the sends to the configured mobiles.
            sms.Show()
            For i = 1 To 100
                SyncLock received
                    ' Two Chr(26) terminators split the text into more than two parts; "a" &
                    ' Chr(26) & "b" & Chr(26) gives three. That means both messages arrived.
                    If received.ToString().Split(Chr(26)).Length > 2 Then Exit For
                End SyncLock
                Threading.Thread.Sleep(50)
            Next
            ' socat is killed while the streams are still open, ending the pseudo-terminal pair
            ' under the listener's Read.
            socat.Kill()
        End Using
        Dim after As String() = File.ReadAllLines(settings)
        File.Delete(settings)
        ' One full exchange per non-empty mobile, in settings order; the three empty mobile lines
        ' send nothing.
        Assert.Equal("AT" & vbCrLf & "AT+CMGF=1" & vbCrLf & "AT+CMGS=""9876543210""" & vbCrLf & "INTRUDER AT HOME" & Chr(26) &
                     "AT" & vbCrLf & "AT+CMGF=1" & vbCrLf & "AT+CMGS=""1234567890""" & vbCrLf & "INTRUDER AT HOME" & Chr(26), received.ToString())
        ' Sending must leave settings.mul exactly as written.
        Assert.Equal(encoded, after)
    End Sub
End Class
