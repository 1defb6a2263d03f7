' A polling timer on the webcam form reads a command string that a mobile server leaves in
' mobileserver.newmessage. It turns each command into the same action as the matching form button
' or checkbox, then clears the message so it runs only once. The same tick asks each connected
' camera monitor for a frame, where the camera count is the number of ListBox1 items, and calls
' Timer5_Tick every 26 ticks. While recording, it also moves each camera to a fresh numbered
' folder when the day changes, and stops recording when free disk space falls to 5% of the drive.
' Playback folders named by a remote command must resolve under recordingpath, which
' IsUnderRecordingPath checks, before any file in them is read.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports VoiceRecorder.Audio
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports NAudio.Wave
Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Net.Mail
Imports AForge.Video.FFMPEG

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

#Region "Declaration Section"

#End Region

#Region "Timer section"
    ''' <summary>
    ''' Three counters spread the slower work over ticks. camref counts 0 to 25 before calling
    ''' Timer5_Tick, which is once every 26 ticks. camreccnt counts to 50, so the day check runs
    ''' once every 51 ticks. dvrspccounter counts to 200, so the disk check runs once every 201
    ''' ticks. The last two advance only while recordingon is True.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        If mobileserver.newmessage <> "" Then
            ' All slashes are stripped before matching, so "/startrecording" and "startrecording"
            ' trigger the same branch.
            mobileserver.newmessage = Replace(mobileserver.newmessage, "/", "")
            If mobileserver.newmessage = "startrecording" Then
                mobileserver.newmessage = ""
                ' bb1_Click serves both start and stop. Each command therefore checks recordingon
                ' first, so sending the same command twice does not undo it.
                If recordingon = False Then
                    bb1_Click(sender, e)
                End If
                ' Popups for remote commands appear only when t10c3 is checked. Any popup already
                ' shown is closed first, so only one notice is open, and popupshow records that
                ' one is now visible.
                If t10c3.Checked Then
                    If popupshow Then
                        frmpopup.Close()
                    End If
                    frmpopup.Label2.Text = "Recording started through mobile server" & vbNewLine & Now
                    frmpopup.Show()
                    popupshow = True
                End If
            ElseIf mobileserver.newmessage = "stoprecording" Then
                mobileserver.newmessage = ""
                If recordingon Then
                    bb1_Click(sender, e)
                End If
                If t10c3.Checked Then
                    If popupshow Then
                        frmpopup.Close()
                    End If
                    popupshow = True
                    frmpopup.Label2.Text = "Recording stoped through mobile server" & vbNewLine & Now
                    frmpopup.Show()
                End If
            ElseIf mobileserver.newmessage = "startmotion" Then
                mobileserver.newmessage = ""
                ' Motion state is read from the text in bb2.Tag rather than from a flag. A tag
                ' that is neither "on" nor "off" makes both motion commands do nothing.
                If bb2.Tag = "off" Then
                    bb2_Click(sender, e)
                End If
                If t10c3.Checked Then
                    If popupshow Then
                        frmpopup.Close()
                    End If
                    popupshow = True
                    frmpopup.Label2.Text = "Motion started through mobile server" & vbNewLine & Now
                    frmpopup.Show()
                End If
            ElseIf mobileserver.newmessage = "stopmotion" Then
                mobileserver.newmessage = ""
                If bb2.Tag = "on" Then
                    bb2_Click(sender, e)
                End If
                If t10c3.Checked Then
                    If popupshow Then
                        frmpopup.Close()
                    End If
                    popupshow = True
                    frmpopup.Label2.Text = "Motion stoped through mobile server" & vbNewLine & Now
                    frmpopup.Show()
                End If
            ElseIf mobileserver.newmessage = "startbroadcast" Then
                mobileserver.newmessage = ""
                If brdon = False Then
                    ' playbackpath is emptied before the broadcast starts, so no earlier playback
                    ' folder stays selected.
                    playbackpath = ""
                    bb3_Click(sender, e)
                End If
                If t10c3.Checked Then
                    If popupshow Then
                        frmpopup.Close()
                    End If
                    popupshow = True
                    frmpopup.Label2.Text = "Broadcast service started through mobile server" & vbNewLine & Now
                    frmpopup.Show()
                End If
            ElseIf mobileserver.newmessage = "stopbroadcast" Then
                mobileserver.newmessage = ""
                If brdon Then
                    bb3_Click(sender, e)
                End If
                If t10c3.Checked Then
                    If popupshow Then
                        frmpopup.Close()
                    End If
                    popupshow = True
                    frmpopup.Label2.Text = "Broadcast service stoped through mobile server" & vbNewLine & Now
                    frmpopup.Show()
                End If
            ElseIf mobileserver.newmessage = "allcam" Then
                ' Camera-selection commands only set broadcastcam and clear playbackpath. They
                ' show no popup, and the shared clear at the end of the chain empties the message.
                broadcastcam = "allcam"
                playbackpath = ""
            ElseIf mobileserver.newmessage = "zoomcam1" Then
                broadcastcam = "zoomcam1"
                playbackpath = ""
            ElseIf mobileserver.newmessage = "zoomcam2" Then
                broadcastcam = "zoomcam2"
                playbackpath = ""
            ElseIf mobileserver.newmessage = "zoomcam3" Then
                broadcastcam = "zoomcam3"
                playbackpath = ""
            ElseIf mobileserver.newmessage = "zoomcam4" Then
                broadcastcam = "zoomcam4"
                playbackpath = ""
            ElseIf Mid(mobileserver.newmessage, 1, 8) = "playback" Then
                Dim paramary() As String
                paramary = Split(mobileserver.newmessage, "-")
                Dim arycnt As Integer
                arycnt = paramary.Length
                If arycnt = 5 Then
                    If t10c3.Checked Then
                        If popupshow Then
                            frmpopup.Close()
                        End If
                        popupshow = True
                        frmpopup.Label2.Text = "Playback broadcast service started through mobile server" & vbNewLine & Now
                        frmpopup.Show()
                    End If
                    ' The broadcast is started before the folder is checked. An invalid folder
                    ' therefore still leaves the broadcast running, with playbackpath emptied.
                    If brdon = False Then
                        bb3_Click(sender, e)
                    End If
                    ' The year always comes from today, so only folders from the current year can
                    ' be reached. For example, "playback-cam2-05-03-4" becomes
                    ' recordingpath\CAM2\05-03-<this year>\4, which matches the day folders and
                    ' numbered subfolders created below.
                    playbackpath = recordingpath + "\" + paramary(1).ToUpper + "\" + paramary(2) + "-" + paramary(3) + "-" + Date.Today.Year.ToString + "\" + paramary(4)
                    ' Full-path normalisation inside IsUnderRecordingPath rejects camera or folder
                    ' parts that use ".." to climb out of recordingpath. A folder that does not
                    ' exist is also refused. Both cases clear the message and leave before any
                    ' file is listed.
                    If IsUnderRecordingPath(playbackpath) = False OrElse Directory.Exists(playbackpath) = False Then
                        mobileserver.newmessage = ""
                        playbackpath = ""
                        Exit Sub
                    End If
                    Dim imglst() As String = Directory.GetFiles(playbackpath, "*.jpg")
                    playbackimglist.Clear()
                    For cnt = 0 To imglst.Length - 1
                        Dim fname As String
                        ' LastIndexOfAny gives a 0-based index while Mid is 1-based, so adding 2
                        ' starts just after the last separator. The number before the first "-" is
                        ' then kept, so a file named 17-x.jpg adds 17 to the list.
                        fname = Mid(imglst(cnt), imglst(cnt).LastIndexOfAny("\/") + 2)
                        fname = Mid(fname, 1, fname.IndexOf("-"))
                        playbackimglist.Add(CInt(fname))
                    Next
                    ' The numbers are sorted numerically, not as text, and playbackimgcnt is reset
                    ' so stepping starts from the lowest frame number.
                    playbackimglist.Sort()
                    playbackimgcnt = 0
                    ' Only the first .avi file returned for the folder is opened on reader. A
                    ' folder without .avi files opens nothing.
                    playbackavilist = Directory.GetFiles(playbackpath, "*.avi")
                    If playbackavilist.Length > 0 Then
                        reader.Open(playbackavilist(0))
                    End If
                End If
            ElseIf mobileserver.newmessage = "view:cam1-on,cam2-on,cam3-on,cam4-on" Then
                t5c8.Checked = True
            ElseIf InStr(mobileserver.newmessage, "cam1") > 0 Then
                t5c8.Checked = False
                t5c9.Checked = False
                t5c10.Checked = False
                t5c11.Checked = False
                t5c12.Checked = False
                If InStr(mobileserver.newmessage, "cam1-on") > 0 Then
                    t5c9.Checked = True
                End If
                If InStr(mobileserver.newmessage, "cam2-on") > 0 Then
                    t5c10.Checked = True
                End If
                If InStr(mobileserver.newmessage, "cam3-on") > 0 Then
                    t5c11.Checked = True
                End If
                If InStr(mobileserver.newmessage, "cam4-on") > 0 Then
                    t5c12.Checked = True
                End If
            End If
            ' The message is emptied after every branch, including unknown commands, so a message
            ' is never handled twice.
            mobileserver.newmessage = ""
        End If
        ' Each camera slot is polled only if ListBox1 holds that many entries. The argument is
        ' True when t2c30 is checked or viewstyle is not 2. In view style 2, only the camera equal
        ' to currentviewcam gets True and the others get False. Exceptions are swallowed, so one
        ' failing camera does not stop the remaining cameras or the later steps of the tick.
        If ListBox1.Items.Count >= 1 Then
            Try
                If t2c30.Checked Then
                    CamMonitor1.startgetframe(True)
                Else
                    If viewstyle = 2 Then
                        If currentviewcam = 1 Then
                            CamMonitor1.startgetframe(True)
                        Else
                            CamMonitor1.startgetframe(False)
                        End If
                    Else
                        CamMonitor1.startgetframe(True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        If ListBox1.Items.Count >= 2 Then
            Try
                If t2c30.Checked Then
                    CamMonitor2.startgetframe(True)
                Else
                    If viewstyle = 2 Then
                        If currentviewcam = 2 Then
                            CamMonitor2.startgetframe(True)
                        Else
                            CamMonitor2.startgetframe(False)
                        End If
                    Else
                        CamMonitor2.startgetframe(True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        If ListBox1.Items.Count >= 3 Then
            Try
                If t2c30.Checked Then
                    CamMonitor3.startgetframe(True)
                Else
                    If viewstyle = 2 Then
                        If currentviewcam = 3 Then
                            CamMonitor3.startgetframe(True)
                        Else
                            CamMonitor3.startgetframe(False)
                        End If
                    Else
                        CamMonitor3.startgetframe(True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        If ListBox1.Items.Count >= 4 Then
            Try
                If t2c30.Checked Then
                    CamMonitor4.startgetframe(True)
                Else
                    If viewstyle = 2 Then
                        If currentviewcam = 4 Then
                            CamMonitor4.startgetframe(True)
                        Else
                            CamMonitor4.startgetframe(False)
                        End If
                    Else
                        CamMonitor4.startgetframe(True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        ' camref goes from 0 up to 25, and the tick after that resets it and runs Timer5_Tick.
        If camref >= 25 Then
            camref = 0
            Timer5_Tick(sender, e)
        Else
            camref += 1
        End If
        If recordingon Then
            If camreccnt >= 50 Then
                camreccnt = 0
                Dim td As String
                ' The first assignment is overwritten at once. td ends up as a zero-padded
                ' day-month-year string, so 5 March 2024 gives "05-03-2024".
                td = Date.Today()
                If Len(Date.Today.Day.ToString) = 1 Then
                    td = "0" + Date.Today.Day.ToString
                Else
                    td = Date.Today.Day.ToString
                End If
                If Len(Date.Today.Month.ToString) = 1 Then
                    td = td + "-0" + Date.Today.Month.ToString
                Else
                    td = td + "-" + Date.Today.Month.ToString
                End If
                td = td + "-" + Date.Today.Year.ToString
                td = td.Replace("/", "-")
                ' todayvidnm holds the day folder currently in use. A change means the first check
                ' after midnight, or the first check after recording began with a different stored
                ' day. Only then are the cameras stopped and given new folders.
                If Not todayvidnm = td Then
                    Try
                        ' Flushdata.exe is launched from the application folder, and any failure
                        ' to start it is ignored so the rollover still happens.
                        Process.Start(Application.StartupPath + IO.Path.DirectorySeparatorChar + "Flushdata.exe")
                    Catch ex As Exception

                    End Try
                    todayvidnm = td
                    ' Each camera's recording is stopped before its path is changed. The new
                    ' RecordingPath is set further down, and only then is recording started again.
                    If ListBox1.Items.Count = 1 Then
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
                    ' The CAMn root folders are created for as many cameras as ListBox1 lists,
                    ' before the dated folders are placed inside them.
                    If ListBox1.Items.Count = 1 Then
                        If Directory.Exists(recordingpath + "\CAM1") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM1")
                        End If
                    End If
                    If ListBox1.Items.Count = 2 Then
                        If Directory.Exists(recordingpath + "\CAM1") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM1")
                        End If
                        If Directory.Exists(recordingpath + "\CAM2") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM2")
                        End If
                    End If
                    If ListBox1.Items.Count = 3 Then
                        If Directory.Exists(recordingpath + "\CAM1") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM1")
                        End If
                        If Directory.Exists(recordingpath + "\CAM2") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM2")
                        End If
                        If Directory.Exists(recordingpath + "\CAM3") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM3")
                        End If
                    End If
                    If ListBox1.Items.Count = 4 Then
                        If Directory.Exists(recordingpath + "\CAM1") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM1")
                        End If
                        If Directory.Exists(recordingpath + "\CAM2") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM2")
                        End If
                        If Directory.Exists(recordingpath + "\CAM3") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM3")
                        End If
                        If Directory.Exists(recordingpath + "\CAM4") = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM4")
                        End If
                    End If
                    If Directory.Exists(recordingpath + "\CAM1\" + todayvidnm) = False Then
                        Directory.CreateDirectory(recordingpath + "\CAM1\" + todayvidnm)
                    End If
                    ' The first unused numbered subfolder is created and used. If folders 1 and 2
                    ' already exist for the day, folder 3 is made. If all 50000 exist, cam1recpath
                    ' keeps its previous value.
                    For cnt = 1 To 50000
                        If Not Directory.Exists(recordingpath + "\CAM1\" + todayvidnm + "\" + cnt.ToString) Then
                            Directory.CreateDirectory(recordingpath + "\CAM1\" + todayvidnm + "\" + cnt.ToString)
                            cam1recpath = recordingpath + "\CAM1\" + todayvidnm + "\" + cnt.ToString
                            Exit For
                        End If
                    Next
                    If ListBox1.Items.Count >= 2 Then
                        If Directory.Exists(recordingpath + "\CAM2\" + todayvidnm) = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM2\" + todayvidnm)
                        End If
                        For cnt = 1 To 50000
                            If Not Directory.Exists(recordingpath + "\CAM2\" + todayvidnm + "\" + cnt.ToString) Then
                                Directory.CreateDirectory(recordingpath + "\CAM2\" + todayvidnm + "\" + cnt.ToString)
                                cam2recpath = recordingpath + "\CAM2\" + todayvidnm + "\" + cnt.ToString
                                Exit For
                            End If
                        Next
                    End If
                    If ListBox1.Items.Count >= 3 Then
                        If Directory.Exists(recordingpath + "\CAM3\" + todayvidnm) = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM3\" + todayvidnm)
                        End If
                        For cnt = 1 To 50000
                            If Not Directory.Exists(recordingpath + "\CAM3\" + todayvidnm + "\" + cnt.ToString) Then
                                Directory.CreateDirectory(recordingpath + "\CAM3\" + todayvidnm + "\" + cnt.ToString)
                                cam3recpath = recordingpath + "\CAM3\" + todayvidnm + "\" + cnt.ToString
                                Exit For
                            End If
                        Next
                    End If
                    If ListBox1.Items.Count >= 4 Then
                        If Directory.Exists(recordingpath + "\CAM4\" + todayvidnm) = False Then
                            Directory.CreateDirectory(recordingpath + "\CAM4\" + todayvidnm)
                        End If
                        For cnt = 1 To 50000
                            If Not Directory.Exists(recordingpath + "\CAM4\" + todayvidnm + "\" + cnt.ToString) Then
                                Directory.CreateDirectory(recordingpath + "\CAM4\" + todayvidnm + "\" + cnt.ToString)
                                cam4recpath = recordingpath + "\CAM4\" + todayvidnm + "\" + cnt.ToString
                                Exit For
                            End If
                        Next
                    End If
                    ' t3c6 enables recording for every camera, while t3c7 to t3c10 enable cameras
                    ' 1 to 4 one by one. Cameras 2 to 4 also need ListBox1 to list that many
                    ' cameras.
                    If t3c6.Checked Or t3c7.Checked Then
                        CamMonitor1.RecordingPath = cam1recpath
                        CamMonitor1.StartRecording()
                    End If
                    If ListBox1.Items.Count >= 2 Then
                        If t3c6.Checked Or t3c8.Checked Then
                            CamMonitor2.RecordingPath = cam2recpath
                            CamMonitor2.StartRecording()
                        End If
                    End If
                    If ListBox1.Items.Count >= 3 Then
                        If t3c6.Checked Or t3c9.Checked Then
                            CamMonitor3.RecordingPath = cam3recpath
                            CamMonitor3.StartRecording()
                        End If
                    End If
                    If ListBox1.Items.Count >= 4 Then
                        If t3c6.Checked Or t3c10.Checked Then
                            CamMonitor4.RecordingPath = cam4recpath
                            CamMonitor4.StartRecording()
                        End If
                    End If
                End If
            Else
                camreccnt += 1
            End If
        End If
        If recordingon Then
            ' The disk is checked on the tick when the counter equals 200, which is once every 201
            ' ticks while recording.
            If dvrspccounter = 200 Then
                dvrspccounter = 0
                ' The drive is taken from the first character of recordingpath plus a colon, so
                ' recordingpath is expected to begin with a drive letter.
                Dim dinfo As New DriveInfo(Mid(recordingpath, 1, 1) + ":")
                Dim tspace As Double
                Dim fspace As Double
                Dim pospace As Double
                ' Both sizes are converted from bytes to gigabytes by dividing by 1024 three
                ' times. The limit is 5% of the total, so a 500 GB drive stops recording once free
                ' space is at or below 25 GB.
                fspace = dinfo.TotalFreeSpace / 1024
                fspace = fspace / 1024
                fspace = fspace / 1024
                tspace = dinfo.TotalSize / 1024 / 1024 / 1024
                pospace = (tspace * 5) / 100
                If fspace <= pospace Then
                    ' bb1_Click toggles recording off here. This low-space popup is shown whether
                    ' or not t10c3 is checked.
                    bb1_Click(sender, e)
                    frmpopup.Label2.Text = "Recording stoped." & vbNewLine & "Your disk space is low." & vbNewLine & "Total Space:" & Math.Round(tspace, 2) & "GB" & " Free Space:" & Math.Round(fspace, 2) & "GB"
                    frmpopup.Show()
                    popupshow = True
                End If
            Else
                dvrspccounter += 1
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when candidate, after being resolved to a full path, lies inside
    ''' recordingpath. GetFullPath resolves ".." segments, so recordingpath\CAM1\..\..\Other
    ''' resolves outside and fails. The prefix comparison ignores case. Any exception, such as
    ''' invalid path characters, yields False, so an unreadable path is refused.
    ''' </summary>
    Private Function IsUnderRecordingPath(ByVal candidate As String) As Boolean
        Try
            Dim basefull As String = Path.GetFullPath(recordingpath + "\")
            ' The trailing separator keeps a sibling folder such as "D:\rec2" from matching a base of
            ' "D:\rec".
            If Not basefull.EndsWith(Path.DirectorySeparatorChar) Then
                basefull = basefull + Path.DirectorySeparatorChar
            End If
            Dim candidatefull As String = Path.GetFullPath(candidate)
            Return candidatefull.StartsWith(basefull, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clicking t10c2 unchecks t10c1 and t10c3, so these options act as a set where choosing t10c2
    ''' clears the other two. Because t10c3 controls the popups for mobile-server commands, choosing
    ''' t10c2 also turns those popups off.
    ''' </summary>
    Private Sub t10c2_Click(sender As Object, e As EventArgs) Handles t10c2.Click
        t10c1.Checked = False
        t10c3.Checked = False
    End Sub

End Class
