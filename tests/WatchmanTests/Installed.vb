''' <summary>
''' Watchman installed in demo state in a copy of install/, and started there as a child process. The trial's run
''' counters in the system directory ("" under Mono: /wtc.dll, /netmulsys.dll) are the machine's: the copy gets its own,
''' mounted over them for the child, so that the forms of the test process and the child do not put each other's out
''' of step (the trial then ends the program).
''' </summary>
Public Module Installed
    Private ReadOnly Counters() As String = {"/wtc.dll", "/netmulsys.dll"}

    Public Function DemoCopy(ByVal dir As String) As String
        Directory.CreateDirectory(dir)
        For Each f As String In Directory.GetFiles(Path.Combine(Application.StartupPath, "..", "install"))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)), True)
        Next
        File.Delete(Path.Combine(dir, "log.txt"))
        Dim machine() As String = Array.ConvertAll(Counters, AddressOf File.ReadAllText)
        DemoSetup.DemoSetup.Install(dir)
        For i = 0 To Counters.Length - 1
            File.Copy(Counters(i), Path.Combine(dir, Path.GetFileName(Counters(i))), True)
            File.WriteAllText(Counters(i), machine(i))
        Next
        Return dir
    End Function

    ''' <summary>Watchman.exe of the copy, in its own process and mount namespace and in India Standard Time.</summary>
    Public Function StartWatchman(ByVal dir As String) As Diagnostics.Process
        Dim psi As New Diagnostics.ProcessStartInfo("unshare", "-m -p -f --mount-proc --kill-child bash -c ""mount --bind wtc.dll /wtc.dll && mount --bind netmulsys.dll /netmulsys.dll && mono Watchman.exe; true""")
        psi.WorkingDirectory = dir
        psi.UseShellExecute = False
        psi.EnvironmentVariables("TZ") = "Asia/Kolkata"
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Diagnostics.Process.Start(psi)
    End Function
End Module
