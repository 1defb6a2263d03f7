''' <summary>
''' The licence check of Watchman's start (frmwebcam_Load) on a fresh demo installation in a copy of install/.
''' Watchman.exe runs as a child process: a failed check kills the process named like the exe. It runs in its own
''' process namespace (under Mono a process that exits while the check lists processes makes ProcessName throw) and
''' in India Standard Time (the trial compares days in that zone with today's).
''' </summary>
Public Class LicenceTests

    Private Shared Function Log(ByVal dir As String) As String
        Return If(File.Exists(Path.Combine(dir, "log.txt")), File.ReadAllText(Path.Combine(dir, "log.txt")), "")
    End Function

    <Fact>
    Public Sub StartsInDemoWithTheInstalledState()
        Dim dir As String = DemoCopy(Path.Combine(Path.GetTempPath(), "watchman-" & Guid.NewGuid.ToString("N")))
        ' Load writes config.mis (gendmsre) only after every check passed and only when dmv is True.
        Dim config As String = Path.Combine(dir, "windrvmi", "8300", "C86251", "N87139", "C70128", "config.mis")
        File.Delete(config)
        Dim p As Diagnostics.Process = StartWatchman(dir)
        Try
            For i = 1 To 600
                If File.Exists(config) OrElse p.HasExited Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(File.Exists(config), "no demo start; log: " & Log(dir))
            Assert.False(p.HasExited)
            Assert.DoesNotContain("Code:", Log(dir))
        Finally
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub OneAlteredWinsysStopsTheStart()
        Dim dir As String = DemoCopy(Path.Combine(Path.GetTempPath(), "watchman-" & Guid.NewGuid.ToString("N")))
        ' One character of the size field (ff2) of one of the 18 files, its write time kept.
        Dim f As String = Path.Combine(dir, "windrvmi", "8300", "B86251", "M87139", "B70128", "winsys.mis")
        Dim written As Date = File.GetLastWriteTime(f)
        Dim b() As Byte = File.ReadAllBytes(f)
        b(26 * 470 + 20) = If(b(26 * 470 + 20) = Asc("f"), Asc("g"), Asc("f"))
        File.WriteAllBytes(f, b)
        File.SetLastWriteTime(f, written)
        Dim p As Diagnostics.Process = StartWatchman(dir)
        Try
            Assert.True(p.WaitForExit(60000), "the start was not stopped")
            Assert.Contains("Code:945", Log(dir))
        Finally
            If Not p.HasExited Then p.Kill()
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
