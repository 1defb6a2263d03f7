''' <summary>
''' Leaves the folder of Watchman.exe as the installer of an unregistered copy does: in each of the 18 licence
''' folders a winsys.mis stamped for this Watchman.exe (type, build time, size) with no key, ending in the demo
''' mark "0", and an empty winreg.mis; config.mis; and the trial files (run counters and the trial start).
''' Building Watchman.exe again changes its size and time, so this must run again after every build.
''' </summary>
Public Module DemoSetup

    Sub Main(ByVal args() As String)
        Install(args(0))
    End Sub

    Public Sub Install(ByVal folder As String)
        Dim exe As String = Path.Combine(folder, "Watchman.exe")
        ' Whole seconds, as a setup package keeps them, so the time set on each file reads back equal.
        Dim built As Date = File.GetLastWriteTime(exe)
        built = built.AddTicks(-(built.Ticks Mod TimeSpan.TicksPerSecond))
        File.SetLastWriteTime(exe, built)
        Dim ist As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("India Standard Time")
        Dim rec As New Watchman.frmwebcam.wmireg
        ' Type "3258" is a copy bound to this machine ("c"), then the build time in India Standard Time.
        rec.ff1 = Field("3258" & TimeZoneInfo.ConvertTime(built, ist).ToString("yyyyMMddHHmmss"), 20)
        rec.ff2 = Field(New FileInfo(exe).Length.ToString, 100)
        rec.ff3 = Field("", 100)
        rec.ff4 = Field("", 100)
        rec.ff5 = Field("", 100)
        rec.ff6 = Field("", 50)
        Dim dir As String
        For Each a As String In {"A", "B", "C"}
            For Each m As String In {"M", "N"}
                For Each c As String In {"A", "B", "C"}
                    dir = Path.Combine(folder, "windrvmi", "8300", a & "86251", m & "87139", c & "70128")
                    Directory.CreateDirectory(dir)
                    File.Delete(Path.Combine(dir, "winsys.mis"))
                    Dim fno As Integer = FreeFile()
                    FileOpen(fno, Path.Combine(dir, "winsys.mis"), OpenMode.Random, OpenAccess.Write, , Len(rec))
                    FilePut(fno, rec, 27)
                    FileClose(fno)
                    ' No key: the file ends in "0", the mark of a demo copy.
                    File.AppendAllText(Path.Combine(dir, "winsys.mis"), "0")
                    File.SetLastWriteTime(Path.Combine(dir, "winsys.mis"), built)
                    File.WriteAllText(Path.Combine(dir, "winreg.mis"), "")
                Next
            Next
        Next
        ' dir is now the last folder, ...\C86251\N87139\C70128, which holds the trial files.
        Dim t As Date = Now
        File.WriteAllText(Path.Combine(dir, "config.mis"), "0015" & t.ToString("ss") & "78" & t.ToString("MM") & "15" & t.ToString("yyyy") &
                          "14" & t.ToString("mm") & "59" & t.ToString("dd") & "74" & t.ToString("hh") & "6711" & vbNewLine)
        ' The trial starts at ctm.mis's creation; the three run counters start at 0.
        File.Delete(Path.Combine(dir, "ctm.mis"))
        File.WriteAllText(Path.Combine(dir, "ctm.mis"), "1" & vbNewLine)
        File.WriteAllText(Path.Combine(dir, "ct.mis"), "0" & vbNewLine)
        File.WriteAllText(Environment.SystemDirectory & "\wtc.dll", "0" & vbNewLine)
        File.WriteAllText(Environment.SystemDirectory & "\netmulsys.dll", "0" & vbNewLine)
    End Sub

    ''' <summary>
    ''' A field of the record: each character shifted by +54 (Watchman shifts it back by -54), "*", then shifted
    ''' "0"s up to the field's width (Watchman drops what follows the last "*", but shifts every character).
    ''' </summary>
    Private Function Field(ByVal s As String, ByVal width As Integer) As String
        Dim r As String = ""
        For i = 1 To Len(s)
            r = r & Chr(Asc(Mid(s, i, 1)) + 54)
        Next
        Return (r & "*").PadRight(width, Chr(Asc("0") + 54))
    End Function

End Module
