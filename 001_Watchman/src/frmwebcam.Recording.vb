Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Timers
Imports VoiceRecorder.Audio
Imports NAudio.Wave
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Management
Imports Microsoft.Win32
Imports System.Security
Imports AxMSCommLib
Imports System.Data.OleDb
Imports UPNPLib
Imports AForge
Imports AForge.Video
Imports AForge.Video.FFMPEG
Imports AForge.Video.DirectShow

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only between the startaudiorecord call made on a start with t3c12 checked and the
    ''' matching stop. The stop path reads this flag rather than t3c12, so audio is ended exactly
    ''' once per started session even if the check box changes while recording is running.
    ''' </summary>
    Private audioRecordStarted As Boolean


    ''' <summary>
    ''' The start/stop toggle is driven by recordingon. Starting first runs the licence and file
    ''' check, and any failed step kills this program's process.
    ''' </summary>
    Public Sub bb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb1.Click              'START stop
        ' With no cameras listed there is nothing to record, so neither path runs.
        If ListBox1.Items.Count <= 0 Then Exit Sub

        ' tdat collects the decoded characters of the field being read. It begins as Nothing, and
        ' appending to Nothing gives the same text as appending to "", so the first field of the
        ' first file decodes correctly without an explicit reset.
        Dim tdat, rd1, rd2, wmie, m1, m4, m5 As String
        ' sd keeps the executable's local last-write time. It is compared with every protected
        ' file's write time and later written back onto those files, so both uses see the one
        ' value read here.
        Dim sd, ed As Date
        ' vsd and ved hold the 14-digit time stamp first and are then reused as working strings
        ' for the 16-digit key, and vsd2 and ved2 do the same for the 12-digit key. kcode collects
        ' letters and starts as Nothing, which concatenates like "".
        Dim vsd, ved, vsd2, ved2, kcode As String
        ' Strings left unassigned are Nothing, and Val(Nothing) is 0, so the sa and sb sums start
        ' at zero.
        Dim sa1, sa2, sa3, sa4, sb1, sb2, sb3, sb4 As String
        ' dre1 to dre6 hold fields ff1 to ff6, one entry per protected folder, indexed by that
        ' folder's position in dbl. Index 0 comes from the dbl.Items(0) folder and is the
        ' reference value that indexes 1 to 17 are compared against.
        Dim dre1(), dre2(), dre3(), dre4(), dre5(), dre6() As String
        Dim plist(), plist1() As String
        Dim plist5, vgl As String
        Dim fno As Integer
        ' dcal, bt, bt1 and bt2 are declared String, so each digit taken out with Mid stays text
        ' and is turned back into a number through Val before any addition.
        Dim dcal, bt, bt1, bt2 As String
        Dim tbc1 As String
        Dim proli As Process
        Dim di As DriveInfo
        Dim prods, sys1 As Process
        ' i is shared by the decode loops, the key arithmetic and the session-folder search near
        ' the end. Each For resets it on entry, so no value carries from one use to the next.
        Dim i, j, k, l, j1, j2, x As Integer
        If recordingon = False Then
            ' lb1 and lb2 act as work lists. Clearing them first means positional reads such as
            ' lb1.Items(2) and lb2.Items(6) refer only to entries added during this click, never
            ' to ones left from a previous start.
            lb1.Items.Clear()
            lb2.Items.Clear()
            ' Each array has indexes 0 to 18, and the checks use 0 to 17, one slot per protected
            ' folder.
            dre1 = New String(18) {}
            dre2 = New String(18) {}
            dre3 = New String(18) {}
            dre4 = New String(18) {}
            dre5 = New String(18) {}
            dre6 = New String(18) {}
            ' FreeFile returns the lowest unused file number. Every file is closed before the next
            ' FreeFile call, so the same number may be handed out each time.
            fno = FreeFile()
            ' If the first protected file is missing, End terminates the whole application at
            ' once.
            If File.Exists(Application.StartupPath & "\" & dbl.Items(0).ToString & "/" & dbl.Items(18).ToString) = False Then End
            ' Opens the file for random access with a record length of Len(wmi). FileGet reads
            ' only record 27, and the While body runs at most once, so nothing beyond that record
            ' is read.
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(0).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            ' If the file holds no records, EOF is True at once, FileGet is skipped, and wmi keeps
            ' whatever it held before, so the decoding below works on those earlier field values.
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)
            ' Each character other than "*" is shifted down by 54 in character code, for example
            ' code 120 becomes 66. A "*" closes a field. Only the last closed field is kept in
            ' dre1(0), and characters after the final "*" are dropped.
            wmie = wmi.ff1
            ' Len of an empty or Nothing field is 0, so the body never runs. In that case dre1(0)
            ' stays as it was and no lb1 entries are added, which the lb1 count check further down
            ' then rejects.
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    ' rd2 is a String, so the difference is stored as its decimal text, and Chr
                    ' turns it back into a number through implicit conversion before producing the
                    ' decoded character.
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre1(0) = tdat
                    ' A field longer than four characters gives three lb1 entries: the first four
                    ' characters, a type ("c", "p" or "na" by comparison with dbl.Items(20) and
                    ' (21)), and the rest. Later code reads these as lb1.Items(0), (1) and (2).
                    If Len(dre1(0)) > 4 Then
                        ' lb1 receives three entries for every qualifying field, in the order the
                        ' fields occur. Positions (0) to (2), which the later checks read,
                        ' therefore always come from the first field longer than four characters.
                        lb1.Items.Add(Mid(dre1(0), 1, 4))
                        ' The four-character prefix compared with dbl.Items(20) and (21) decides
                        ' which hardware lookup runs later: "c" leads to the WMI branch, "p" to
                        ' the removable-drive branch, and "na" to the Code:1211 exit.
                        If Mid(dre1(0), 1, 4) = dbl.Items(20) Then
                            lb1.Items.Add("c")
                        ElseIf Mid(dre1(0), 1, 4) = dbl.Items(21) Then
                            lb1.Items.Add("p")
                        Else
                            lb1.Items.Add("na")
                        End If
                        lb1.Items.Add(Mid(dre1(0), 5))
                    Else
                        ' Each log entry is the current time followed by the code, with no line
                        ' break added, so successive entries in log.txt follow on directly from
                        ' one another.
                        File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:64")
                        For Each prods In Process.GetProcesses
                            ' The own process name is the executable file name without ".exe",
                            ' lowercased. LastIndexOf is zero-based and Mid is one-based, so +2
                            ' skips the "\" or "/". For "C:\App\Watch.exe" the name is "watch".
                            ' Every process with that name is killed, not just this one.
                            If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                                ' Killing the process whose name matches this executable ends this
                                ' program as well, so the steps after a kill sweep carry on only
                                ' when no match was found.
                                prods.Kill()
                            End If
                        Next
                    End If
                    tdat = ""
                End If
            Next

            ' Resetting tdat here drops any characters left after the final "*" of ff1, so they
            ' never become the start of the first ff2 field.
            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(0) = tdat
                    ' lb1.Tag holds the value later compared with the executable's length.
                    lb1.Tag = dre2(0)
                    tdat = ""
                End If
            Next

            ' ff3 to ff6 of the first file fill only dre3(0) to dre6(0). Nothing else in this
            ' method reads them except the field comparisons against folders 1 to 17.
            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(0) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(0) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(0) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(0) = tdat
                    tdat = ""
                End If
            Next

            ' Kills every process whose name exactly matches an entry in procn, case-sensitively.
            ' This sweep is repeated between the steps of the check.
            For Each sys1 In Process.GetProcesses
                ' With procn empty, Count - 1 is -1, so the inner loop body never runs and no
                ' process is touched. Each test compares the process name with a list item as
                ' text, exactly and with case.
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            ' The same open, read of record 27 and six-field decode is repeated for each further
            ' folder, storing that folder's fields at its own index. Only the first file feeds lb1
            ' and lb1.Tag.
            fno = FreeFile()
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(1).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)

            tdat = ""
            wmie = wmi.ff1
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    ' A field with no "*" leaves its slot Nothing. Nothing compares equal to "" in
                    ' Visual Basic, so such a slot matches a reference field only when that
                    ' reference is empty or Nothing too.
                    dre1(1) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(1) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(1) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(1) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(1) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(1) = tdat
                    tdat = ""
                End If
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            fno = FreeFile()
            ' The folder named by dbl.Items(2) fills index 2 of each dre array in the same way.
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(2).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)

            tdat = ""
            wmie = wmi.ff1
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre1(2) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(2) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(2) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(2) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(2) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(2) = tdat
                    tdat = ""
                End If
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            fno = FreeFile()
            ' The folder named by dbl.Items(3) fills index 3 of each dre array.
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(3).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)

            tdat = ""
            wmie = wmi.ff1
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre1(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(3) = tdat
                    tdat = ""
                End If
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            fno = FreeFile()
            ' dbl.Items(3) is opened a second time and its fields are written to index 3 again, so
            ' with the file unchanged between the two reads the stored values stay the same.
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(3).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)

            tdat = ""
            wmie = wmi.ff1
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre1(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(3) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(3) = tdat
                    tdat = ""
                End If
            Next

            ' The procn sweep is repeated after each folder's decode, so a listed process that
            ' starts while the check is running is ended at the next sweep.
            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            fno = FreeFile()
            ' The dbl.Items(4) folder fills index 4; folders 5 to 8 then follow in a loop.
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(4).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)

            tdat = ""
            wmie = wmi.ff1
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre1(4) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(4) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(4) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(4) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(4) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(4) = tdat
                    tdat = ""
                End If
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            ' j2 is both the dbl index of the folder and the dre slot, so folders 5 to 8 land at
            ' indexes 5 to 8. Each file is closed before the next iteration asks FreeFile for a
            ' number.
            For j2 = 5 To 8
                fno = FreeFile()
                FileOpen(fno, Application.StartupPath & "\" & dbl.Items(j2).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
                While EOF(fno) = False
                    FileGet(fno, wmi, 27)
                    Exit While
                End While
                FileClose(fno)

                tdat = ""
                wmie = wmi.ff1
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre1(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff2
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre2(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff3
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre3(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff4
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre4(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff5
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre5(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff6
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre6(j2) = tdat
                        tdat = ""
                    End If
                Next
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            fno = FreeFile()
            ' Folders 9 and 10 are read one at a time with the same steps, filling indexes 9 and
            ' 10.
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(9).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)

            tdat = ""
            wmie = wmi.ff1
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre1(9) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(9) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(9) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(9) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(9) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(9) = tdat
                    tdat = ""
                End If
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            fno = FreeFile()
            FileOpen(fno, Application.StartupPath & "\" & dbl.Items(10).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
            While EOF(fno) = False
                FileGet(fno, wmi, 27)
                Exit While
            End While
            FileClose(fno)

            tdat = ""
            wmie = wmi.ff1
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre1(10) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff2
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre2(10) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff3
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre3(10) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff4
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre4(10) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff5
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre5(10) = tdat
                    tdat = ""
                End If
            Next

            tdat = ""
            wmie = wmi.ff6
            For i = 1 To Len(wmie)
                If Mid(wmie, i, 1) <> "*" Then
                    rd1 = Mid(wmie, i, 1)
                    rd2 = Asc(rd1) - 54
                    tdat = tdat & Chr(rd2)
                Else
                    dre6(10) = tdat
                    tdat = ""
                End If
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            ' Folders 11 to 17 use the loop form again. No procn sweep runs inside this loop; the
            ' next one comes after the field comparisons.
            For j2 = 11 To 17
                fno = FreeFile()
                FileOpen(fno, Application.StartupPath & "\" & dbl.Items(j2).ToString & "/" & dbl.Items(18).ToString, OpenMode.Random, OpenAccess.Read, , Len(wmi))
                While EOF(fno) = False
                    FileGet(fno, wmi, 27)
                    Exit While
                End While
                FileClose(fno)

                tdat = ""
                wmie = wmi.ff1
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre1(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff2
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre2(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff3
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre3(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff4
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre4(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff5
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre5(j2) = tdat
                        tdat = ""
                    End If
                Next

                tdat = ""
                wmie = wmi.ff6
                For i = 1 To Len(wmie)
                    If Mid(wmie, i, 1) <> "*" Then
                        rd1 = Mid(wmie, i, 1)
                        rd2 = Asc(rd1) - 54
                        tdat = tdat & Chr(rd2)
                    Else
                        dre6(j2) = tdat
                        tdat = ""
                    End If
                Next

            Next


            ' Each of the six decoded fields from files 1 to 17 must equal the same field from
            ' file 0. Any difference logs a code and kills this program.
            For l = 1 To 17
                ' Each index whose field differs adds its own log entry and runs the kill sweep,
                ' so the first mismatch found is the one that ends the program.
                If dre1(0) <> dre1(l) Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:934")
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If
            Next

            ' The log code identifies the field that differed: 934 for ff1, 945 for ff2, 956 for
            ' ff3, 967 for ff4, 978 for ff5 and 989 for ff6.
            For l = 1 To 17
                If dre2(0) <> dre2(l) Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:945")
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If
            Next

            For l = 1 To 17
                If dre3(0) <> dre3(l) Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:956")
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If
            Next

            For l = 1 To 17
                If dre4(0) <> dre4(l) Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:967")
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If
            Next

            For l = 1 To 17
                If dre5(0) <> dre5(l) Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:978")
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If
            Next

            For l = 1 To 17
                If dre6(0) <> dre6(l) Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:989")
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If
            Next


            ' This sweep runs between the field comparisons and the lb1 count check, in the same
            ' way as the sweeps between folder reads.
            For Each prods In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If prods.ProcessName = procn.Items(j1) Then
                        prods.Kill()
                    End If
                Next
            Next

            ' At least the three entries from the first file's ff1 must exist.
            If lb1.Items.Count < 3 Then
                ' A count below three means no ff1 field of the first file was longer than four
                ' characters, so lb1.Items(1) and (2), read just below, would not exist.
                File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:1009")
                For Each prods In Process.GetProcesses
                    If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        prods.Kill()
                    End If
                Next
            End If



            ' The executable's last-write time is converted to India Standard Time and formatted
            ' as yyyyMMddHHmmss. It is then compared with the stamp stored in lb1.Items(2).
            sd = File.GetLastWriteTime(Application.ExecutablePath)
            ' FindSystemTimeZoneById throws TimeZoneNotFoundException when the system has no zone
            ' with that id, and nothing in this method catches it, so the click handler fails at
            ' this point.
            ed = TimeZoneInfo.ConvertTime(sd, TimeZoneInfo.FindSystemTimeZoneById("India Standard Time"))
            ' The format yields 14 digits with zero-padded fields and a 24-hour clock, so an exact
            ' match needs lb1.Items(2) to be a 14-character stamp in the same form.
            vsd = Convert.ToDateTime(ed).ToString("yyyyMMddHHmmss")
            If Not vsd = lb1.Items(2) Then
                ' A mismatch fails only if the stamps still differ with the last two characters
                ' (the seconds) dropped. Stamps ending "3045" and "3059" pass.
                If Mid(vsd, 1, Len(vsd) - 2) <> Mid(lb1.Items(2), 1, Len(lb1.Items(2)) - 2) Then
                    ' This entry records the computed stamp, then "000", then the stored stamp, so
                    ' both values can be read back from log.txt when this check fails.
                    File.AppendAllText(Application.StartupPath & "\log.txt", Date.Now.ToString & "Code:1025" & vsd & "000" & lb1.Items(2))
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If

            End If

            ' k covers folders 0 to 17, the same set whose record 27 was decoded above, so each
            ' protected file is checked for both content and write time.
            For k = 0 To 17
                ' Every protected file under dbl.Items(0) to (17) must carry exactly the
                ' executable's last-write time. Windows accepts "\" here and "/" in the FileOpen
                ' paths as the same separator.
                If File.GetLastWriteTime(Application.StartupPath & "\" & dbl.Items(k).ToString & "\" & dbl.Items(18).ToString) <> sd Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:1035")
                    For Each prods In Process.GetProcesses
                        If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            prods.Kill()
                        End If
                    Next
                End If
            Next


            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            ' The dbl.Items(19) file in each of the 18 folders gets all three times set to now.
            ' That file must exist in every folder, or these calls throw.
            For k = 0 To 17
                ' These times are set to the current moment on every start that reaches this step,
                ' so the dbl.Items(19) files always carry the latest start time rather than sd.
                File.SetLastWriteTime(Application.StartupPath & "\" & dbl.Items(k).ToString & "\" & dbl.Items(19).ToString, Now)
                File.SetLastAccessTime(Application.StartupPath & "\" & dbl.Items(k).ToString & "\" & dbl.Items(19).ToString, Now)
                File.SetCreationTime(Application.StartupPath & "\" & dbl.Items(k).ToString & "\" & dbl.Items(19).ToString, Now)
            Next

            For Each sys1 In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If sys1.ProcessName = procn.Items(j1) Then
                        sys1.Kill()
                    End If
                Next
            Next


            ' fi1.Length is the executable size as a Long. Comparing it with lb1.Tag converts that
            ' decoded text to a number, so the stored value must be plain digits such as "123456";
            ' text that is not a number makes the comparison throw.
            Dim fi1 As New IO.FileInfo(Application.ExecutablePath)

            ' The executable size in bytes must equal the value decoded from ff2 of the first file
            ' into lb1.Tag.
            If Not fi1.Length = lb1.Tag Then
                File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:1074")
                For Each prods In Process.GetProcesses
                    If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        prods.Kill()
                    End If
                Next
            End If

            ' lb1.Items(1) is the type marker added while decoding the first file. Any value other
            ' than "c" or "p", including "na", takes the final Else branch.
            If lb1.Items(1) = "c" Then

                ' The "c" type reads a WMI property named by dbl.Items(23) from the query in
                ' dbl.Items(22). The value from the last returned instance wins.
                Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher(dbl.Items(22).ToString())
                ' searcher.Get runs the query text held in dbl.Items(22), and the property read
                ' from each instance is named by dbl.Items(23); both come from the list rather
                ' than from this method.
                Dim collection As ManagementObjectCollection = searcher.Get()

                Dim manag As ManagementObject
                For Each manag In collection
                    ' An instance whose property value is Nothing leaves m4 as Nothing, and the ""
                    ' test below then turns it into "0".
                    m4 = manag(dbl.Items(23).ToString())
                Next
                searcher.Dispose()
                searcher = Nothing
                ' manag is the last loop variable, so the query must return at least one instance
                ' for this Dispose to have an object.
                manag.Dispose()
                manag = Nothing

                ' Nothing and "" both compare equal to "" in Visual Basic, so either becomes "0".
                ' With spaces removed it becomes lb1.Items(3).
                If m4 = "" Then m4 = "0"
                m4 = Replace(m4, " ", "")
                ' With exactly three lb1 entries before it, m4 lands at lb1.Items(3) and m5 next
                ' at lb1.Items(4), which the flag string and the key seed read by those positions.
                lb1.Items.Add(m4)
                Dim omos As ManagementObjectSearcher = New ManagementObjectSearcher(dbl.Items(24).ToString)
                ' This takes the first instance whose property converts to text. An instance that
                ' throws resets m5 to "" and the loop moves on. The result becomes lb1.Items(4).
                For Each moc As ManagementObject In omos.Get
                    Try
                        ' A property value of Nothing makes ToString throw NullReferenceException.
                        ' The Catch turns that into "" and the loop moves on to the next instance.
                        m5 = moc(dbl.Items(25).ToString).ToString
                        Exit For
                    Catch ex As Exception
                        m5 = ""
                    End Try

                Next

                ' If the query returned no instances, m5 was never set in this click and is
                ' Nothing; if every instance failed, it is "". Both become "0" here.
                If m5 = "" Then m5 = "0"
                m5 = Replace(m5, " ", "")
                lb1.Items.Add(m5)

                ' The volume serial is used only when both WMI values came back as "0". Later code
                ' reads lb1.Items(5), so this branch is expected to add exactly one entry.
                If m4 = "0" And m5 = "0" Then
                    ' The names follow the numbering of the Win32_LogicalDisk DriveType property,
                    ' 0 to 6, so only the text "LocalDisk" for value 3 affects the result. A value
                    ' outside 0 to 6 would throw IndexOutOfRangeException.
                    Dim driveType() As String = {"Unknown", "NoRootDirectory", "RemoveableDisk", "LocalDisk", "NetworkDrive", "CompactDisk", "RamDisk"}
                    Dim StrDrv, HdDrv As String
                    Dim hdds() As String = Environment.GetLogicalDrives

                    ' DriveType values 0 to 6 index driveType. The drive kept is the last local
                    ' disk before the first drive that is not local. If the first drive is not
                    ' local, tbc1 stays empty and no serial is added.
                    For Each StrDrv In hdds
                        ' Each StrDrv is a root such as "C:\". Substring(0, 2) keeps "C:" to form
                        ' a WMI object path such as Win32_LogicalDisk='C:'.
                        HdDrv = "Win32_LogicalDisk='" & StrDrv.Substring(0, 2) & "'"
                        Dim drv As New ManagementObject(HdDrv)

                        If driveType(CInt(drv("DriveType").ToString())) = "LocalDisk" Then
                            tbc1 = StrDrv.ToString
                        Else
                            Exit For
                        End If
                    Next

                    ' The second pass rebuilds the same table and drive list. Only the root equal
                    ' to tbc1 is looked at closely; for every other drive a ManagementObject is
                    ' built and then skipped.
                    driveType = New String() {"Unknown", "NoRootDirectory", "RemoveableDisk", "LocalDisk", "NetworkDrive", "CompactDisk", "RamDisk"}
                    Dim HdDrv1 As String
                    hdds = Environment.GetLogicalDrives

                    For Each StrDrv In hdds
                        HdDrv1 = "Win32_LogicalDisk='" & StrDrv.Substring(0, 2) & "'"
                        Dim drv1 As New ManagementObject(HdDrv1)

                        If StrDrv.ToString = tbc1 Then

                            For Each lpd As PropertyData In drv1.Properties
                                ' Properties whose value is Nothing are passed over before the
                                ' name test, so a drive reporting no serial value adds nothing to
                                ' lb1.
                                If Not lpd.Value Is Nothing Then
                                    If lpd.Name = "VolumeSerialNumber" Then
                                        lb1.Items.Add(lpd.Value.ToString)
                                        Exit For
                                    End If
                                End If
                            Next

                        End If

                    Next
                Else
                    ' The "0" placeholder keeps the volume serial slot at lb1.Items(5).
                    lb1.Items.Add("0")
                End If

                For Each prods In Process.GetProcesses
                    For j1 = 0 To (procn.Items.Count - 1)
                        If prods.ProcessName = procn.Items(j1) Then
                            prods.Kill()
                        End If
                    Next
                Next

            ElseIf lb1.Items(1) = "p" Then
                Dim str As String
                Dim strUSBSerialNo As String
                ' drf is cleared so that SelectedIndex 0 below always picks a drive found during
                ' this click, not one listed on an earlier start.
                drf.Items.Clear()
                For Each di In DriveInfo.GetDrives
                    If di.IsReady Then
                        ' Only ready removable drives are listed. If there are none, the program
                        ' logs and kills itself. Otherwise the first one listed is used.
                        If di.DriveType = DriveType.Removable Then
                            ' di.Name is a root such as "E:\". The order returned by GetDrives
                            ' decides which ready removable drive becomes item 0 and is used.
                            drf.Items.Add(di.Name)
                        End If
                    End If
                Next
                If drf.Items.Count <= 0 Then
                    File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:1174")
                    For Each proli In Process.GetProcesses
                        If proli.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            proli.Kill()
                        End If
                    Next
                Else
                    drf.SelectedIndex = 0
                End If

                str = drf.Text
                strUSBSerialNo = ""
                ' A root such as "E:\" is trimmed to "E:" to match the DeviceID format of
                ' Win32_LogicalDisk.
                Dim disk As New ManagementObject("Win32_LogicalDisk.DeviceID='" & str.TrimEnd("\"c) & "'")
                ' The association chain runs from the logical disk to its partitions and on to the
                ' physical drives. Each physical drive is then matched against every
                ' Win32_DiskDrive instance by DeviceID to read its PnPDeviceID.
                For Each partition As ManagementObject In disk.GetRelated("Win32_DiskPartition")
                    For Each diskDrive As ManagementObject In partition.GetRelated("Win32_DiskDrive")
                        Dim wmiDiskDrive As ManagementClass = New ManagementClass("Win32_DiskDrive")
                        For Each disk2 As ManagementObject In wmiDiskDrive.GetInstances()
                            If disk2("DeviceID").ToString() = diskDrive("DeviceID").ToString() Then
                                Dim USBDeviceInfo As String = disk2("PnPDeviceID").ToString()
                                ' A drive whose PnPDeviceID does not start with "USBSTOR" throws,
                                ' and nothing in this method catches it.
                                If Not USBDeviceInfo.StartsWith("USBSTOR") Then
                                    Throw New ApplicationException(str & " doesn't appear to be USB Device")
                                End If
                                ' The serial is the second-to-last part after splitting on "\" and
                                ' "&". For "USBSTOR\DISK&VEN_X&PROD_Y\ABC123&0" it is "ABC123".
                                Dim USBDeviceInfoParts() As String = USBDeviceInfo.Split("\&".ToCharArray())
                                ' When several partitions or drives match, each match overwrites
                                ' strUSBSerialNo, so the last one found is kept.
                                strUSBSerialNo = USBDeviceInfoParts(USBDeviceInfoParts.Length - 2)
                            End If
                        Next
                    Next
                Next
                ' Two "0" entries put the USB serial at lb1.Items(5), the same layout as the "c"
                ' branch.
                lb1.Items.Add("0")
                ' The USB serial follows the two "0" entries, so lb1.Items(3) and (4) are "0",
                ' which later forces the key seed to be this serial.
                lb1.Items.Add("0")
                lb1.Items.Add(strUSBSerialNo)
            Else
                ' Any type other than "c" or "p" logs a code and kills this program.
                File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:1211")
                For Each prods In Process.GetProcesses
                    If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        prods.Kill()
                    End If
                Next
            End If

            For Each prods In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If prods.ProcessName = procn.Items(j1) Then
                        prods.Kill()
                    End If
                Next
            Next


            ' lb2 is cleared again just before its first entry is added, so lb2.Items(0) is always
            ' the 8-character flag string built next.
            lb2.Items.Clear()
            ' lb1.Items(0) must be exactly four characters, because the 8-character string below
            ' interleaves its characters.
            If Len(lb1.Items(0)) <> 4 Then
                File.AppendAllText(Application.StartupPath & "\log.txt", Now & "Code:1229")
                For Each prods In Process.GetProcesses
                    If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        prods.Kill()
                    End If
                Next
            End If

            ' This builds an 8-character string that alternates with lb1.Items(0). A code
            ' character comes first, then 1 for type "c" or 2 otherwise. Then a code character and
            ' a flag for whether lb1.Items(3) is not "0", and the same for Items(4) and Items(5).
            ' For code "ABCD" with type "c" and items 3 to 5 set to "X", "0", "Y", the result is
            ' "A1B1C0D1".
            lb2.Items.Add(Mid(lb1.Items(0), 1, 1))
            ' This repeats the lb1 count test immediately before lb1.Items(1) is read again for
            ' the type flag.
            If lb1.Items.Count < 3 Then
                For Each prods In Process.GetProcesses
                    If prods.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        prods.Kill()
                    End If
                Next
            End If

            If lb1.Items(1) = "c" Then
                ' Concatenating an Integer onto the item's text appends its digit, so an item "A"
                ' becomes "A1". Each later step extends lb2.Items(0) in the same way.
                lb2.Items(0) = lb2.Items(0) & 1
            Else
                lb2.Items(0) = lb2.Items(0) & 2
            End If
            lb2.Items(0) = lb2.Items(0) & Mid(lb1.Items(0), 2, 1)
            If lb1.Items(3) = "0" Then
                lb2.Items(0) = lb2.Items(0) & 0
            Else
                lb2.Items(0) = lb2.Items(0) & 1
            End If
            lb2.Items(0) = lb2.Items(0) & Mid(lb1.Items(0), 3, 1)
            If lb1.Items(4) = "0" Then
                lb2.Items(0) = lb2.Items(0) & 0
            Else
                lb2.Items(0) = lb2.Items(0) & 1
            End If
            lb2.Items(0) = lb2.Items(0) & Mid(lb1.Items(0), 4, 1)
            If lb1.Items(5) = "0" Then
                lb2.Items(0) = lb2.Items(0) & 0
            Else
                lb2.Items(0) = lb2.Items(0) & 1
            End If

            vsd = ""


            ' The seed is lb1.Items(5) only when Items(3) and Items(4) are both "0". Otherwise it
            ' is the non-"0" ones, concatenated in order.
            If lb1.Items(3) = "0" And lb1.Items(4) = "0" Then
                ' For the "p" type, Items(3) and (4) are both "0", so the seed is always the USB
                ' serial. For "c", the volume serial is used only when both WMI values came back
                ' empty.
                ved = lb1.Items(5)
            ElseIf lb1.Items(3) = "0" And Not lb1.Items(4) = "0" Then
                ved = lb1.Items(4)
            ElseIf Not lb1.Items(3) = "0" And lb1.Items(4) = "0" Then
                ved = lb1.Items(3)
            ElseIf Not lb1.Items(3) = "0" And Not lb1.Items(4) = "0" Then
                ved = lb1.Items(3) & lb1.Items(4)
            End If

            ' Each non-digit character is replaced by its character code, so "A7" becomes "657".
            For i = 1 To Len(ved)
                dcal = Mid(ved, i, 1)
                ' Asc returns the character code as a number, and storing it in the String dcal
                ' keeps its decimal text, so "A" becomes "65" while a digit such as "7" is kept as
                ' it is.
                If IsNumeric(dcal) = False Then dcal = Asc(dcal)
                vsd = vsd & dcal
            Next

            ' After this step ved holds only digits, which the pairing loop below relies on,
            ' because Val of a non-digit character returns 0.
            ved = vsd
            vsd = ""

            ' Each digit is paired with a mirrored digit and the pair plus 2 is appended in
            ' decimal, so each step adds one or two characters. The mirror is taken from position
            ' n-i, not n-i+1, and the last digit pairs with the first. With "657": 6+5+2=13,
            ' 5+6+2=13, 7+6+2=15, which gives "131315".
            For i = 1 To Len(ved)
                bt1 = Mid(ved, i, 1)
                If i = Len(ved) Then
                    bt2 = Mid(ved, 1, 1)
                Else
                    bt2 = Mid(ved, Len(ved) - i, 1)
                End If
                vsd = vsd & Val(bt1) + Val(bt2) + 2
            Next

            ved = vsd

            For i = 1 To Len(ved)
                bt = Mid(ved, i, 1)
                ' sa1 is a String holding the running total. Val(sa1) reads it back as a number
                ' before each digit is added, and the sum is stored as text again.
                sa1 = Val(sa1) + Val(bt)
            Next

            ' The digit sum is prefixed, and later passes repeat this until the string reaches 16
            ' characters. The example continues: "131315" has digit sum 14, giving "14131315". sa2
            ' adds 19 for "1914131315", and sa3 adds 29 for "291914131315".
            vsd = sa1 & vsd
            ' These two fixed passes run only while the key is shorter than 16. Once it reaches 16
            ' or more, the remaining passes and the While loop below are skipped and the trim that
            ' follows decides the result.
            If Len(vsd) < 16 Then
                ved = vsd
                For i = 1 To Len(ved)
                    bt = Mid(ved, i, 1)
                    sa2 = Val(sa2) + Val(bt)
                Next
                vsd = sa2 & vsd
            End If

            If Len(vsd) < 16 Then
                ved = vsd
                For i = 1 To Len(ved)
                    bt = Mid(ved, i, 1)
                    sa3 = Val(sa3) + Val(bt)
                Next
                vsd = sa3 & vsd
            End If

            For Each prods In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If prods.ProcessName = procn.Items(j1) Then
                        prods.Kill()
                    End If
                Next
            Next


            ' Unlike sa1 to sa3, sa4 is not reset between passes, so each pass adds the new digit
            ' sum to the previous total. The example continues: "291914131315" has digit sum 40,
            ' giving "40291914131315". The next pass gives 40+44=84, so the result is
            ' "8440291914131315". Every pass adds at least one character, so the loop always ends.
            While Len(vsd) < 16
                ved = vsd
                For i = 1 To Len(ved)
                    bt = Mid(ved, i, 1)
                    sa4 = Val(sa4) + Val(bt)
                Next
                vsd = sa4 & vsd
            End While

            ' When a pass overshoots 16, the leftmost 16 characters are kept, so the oldest tail
            ' digits are the ones dropped.
            vsd = Mid(vsd, 1, 16)
            ' lb2.Items(1) is the 16-digit key; the letter pass further down reads it two digits
            ' at a time.
            lb2.Items.Add(vsd)
            vsd2 = ""

            ' The 12-digit key takes its seed by the same rule from the same lb1 entries, so both
            ' keys start from identical digits and differ only in the +5 and the final length.
            If lb1.Items(3) = "0" And lb1.Items(4) = "0" Then
                ved2 = lb1.Items(5)
            ElseIf lb1.Items(3) = "0" And Not lb1.Items(4) = "0" Then
                ved2 = lb1.Items(4)
            ElseIf Not lb1.Items(3) = "0" And lb1.Items(4) = "0" Then
                ved2 = lb1.Items(3)
            ElseIf Not lb1.Items(3) = "0" And Not lb1.Items(4) = "0" Then
                ved2 = lb1.Items(3) & lb1.Items(4)
            End If

            For i = 1 To Len(ved2)
                dcal = Mid(ved2, i, 1)
                If IsNumeric(dcal) = False Then dcal = Asc(dcal)
                vsd2 = vsd2 & dcal
            Next

            ved2 = vsd2
            vsd2 = ""

            ' This is the same derivation as the 16-digit key, with +5 and a length of 12. With
            ' "657" it gives "161618", then "23161618", "2823161618" and "382823161618", and stops
            ' there.
            For i = 1 To Len(ved2)
                bt1 = Mid(ved2, i, 1)
                If i = Len(ved2) Then
                    bt2 = Mid(ved2, 1, 1)
                Else
                    bt2 = Mid(ved2, Len(ved2) - i, 1)
                End If
                ' The pair sum here adds 5 instead of 2, so every appended value is at least 5 and
                ' each pair contributes one or two digits, for example 9+9+5 gives "23".
                vsd2 = vsd2 & Val(bt1) + Val(bt2) + 5
            Next

            ved2 = vsd2
            For i = 1 To Len(ved2)
                bt = Mid(ved2, i, 1)
                sb1 = Val(sb1) + Val(bt)
            Next

            vsd2 = sb1 & vsd2

            If Len(vsd2) < 12 Then
                ved2 = vsd2
                For i = 1 To Len(ved2)
                    bt = Mid(ved2, i, 1)
                    sb2 = Val(sb2) + Val(bt)
                Next
                vsd2 = sb2 & vsd2
            End If

            If Len(vsd2) < 12 Then
                ved2 = vsd2
                For i = 1 To Len(ved2)
                    bt = Mid(ved2, i, 1)
                    sb3 = Val(sb3) + Val(bt)
                Next
                vsd2 = sb3 & vsd2
            End If

            For Each prods In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If prods.ProcessName = procn.Items(j1) Then
                        prods.Kill()
                    End If
                Next
            Next


            ' sb4 is not reset between passes, just like sa4 in the 16-digit loop, so each new
            ' prefix is the running total rather than the digit sum of the current string alone.
            While Len(vsd2) < 12
                ved2 = vsd2
                For i = 1 To Len(ved2)
                    bt = Mid(ved2, i, 1)
                    sb4 = Val(sb4) + Val(bt)
                Next
                vsd2 = sb4 & vsd2
            End While
            ' The leftmost 12 characters are kept. In the "657" example the string reaches exactly
            ' 12 characters, so nothing is dropped and lb2.Items(2) is "382823161618".
            vsd2 = Mid(vsd2, 1, 12)
            lb2.Items.Add(vsd2)

            j = 1

            ' Four pairs from lb2.Items(0) give four letters, stored as lb2.Items(3).
            For i = 1 To 4
                ' Pairs are read at positions 1, 3, 5 and 7, so each pair is one code character
                ' followed by its flag digit. For "A1B1C0D1" every pair starts with a letter,
                ' reads as 0 and gives "A", so lb2.Items(3) is "AAAA".
                m5 = Mid(lb2.Items(0), j, 2)
                j = j + 2
                ' This maps a two-character value v to a letter. v from 58 to 64 becomes 70 to 76,
                ' and any other v below 65 gets 65 added. A result from 91 to 96 then gets 15
                ' more. Every outcome is a letter code: "13" gives 78 ("N"), and "28" gives 93,
                ' then 108 ("l"), which ToUpper makes "L". Val stops at the first non-digit, so a
                ' pair starting with a letter reads as 0 and maps to "A".
                If Val(m5) > 57 And Val(m5) < 65 Then m5 = Val(m5) + 12 Else If Val(m5) < 65 Then m5 = Val(m5) + 65
                If Val(m5) > 90 And Val(m5) < 97 Then m5 = Val(m5) + 15
                kcode = kcode & Chr(Val(m5))
            Next

            For Each prods In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If prods.ProcessName = procn.Items(j1) Then
                        prods.Kill()
                    End If
                Next
            Next


            ' lb2.Items(3) holds four letters. ToUpper also turns the lowercase results, codes 97
            ' to 122, into capitals, so only uppercase letters remain.
            lb2.Items.Add(kcode.ToUpper)
            j = 1
            kcode = ""

            ' Eight pairs from the 16-digit key give eight letters, stored as lb2.Items(4).
            For i = 1 To 8
                ' With the 16-digit example "8440291914131315" the pairs are 84, 40, 29, 19, 14,
                ' 13, 13 and 15. 84 stays "T", 40 gets 65 for 105 "i", and 29 gets 65 and then 15
                ' for 109 "m". The letters become "TIMTONNP" after ToUpper.
                m5 = Mid(lb2.Items(1), j, 2)
                j = j + 2
                If Val(m5) > 57 And Val(m5) < 65 Then m5 = Val(m5) + 12 Else If Val(m5) < 65 Then m5 = Val(m5) + 65
                If Val(m5) > 90 And Val(m5) < 97 Then m5 = Val(m5) + 15
                kcode = kcode & Chr(Val(m5))
            Next
            lb2.Items.Add(kcode.ToUpper)

            j = 1
            kcode = ""

            ' Six pairs from the 12-digit key give six letters, stored as lb2.Items(5).
            For i = 1 To 6
                ' With the 12-digit example "382823161618" the pairs are 38, 28, 23, 16, 16 and
                ' 18, which map to 103, 108, 88, 81, 81 and 83, giving "GLXQQS" after ToUpper.
                m5 = Mid(lb2.Items(2), j, 2)
                j = j + 2
                If Val(m5) > 57 And Val(m5) < 65 Then m5 = Val(m5) + 12 Else If Val(m5) < 65 Then m5 = Val(m5) + 65
                If Val(m5) > 90 And Val(m5) < 97 Then m5 = Val(m5) + 15
                kcode = kcode & Chr(Val(m5))
            Next

            For Each prods In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If prods.ProcessName = procn.Items(j1) Then
                        prods.Kill()
                    End If
                Next
            Next


            lb2.Items.Add(kcode.ToUpper)

            m1 = ""
            ' The third letter is replaced by its lowercase character code plus 50, which is
            ' always three digits. For example "N" becomes "n", code 110, written as "160".
            ' lb2.Items(3) goes from 4 to 6 characters.
            ved = "" : ved = lb2.Items(3) : m1 = Mid(ved, 3, 1) : m1 = m1.ToLower : m1 = Asc(m1) : lb2.Items(3) = Mid(ved, 1, 2)
            ' With "AAAA", the third letter becomes "a", code 97, and 97+50 writes "147", so
            ' lb2.Items(3) becomes "AA147A".
            lb2.Items(3) = lb2.Items(3) & (Val(m1) + 50) : lb2.Items(3) = lb2.Items(3) & Mid(ved, 4, 1)
            m1 = "" : ved = ""

            ' lb2.Items(4) goes from 8 to 10 characters here. The next step then replaces its
            ' ninth character, which is the original seventh letter, so it ends at 12 characters.
            ' That is the length the position reads below rely on.
            ved = lb2.Items(4) : m1 = Mid(ved, 3, 1) : m1 = m1.ToLower : m1 = Asc(m1) : lb2.Items(4) = Mid(ved, 1, 2)
            lb2.Items(4) = lb2.Items(4) & (Val(m1) + 50) : lb2.Items(4) = lb2.Items(4) & Mid(ved, 4)
            m1 = "" : ved = ""

            ' With "TIMTONNP", the first step gives "TI159TONNP" because "m" is 109. Its ninth
            ' character "N" becomes "n", 110+50 written as "160", so lb2.Items(4) ends as
            ' "TI159TON160P".
            ved = lb2.Items(4) : m1 = Mid(ved, 9, 1) : m1 = m1.ToLower : m1 = Asc(m1) : lb2.Items(4) = Mid(ved, 1, 8)
            lb2.Items(4) = lb2.Items(4) & (Val(m1) + 50) : lb2.Items(4) = lb2.Items(4) & Mid(ved, 10)
            m1 = "" : ved = ""

            ' lb2.Items(5) goes from 6 to 8 characters.
            ved = lb2.Items(5) : m1 = Mid(ved, 3, 1) : m1 = m1.ToLower : m1 = Asc(m1) : lb2.Items(5) = Mid(ved, 1, 2)
            ' With "GLXQQS", the "X" becomes "x", code 120, written as "170", so lb2.Items(5) is
            ' "GL170QQS". Letters sit at positions 1, 2 and 6 to 8, and digits at 3 to 5.
            lb2.Items(5) = lb2.Items(5) & (Val(m1) + 50) : lb2.Items(5) = lb2.Items(5) & Mid(ved, 4)

            For Each prods In Process.GetProcesses
                For j1 = 0 To (procn.Items.Count - 1)
                    If prods.ProcessName = procn.Items(j1) Then
                        prods.Kill()
                    End If
                Next
            Next

            ' lb2.Items(6) is a 26-character string built from fixed positions in lb2.Items(3),
            ' (4) and (5). The positions assume the lengths 6, 12 and 8 set above.
            lb2.Items.Add(Mid(lb2.Items(5), 7, 1))
            ' In lb2.Items(3) positions 3 to 5 are digits and the rest letters; in lb2.Items(4)
            ' positions 3 to 5 and 9 to 11 are digits. Combining the traced examples "AA147A",
            ' "TI159TON160P" and "GL170QQS", the 26 picks give "QL140Q1ANA0G5T4TP716S1A9IO".
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(5), 2, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 3, 1)
            ' lb2.Items(3) position 4 is picked here and again later, as is its position 1, so
            ' those characters appear twice in lb2.Items(6).
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(3), 4, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 11, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(5), 6, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(3), 3, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(3), 6, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 8, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(3), 1, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(5), 5, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(5), 1, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 4, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 1, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(3), 4, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 6, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 12, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(5), 4, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 9, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 10, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(5), 8, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(5), 3, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(3), 1, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 5, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 2, 1)
            lb2.Items(6) = lb2.Items(6) & Mid(lb2.Items(4), 7, 1)

            ' Both arrays hold indexes 0 to 52, and only 0 to 25 are compared.
            ReDim plist(52) : ReDim plist1(52)

            ' Each plist(k) for k 0 to 25 is one character taken from near the end of a protected
            ' file, and plist1(k) is character k+1 of lb2.Items(6). The two are compared pairwise
            ' below. Mid needs a start of at least 1, so every protected file must hold at least
            ' four characters or this throws.
            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(7).ToString & "\" & dbl.Items(18).ToString)
            ' plist(0) is the last character of the dbl.Items(7) file. Each following entry takes
            ' the last, second-to-last or third-to-last character of a file chosen by a fixed
            ' table whose folder order does not follow the dbl numbering.
            plist(0) = Mid(vgl, Len(vgl), 1)

            vgl = lb2.Items(6)
            plist1(0) = Mid(vgl, 1, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(4).ToString & "\" & dbl.Items(18).ToString)
            ' Files are reread for every entry, even when the same folder appears more than once,
            ' so each read reflects the file as it is at that moment.
            plist(1) = Mid(vgl, Len(vgl), 1)

            vgl = lb2.Items(6)
            plist1(1) = Mid(vgl, 2, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(8).ToString & "\" & dbl.Items(18).ToString)
            plist(2) = Mid(vgl, Len(vgl) - 1, 1)
            vgl = lb2.Items(6)
            plist1(2) = Mid(vgl, 3, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(5).ToString & "\" & dbl.Items(18).ToString)
            plist(3) = Mid(vgl, Len(vgl) - 1, 1)
            vgl = lb2.Items(6)
            plist1(3) = Mid(vgl, 4, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
            plist(4) = Mid(vgl, Len(vgl) - 1, 1)
            vgl = lb2.Items(6)
            plist1(4) = Mid(vgl, 5, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
            plist(5) = Mid(vgl, Len(vgl) - 2, 1)
            vgl = lb2.Items(6)
            plist1(5) = Mid(vgl, 6, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(2).ToString & "\" & dbl.Items(18).ToString)
            plist(6) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(6) = Mid(vgl, 7, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(14).ToString & "\" & dbl.Items(18).ToString)
            plist(7) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(7) = Mid(vgl, 8, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
            plist(8) = Mid(vgl, Len(vgl) - 1, 1)
            vgl = lb2.Items(6)
            plist1(8) = Mid(vgl, 9, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(10).ToString & "\" & dbl.Items(18).ToString)
            plist(9) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(9) = Mid(vgl, 10, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(1).ToString & "\" & dbl.Items(18).ToString)
            plist(10) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(10) = Mid(vgl, 11, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
            plist(11) = Mid(vgl, Len(vgl) - 1, 1)
            vgl = lb2.Items(6)
            plist1(11) = Mid(vgl, 12, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
            plist(12) = Mid(vgl, Len(vgl) - 1, 1)
            vgl = lb2.Items(6)
            plist1(12) = Mid(vgl, 13, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(12).ToString & "\" & dbl.Items(18).ToString)
            plist(13) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(13) = Mid(vgl, 14, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(9).ToString & "\" & dbl.Items(18).ToString)
            plist(14) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(14) = Mid(vgl, 15, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(15).ToString & "\" & dbl.Items(18).ToString)
            plist(15) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(15) = Mid(vgl, 16, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(6).ToString & "\" & dbl.Items(18).ToString)
            plist(16) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(16) = Mid(vgl, 17, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(16).ToString & "\" & dbl.Items(18).ToString)
            plist(17) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(17) = Mid(vgl, 18, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(5).ToString & "\" & dbl.Items(18).ToString)
            plist(18) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(18) = Mid(vgl, 19, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
            plist(19) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(19) = Mid(vgl, 20, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
            plist(20) = Mid(vgl, Len(vgl) - 1, 1)
            vgl = lb2.Items(6)
            plist1(20) = Mid(vgl, 21, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
            plist(21) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(21) = Mid(vgl, 22, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
            plist(22) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(22) = Mid(vgl, 23, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
            plist(23) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(23) = Mid(vgl, 24, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(8).ToString & "\" & dbl.Items(18).ToString)
            plist(24) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            plist1(24) = Mid(vgl, 25, 1)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
            plist(25) = Mid(vgl, Len(vgl), 1)
            vgl = lb2.Items(6)
            ' Mid without a length returns everything from position 26 onward. For a 26-character
            ' lb2.Items(6) that is exactly its last character, matching the single character taken
            ' from the file.
            plist1(25) = Mid(vgl, 26)

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(7).ToString & "\" & dbl.Items(18).ToString)
            plist(26) = Mid(vgl, Len(vgl) - 1)

            ' Any mismatch stores "111" in plist1(0). That value can never equal a single
            ' character, so it works as a failure flag. It is compared before any flag is set, so
            ' its own check is not disturbed.
            If plist1(0) <> plist(0) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(4).ToString & "\" & dbl.Items(18).ToString)
            plist(27) = Mid(vgl, Len(vgl) - 1)
            ' Every comparison from here on sets the same flag, so one mismatch anywhere is
            ' enough; later matches never clear it.
            If plist1(1) <> plist(1) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(8).ToString & "\" & dbl.Items(18).ToString)
            plist(28) = Mid(vgl, Len(vgl) - 2, 1)
            If plist1(2) <> plist(2) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(5).ToString & "\" & dbl.Items(18).ToString)
            plist(29) = Mid(vgl, Len(vgl) - 2, 1)
            If plist1(3) <> plist(3) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
            plist(30) = Mid(vgl, Len(vgl) - 2, 1)
            If plist1(4) <> plist(4) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
            plist(31) = Mid(vgl, Len(vgl) - 3, 1)
            ' plist(5) is the third-to-last character of the dbl.Items(3) file, while the entries
            ' for dbl.Items(3) at indexes 20 and 25 use the second-to-last and last, so one file
            ' supplies three separate characters.
            If plist1(5) <> plist(5) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(2).ToString & "\" & dbl.Items(18).ToString)
            plist(32) = Mid(vgl, Len(vgl) - 1)
            If plist1(6) <> plist(6) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(14).ToString & "\" & dbl.Items(18).ToString)
            plist(33) = Mid(vgl, Len(vgl) - 1)
            If plist1(7) <> plist(7) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
            plist(34) = Mid(vgl, Len(vgl) - 2, 1)
            If plist1(8) <> plist(8) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(10).ToString & "\" & dbl.Items(18).ToString)
            plist(35) = Mid(vgl, Len(vgl) - 1)
            If plist1(9) <> plist(9) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(1).ToString & "\" & dbl.Items(18).ToString)
            plist(36) = Mid(vgl, Len(vgl) - 1)
            If plist1(10) <> plist(10) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
            plist(37) = Mid(vgl, Len(vgl) - 2, 1)
            If plist1(11) <> plist(11) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
            plist(38) = Mid(vgl, Len(vgl) - 2, 1)
            If plist1(12) <> plist(12) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(12).ToString & "\" & dbl.Items(18).ToString)
            plist(39) = Mid(vgl, Len(vgl) - 1)
            If plist1(13) <> plist(13) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(9).ToString & "\" & dbl.Items(18).ToString)
            plist(40) = Mid(vgl, Len(vgl) - 1)
            If plist1(14) <> plist(14) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(15).ToString & "\" & dbl.Items(18).ToString)
            plist(41) = Mid(vgl, Len(vgl) - 1)
            If plist1(15) <> plist(15) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(6).ToString & "\" & dbl.Items(18).ToString)
            plist(42) = Mid(vgl, Len(vgl) - 1)
            If plist1(16) <> plist(16) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(16).ToString & "\" & dbl.Items(18).ToString)
            plist(43) = Mid(vgl, Len(vgl) - 1)
            If plist1(17) <> plist(17) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(5).ToString & "\" & dbl.Items(18).ToString)
            plist(44) = Mid(vgl, Len(vgl) - 1)
            If plist1(18) <> plist(18) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(0).ToString & "\" & dbl.Items(18).ToString)
            plist(45) = Mid(vgl, Len(vgl) - 1)
            If plist1(19) <> plist(19) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
            plist(46) = Mid(vgl, Len(vgl) - 2, 1)
            If plist1(20) <> plist(20) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(11).ToString & "\" & dbl.Items(18).ToString)
            plist(47) = Mid(vgl, Len(vgl) - 1)
            If plist1(21) <> plist(21) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(17).ToString & "\" & dbl.Items(18).ToString)
            plist(48) = Mid(vgl, Len(vgl) - 1)
            If plist1(22) <> plist(22) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(13).ToString & "\" & dbl.Items(18).ToString)
            plist(49) = Mid(vgl, Len(vgl) - 1)
            If plist1(23) <> plist(23) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(8).ToString & "\" & dbl.Items(18).ToString)
            plist(50) = Mid(vgl, Len(vgl) - 1)
            If plist1(24) <> plist(24) Then
                plist1(0) = "111"
            End If

            vgl = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(3).ToString & "\" & dbl.Items(18).ToString)
            plist(51) = Mid(vgl, Len(vgl) - 1)
            ' After this last comparison plist1(0) holds either its original single character or
            ' "111", and the three blocks below branch on that value alone.
            If plist1(25) <> plist(25) Then
                plist1(0) = "111"
            End If

            ' On failure, "0" is appended to every protected file not already ending in "0". Each
            ' file's times are then set back to sd, the executable's write time, so the timestamp
            ' equality check still holds on the next start.
            If plist1(0) = "111" Then
                For x = 0 To 17
                    ' An empty protected file makes Len 0, so Mid gets a start of 0 and throws
                    ' before any append is made.
                    plist5 = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(x).ToString & "\" & dbl.Items(18).ToString)
                    If Mid(plist5, Len(plist5), 1) <> "0" Then
                        ' After this step every protected file ends in "0", which is the state the
                        ' dmv test below checks for on a later start.
                        File.AppendAllText(Application.StartupPath & "\" & dbl.Items(x).ToString & "\" & dbl.Items(18).ToString, "0")
                        File.SetLastWriteTime(Application.StartupPath & "\" & dbl.Items(x).ToString & "\" & dbl.Items(18).ToString, sd)
                        File.SetLastAccessTime(Application.StartupPath & "\" & dbl.Items(x).ToString & "\" & dbl.Items(18).ToString, sd)
                        File.SetCreationTime(Application.StartupPath & "\" & dbl.Items(x).ToString & "\" & dbl.Items(18).ToString, sd)
                    End If
                Next
            End If

            ' dmv is only ever set False in this method; it is never set True here. A file not
            ' ending in "0" clears it.
            If plist1(0) <> "111" Then
                For x = 0 To 17
                    plist5 = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(x).ToString & "\" & dbl.Items(18).ToString)
                    If Mid(plist5, Len(plist5), 1) <> "0" Then
                        dmv = False
                    End If
                Next
            End If

            If plist1(0) <> "111" Then
                ' crk is rebuilt from "" on each start that passes the comparisons, one character
                ' per folder in order 0 to 17, giving 18 characters when every file has a "^"
                ' after its first character.
                crk = ""
                For x = 0 To 17
                    plist5 = File.ReadAllText(Application.StartupPath & "\" & dbl.Items(x).ToString & "\" & dbl.Items(18).ToString)
                    ' LastIndexOf is zero-based while Mid is one-based, so this takes the
                    ' character just before the last "^". Each file must contain a "^" after its
                    ' first character. Otherwise the start is 0 or -1 and Mid throws.
                    crk = crk & Mid(plist5, plist5.LastIndexOf("^"), 1)
                Next
            End If
        End If

        ' This runs on both the start and stop paths, using dmv as it stands after the check.
        If dmv = True Then
            ' tmrmcnt is only ever enabled in this method, never disabled. On the stop path the
            ' test uses dmv as left by the last start, because the check above runs only when
            ' starting.
            If tmrmcnt.Enabled = False Then
                tmrmcnt.Enabled = True
            End If
        End If

        ' At most four camera monitors exist. Each active one receives the current dmv.
        If ListBox1.Items.Count = 1 Then
            ' Each monitor up to the listed count must already exist, or setting drv throws. With
            ' more than four cameras listed, no monitor is updated.
            CamMonitor1.drv = dmv
        ElseIf ListBox1.Items.Count = 2 Then
            CamMonitor1.drv = dmv
            CamMonitor2.drv = dmv
        ElseIf ListBox1.Items.Count = 3 Then
            CamMonitor1.drv = dmv
            CamMonitor2.drv = dmv
            CamMonitor3.drv = dmv
        ElseIf ListBox1.Items.Count = 4 Then
            CamMonitor1.drv = dmv
            CamMonitor2.drv = dmv
            CamMonitor3.drv = dmv
            CamMonitor4.drv = dmv
        End If

        If recordingon = False Then
            If dmv = True Then
                ' flushalldata runs only on a start with dmv True, and before any recording folder
                ' is created or any monitor starts.
                flushalldata()
            End If
            ' The button stays disabled until every monitor has started. A directory error clears
            ' recordingon and enables bb1 again before returning early.
            bb1.Enabled = False
            ' imgcnt is reset to 0 at each start, before recordingon is set.
            imgcnt = 0

            recordingon = True
            ' todayvidnm first receives Date.Today, but both branches below overwrite it, so only
            ' the day, month and year text built next is used as the folder name.
            todayvidnm = Date.Today
            ' The folder name is "dd-MM-" plus the four-digit year, with day and month
            ' zero-padded, for example "05-03-" and the year.
            If Len(Date.Today.Day.ToString) = 1 Then
                todayvidnm = "0" & Date.Today.Day
            Else
                todayvidnm = Date.Today.Day
            End If
            If Len(Date.Today.Month.ToString) = 1 Then
                todayvidnm = todayvidnm & "-0" & Date.Today.Month
            Else
                todayvidnm = todayvidnm & "-" & Date.Today.Month
            End If
            todayvidnm = todayvidnm & "-" & Date.Today.Year
            todayvidnm = todayvidnm.Replace("/", "-")
            ' The Try covers only the CAMn root folders. The date and session folders below are
            ' created without one, so an error there leaves the handler with recordingon True and
            ' bb1 still disabled.
            Try
                If ListBox1.Items.Count = 1 Then
                    If System.IO.Directory.Exists(recordingpath & "\CAM1") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM1")
                    End If
                ElseIf ListBox1.Items.Count = 2 Then
                    If System.IO.Directory.Exists(recordingpath & "\CAM1") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM1")
                    End If
                    If System.IO.Directory.Exists(recordingpath & "\CAM2") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM2")
                    End If
                ElseIf ListBox1.Items.Count = 3 Then
                    If System.IO.Directory.Exists(recordingpath & "\CAM1") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM1")
                    End If
                    If System.IO.Directory.Exists(recordingpath & "\CAM2") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM2")
                    End If
                    If System.IO.Directory.Exists(recordingpath & "\CAM3") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM3")
                    End If
                ElseIf ListBox1.Items.Count = 4 Then
                    If System.IO.Directory.Exists(recordingpath & "\CAM1") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM1")
                    End If
                    If System.IO.Directory.Exists(recordingpath & "\CAM2") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM2")
                    End If
                    If System.IO.Directory.Exists(recordingpath & "\CAM3") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM3")
                    End If
                    If System.IO.Directory.Exists(recordingpath & "\CAM4") = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM4")
                    End If
                End If

            Catch ex As Exception
                MsgBox("Please set proper recording path from settings.", vbCritical, "Recording")
                recordingon = False
                bb1.Enabled = True
                Return
            End Try


            ' The CAM1 date folder is created for every camera count, while the CAM2 to CAM4
            ' folders are created only for as many cameras as ListBox1 lists.
            If System.IO.Directory.Exists(recordingpath & "\CAM1\" & todayvidnm) = False Then
                System.IO.Directory.CreateDirectory(recordingpath & "\CAM1\" & todayvidnm)
            End If

            ' Each start gets the lowest free number from 1 to 50000 under the date folder, so
            ' earlier sessions from the same day are never overwritten. If all 50000 numbers
            ' exist, no folder is made and cam1recpath keeps its previous value.
            For i = 1 To 50000
                If System.IO.Directory.Exists(recordingpath & "\CAM1\" & todayvidnm & "\" & i) = False Then
                    System.IO.Directory.CreateDirectory(recordingpath & "\CAM1\" & todayvidnm & "\" & i)
                    cam1recpath = recordingpath & "\CAM1\" & todayvidnm & "\" & i
                    Exit For
                End If
            Next

            If ListBox1.Items.Count >= 2 Then
                If System.IO.Directory.Exists(recordingpath & "\CAM2\" & todayvidnm) = False Then
                    System.IO.Directory.CreateDirectory(recordingpath & "\CAM2\" & todayvidnm)
                End If

                For i = 1 To 50000
                    If System.IO.Directory.Exists(recordingpath & "\CAM2\" & todayvidnm & "\" & i) = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM2\" & todayvidnm & "\" & i)
                        cam2recpath = recordingpath & "\CAM2\" & todayvidnm & "\" & i
                        Exit For
                    End If
                Next
            End If
            If ListBox1.Items.Count >= 3 Then
                If System.IO.Directory.Exists(recordingpath & "\CAM3\" & todayvidnm) = False Then
                    System.IO.Directory.CreateDirectory(recordingpath & "\CAM3\" & todayvidnm)
                End If

                For i = 1 To 50000
                    If System.IO.Directory.Exists(recordingpath & "\CAM3\" & todayvidnm & "\" & i) = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM3\" & todayvidnm & "\" & i)
                        cam3recpath = recordingpath & "\CAM3\" & todayvidnm & "\" & i
                        Exit For
                    End If
                Next
            End If

            If ListBox1.Items.Count >= 4 Then
                If System.IO.Directory.Exists(recordingpath & "\CAM4\" & todayvidnm) = False Then
                    System.IO.Directory.CreateDirectory(recordingpath & "\CAM4\" & todayvidnm)
                End If

                For i = 1 To 50000
                    If System.IO.Directory.Exists(recordingpath & "\CAM4\" & todayvidnm & "\" & i) = False Then
                        System.IO.Directory.CreateDirectory(recordingpath & "\CAM4\" & todayvidnm & "\" & i)
                        cam4recpath = recordingpath & "\CAM4\" & todayvidnm & "\" & i
                        Exit For
                    End If
                Next
            End If
            ' All four start times are set even when fewer cameras exist.
            cam1sttime = Now
            ' cam2sttime to cam4sttime receive the same moment as cam1sttime, so all cameras share
            ' one start time for this session.
            cam2sttime = Now
            cam3sttime = Now
            cam4sttime = Now
            ' A single camera always records. With more cameras, t3c6 records all of them, and
            ' t3c7 to t3c10 select cameras one by one.
            If ListBox1.Items.Count = 1 Then
                ' RecordingPath is set before StartRecording so the monitor writes into this
                ' session's numbered folder and not into the one from a previous start.
                CamMonitor1.RecordingPath = cam1recpath
                CamMonitor1.StartRecording()
                bb1.Enabled = True
                bb1.Image = b1a.Image
            Else
                ' If neither t3c6 nor a camera's own box is checked, that monitor is not started,
                ' yet bb1 is still re-enabled and shows the recording image.
                If t3c6.Checked = True Or t3c7.Checked = True Then
                    CamMonitor1.RecordingPath = cam1recpath
                    CamMonitor1.StartRecording()
                End If

                If ListBox1.Items.Count >= 2 Then
                    If t3c6.Checked = True Or t3c8.Checked = True Then
                        CamMonitor2.RecordingPath = cam2recpath
                        CamMonitor2.StartRecording()
                    End If
                End If
                If ListBox1.Items.Count >= 3 Then
                    If t3c6.Checked = True Or t3c9.Checked = True Then
                        CamMonitor3.RecordingPath = cam3recpath
                        CamMonitor3.StartRecording()
                    End If
                End If
                If ListBox1.Items.Count >= 4 Then
                    If t3c6.Checked = True Or t3c10.Checked = True Then
                        CamMonitor4.RecordingPath = cam4recpath
                        CamMonitor4.StartRecording()
                    End If
                End If

                bb1.Enabled = True
                bb1.Image = b1a.Image

            End If

            ' The rec labels and the lb1rec labels are hidden both at start and at stop, so
            ' neither path leaves one showing.
            lbrec1.Visible = False
            lbrec2.Visible = False
            lbrec3.Visible = False
            lbrec4.Visible = False

            lb1rec1.Visible = False
            lb1rec2.Visible = False
            lb1rec3.Visible = False

            ' adjuscaption is called here with no argument and again at the end of the handler,
            ' after actions.
            adjuscaption()

            ' Audio starts only with t3c12 checked. The stop path ends it whenever it was started,
            ' even if the box has since been unchecked.
            If t3c12.Checked = True Then
                startaudiorecord()
                audioRecordStarted = True
            End If

            ' dvrspccounter is set to 200 and tmrmcnt.Tag to 0 on every start, so counting for the
            ' new session begins from these values.
            dvrspccounter = 200
            Try
                ' If Flushdata.exe is missing or fails to launch, the error is ignored and
                ' recording carries on.
                Process.Start(Application.StartupPath & IO.Path.DirectorySeparatorChar & "Flushdata.exe")
            Catch ex As Exception
            End Try

            tmrmcnt.Tag = 0

        Else
            ' Stopping skips the licence check entirely and only ends audio and the active
            ' monitors.
            If audioRecordStarted = True Then
                ' Audio is stopped before the monitors, and only when this session started it.
                stopaudiorecord()
                audioRecordStarted = False
            End If

            lbrec1.Visible = False
            lbrec2.Visible = False
            lbrec3.Visible = False
            lbrec4.Visible = False

            lb1rec1.Visible = False
            lb1rec2.Visible = False
            lb1rec3.Visible = False

            If ListBox1.Items.Count = 1 Then
                ' StopRecording is called on every listed monitor, including any that t3c7 to
                ' t3c10 left idle when recording started.
                CamMonitor1.StopRecording()
            ElseIf ListBox1.Items.Count = 2 Then
                CamMonitor1.StopRecording()
                CamMonitor2.StopRecording()

            ElseIf ListBox1.Items.Count = 3 Then
                CamMonitor1.StopRecording()
                CamMonitor2.StopRecording()
                CamMonitor3.StopRecording()

            ElseIf ListBox1.Items.Count = 4 Then
                CamMonitor1.StopRecording()
                CamMonitor2.StopRecording()
                CamMonitor3.StopRecording()
                CamMonitor4.StopRecording()

            End If

            ' recordingon is cleared only after every monitor has been told to stop, so the next
            ' click takes the start path and runs the full check again.
            recordingon = False
            bb1.Image = b1.Image

            ' Button4_Click runs with this event's sender and arguments once recording has
            ' stopped.
            Call Button4_Click(sender, e)

            ' bb4 is re-enabled only on the stop path, after Button4_Click has run.
            bb4.Enabled = True
        End If
        ' These run after both starting and stopping, so adjuscaption runs twice on a start.
        actions()
        ' This runs after actions on both paths and uses the state as each path left it.
        adjuscaption()

    End Sub

End Class
