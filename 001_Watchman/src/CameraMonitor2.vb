' Drives one video source: it attaches a frame handler, shows some frames in a PictureBox, and
' while recording saves frames as JPEG stills into a numbered folder under a dated CAM2 directory.
' cam_NewFrame is the hub. It detaches itself on entry, so later frames reach it only after
' startgetframe is called again. It records the first frame's size, forwards some frames to setimg
' for display, and, when IsRecording is set, saves stills either on every frame or in bursts gated
' by Compare_Dot. RecordingPath, imgcnt, morec and drec carry state between calls, while DoRecord
' separately waits on autoEvent and writes queued frames to a video file until IsRecording turns
' false.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports AForge.Video.FFMPEG
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Collections.Generic
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Threading
Imports VoiceRecorder.Audio
Imports AForge.Vision.Motion
Imports NAudio.Wave
Imports System.Windows.Forms


Public Class CameraMonitor2
    ''' <summary>
    ''' Signature that setimg uses to re-invoke itself on the display control's thread.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal eventArgs As NewFrameEventArgs)
    Dim display As PictureBox
    Dim cam As IVideoSource
    Dim cameraName As String
    Dim md As MotionDetector
    Dim livecammode As Boolean
    ''' <summary>
    ''' Counts frames skipped since the last displayed frame when not in live mode.
    ''' </summary>
    Dim lvfrm As Integer
    Dim calibrateAndResume As Int32 = 0
    Dim MotionDetection = False
    Dim motionDetected = False
    Dim cmnm As String
    Dim autoEvent As AutoResetEvent
    Public btmp As Bitmap
    Public drv As Boolean
    Public fps As Integer
    Public blankjpg As Boolean = False
    ''' <summary>
    ''' In live mode one frame is shown and then getf frames are skipped; for example, getf = 2
    ''' shows every third frame.
    ''' </summary>
    Public getf As Integer = 0
    Public tmpgetf As Integer = 0
    Public stoppreview As Boolean
    Public recordingresolution As String
    ''' <summary>
    ''' Sequence number used as the file name prefix; StopRecording and folder rollover reset it to
    ''' 1.
    ''' </summary>
    Public imgcnt As Double = 1
    Public jpgq As String
    ''' <summary>
    ''' Frame counter for the current motion phase: saved frames during a burst, watched frames
    ''' between checks.
    ''' </summary>
    Dim morec As Double
    ''' <summary>
    ''' True while a motion burst is saving frames, False while frames are only being watched for
    ''' change.
    ''' </summary>
    Dim drec As Boolean = True
    Public previousimage As String
    ''' <summary>
    ''' Copy of the last frame saved in a burst, which is compared later against a live frame.
    ''' </summary>
    Private previousframe As Bitmap
    Public recordonmotion As Boolean = False
    Public newframestat As Boolean
    Public recpt As String
    ''' <summary>
    ''' Width and Height are taken from the first frame only and are later passed to the video
    ''' writer in DoRecord.
    ''' </summary>
    Dim isResolutionSet As Boolean = False
    Dim Width As Integer = 0
    Dim Height As Integer = 0
    Public IsRecording As Boolean = False
    Dim frames As New Queue(Of Bitmap)()
    ''' <summary>
    ''' Starts non-empty, so the dated folder is built from recpt only when a caller sets this to an
    ''' empty string.
    ''' </summary>
    Public RecordingPath As String = Application.StartupPath
    ''' <summary>
    ''' Paint counter that makes the recording marker blink.
    ''' </summary>
    Dim showRecordMarkerCount As Integer = 0

    ''' <summary>
    ''' Starts the source immediately, but no frames are handled until startgetframe attaches
    ''' cam_NewFrame; any exception is swallowed, leaving the object partly set up.
    ''' </summary>
    Sub New(ByVal display As PictureBox, ByVal monikerString As IVideoSource, ByVal cameraName As String)

        Try

            autoEvent = New AutoResetEvent(False)
            Me.cameraName = cameraName
            Me.display = display

            cmnm = cameraName   'Cam2 Name

            cam = monikerString
            cam.Start()

        Catch ex As Exception
        End Try
    End Sub

    Sub camerapropertypage()
    End Sub


    Function iscamerarunning() As Boolean
        ' StopCapture sets cam to Nothing, so calling this afterwards raises a
        ' NullReferenceException.
        Return cam.IsRunning

    End Function

    Sub StopCapture()
        Try
            ' VB matches the handler to remove by its target and method, so a new delegate for the
            ' same method detaches the one that was added.
            RemoveHandler cam.NewFrame, New NewFrameEventHandler(AddressOf cam_NewFrame)
            cam.SignalToStop()
            cam = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DrawMessage(ByVal sender As Object, ByVal e As PaintEventArgs)

        Try
            Using MyFont As New Font("Tahoma", 10, FontStyle.Bold), myFont1 As New Font("Tahoma", 28, FontStyle.Bold)
                e.Graphics.DrawString(cmnm + " " + DateTime.Now.ToString(), MyFont, Brushes.Green, New Point(2, 2))
                e.Graphics.DrawString("DEMO", myFont1, Brushes.Red, New Point(2, 20))

                If Me.IsRecording = True Then
                    ' Once IsRecording is set, the marker is hidden while the counter is 1 to 10
                    ' and drawn while it is 11 to 20, then the count wraps, giving ten paints off
                    ' and ten paints on.
                    If showRecordMarkerCount > 10 Then
                        e.Graphics.DrawString("[RECORDING]", MyFont, Brushes.Red, New Point(2, 14))
                        If showRecordMarkerCount = 20 Then
                            showRecordMarkerCount = 0
                        End If
                    End If
                    showRecordMarkerCount += 1
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DoRecord()
        ' Blocks until autoEvent is signalled, so Width and Height must already hold the frame
        ' size by then.
        autoEvent.WaitOne()
        Dim writer As VideoFileWriter = New VideoFileWriter()
        Dim frm As Bitmap
        ' When drv is set, the file rate is fixed at 80 instead of the fps field.
        If drv = True Then
            writer.Open(RecordingPath, Width, Height, 80)
        Else
            writer.Open(RecordingPath, Width, Height, fps)
        End If

        ' Polls the queue without waiting and exits as soon as IsRecording is false; frames still
        ' queued at that point are not written.
        While IsRecording
            If frames.Count > 0 Then
                frm = frames.Dequeue()
                writer.WriteVideoFrame(frm)
            End If
        End While
        writer.Close()
    End Sub

    Public Sub StartRecording()
        If Not IsRecording Then
            IsRecording = True
        End If
    End Sub

    Public Sub StopRecording()
        IsRecording = False
        ' Only the numbering restarts; RecordingPath keeps its value, so the next recording
        ' continues in the same folder.
        imgcnt = 1
    End Sub

    Public Sub startgetframe(ByVal livemode As Boolean)
        livecammode = livemode
        Try
            AddHandler cam.NewFrame, New NewFrameEventHandler(AddressOf cam_NewFrame)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub stopgetframe()
        Try
            RemoveHandler cam.NewFrame, New NewFrameEventHandler(AddressOf cam_NewFrame)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setimg(ByVal eventArgs As NewFrameEventArgs)

        ' Invoke is synchronous, so the camera thread waits until the UI thread has swapped the
        ' image.
        If display.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf setimg)
            display.Invoke(d, New Object() {eventArgs})
        Else
            ' The control gets its own copy of the frame, and the image it replaces is disposed
            ' only after the swap.
            Dim img As Bitmap = eventArgs.Frame.Clone()
            Dim oldImg As Image = Me.display.Image
            Me.display.Image = img
            If Not oldImg Is Nothing Then oldImg.Dispose()
        End If

    End Sub


    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length
            If (encoders(j).MimeType = mimeType) Then
                Return encoders(j)
            End If
        Next
        Return Nothing
    End Function


    Private Sub SaveJPGWithCompressionSetting(ByVal image As Image, ByVal szFileName As String, ByVal lCompression As Long)

        ' Any error resumes at the following statement, so a failed save is skipped without
        ' notice.
        On Error GoTo fun1

        Dim eps As EncoderParameters = New EncoderParameters(1)
        ' Quality is on the 0 to 100 JPEG scale; cam_NewFrame passes values from 15 to 35.
        eps.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, lCompression)
        Dim ici As ImageCodecInfo = GetEncoderInfo("image/jpeg")
        image.Save(Replace(szFileName, "\", "/"), ici, eps)
        Exit Sub

fun1:
        Resume Next

    End Sub

    Public Sub cam_NewFrame(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)

        ' Detaching first means each call handles exactly one frame until startgetframe
        ' re-attaches the handler.
        stopgetframe()

        newframestat = True
        ' From here on, any failing statement is skipped and the handler carries on.
        On Error Resume Next
        Dim img As Bitmap = eventArgs.Frame.Clone()

        ' The size is locked from the first frame seen and is never updated afterwards.
        If isResolutionSet = False Then

            Width = img.Width
            Height = img.Height
            isResolutionSet = True

        End If

        ' btmp holds the latest clone; in "640 X 480" mode the DEMO overlay is later drawn onto
        ' this same bitmap.
        btmp = img

        If livecammode = False Then

            ' Outside live mode, lvfrm climbs from 0 to 15, so every sixteenth frame is displayed.
            If lvfrm = 15 Then
                lvfrm = 0
                If Not img Is Nothing Then setimg(eventArgs)
            Else
                lvfrm = lvfrm + 1
            End If
        Else
            If tmpgetf = getf Then

                If Not img Is Nothing Then setimg(eventArgs)
                tmpgetf = 0
            Else
                tmpgetf = tmpgetf + 1
            End If


        End If


        Dim str As String
        Dim i As Int32

        If IsRecording = True Then
            If RecordingPath = "" Then
                ' Builds a zero-padded day-month-year folder name; for example, day 5 of month 3
                ' gives "05-03-" followed by the four-digit year.
                str = Date.Today
                If Len(Date.Today.Day.ToString()) = 1 Then
                    str = "0" & Date.Today.Day
                Else
                    str = Date.Today.Day
                End If
                If Len(Date.Today.Month.ToString()) = 1 Then
                    str = str & "-0" & Date.Today.Month
                Else
                    str = str & "-" & Date.Today.Month
                End If
                str = str & "-" & Date.Today.Year
                str = str.Replace("/", "-")

                'CAM2
                RecordingPath = recpt
                ' Folder layout is recpt\CAM2\<date>\<n>.
                If Not Directory.Exists(RecordingPath & "\" & "CAM2" & "\" & str) Then
                    Directory.CreateDirectory(RecordingPath & "\" & "CAM2" & "\" & str)
                End If

                ' The first missing number from 1 to 50000 becomes the recording folder; if every
                ' one exists, RecordingPath stays equal to recpt.
                For i = 1 To 50000
                    If Not Directory.Exists(RecordingPath & "\" & "CAM2" & "\" & str & "\" & i) Then
                        Directory.CreateDirectory(RecordingPath & "\" & "CAM2" & "\" & str & "\" & i)
                        RecordingPath = RecordingPath & "\" & "CAM2" & "\" & str & "\" & i
                        Exit For
                    End If
                Next
            End If


            On Error Resume Next

            ' The time is in 12-hour format with an AM/PM designator and second resolution, so
            ' imgcnt is what keeps names within the same second distinct.
            str = Now.ToString("hh") & "-" & Now.ToString("mm") & "-" & Now.ToString("ss") & "-" & Now.ToString("tt")


            ' Without motion gating, every frame that reaches this point is saved.
            If recordonmotion = False Then

                Dim bmp As Bitmap
                ' Only the exact string "640 X 480" keeps the frame at its native size; any other
                ' value scales it to 320x240.
                If recordingresolution = "640 X 480" Then
                    bmp = img

                    ' A black box with a red "DEMO" label is drawn on the frame, and blankjpg
                    ' makes the box cover the whole image.
                    If drv = True Then   'DEMO VERSION
                        Dim calc2 As Graphics = Graphics.FromImage(bmp)
                        Dim r1 As Rectangle


                        If blankjpg = True Then
                            r1 = New Rectangle(1, 1, 640, 480)
                        Else
                            r1 = New Rectangle(140, 180, 355, 115)
                        End If

                        Dim myBrush As New SolidBrush(Color.Black)
                        calc2.FillRectangle(myBrush, r1)

                        calc2.DrawString("DEMO", New Font("Verdana", 72, FontStyle.Bold), _
                        New SolidBrush(Color.Red), 140, 180)
                        calc2.Dispose()

                    End If
                Else
                    bmp = New Bitmap(img, 320, 240)
                    If drv = True Then  'DEMO VERSION
                        Dim calc2 As Graphics = Graphics.FromImage(bmp)
                        Dim r1 As Rectangle
                        If blankjpg = True Then
                            r1 = New Rectangle(1, 1, 320, 240)
                        Else
                            r1 = New Rectangle(100, 100, 115, 40)
                        End If
                        Dim myBrush1 As New SolidBrush(Color.Black)
                        calc2.FillRectangle(myBrush1, r1)

                        calc2.DrawString("DEMO", New Font("Verdana", 24, FontStyle.Bold), _
                        New SolidBrush(Color.Red), 100, 100)
                        calc2.Dispose()
                    End If
                End If


                Dim jpgq1 As Int32
                ' "Original" saves with default JPEG settings; the other names map to quality 35
                ' down to 15, and an unrecognised name leaves jpgq1 at 0.
                If jpgq = "Original" Then
                    bmp.Save(Replace(RecordingPath & "\" & imgcnt & "-" & str & ".jpg", "\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)
                Else
                    If jpgq = "High" Then
                        jpgq1 = 35
                    ElseIf jpgq = "Above Normal" Then
                        jpgq1 = 30
                    ElseIf jpgq = "Normal" Then
                        jpgq1 = 25
                    ElseIf jpgq = "Below Normal" Then
                        jpgq1 = 20
                    ElseIf jpgq = "Low" Then
                        jpgq1 = 15
                    End If
                End If
                If Not (jpgq = "Original") Then
                    SaveJPGWithCompressionSetting(bmp, RecordingPath & "\" & imgcnt & "-" & str & ".jpg", Val(jpgq1))
                End If


                ' Only the scaled copy is disposed, because img is still referenced by btmp.
                If Not bmp Is img Then bmp.Dispose()
                imgcnt = imgcnt + 1

                ' Rollover: the path is cut back to its parent and the next free number becomes
                ' the new folder; for example, "a\b\3" becomes "a\b" and then "a\b\4" if folders 1
                ' to 3 exist.
                If imgcnt >= 11700 Then
                    ' This index is a placeholder that is replaced by 1 once a new folder is
                    ' created; it stays only if no free number is found.
                    imgcnt = RecordingPath.LastIndexOfAny("\/")
                    RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))

                    'New Folder
                    Dim j As Int32
                    For j = 1 To 50000
                        If Not Directory.Exists(RecordingPath & "\" & j) Then
                            Directory.CreateDirectory(RecordingPath & "\" & j)
                            RecordingPath = RecordingPath & "\" & j
                            imgcnt = 1
                            Exit For
                        End If
                    Next
                End If

            Else

                'Rec 10 sec if motion detected
                If drec = True Then
                    ' The burst ends after 100 saved frames, and watching starts from a zeroed
                    ' counter.
                    If morec = 100 Then 'approx 10 secs
                        drec = False
                        morec = 0
                    Else
                        'rec files
                        previousimage = RecordingPath & "\" & imgcnt & "-" & str & ".jpg"
                        ' The previous copy is disposed before being replaced, so only the most
                        ' recent burst frame is kept for comparison.
                        If previousframe IsNot Nothing Then previousframe.Dispose()
                        previousframe = img.Clone()
                        Dim bmp As Bitmap

                        If recordingresolution = "640 X 480" Then
                            bmp = img
                            If drv = True Then 'DEMO VERSION
                                Dim calc As Graphics = Graphics.FromImage(bmp)

                                Dim r As Rectangle
                                If blankjpg = True Then
                                    r = New Rectangle(1, 1, 640, 480)
                                Else
                                    r = New Rectangle(140, 180, 355, 115)
                                End If

                                Dim myBrush As New SolidBrush(Color.Black)
                                calc.FillRectangle(myBrush, r)

                                calc.DrawString("DEMO", New Font("Verdana", 72, FontStyle.Bold), _
                                New SolidBrush(Color.Red), 140, 180)
                                calc.Dispose()
                            End If
                        Else
                            bmp = New Bitmap(img, 320, 240)
                            If drv = True Then 'DEMO VERSION
                                Dim calc2 As Graphics = Graphics.FromImage(bmp)

                                Dim r3 As Rectangle
                                If blankjpg = True Then
                                    r3 = New Rectangle(1, 1, 320, 240)
                                Else
                                    r3 = New Rectangle(100, 100, 115, 40)
                                End If

                                Dim myBrush3 As New SolidBrush(Color.Black)
                                calc2.FillRectangle(myBrush3, r3)

                                calc2.DrawString("DEMO", New Font("Verdana", 24, FontStyle.Bold), _
                                New SolidBrush(Color.Red), 100, 100)
                                calc2.Dispose()

                            End If
                        End If



                        Dim jpgq1 As Int32
                        If jpgq = "Original" Then

                            bmp.Save(Replace(RecordingPath & "\" & imgcnt & "-" & str & ".jpg", "\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)

                        Else
                            If jpgq = "High" Then
                                jpgq1 = 35
                            ElseIf jpgq = "Above Normal" Then
                                jpgq1 = 30
                            ElseIf jpgq = "Normal" Then
                                jpgq1 = 25
                            ElseIf jpgq = "Below Normal" Then
                                jpgq1 = 20
                            ElseIf jpgq = "Low" Then
                                jpgq1 = 15
                            End If
                        End If
                        If Not (jpgq = "Original") Then
                            SaveJPGWithCompressionSetting(bmp, RecordingPath & "\" & imgcnt & "-" & str & ".jpg", Val(jpgq1))
                        End If


                        If Not bmp Is img Then bmp.Dispose()
                        imgcnt = imgcnt + 1

                        If imgcnt >= 11700 Then
                            imgcnt = RecordingPath.LastIndexOfAny("\/")
                            RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))

                            'New Folder
                            Dim j As Int32
                            For j = 1 To 50000
                                If Not Directory.Exists(RecordingPath & "\" & j) Then
                                    Directory.CreateDirectory(RecordingPath & "\" & j)
                                    RecordingPath = RecordingPath & "\" & j
                                    imgcnt = 1
                                    Exit For
                                End If
                            Next
                        End If

                        morec = morec + 1

                    End If

                Else

                    ' While watching, a comparison runs on every sixteenth frame, once morec
                    ' reaches 15.
                    If morec = 15 Then
                        'check motion


                        Dim bmp1 As Bitmap = previousframe.Clone()
                        Dim bmp2 As Bitmap = img.Clone

                        ' Compare_Dot disposes both clones it receives, so they must not be used
                        ' after this call.
                        Dim motionDetect As Boolean = Compare_Dot(bmp1, bmp2)



                        ' False means more than 90 sampled points changed between the last burst
                        ' frame and this frame, which restarts a 100-frame burst.
                        If motionDetect = False Then  'imgs matched
                            drec = True
                        End If
                        morec = 0
                    Else
                        morec = morec + 1
                    End If

                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Samples every fourth pixel in both directions, with margins of 8 horizontally and 2
    ''' vertically. Counts the points whose RGB distance exceeds 90 and returns False if more than
    ''' 90 points do; otherwise it returns True. Any error, such as a pixel outside the second
    ''' image, jumps to fun1 and also returns True, and both bitmaps are disposed before returning.
    ''' </summary>
    Function Compare_Dot(ByVal img1 As Bitmap, ByVal img2 As Bitmap) As Boolean

        On Error GoTo fun1


        Dim br, bg, bb, cr, cg, cb As Int32
        Dim threshold As Int32 ' value from which more than 2 pixels should match
        Dim img11 As Bitmap = img1
        Dim img22 As Bitmap = img2
        Dim compare_from As Int32 = 4
        If compare_from = 24 Then Exit Function

        threshold = 90

        Dim value As Int32 = 1    'here Should be difference in pixel value which is to be taken 

        Dim count As Int32 = 0
        Dim i, j As Int32
        Dim x, y As Int32


        For i = 8 To img11.Width - 8 Step compare_from
            For j = 2 To img11.Height - 2 Step compare_from

                cr = img22.GetPixel(i, j).R
                cb = img22.GetPixel(i, j).B
                cg = img22.GetPixel(i, j).G

                br = img11.GetPixel(i, j).R
                bb = img11.GetPixel(i, j).B
                bg = img11.GetPixel(i, j).G

                ' Euclidean RGB distance; for example, (200,0,0) against (100,0,0) gives 100,
                ' which exceeds 90 and counts as changed.
                x = CInt(Math.Sqrt((cr - br) * (cr - br) + (cg - bg) * (cg - bg) + (cb - bb) * (cb - bb)))

                If x - threshold > 0 Then
                    count = count + 1
                End If

            Next
        Next

        ' The count is compared with a fixed 90 that is separate from the per-pixel threshold
        ' variable.
        If count > 90 Then
            Compare_Dot = False
            If Not (img11 Is Nothing) Then
                img11.Dispose()
            End If
            If Not (img22 Is Nothing) Then
                img22.Dispose()
            End If
            Exit Function

        End If
fun1:
        Compare_Dot = True
        If Not (img11 Is Nothing) Then
            img11.Dispose()
        End If
        If Not (img22 Is Nothing) Then
            img22.Dispose()
        End If
    End Function

End Class
