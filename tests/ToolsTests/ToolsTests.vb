' Flushdata and VideoCompressor run as Watchman starts them: settings.mul beside the exe, then the exe.
Imports AForge.Video.FFMPEG

Public Class ToolsTests
    Implements IDisposable
    ''' <summary>
    ''' The tools start from this folder and read settings.mul beside their exe, so WriteSettings
    ''' writes it here and not into outDir.
    ''' </summary>
    Private ReadOnly exeDir As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Each test instance gets a fresh folder, so runs do not share day folders; Dispose removes it
    ''' along with everything the tools wrote into it.
    ''' </summary>
    Private ReadOnly outDir As String = Path.Combine(Path.GetTempPath(), "toolstests-" & Guid.NewGuid.ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(outDir) Then Directory.Delete(outDir, True)
    End Sub

    ' settings.mul as Watchman writes it: 77 lines, every character +25; line 11 keep-N, line 12 output folder.
    Private Sub WriteSettings(ByVal keep As String)
        Dim lines(76) As String
        For i As Integer = 0 To 76 : lines(i) = "0" : Next
        lines(10) = keep : lines(11) = outDir
        Using sw As New StreamWriter(Path.Combine(exeDir, "settings.mul"), False)
            For Each l As String In lines
                ' Each character is shifted up 25 codes, so a keep value of "2" (code 50) is
                ' written as "K" (code 75).
                sw.WriteLine(String.Concat(l.Select(Function(c) Chr(Asc(c) + 25))))
            Next
        End Using
    End Sub

    Private Function Start(ByVal exe As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(exeDir, exe) & """")
        psi.UseShellExecute = False
        ' MONO_IOMAP=all lets Mono resolve paths whatever their case or slash direction.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ' Stills named as the recorder names them, 8 a second from 10:05:30 AM.
    Private Sub MakeStills(ByVal folder As String, ByVal count As Integer)
        Directory.CreateDirectory(folder)
        For i As Integer = 1 To count
            Using b As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.Navy)
                ' Integer division puts eight stills in each second: stills 1 to 8 get second 30,
                ' 9 to 16 get 31, and still 40 gets 30 + 39 \ 8 = 34.
                b.Save(Path.Combine(folder, i & "-10-05-" & (30 + (i - 1) \ 8) & "-AM.jpg"), Imaging.ImageFormat.Jpeg)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' "two" is not a number, so every day folder stays. The expected names are in text order,
    ''' which differs from date order for these four folders, so keeping the last two by name would
    ''' remove different days.
    ''' </summary>
    <Theory>
    <InlineData("2", "01-12-2026,14-12-2026")>
    <InlineData("two", "01-12-2026,14-12-2026,30-11-2026,31-12-2025")>
    Public Sub Flushdata_KeepsTheNewestDaysByDate(ByVal keep As String, ByVal expected As String)
        Dim kinds() As String = {"audio", "CAM1", "CAM2", "CAM3", "CAM4"}
        For Each k As String In kinds
            For Each d As String In {"30-11-2026", "01-12-2026", "31-12-2025", "14-12-2026"}
                Directory.CreateDirectory(Path.Combine(outDir, k, d))
            Next
        Next
        WriteSettings(keep)
        ' Captured before the run, so the check below compares the file byte for byte with what
        ' WriteSettings produced.
        Dim settings As Byte() = File.ReadAllBytes(Path.Combine(exeDir, "settings.mul"))
        ' WaitForExit returns False after 60 s, which fails the test instead of hanging it.
        Assert.True(Start("Flushdata.exe").WaitForExit(60000))
        ' Read and stored again as it was, also when the keep count is not a number.
        Assert.Equal(settings, File.ReadAllBytes(Path.Combine(exeDir, "settings.mul")))
        For Each k As String In kinds
            ' GetDirectories has no fixed order, so the names are sorted before joining.
            Assert.Equal(expected, String.Join(",", Directory.GetDirectories(Path.Combine(outDir, k)).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n)))
        Next
    End Sub

    <Fact>
    Public Sub VideoCompressor_MakesCaptionedAviOfSession_AndSkipsDaysBeyondTheNewest()
        Dim session As String = Path.Combine(outDir, "CAM1", "01-12-2026", "1")
        ' Forty stills span seconds 30 to 34, the span the avi name below must show.
        MakeStills(session, 40)
        MakeStills(Path.Combine(outDir, "CAM1", "30-11-2026", "1"), 10)
        MakeStills(Path.Combine(outDir, "CAM1", "31-12-2025", "1"), 26)
        WriteSettings("2")
        Dim p As Process = Start("VideoCompressor.exe")
        Dim until As Date = Now.AddSeconds(90)
        ' Both conditions must hold: the stills are gone and an avi exists; 90 s caps the wait.
        While (Directory.GetFiles(session, "*.jpg").Length > 0 OrElse Directory.GetFiles(session, "*.avi").Length = 0) AndAlso Now < until
            Threading.Thread.Sleep(500)
        End While
        Threading.Thread.Sleep(2000)
        ' An empty close.txt beside the exe asks the compressor to exit; the 30 s wait below fails
        ' the test if it keeps running.
        File.WriteAllText(Path.Combine(exeDir, "close.txt"), "")
        Assert.True(p.WaitForExit(30000))

        Assert.Equal({"10-05-30-AM to 10-05-34-AM.avi"}, Directory.GetFiles(session).Select(Function(f) Path.GetFileName(f)))
        ' This counts every file, so an avi made for this day would also fail the check.
        Assert.Equal(10, Directory.GetFiles(Path.Combine(outDir, "CAM1", "30-11-2026", "1")).Length)
        Assert.Equal(26, Directory.GetFiles(Path.Combine(outDir, "CAM1", "31-12-2025", "1"), "*.jpg").Length)
        Dim reader As New VideoFileReader()
        reader.Open(Directory.GetFiles(session, "*.avi")(0))
        ' Eight frames a second matches the eight stills per second in the names.
        Assert.Equal(8, reader.FrameRate)
        Dim frames As Integer = 0
        Dim frame As Bitmap = reader.ReadVideoFrame()
        ' The caption's light band over the top left of the dark stills.
        Assert.True(frame.GetPixel(345, 12).R > 100 AndAlso frame.GetPixel(345, 60).R < 40)
        ' The frame already read is counted on the first pass, and ReadVideoFrame returns Nothing
        ' after the last, so 40 means one frame per still.
        While frame IsNot Nothing
            frames += 1
            frame = reader.ReadVideoFrame()
        End While
        reader.Close()
        Assert.Equal(40, frames)
    End Sub
End Class
