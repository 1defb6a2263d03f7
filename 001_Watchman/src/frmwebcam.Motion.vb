' Watches for motion by saving camera snapshots as JPEG files in the application folder and
' comparing them. A "first" image is the baseline and a "last" image is taken on a later tick.
' bb2_Click switches watching on or off, arms the timers and takes the baselines. motiontmr_Tick
' waits out a delay, takes the "last" image, compares the pair and, on a change, runs the alert
' path. Day mode watches one camera chosen by curmotioncam and re-arms motmr after an alert; night
' mode watches the listed cameras, can also be triggered by audio detectors, and starts recording
' and notifications. The handlers share state through fields such as motonoff, mcounter, rsmcnt
' and the snapshot files themselves.
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports System.Drawing.Imaging
Imports System.IO
Imports AForge.Vision
Imports VoiceRecorder.Audio
Imports NAudio.Wave
Imports NAudio.CoreAudioApi
Imports NAudio.Wave.SampleProviders
Imports NAudio.Utils
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws the current date and time in black text near the top-right corner of the bitmap. The
    ''' bitmap is first placed in picContainer and the drawing goes through picContainer.Image, so
    ''' the same bitmap object is changed in place.
    ''' </summary>
    Private Function addwatermark(ByVal bmap As Bitmap)
        Dim gra As Graphics
        Dim gcolor As Color = Color.Black
        Dim gtrancparen As Brush
        Dim gfont As Font = Button1.Font
        ' Now is converted to a string using the current culture's date format.
        Dim dateString As String = Now()
        picContainer.Image = bmap
        Dim curOpac% = 0

        ' curPerVal is fixed at "100%", so the Select always gives alpha 255 (fully opaque). The
        ' other cases map a percentage to an alpha value from 0 to 255, for example 50% gives 127.
        Dim curPerVal$ = "100%"
        Select Case curPerVal
            Case "100%"
                curOpac = 255
            Case "75%"
                curOpac = 191
            Case "50%"
                curOpac = 127
            Case "25%"
                curOpac = 64
            Case "10%"
                curOpac = 25
            Case Else
                curOpac = 127
        End Select
        'Create a graphics object
        gra = Graphics.FromImage(picContainer.Image)

        'Create brush object with opacity value and color.
        gtrancparen = New SolidBrush(Color.FromArgb(curOpac, gcolor))

        'Measure the watermark text
        Dim gSize As SizeF = gra.MeasureString(dateString, gfont)
        ' Right-aligns the text: x is the image width minus the measured text width. For example,
        ' a 640-wide image and 120-wide text give x = 520, drawn 5 pixels from the top.
        Dim wmWidth As Integer = Convert.ToInt32(picContainer.Image.Width - gSize.Width)
        Dim wmHeight As Integer = 5

        'Now draw the string
        gra.DrawString(dateString, gfont, gtrancparen, New Point(wmWidth, wmHeight))
        ' Only the brush and the Graphics are disposed; the bitmap stays with picContainer.
        gtrancparen.Dispose()
        gra.Dispose()
        'Now change the BMP
        bmap = picContainer.Image
    End Function

    ''' <summary>
    ''' Toggles watching. It does nothing when ListBox1 has no cameras, and once dmocnt reaches 5 it
    ''' disables the button instead. Starting takes the baseline snapshots that motiontmr_Tick later
    ''' compares against.
    ''' </summary>
    Sub bb2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb2.Click
        If ListBox1.Items.Count <= 0 Then
            Exit Sub
        End If
        If dmocnt >= 5 Then
            bb2.Enabled = False
            Exit Sub
        End If
        ' An empty motonoff counts as off, so the first press always starts watching.
        If motonoff = "" Or motonoff = "off" Then
            RadioButton2.Checked = True
            motiontmr.Enabled = True
            bb2.Image = b2a.Image
            If motionmode = "day" Then
                ' Day mode falls back to "Camera 1" when no camera has been chosen yet.
                If curmotioncam = "" Then
                    curmotioncam = "Camera 1"
                End If
                makeimg1("first")
            Else
                ' Takes one baseline per listed camera, named first1, first2 and so on, with the
                ' list index used as the monitor index.
                For i = 0 To ListBox1.Items.Count - 1
                    makeimg("first" & i + 1, i)
                Next
                tmrhour.Enabled = True
                calhrmin = 0
                calhour = 0
            End If

            ' mcounter restarts at 0; night ticks do nothing until it reaches t4c10.Value.
            mcounter = 0
            If motionmode = "night" Then
                mintmr.Enabled = True
            Else
                ' restartmin is in seconds and the interval is in milliseconds, so a restartmin of
                ' 10 gives 10000.
                motmr.Interval = restartmin * 1000
                motmr.Enabled = True
            End If
            motonoff = "on"
            bb2.Tag = "on"

        Else


            ' Audio detectors are stopped only when the audio option was used to start them.
            If t4c24.Checked = True Then
                stopaudiodetection()

            End If
            tmrhour.Enabled = False
            calhrmin = 0
            calhour = 0
            imp = ""
            motonoff = "off"
            motiontmr.Enabled = False
            bb2.Image = b2.Image
            mcounter = 1
            mintmr.Enabled = False
            bb4.Enabled = True
            motmr.Enabled = False
            rsmcnt = 0
            bb2.Tag = "off"

        End If
        ' actions() runs after both starting and stopping.
        actions()
    End Sub

    ''' <summary>
    ''' Runs in phases: a wait gate, a single re-baseline after the wait, an audio check in night
    ''' mode, the "last" snapshot, the comparison, and finally the alert path when a change is
    ''' found.
    ''' </summary>
    Private Sub motiontmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles motiontmr.Tick
        If motionmode = "day" Then
            ' Day mode does nothing until rsmcnt reaches restartmin. While motmr is still enabled,
            ' the first tick past the gate turns it off and retakes the baseline, so this happens
            ' only once per wait.
            If rsmcnt < restartmin Then
                Exit Sub
            End If
            If motmr.Enabled = True Then
                motmr.Enabled = False

                Dim scc As New ScreenShot.ScreenCapture
                If motionmode = "day" Then
                    makeimg1("first")
                Else
                    For i = 0 To ListBox1.Items.Count - 1
                        makeimg("first" & i + 1, i)
                    Next
                End If
            End If
        Else

            ' Night mode waits until mcounter reaches t4c10.Value; mintmr being enabled marks the
            ' first tick after that wait.
            If mcounter < t4c10.Value Then
                Exit Sub
            End If
            If mintmr.Enabled = True Then
                mintmr.Enabled = False
                If t4c24.Checked = True Then
                    ' Creates one AudioRecorder per checked chlist1 entry, growing recauddet as it
                    ' goes and monitoring device index i. The constructor gets t4c25's value plus
                    ' 50, so "20" gives 70.
                    Dim rkk As Integer = 0
                    For i = 0 To chlist1.Items.Count - 1
                        If chlist1.GetItemChecked(i) Then
                            ReDim Preserve recauddet(rkk)
                            recauddet(rkk) = New AudioRecorder(Val(t4c25.Text) + 50)
                            recauddet(rkk).BeginMonitoring(i)
                            recauddet(rkk).start_Detection()

                            rkk += 1
                        End If
                    Next

                End If

                Dim scc As New ScreenShot.ScreenCapture
                If motionmode = "day" Then
                    makeimg1("first")
                Else
                    For i = 0 To ListBox1.Items.Count - 1
                        makeimg("first" & i + 1, i)
                    Next
                End If
            End If
        End If

        If motionmode <> "day" Then
            If t4c24.Checked = True Then
                ' A detector reporting soundchk 1 is set to 2, all detectors are stopped and the
                ' tick ends. On the next tick the value 2 jumps straight to the alert at dss,
                ' skipping the image comparison.
                For rkk = 0 To recauddet.Length - 1

                    If recauddet(rkk).soundchk = 1 Then
                        recauddet(rkk).soundchk = 2

                        For tbc As Integer = 0 To recauddet.Length - 1
                            recauddet(tbc).stop_Detection()
                        Next
                        Exit Sub
                    ElseIf recauddet(rkk).soundchk = 2 Then
                        GoTo dss
                    End If
                Next

            End If

        End If


        ' Takes the "last" snapshots. In night mode t4c19 covers every camera; otherwise cameras 1
        ' to 4 each need their own checkbox (t4c20 to t4c23), and higher indexes are skipped.
        If motionmode = "day" Then
            makeimg1("last")
        Else

            For i = 0 To ListBox1.Items.Count - 1

                If t4c19.Checked = True Then
                    makeimg("last" & i + 1, i)
                Else
                    If i = 0 Then
                        If t4c20.Checked = True Then
                            makeimg("last" & i + 1, i)
                        End If
                    ElseIf i = 1 Then
                        If t4c21.Checked = True Then
                            makeimg("last" & i + 1, i)
                        End If
                    ElseIf i = 2 Then
                        If t4c22.Checked = True Then
                            makeimg("last" & i + 1, i)
                        End If
                    ElseIf i = 3 Then
                        If t4c23.Checked = True Then
                            makeimg("last" & i + 1, i)
                        End If
                    End If
                End If

            Next

        End If

        ' Defaults to "no change", so an early exit or a skipped camera never raises an alert.
        Dim compareimgres As Boolean = True
        If motionmode = "day" Then
            ' Without a "first" snapshot, take one and end this tick; the next tick compares
            ' against the fresh snapshot.
            If Not File.Exists(Application.StartupPath & "\first.jpg") Then
                makeimg1("first")
                Exit Sub
            End If



            If Not File.Exists(Application.StartupPath & "\last.jpg") Then
                Exit Sub
            End If
            If firstjpg IsNot Nothing Then
                firstjpg.Dispose()
            End If
            If lastjpg IsNot Nothing Then
                lastjpg.Dispose()
            End If
            ' With errors resumed, a failed load leaves the bitmap Nothing, which the next check
            ' catches.
            On Error Resume Next
            ' Bitmap.FromFile keeps the file locked until the bitmap is disposed. Both images are
            ' disposed right after the comparison so that makeimg1 can later delete and rewrite
            ' the files.
            Dim img1 As Bitmap = System.Drawing.Bitmap.FromFile(Replace(Application.StartupPath & "\first.jpg", "\", "/"))
            If img1 Is Nothing Then
                Exit Sub
            End If

            Dim img2 As Bitmap = System.Drawing.Bitmap.FromFile(Replace(Application.StartupPath & "\last.jpg", "\", "/"))
            If img2 Is Nothing Then
                If img1 IsNot Nothing Then
                    img1.Dispose()
                End If
                Exit Sub
            End If

            ' A False result from Compare_Dot is treated as motion.
            compareimgres = Compare_Dot(img1, img2)
            img1.Dispose()
            img2.Dispose()
        Else
            ' Checks the cameras in order and stops at the first one whose comparison reports a
            ' change. A missing baseline is created and ends the tick.
            For i = 0 To ListBox1.Items.Count - 1


                If t4c19.Checked = True Then

                    If Not File.Exists(Application.StartupPath & "\first" & i + 1 & ".jpg") Then
                        makeimg("first" & i + 1, i)
                        Exit Sub
                    End If



                    If Not File.Exists(Application.StartupPath & "\last" & i + 1 & ".jpg") Then
                        Exit Sub
                    End If
                    On Error Resume Next
                    Dim img1 As Bitmap = System.Drawing.Bitmap.FromFile(Replace(Application.StartupPath & "\first" & i + 1 & ".jpg", "\", "/"))
                    If img1 Is Nothing Then
                        Exit Sub
                    End If

                    Dim img2 As Bitmap = System.Drawing.Bitmap.FromFile(Replace(Application.StartupPath & "\last" & i + 1 & ".jpg", "\", "/"))
                    If img2 Is Nothing Then
                        If img1 IsNot Nothing Then
                            img1.Dispose()
                        End If
                        Exit Sub
                    End If

                    compareimgres = Compare_Dot(img1, img2)
                    img1.Dispose()
                    img2.Dispose()
                    If compareimgres = False Then
                        Exit For
                    End If
                Else


                    ' Without t4c19, a camera is compared only if its own checkbox is checked,
                    ' matching the rule used when taking the "last" snapshots.
                    If i = 0 Then
                        If t4c20.Checked = False Then
                            Continue For
                        End If
                    ElseIf i = 1 Then
                        If t4c21.Checked = False Then
                            Continue For
                        End If
                    ElseIf i = 2 Then
                        If t4c22.Checked = False Then
                            Continue For
                        End If
                    ElseIf i = 3 Then
                        If t4c23.Checked = False Then
                            Continue For
                        End If
                    End If
                    If Not File.Exists(Application.StartupPath & "\first" & i + 1 & ".jpg") Then
                        makeimg("first" & i + 1, i)
                        Exit Sub
                    End If



                    If Not File.Exists(Application.StartupPath & "\last" & i + 1 & ".jpg") Then
                        Exit Sub
                    End If
                    On Error Resume Next
                    Dim img1 As Bitmap = System.Drawing.Bitmap.FromFile(Replace(Application.StartupPath & "\first" & i + 1 & ".jpg", "\", "/"))
                    If img1 Is Nothing Then
                        Exit Sub
                    End If

                    Dim img2 As Bitmap = System.Drawing.Bitmap.FromFile(Replace(Application.StartupPath & "\last" & i + 1 & ".jpg", "\", "/"))
                    If img2 Is Nothing Then
                        If img1 IsNot Nothing Then
                            img1.Dispose()
                        End If
                        Exit Sub
                    End If

                    compareimgres = Compare_Dot(img1, img2)
                    img1.Dispose()
                    img2.Dispose()
                    If compareimgres = False Then
                        Exit For
                    End If

                End If

            Next

        End If
        ' No change: leave motiontmr running so the next tick takes and compares a fresh "last"
        ' image.
        If compareimgres = True Then
            Exit Sub

        End If
' Reached either by an image change or directly from an audio detection.
dss:
        If motionmode = "day" Then
            Timer7.Enabled = True
            fivemotion = 0
        End If

        ' Plays alert.wav at night or doorbell.wav by day when the matching option is checked.
        ' Playback errors are ignored, and normal error handling is restored afterwards.
        If motionmode = "night" Then
            If t4c11.Checked = True Then
                On Error Resume Next
                My.Computer.Audio.Play(Application.StartupPath & "\alert.wav")
                On Error GoTo 0
            End If

        Else
            If t4c3.Checked = True Then
                On Error Resume Next
                My.Computer.Audio.Play(Application.StartupPath & "\doorbell.wav")
                On Error GoTo 0
            End If

        End If

        motiontmr.Enabled = False


        ' Night alert: starts recording through bb1_Click only if not already recording. Because
        ' motonoff is still "on", calling bb2_Click then takes its stopping path.
        If motionmode = "night" Then

            tmrhour.Enabled = False
            calhrmin = 0
            calhour = 0
            If recordingon = False Then
                t3c6.Checked = True
                bb1_Click(sender, e)

            End If
            bb2_Click(sender, e)

            mcounter = 1
            On Error Resume Next
            ' When t4c12 is checked, t6c13 decides between opening frmsendsms and sending a web
            ' request.
            If t4c12.Checked = True Then
                If t6c13.Checked = True Then
                    frmsendsms.Show()
                Else
                    Dim acos As Integer = 0
                    ' vlic is fetched once from item 1 of ListBox4 and cached; an empty result
                    ' skips the request.
                    If vlic = "" Then
                        vlic = getdatafrompage(ListBox4.Items.Item(1).ToString)

                    End If
                    Select Case vlic
                        Case ""
                            Exit Select
                        Case Else
                            Dim emailtxt As String
                            ' Builds a comma-terminated list of the non-empty fields t6c3 to t6c7
                            ' and counts them in acos. Two filled fields "a" and "b" give "a,"
                            ' "b," joined as "a,b," with acos = 2.
                            If t6c3.Text = "" And t6c4.Text = "" And t6c5.Text = "" And t6c6.Text = "" And t6c7.Text = "" Then
                                emailtxt = ""
                            Else
                                If t6c3.Text <> "" Then
                                    emailtxt = t6c3.Text & ","
                                    acos += 1
                                End If
                                If t6c4.Text <> "" Then
                                    emailtxt = emailtxt & t6c4.Text & ","
                                    acos += 1
                                End If
                                If t6c5.Text <> "" Then
                                    emailtxt = emailtxt & t6c5.Text & ","
                                    acos += 1
                                End If
                                If t6c6.Text <> "" Then
                                    emailtxt = emailtxt & t6c6.Text & ","
                                    acos += 1
                                End If
                                If t6c7.Text <> "" Then
                                    emailtxt = emailtxt & t6c7.Text & ","
                                    acos += 1
                                End If
                            End If
                            If emailtxt <> "" Then
                                Dim kkdt As String
                                If t4c26.Checked Then
                                    ' The request is vlic followed by item 10 of ListBox4, crk,
                                    ' the list, its count and the location. The phonecall flag is
                                    ' included only when t4c26 is checked.
                                    kkdt = ListBox4.Items.Item(10) & crk & "&mono=" & emailtxt & "&totmono=" & acos & "&phonecall=" & t4c26.Checked & "&location=" & t6c17.Text
                                Else
                                    kkdt = ListBox4.Items.Item(10) & crk & "&mono=" & emailtxt & "&totmono=" & acos & "&location=" & t6c17.Text
                                End If
                                getdatafrompage(vlic & kkdt)
                            End If

                    End Select
                End If

            End If
            On Error GoTo 0
        Else
            ' Day alert: motiontmr stays off and the wait restarts with rsmcnt at 1 and motmr
            ' running.
            motiontmr.Enabled = False
            rsmcnt = 1
            motmr.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Converts curmotioncam into a monitor index, then replaces the named JPEG with that monitor's
    ''' btmp. A camera number beyond the count in ListBox1 is reset to "Camera 1" and checked again,
    ''' so "Camera 3" with two cameras gives index 0. An unknown name leaves cm at its default of 0.
    ''' Errors are swallowed, so a failed save leaves no file, which the tick treats as nothing to
    ''' compare yet.
    ''' </summary>
    Private Function makeimg1(ByVal finalimgpath As String)
        Dim cm As Integer
        Try

            While True
                If curmotioncam = "Camera 1" Then
                    cm = 0
                    Exit While
                ElseIf curmotioncam = "Camera 2" Then
                    If ListBox1.Items.Count < 2 Then
                        curmotioncam = "Camera 1"
                        Continue While
                    End If
                    cm = 1
                    Exit While
                ElseIf curmotioncam = "Camera 3" Then

                    If ListBox1.Items.Count < 3 Then
                        curmotioncam = "Camera 1"
                        Continue While
                    End If
                    cm = 2
                    Exit While
                ElseIf curmotioncam = "Camera 4" Then

                    If ListBox1.Items.Count < 4 Then
                        curmotioncam = "Camera 1"
                        Continue While
                    End If
                    cm = 3
                    Exit While
                Else
                    Exit While
                End If
            End While
            If File.Exists(Application.StartupPath & "\" & finalimgpath & ".jpg") Then
                File.Delete(Application.StartupPath & "\" & finalimgpath & ".jpg")
            End If

        Catch ex As Exception

        End Try
        Try

            If cm = 0 Then
                CamMonitor1.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            ElseIf cm = 1 Then
                CamMonitor2.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            ElseIf cm = 2 Then
                CamMonitor3.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            ElseIf cm = 3 Then
                CamMonitor4.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Same delete-then-save as makeimg1, but with the monitor index given directly. An index
    ''' outside 0 to 3 deletes the old file and saves nothing.
    ''' </summary>
    Private Function makeimg(ByVal finalimgpath As String, ByVal cm As Integer)
        Try
            If File.Exists(Application.StartupPath & "\" & finalimgpath & ".jpg") Then
                File.Delete(Application.StartupPath & "\" & finalimgpath & ".jpg")
            End If

        Catch ex As Exception

        End Try
        Try

            If cm = 0 Then
                CamMonitor1.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            ElseIf cm = 1 Then
                CamMonitor2.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            ElseIf cm = 2 Then
                CamMonitor3.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            ElseIf cm = 3 Then
                CamMonitor4.btmp.Save(Replace(Application.StartupPath & "\" & finalimgpath & ".jpg", "\", "/"))
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Compares two image files pixel by pixel over their overlapping area and shows a red-on-white
    ''' difference map in picResult. It returns True only when at most 50 percent of the pixels
    ''' differ and both images are the same size.
    ''' </summary>
    Private Function compareimg(ByVal img1 As String, ByVal img2 As String) As Boolean

        Dim transformimg1 As Bitmap = System.Drawing.Bitmap.FromFile(img1)
        Dim transformimg2 As Bitmap = System.Drawing.Bitmap.FromFile(img2)

        Dim minWidth As Integer = Math.Min(transformimg1.Width, transformimg2.Width)
        Dim minHeight As Integer = Math.Min(transformimg1.Height, transformimg2.Height)

        Dim Differences As New Bitmap(minWidth, minHeight)
        Dim result As Boolean = True

        With Differences
            Dim white As Color = Color.White
            Dim red As Color = Color.Red
            Dim Diff As Double = 0
            Dim Total As Double = 0
            For x As Integer = 0 To minWidth - 1
                For y As Integer = 0 To minHeight - 1
                    Total += 1
                    If transformimg1.GetPixel(x, y).Equals(transformimg2.GetPixel(x, y)) Then
                        Differences.SetPixel(x, y, white)
                    Else
                        Diff += 1
                        Differences.SetPixel(x, y, red)
                        result = False
                    End If
                Next
            Next
            ' Percentage of differing pixels; for example, 6000 differences in a 100 by 100
            ' overlap gives 60, which means no match.
            Dim Perc As Double = 100 * Diff / Total

            If Perc > 50 Then
                result = False
            Else
                result = True
            End If

            picResult.Image = Differences
            Me.Cursor = Cursors.Default
        End With

        ' Images of different sizes never match, whatever the pixel percentage.
        Dim sim As Boolean = transformimg1.Width = transformimg2.Width AndAlso transformimg1.Height = transformimg2.Height
        If sim = False Then result = False
        transformimg1.Dispose()
        transformimg2.Dispose()
        If result Then
            Return True
        End If
        Return False

    End Function



End Class
