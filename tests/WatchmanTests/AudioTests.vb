''' <summary>
''' Audio recording and sound detection on the sound-card stand-in (libwinmm.so): its input devices are the WAV files
''' named by WATCHMAN_AUDIO_INPUTS.
''' </summary>
Public Class AudioTests
    ''' <summary>
    ''' The loud samples peak near 16000 / 32768, about half of full scale; the silent file's
    ''' samples are all zero.
    ''' </summary>
    Private Shared ReadOnly Loud As String = MakeWav("loud.wav", 16000)
    Private Shared ReadOnly Silent As String = MakeWav("silent.wav", 0)

    ''' <summary>A 44.1 kHz mono WAV file of one second of a 440 Hz tone of the given amplitude.</summary>
    Private Shared Function MakeWav(ByVal name As String, ByVal amplitude As Integer) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "audiotests-" & name)
        Using w As New NAudio.Wave.WaveFileWriter(file, New NAudio.Wave.WaveFormat(44100, 16, 1))
            For i As Integer = 0 To 44099
                ' WriteSample takes a float from -1 to 1, hence the division by 32768; 44100
                ' samples at 44100 Hz make one second.
                w.WriteSample(CSng(amplitude * Math.Sin(2 * Math.PI * 440 * i / 44100) / 32768))
            Next
        End Using
        Return file
    End Function

    <Fact>
    Public Sub RecordingWritesOneNumberedWavPerCheckedDevice()
        ' The order sets the device indexes: Loud is device 0 and Silent is device 1.
        Environment.SetEnvironmentVariable("WATCHMAN_AUDIO_INPUTS", Loud & ";" & Silent)
        Dim output As String = Path.Combine(Path.GetTempPath(), "audiotests-output")
        If Directory.Exists(output) Then Directory.Delete(output, True)
        ' Not disposed: disposing the form ends the program (frmwebcam_Disposed).
        Dim form As New Watchman.frmwebcam()
        ' recordingpath is private, so reflection sets it to the folder the test has just emptied.
        GetType(Watchman.frmwebcam).GetField("recordingpath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, output)
        form.getaudiodevice()
        form.chlist.SetItemChecked(0, True)
        form.chlist.SetItemChecked(1, True)
        ' Two runs over two checked devices give four files, numbered on from the first run, so
        ' the second run's files are 3 and 4.
        For Each run As Integer In {1, 2}
            form.startaudiorecord()
            Threading.Thread.Sleep(1500)
            form.stopaudiorecord()
        Next
        Dim day As String = Path.Combine(output, "audio", Date.Today.ToString("dd-MM-yyyy"))
        Dim names() As String = Array.ConvertAll(Directory.GetFiles(day), AddressOf Path.GetFileName)
        Array.Sort(names)
        Assert.Equal({"1.wav", "2.wav", "3.wav", "4.wav"}, names)
        ' Files 1 and 3 are the first file of each run; each must last about the 1.5 s recorded
        ' and contain non-zero bytes.
        For Each n As Integer In {1, 3}
            Using r As New NAudio.Wave.WaveFileReader(Path.Combine(day, n & ".wav"))
                Assert.InRange(r.TotalTime.TotalSeconds, 1.3, 1.8)
                Dim samples(1999) As Byte
                r.Position = 44100
                r.Read(samples, 0, samples.Length)
                Assert.Contains(samples, Function(b) b <> 0)
            End Using
        Next
    End Sub

    <Theory>
    <InlineData(0, 1)>
    <InlineData(1, 0)>
    Public Sub DetectionReportsOnlyASoundLouderThanTheLevel(ByVal device As Integer, ByVal expected As Integer)
        Environment.SetEnvironmentVariable("WATCHMAN_AUDIO_INPUTS", Loud & ";" & Silent)
        ' The level is 10 + 50 = 60; the loud device should report one sound and the silent device
        ' none.
        Dim detector As New VoiceRecorder.Audio.AudioRecorder(Val("10") + 50)
        detector.BeginMonitoring(device)
        detector.start_Detection()
        Threading.Thread.Sleep(500)
        ' soundchk is read after half a second of detection and before detection stops.
        Dim heard As Integer = detector.soundchk
        detector.stop_Detection()
        Assert.Equal(expected, heard)
    End Sub
End Class
