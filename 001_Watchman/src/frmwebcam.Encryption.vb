Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Management
Imports AxMSCommLib
Imports System.Net.NetworkInformation

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the file in place, with every character code raised by 25 and each line processed
    ''' separately. For example, "A" (65) becomes "Z" (90). decrypt undoes it by subtracting 25.
    ''' </summary>
    Friend Sub encrypt(ByVal fnm$)
        Dim tempstr$
        Dim reader As IO.StreamReader
        Dim writer As IO.StreamWriter
        ' The output goes to a sibling file named by appending "1" to the path: "data.txt" becomes
        ' "data.txt1". Passing False means that file is overwritten, not appended to.
        writer = New IO.StreamWriter(fnm & 1, False)
        reader = New IO.StreamReader(fnm, False)
        ' The handler is set only after both streams are opened, so a failure to open either file
        ' is raised to the caller. Any error after this point ends the sub silently at filesover.
        ' Depending on where it fails, the temporary file may be left behind.
        On Error GoTo filesover
L54:
        ' Peek returns -1 at end of stream, so every line, including an empty one, is read once.
        While reader.Peek() <> -1
Loop3:
            Dim line As String = reader.ReadLine
            For g = 1 To Len(line)
Loop4:
                Dim ch$
                ch = Mid(line, g, 1)
                ' Asc gives the character's code and Chr turns the shifted number back into a
                ' character. For example, "a" (97) becomes 122, which is "z".
                ch = Asc(ch) + 25
                ch = Chr(ch)
                tempstr = tempstr + ch
            Next
            ' WriteLine adds its own line ending, so line breaks are kept while the characters are
            ' shifted.
            writer.WriteLine(tempstr)
            tempstr = ""
Loop1:
        End While
L55:
        writer.Close()
L56:
        reader.Close()
L89:
        ' The original is replaced by deleting it and then copying the temporary file over its
        ' name. Both writers must be closed first, or the delete and copy would fail on a locked
        ' file.
        File.Delete(fnm)
L15:
        File.Copy(fnm & 1, fnm)
L17:
        File.Delete(fnm & 1)
        Exit Sub
filesover:
    End Sub
    Private Sub encrypttext(ByVal text$)
        Dim tempstr$
        Dim nmstr As String = text
        For g = 1 To Len(text)
Loop5:
            Dim ch$
            ch = Mid(nmstr, g, 1)

            ch = Asc(ch) + 25
            ch = Chr(ch)
            tempstr = tempstr + ch
Loop2:

        Next
L11:
    End Sub
    ''' <summary>
    ''' Mirror of encrypt, subtracting 25 from each character code. It uses the same temporary file
    ''' name and the same replace-in-place steps, so running encrypt and then decrypt on a file
    ''' gives back its text.
    ''' </summary>
    Friend Sub decrypt(ByVal fnm$)
        Dim tempstr$
        Dim reader As IO.StreamReader
        Dim writer As IO.StreamWriter
        writer = New IO.StreamWriter(fnm & 1, False)
        reader = New IO.StreamReader(fnm, False)
        On Error GoTo filesover
L55:
        While reader.Peek() <> -1
Loop3:
            Dim line As String = reader.ReadLine
            For g = 1 To Len(line)
Loop4:
                Dim ch$
                ch = Mid(line, g, 1)
                ch = Asc(ch) - 25
                ch = Chr(ch)
                tempstr = tempstr + ch
Loop2:
            Next
            writer.WriteLine(tempstr)
            tempstr = ""
Loop1:
        End While
L56:
        writer.Close()
L57:
        reader.Close()
L29:
        File.Delete(fnm)
L99:
        File.Copy(fnm & 1, fnm)
L22:
        File.Delete(fnm & 1)
        Exit Sub
filesover:
    End Sub


    ''' <summary>
    ''' Runs the start-up checks once and then turns itself off at the end. If dealercopy holds "1",
    ''' every check is skipped.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If dealercopy.Text = "1" Then
            Timer1.Enabled = False
            Exit Sub
        End If
        Dim vistadate As String
        Dim Fromdatevalue As String
        Dim Todatevalue As String
        Dim dateday As String
        Dim datemonth As String
        Dim startdate As String
        Dim enddate As String
        dateday$ = Nothing
        datemonth$ = Nothing
        startdate$ = Nothing
        enddate$ = Nothing
        ' The whole check block runs only when dmv is True. Otherwise it just sets autoclick.
        If dmv = True Then
            ' When the newdb.Items(0) file does not exist yet, the newdb.Items(5) file is written
            ' so that its creation time can serve as the reference date on later runs.
            If File.Exists(Application.StartupPath & newdb.Items(0)) = False Then
                Dim writer As StreamWriter
                writer = New StreamWriter(Application.StartupPath & newdb.Items(5), False)
                writer.WriteLine("1")
                writer.Close()
            Else
                Dim rt As DateTime
                ' The creation time of the newdb.Items(5) file is converted to the "India Standard
                ' Time" zone. Only its yyyyMMdd part is kept: dateday is its last two digits and
                ' datemonth is digits 5–6.
                rt = (File.GetCreationTime(Application.StartupPath & newdb.Items(5)))
                Dim targetTimeZone As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("India Standard Time")
                Dim targetTime As DateTime = TimeZoneInfo.ConvertTime(rt, targetTimeZone)
                Dim targetTime1 As DateTime = Convert.ToDateTime(targetTime)
                Dim date2 As String = targetTime1.ToString("yyyyMMddHHmmss")
                date2 = Mid(date2, 1, 8)
                dateday = Mid(date2, Len(date2) - 1)
                datemonth = Mid(date2, 5, 2)
                ' enddate is rebuilt as dd-MM-yyyy from today's date, with zero padding. As a
                ' result, startdate (chars 1–2) is today's day and month (chars 4–5) is today's
                ' month.
                enddate = Date.Today
                If Len(Date.Today.Day.ToString) = 1 Then
                    enddate = "0" & Date.Today.Day
                Else
                    enddate = Date.Today.Day
                End If
                If Len(Date.Today.Month.ToString) = 1 Then
                    enddate = enddate & "-0" & Date.Today.Month
                Else
                    enddate = enddate & "-" & Date.Today.Month
                End If
                enddate = enddate & "-" & Date.Today.Year
                enddate = enddate.Replace("/", "-")
                startdate = Mid(enddate, 1, 2)

                Dim month As String
                month = Mid(enddate, 4, 2)
                ' The three tests below end the program when today's day is before the reference
                ' day, when the month differs, or when more than 7 days have passed. For example,
                ' with a reference day of 10 and today the 18th of the same month, 18 > 17, so the
                ' program exits.
                If Val(startdate) < Val(dateday) Then
                    For Each cprocess As Process In System.Diagnostics.Process.GetProcesses
                        ' Mid with LastIndexOfAny + 2 takes the text after the last path
                        ' separator. ".exe" is then stripped, so every running process with this
                        ' executable's name is killed, this one included.
                        If cprocess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            cprocess.Kill()
                        End If
                    Next
                End If
                If Val(month) <> Val(datemonth) Then
                    For Each cprocess As Process In System.Diagnostics.Process.GetProcesses
                        If cprocess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            cprocess.Kill()
                        End If
                    Next
                End If
                If Val(startdate) > Val(dateday) + 7 Then
                    For Each cprocess As Process In System.Diagnostics.Process.GetProcesses
                        If cprocess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            cprocess.Kill()
                        End If
                    Next
                End If
            End If


111111:     If Not System.IO.File.Exists(Application.StartupPath & newdb.Items(0)) Then
                ' A run counter is kept in three files: one under the startup path and two under
                ' the system directory. A missing file starts at "1". Otherwise its stored count
                ' is read, raised by one and written back.
                Dim bajo As New StreamWriter(Application.StartupPath & newdb.Items(0), False)
                bajo.WriteLine("1")
                bajo.Close()
                vistadate = "1"
            Else
                Dim bajo As New StreamReader(Application.StartupPath & newdb.Items(0).ToString, False)
                Dim vist As Integer
                vist = bajo.ReadLine()
                bajo.Close()
                vist = Val(vist) + 1
                vistadate = vist
                ' Once a count reaches newdb.Items(3), the newdb.Items(4) message is shown and the
                ' process is killed before the new count is saved.
                If Val(vist) >= newdb.Items(3) Then
                    MsgBox(newdb.Items(4))
                    For Each cprocess As Process In System.Diagnostics.Process.GetProcesses
                        If cprocess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                            cprocess.Kill()
                        End If
                    Next
                    '////////////// shut down/////////////
                End If
                Dim bajo1 As New StreamWriter(Application.StartupPath & newdb.Items(0), False)
                bajo1.WriteLine(vist)
                bajo1.Close()
            End If
            ' The system-directory counters are wrapped in Try. If they cannot be read or written,
            ' their values fall back to the startup-path count.
            Try
112222:         If Not System.IO.File.Exists(System.Environment.SystemDirectory & newdb.Items(1)) Then
                    Dim bajo As New StreamWriter(System.Environment.SystemDirectory & newdb.Items(1), False)
                    bajo.WriteLine("1")
                    bajo.Close()
                    Fromdatevalue = "1"
                Else
                    Dim bajo As New StreamReader(System.Environment.SystemDirectory & newdb.Items(1).ToString, False)
                    Dim vist As Integer
                    vist = bajo.ReadLine()
                    bajo.Close()
                    vist = Val(vist) + 1
                    Fromdatevalue = vist
                    If Val(vist) >= newdb.Items(3) Then

                        MsgBox(newdb.Items(4))
                        For Each cprocess As Process In System.Diagnostics.Process.GetProcesses
                            If cprocess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                                cprocess.Kill()
                            End If
                        Next '////////////// shut down/////////////
                    End If
                    Dim bajo1 As New StreamWriter(System.Environment.SystemDirectory & newdb.Items(1), False)
                    bajo1.WriteLine(vist)
                    bajo1.Close()
                End If
            Catch ex As Exception
                Fromdatevalue = vistadate
            End Try
            Try
112233:         If Not System.IO.File.Exists(System.Environment.SystemDirectory & newdb.Items(2)) Then
                    Dim bajo As New StreamWriter(System.Environment.SystemDirectory & newdb.Items(2), False)
                    bajo.WriteLine("1")
                    bajo.Close()
                    Todatevalue = "1"
                Else
                    Dim bajo As New StreamReader(System.Environment.SystemDirectory & newdb.Items(2).ToString, False)
                    Dim vist As Integer
                    vist = bajo.ReadLine()
                    bajo.Close()
                    vist = Val(vist) + 1
                    Todatevalue = vist
                    If Val(vist) >= newdb.Items(3) Then
                        MsgBox(newdb.Items(4))
                        For Each cprocess As Process In System.Diagnostics.Process.GetProcesses
                            If cprocess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                                cprocess.Kill()
                            End If
                        Next '////////////// shut down/////////////
                    End If
                    Dim bajo1 As New StreamWriter(System.Environment.SystemDirectory & newdb.Items(2), False)
                    bajo1.WriteLine(vist)
                    bajo1.Close()

                End If
            Catch ex As Exception
                Todatevalue = vistadate
            End Try
            If (vistadate = Fromdatevalue) = Todatevalue Then
                vistadate = Fromdatevalue
            Else
112252:         For Each cprocess As Process In System.Diagnostics.Process.GetProcesses
                    If cprocess.ProcessName.ToLower = Replace(Mid(Application.ExecutablePath, Application.ExecutablePath.LastIndexOfAny("\/") + 2).ToLower, ".exe", "").ToLower Then
                        cprocess.Kill()
                    End If
                Next
            End If
        Else
            ' With dmv False, no checks run. autoclick is set for later use.
            autoclick = True
        End If
        ' The timer is disabled at the end, so these checks run once per enable.
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Manual update. Demo mode refuses it. Otherwise a server address is fetched, the version
    ''' query is sent, the server reply is saved to flist.txt, and update.exe is started.
    ''' </summary>
    Private Sub bb8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb8.Click
        If dmv = True Then
            MsgBox("In demoversion you can not update software.", MsgBoxStyle.Critical, "Update")
            Exit Sub
        End If

        Dim vers As String
        Dim param As String
        Dim writer As StreamWriter
        Dim vers1 As String
        ' autoclick is set to False just before it is tested, so this handler always takes the
        ' first branch.
        autoclick = False
        If autoclick = False Then
            vers = "1.8.1"
88888888:
            bb8.Enabled = False
            ' vlic caches the address from the first successful fetch. Later clicks, and the
            ' repair retry, reuse it instead of fetching again.
            If vlic = "" Then
                vlic = getdatafrompage(ListBox4.Items(1).ToString)
            End If
            vers1 = vlic
            If vers1 = "" Then
                MsgBox("Connect to server failed.", MsgBoxStyle.Critical, "Update")
                bb8.Enabled = True
                Exit Sub
            End If
            ' The query suffix comes from ListBox4.Items(7) or ListBox4.Items(5), depending on
            ' whether yg.Items(1) is "p". crk is appended to it.
            If (yg.Items(1) = "p") Then
                param = ListBox4.Items(7) & crk
            Else
                param = ListBox4.Items(5) & crk
            End If
            ' An empty reply is treated as no update. A reply longer than 4 characters that starts
            ' with "Fail" is treated as already current.
            vers1 = getdatafrompage(vers1 & param & "&ver=" & vers)
            If vers1 = "" Then
                MsgBox("New update not available.", MsgBoxStyle.Critical, "Update")
                bb8.Enabled = True
                Exit Sub
            End If
111111:     If Len(vers1) > 4 Then
222222:         If Mid(vers1, 1, 4) = "Fail" Then
555555:             If MsgBox("Your software is already updated." & vbCrLf & "Do you want to repair ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Update") = vbYes Then
                        ' Choosing repair resends the query with ver=50 and jumps back to the
                        ' label above. That path disables the button again and reuses the cached
                        ' address.
                        vers = "50" 'Force reinstall
                        GoTo 88888888
                    End If
                    bb8.Enabled = True
                    Exit Sub
                End If
            End If
333333:     If recordingon = True Then bb1_Click(sender, e)
444444:     Try
                ' Before the updater starts, recording is stopped, two settings files are removed
                ' and two helper processes are force-closed. Each step ignores its own failure, so
                ' a missing file or process does not stop the update.
                File.Delete(Application.StartupPath & "\settings.mul")
            Catch ex As Exception
            End Try
            Try
                File.Delete(Application.StartupPath & "\lastdet.txt")
            Catch ex As Exception
            End Try
            Try
                Shell("TaskKill /F /IM VideoCompressor.exe")
            Catch ex As Exception
            End Try
            Try
                Shell("TaskKill /F /IM Flushdata.exe")
            Catch ex As Exception
            End Try
666666:     writer = New StreamWriter(Application.StartupPath & "\flist.txt")
777777:     writer.Write(vers1)
888888:     writer.Close()
            ' The server reply is handed to update.exe through flist.txt, which is overwritten
            ' each time. The button stays disabled and gets its alternate image.
            Process.Start(Application.StartupPath & "\update.exe")
999999:     bb8.Image = b8a.Image
        Else
121212:     Try
                If vlic = "" Then
                    vlic = getdatafrompage(ListBox4.Items(1).ToString)
                End If
                vers1 = vlic
131313:         If vers1 = "" Then
141414:             autoclick = False
151515:             enblall()
                    Exit Sub
                End If
161616:         If (yg.Items(1) = "p") Then
                    param = ListBox4.Items(7) & crk
                Else
                    param = ListBox4.Items(5) & crk
                End If
171717:         vers1 = getdatafrompage(vers1 & param)
181818:         If vers1 = "" Then
191919:             autoclick = False
202020:             enblall()
                    Exit Sub
                End If
                If Len(vers1) > 4 Then
                    If Mid(vers1, 1, 4) = "Fail" Then
                        autoclick = False
                        enblall()
                        Exit Sub
                    End If
                End If
232323:         If MsgBox("New version available.Do you want to update?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Update") = vbYes Then
242424:             writer = New StreamWriter(Application.StartupPath & "\flist.txt")
262626:             writer.Write(vers1)
                    writer.Close()
272727:             Process.Start(Application.StartupPath & "\update.exe")
                Else
                    enblall()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Disables all eight toolbar buttons. enblall below re-enables them.
    ''' </summary>
    Private Sub disblall()
200001:     bb1.Enabled = False
200002:     bb2.Enabled = False
200003:     bb3.Enabled = False
200004:     bb4.Enabled = False
200005:     bb5.Enabled = False
200006:     bb6.Enabled = False
200007:     bb7.Enabled = False
200008:     bb8.Enabled = False
    End Sub
    ''' <summary>
    ''' Re-enables the same eight buttons that disblall turns off.
    ''' </summary>
    Private Sub enblall()
200001:     bb1.Enabled = True
200002:     bb2.Enabled = True
200003:     bb3.Enabled = True
200004:     bb4.Enabled = True
200005:     bb5.Enabled = True
200006:     bb6.Enabled = True
200007:     bb7.Enabled = True
200008:     bb8.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the site in the system's default browser through the shell.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Dim mySite As String = "http://www.vendor.example/"
        Process.Start(mySite)
    End Sub


    ''' <summary>
    ''' Resets the first settings tab to its default values, including port 8082 and a value of 30.
    ''' </summary>
    Private Sub t1c7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t1c7.Click
        t1c1.Checked = False
        t1c2.Checked = True
        t1c3.Text = "Normal Mode"
        t1c4.Checked = False
        t1c5.Value = 30
        t1c6.Checked = False
        t1c8.Value = "8082"
    End Sub

    ''' <summary>
    ''' Resets all four camera speed selectors to their zero setting and the display mode to live.
    ''' </summary>
    Private Sub t2c13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2c13.Click
        t2c2.Text = "Decrease camera speed (0)"
        t2c5.Text = "Decrease camera speed (0)"
        t2c8.Text = "Decrease camera speed (0)"
        t2c11.Text = "Decrease camera speed (0)"
        t2c3.Value = 0
        t2c6.Value = 0
        t2c9.Value = 0
        t2c12.Value = 0
        t2c14.Text = "Live (High CPU Load)"
        t2c30.Checked = False
    End Sub
End Class
