' Takes frames from an AForge video source one event at a time, throttles how often they are
' painted into a PictureBox, and, while recording is on, saves them as numbered JPEG stills under
' dated, numbered folders. Frame delivery is one-shot: startgetframe attaches cam_NewFrame, and
' cam_NewFrame detaches itself first, so the caller must call startgetframe again for each further
' frame. Recording either saves every handled frame or, in motion mode, alternates a burst of 100
' saved frames with checks every 16th frame that compare the last saved frame against the current
' one through Compare_Dot. Files roll over into a new numbered sibling folder every 11700 images.
Imports AForge.Video
Imports AForge.Video.FFMPEG
Imports AForge.Video.DirectShow
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports AForge.Vision.Motion
Imports System.Threading
Imports System.Threading.AutoResetEvent

Public Class CameraMonitor4

    ''' <summary>
    ''' Matches setimg's signature, so setimg can re-invoke itself on the PictureBox's UI thread.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal eventArgs As NewFrameEventArgs)
    Private display As PictureBox
    Private cam As IVideoSource
    Private cameraName As String
    Private md As MotionDetector
    Private livecammode As Boolean
    ''' <summary>
    ''' Counts handled frames when livecammode is False, so that only every 16th frame is painted.
    ''' </summary>
    Private lvfrm As Integer
    Private calibrateAndResume As Integer = 0
    Private MotionDetection = False
    Private motionDetected = False
    Private cmnm As String
    Dim autoEvent As AutoResetEvent
    Public btmp As Bitmap
    Public drv, blankjpg As Boolean
    ''' <summary>
    ''' getf sets the live-mode display rate: a frame is painted when tmpgetf reaches getf, so getf
    ''' = 2 paints every third handled frame.
    ''' </summary>
    Public fps, getf, tmpgetf As Integer
    Public stoppreview As Boolean = False
    Public recordingresolution As String
    ''' <summary>
    ''' Number at the start of each saved file name; it runs from 1 up to 11700 before the folder
    ''' rolls over.
    ''' </summary>
    Public imgcnt As Double = 1
    Public jpgq As String
    ''' <summary>
    ''' In motion mode, counts frames saved in the current burst (up to 100) or frames waited
    ''' between comparisons (up to 15).
    ''' </summary>
    Private morec As Double
    ''' <summary>
    ''' True while motion mode is saving a burst; False while it waits for a comparison to show
    ''' change.
    ''' </summary>
    Private drec As Boolean = True
    Public previousimage As String
    ''' <summary>
    ''' Unstamped copy of the last frame saved in motion mode; it is the baseline that Compare_Dot
    ''' checks against.
    ''' </summary>
    Private previousframe As Bitmap
    Public recordonmotion As Boolean = False
    Public newframestat As Boolean
    Public recpt As String
    ''' <summary>
    ''' Width and Height are taken once, from the first frame handled, and are the frame size
    ''' DoRecord opens its writer with.
    ''' </summary>
    Private isResolutionSet As Boolean = False
    Private Width As Integer = 0
    Private Height As Integer = 0
    Public IsRecording As Boolean = False
    Private frames As New Queue(Of Bitmap)
    ''' <summary>
    ''' When this is an empty string at the first recorded frame, cam_NewFrame builds a dated folder
    ''' under recpt and replaces it; otherwise files go straight into this folder.
    ''' </summary>
    Public RecordingPath As String = Application.StartupPath

    'Constructor
    Public Sub New(ByVal display As PictureBox, ByVal monikerString As IVideoSource, ByVal cameraName As String)
        ' The source starts at once, but no frame is processed until startgetframe attaches the
        ' handler; any failure here is swallowed.
        Try
            autoEvent = New AutoResetEvent(False)
            Me.cameraName = cameraName
            Me.display = display
            cmnm = cameraName
            cam = monikerString
            cam.Start()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub camerapropertypage()

    End Sub


    ''' <summary>
    ''' Detaches the handler before asking the source to stop, so no further frames are handled
    ''' while it shuts down.
    ''' </summary>
    Public Sub StopCapture()
        Try
            RemoveHandler cam.NewFrame, AddressOf cam_NewFrame
            cam.SignalToStop()
            cam = Nothing
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Paint counter that makes the recording marker blink: it is hidden while the count is 10 or
    ''' less and shown from 11 to 20, where it wraps back to 0.
    ''' </summary>
    Private showRecordMarkerCount As Integer = 0

    ''' <summary>
    ''' Paint handler that overlays the camera name with the current time, a large "DEMO" label and,
    ''' while recording, the blinking "[RECORDING]" marker.
    ''' </summary>
    Private Sub DrawMessage(sender As Object, e As Windows.Forms.PaintEventArgs)
        'draw message
        Try
            Using font As Font = New Font("Tahoma", 10, FontStyle.Bold)
                Dim font1 As Font = New Font("Tahoma", 28, FontStyle.Bold)
                e.Graphics.DrawString(cmnm & " " & Date.Now.ToString, font, Brushes.Green, New Point(2, 2))
                e.Graphics.DrawString("DEMO", font1, Brushes.Red, New Point(2, 20))
                If IsRecording Then
                    If showRecordMarkerCount > 10 Then
                        e.Graphics.DrawString("[RECORDING]", font, Brushes.Red, New Point(2, 14))
                        If showRecordMarkerCount = 20 Then showRecordMarkerCount = 0
                    End If
                    showRecordMarkerCount += 1
                End If
            End Using
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Blocks on autoEvent, opens a video writer at the first frame's size with 80 fps when drv is
    ''' set or fps otherwise, and drains the frames queue until IsRecording turns False.
    ''' </summary>
    Private Sub DoRecord()
        autoEvent.WaitOne()
        Dim writer As VideoFileWriter = New VideoFileWriter
        If drv = True Then
            writer.Open(RecordingPath, Width, Height, 80)
        Else
            writer.Open(RecordingPath, Width, Height, fps)
        End If


        Do While IsRecording
            If frames.Count > 0 Then
                Dim bmp = frames.Dequeue()
                writer.WriteVideoFrame(bmp)
            End If
        Loop
        writer.Close()

    End Sub

    Public Sub StartRecording()
        If (IsRecording = False) Then IsRecording = True

    End Sub

    ''' <summary>
    ''' Resetting imgcnt means the next recording starts numbering its files from 1 again.
    ''' </summary>
    Public Sub StopRecording()
        IsRecording = False
        imgcnt = 1
    End Sub

    ''' <summary>
    ''' Arms delivery of one frame; livemode picks which display throttle cam_NewFrame applies.
    ''' </summary>
    Public Sub startgetframe(ByVal livemode As Boolean)
        livecammode = livemode
        Try
            AddHandler cam.NewFrame, AddressOf cam_NewFrame
        Catch ex As Exception
        End Try
    End Sub

    Public Sub stopgetframe()
        Try
            RemoveHandler cam.NewFrame, AddressOf cam_NewFrame
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When called from the capture thread, Invoke runs this same method on the UI thread and waits
    ''' for it; there the frame is cloned so the PictureBox owns its own bitmap, and the replaced
    ''' image is disposed only after the swap.
    ''' </summary>
    Private Sub setimg(ByVal eventArgs As NewFrameEventArgs)
        If (display.InvokeRequired) Then
            Dim d As New SetTextCallback(AddressOf setimg)
            display.Invoke(d, New Object() {eventArgs})
        Else
            Dim oldImage As System.Drawing.Image = display.Image
            display.Image = DirectCast(eventArgs.Frame.Clone(), Bitmap)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns the first installed GDI+ encoder whose MIME type matches, or Nothing when none does.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders() As ImageCodecInfo

        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then Return encoders(j)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Saves a JPEG with an explicit quality parameter; any error jumps to Error_Init and is
    ''' swallowed, so a failed save leaves no file and raises nothing.
    ''' </summary>
    Private Sub SaveJPGWithCompressionSetting(ByVal image As System.Drawing.Image, ByVal szFileName As String, ByVal lCompression As Long)
        On Error GoTo Error_Init

        Dim eps(0) As EncoderParameters
        Dim ici As ImageCodecInfo

        eps(0) = New EncoderParameters(1)
        eps(0).Param(0) = New EncoderParameter(Imaging.Encoder.Quality, lCompression)

        ici = GetEncoderInfo("image/jpeg")
        ' Backslashes in the path are turned into forward slashes before saving.
        image.Save(Replace(szFileName, "\", "/"), ici, eps(0))

Error_Init:
        On Error Resume Next

    End Sub

    ''' <summary>
    ''' Runs once per startgetframe call: it copies the frame, updates the display by the throttle
    ''' rules, and, if recording, saves the frame or runs the motion-mode cycle.
    ''' </summary>
    Public Sub cam_NewFrame(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)
        ' Detaching at once is what makes delivery one-shot; without it the handler would run for
        ' every frame the source produces.
        stopgetframe()
        newframestat = True
        ' From here on any runtime error moves on to the next statement instead of ending the
        ' handler.
        On Error Resume Next
        ' The handler works on its own copy, so stamping and saving never touch the event's frame
        ' object.
        Dim frameBitmap As Bitmap = CType(eventArgs.Frame.Clone(), Bitmap)
        If isResolutionSet = False Then
            Width = frameBitmap.Width
            Height = frameBitmap.Height
            isResolutionSet = True
        End If

        ' btmp shares this bitmap, so in 640 X 480 mode with drv set it also carries the stamp
        ' drawn below.
        btmp = frameBitmap
        If livecammode = False Then
            If lvfrm = 15 Then
                lvfrm = 0
                If frameBitmap IsNot Nothing Then
                    setimg(eventArgs)
                End If
            Else
                lvfrm = lvfrm + 1
            End If
        Else
            ' tmpgetf counts 0, 1, 2 ... and the frame is painted when it equals getf, after which
            ' the count restarts.
            If tmpgetf = getf Then
                If frameBitmap IsNot Nothing Then
                    setimg(eventArgs)
                End If
                tmpgetf = 0
            Else
                tmpgetf = tmpgetf + 1
            End If
        End If
        If IsRecording = True Then

            Dim things As String
            ' The folder name is day-month-year with two-digit day and month, so day 5 of month 3
            ' gives "05-03-" followed by the year.
            If RecordingPath = "" Then
                things = CStr(Date.Today)
                If Len(Date.Today.Day.ToString) = 1 Then
                    things = "0" & Date.Today.Day
                Else
                    things = Date.Today.Day
                End If
                If Len(Date.Today.Month.ToString) = 1 Then
                    things = things & "-0" & Date.Today.Month
                Else
                    things = things & "-" & Date.Today.Month
                End If
                things = things & "-" & Date.Today.Year

                things = things.Replace("/", "-")

                RecordingPath = recpt
                If Not Directory.Exists(RecordingPath & "\CAM4\" & things) Then
                    Directory.CreateDirectory(RecordingPath & "\CAM4\" & things)
                End If

                ' Picks the first number from 1 to 50000 that has no folder yet, so every
                ' recording session gets its own folder under the date.
                For illf As Integer = 1 To 50000
                    If Not Directory.Exists(RecordingPath & "\CAM4\" & things & "\" & illf) Then
                        Directory.CreateDirectory(RecordingPath & "\CAM4\" & things & "\" & illf)
                        RecordingPath = RecordingPath & "\CAM4\" & things & "\" & illf
                        Exit For
                    End If
                Next
            End If

            On Error Resume Next

            Dim timp As String
            ' Twelve-hour time with an AM/PM suffix, so with imgcnt 1 a file could be named
            ' "1-02-07-09-PM.jpg".
            timp = Now.ToString("hh") & "-" & Now.ToString("mm") & "-" & Now.ToString("ss") & "-" & Now.ToString("tt")

            If recordonmotion = False Then
                'record continuously

                Dim bird As Bitmap

                ' At "640 X 480" the frame is saved at its own size and stamped in place; any
                ' other setting saves a separate 320 x 240 scaled copy.
                If recordingresolution = "640 X 480" Then
                    bird = frameBitmap
                    If drv = True Then
                        Dim g As Graphics = Graphics.FromImage(bird)
                        Dim rect As Rectangle
                        ' With blankjpg set, the black rectangle covers the whole image; otherwise
                        ' it only backs the "DEMO" text at 140,180.
                        If blankjpg = True Then
                            rect = New Rectangle(1, 1, 640, 480)
                        Else
                            rect = New Rectangle(140, 180, 355, 115)
                        End If
                        Dim fillBrush As SolidBrush = New SolidBrush(Color.Black)
                        g.FillRectangle(fillBrush, rect)

                        g.DrawString("DEMO",
                                     New Font("Verdana", 72, FontStyle.Bold),
                                    New SolidBrush(Color.Red),
                                    140, 180)
                        g.Dispose()
                    End If
                Else
                    bird = New Bitmap(frameBitmap, 320, 240)
                    If drv = True Then
                        Dim g As Graphics = Graphics.FromImage(bird)
                        Dim rect As Rectangle
                        If blankjpg = True Then
                            rect = New Rectangle(1, 1, 320, 240)
                        Else
                            rect = New Rectangle(100, 100, 115, 40)
                        End If
                        Dim fillBrush As SolidBrush = New SolidBrush(Color.Black)
                        g.FillRectangle(fillBrush, rect)

                        g.DrawString("DEMO",
                                     New Font("Verdana", 24, FontStyle.Bold),
                                    New SolidBrush(Color.Red),
                                    100, 100)
                        g.Dispose()
                    End If

                End If

                ' "Original" saves with the default JPEG encoder settings; the other labels map to
                ' quality 35 down to 15, and an unrecognised label leaves imgq at 0, which is
                ' passed as quality 0.
                Dim imgq As Integer
                If jpgq = "Original" Then
                    bird.Save(Replace(RecordingPath & "\" & CStr(imgcnt) & "-" & timp & ".jpg", "\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)
                Else
                    If jpgq = "High" Then
                        imgq = 35
                    ElseIf jpgq = "Above Normal" Then
                        imgq = 30
                    ElseIf jpgq = "Normal" Then
                        imgq = 25
                    ElseIf jpgq = "Below Normal" Then
                        imgq = 20
                    ElseIf jpgq = "Low" Then
                        imgq = 15
                    End If
                End If

                If Not jpgq = "Original" Then
                    SaveJPGWithCompressionSetting(bird, RecordingPath & "\" & CStr(imgcnt) & "-" & timp & ".jpg", Val(imgq))
                End If
                ' Only the scaled copy is disposed; frameBitmap is still referenced by btmp.
                If bird IsNot frameBitmap Then bird.Dispose()



                imgcnt = imgcnt + 1
                ' Mid with the index of the last separator as its length keeps the parent folder
                ' without a trailing separator, and the first free number from 1 becomes the new
                ' folder, with imgcnt restarting at 1.
                If imgcnt >= 11700 Then
                    imgcnt = RecordingPath.LastIndexOfAny("\/")
                    RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))

                    For ian As Integer = 1 To 50000
                        If Not Directory.Exists(RecordingPath & "\" & CStr(ian)) Then
                            Directory.CreateDirectory(RecordingPath & "\" & CStr(ian))
                            RecordingPath = RecordingPath & "\" & CStr(ian)
                            imgcnt = 1
                            Exit For
                        End If
                    Next

                End If
            Else
                If drec = True Then
                    'record after motion detected
                    If morec = 100 Then
                        ' A burst ends on the frame after the 100th save; that frame itself is not
                        ' saved, and morec now starts counting the wait before a comparison.
                        drec = False
                        morec = 0
                    Else
                        previousimage = RecordingPath & "\" & CStr(imgcnt) & "-" & timp & ".jpg"
                        ' The earlier baseline is disposed before being replaced, so only one copy
                        ' is held at a time; it is cloned before any stamp is drawn.
                        If previousframe IsNot Nothing Then previousframe.Dispose()
                        previousframe = frameBitmap.Clone()

                        Dim bid As Bitmap

                        If recordingresolution = "640 X 480" Then

                            bid = frameBitmap
                            If drv = True Then
                                Dim g As Graphics = Graphics.FromImage(bid)
                                Dim rect As Rectangle
                                If blankjpg = True Then
                                    rect = New Rectangle(1, 1, 640, 480)
                                Else
                                    rect = New Rectangle(140, 180, 355, 115)
                                End If
                                Dim fillBrush As SolidBrush = New SolidBrush(Color.Black)
                                g.FillRectangle(fillBrush, rect)

                                g.DrawString("DEMO",
                                             New Font("Verdana", 72, FontStyle.Bold),
                                            New SolidBrush(Color.Red),
                                            140, 180)
                                g.Dispose()
                            End If


                        Else
                            bid = New Bitmap(frameBitmap, 320, 240)
                            If drv = True Then
                                Dim g As Graphics = Graphics.FromImage(bid)
                                Dim rect As Rectangle
                                If blankjpg = True Then
                                    rect = New Rectangle(1, 1, 320, 240)
                                Else
                                    rect = New Rectangle(100, 100, 115, 40)
                                End If
                                Dim fillBrush As SolidBrush = New SolidBrush(Color.Black)
                                g.FillRectangle(fillBrush, rect)

                                g.DrawString("DEMO",
                                             New Font("Verdana", 24, FontStyle.Bold),
                                            New SolidBrush(Color.Red),
                                            100, 100)
                                g.Dispose()
                            End If
                        End If

                        Dim imgq As Integer
                        If jpgq = "Original" Then
                            bid.Save(Replace(RecordingPath & "\" & CStr(imgcnt) & "-" & timp & ".jpg", "\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)
                        Else
                            If jpgq = "High" Then
                                imgq = 35
                            ElseIf jpgq = "Above Normal" Then
                                imgq = 30
                            ElseIf jpgq = "Normal" Then
                                imgq = 25
                            ElseIf jpgq = "Below Normal" Then
                                imgq = 20
                            ElseIf jpgq = "Low" Then
                                imgq = 15
                            End If
                        End If

                        If Not jpgq = "Original" Then
                            SaveJPGWithCompressionSetting(bid, RecordingPath & "\" & CStr(imgcnt) & "-" & timp & ".jpg", Val(imgq))
                        End If
                        If bid IsNot frameBitmap Then bid.Dispose()

                        imgcnt = imgcnt + 1
                        ' Same rollover as in continuous mode: the folder is changed to a new
                        ' numbered sibling and numbering starts again at 1.
                        If imgcnt >= 11700 Then
                            imgcnt = RecordingPath.LastIndexOfAny("\/")
                            RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))
                            For ian As Integer = 1 To 50000
                                If Not Directory.Exists(RecordingPath & "\" & CStr(ian)) Then
                                    Directory.CreateDirectory(RecordingPath & "\" & CStr(ian))
                                    RecordingPath = RecordingPath & "\" & CStr(ian)
                                    imgcnt = 1
                                    Exit For
                                End If
                            Next
                        End If
                        ' Advances the burst count; a burst therefore holds 100 saved frames, for
                        ' morec values 0 to 99.
                        morec = morec + 1
                    End If
                Else
                    ' While waiting, a comparison happens only when morec reaches 15, so one frame
                    ' in 16 is checked and the rest are skipped.
                    If morec = 15 Then
                        Dim mdetected As Boolean
                        ' Compare_Dot disposes both bitmaps (copies of the last saved frame, before
                        ' its stamps, and of this one).
                        Dim bmp As Bitmap = previousframe.Clone()
                        Dim bum As Bitmap = frameBitmap.Clone()

                        mdetected = Compare_Dot(bmp, bum)

                        ' Compare_Dot returns False when it finds many changed sample points, so
                        ' that result starts a new burst; a True result keeps waiting.
                        If mdetected = False Then drec = True

                        morec = 0
                    Else
                        morec = morec + 1
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Samples both bitmaps on a 4-pixel grid, counts points whose RGB distance exceeds 90, and
    ''' returns False when more than 90 points differ, otherwise True; every path, including errors,
    ''' disposes both bitmaps.
    ''' </summary>
    Public Function Compare_Dot(ByVal img1 As Bitmap, ByVal img2 As Bitmap) As Boolean
        On Error GoTo Error_Init

        Dim step_x As Integer
        Dim step_y As Integer
        Dim x As Integer
        Dim y As Integer
        Dim r1, b1, g1, r2, b2, g2 As Integer
        Dim dist As Integer

        'Read in the two images to compare
        Dim aimg As Bitmap = img1
        Dim bimg As Bitmap = img2
        ' Sample columns run from 8 to Width - 8 and rows from 2 to Height - 2; for 640 x 480 that
        ' is 157 columns by 120 rows, or 18840 points.
        Dim margin As Integer = 8
        step_y = 4
        'The primary loop that handles the pixels in the images
        If step_y = 24 Then
            Return False
        End If

        Dim aret As Integer = 90
        Dim s As Integer = 1
        Dim count As Integer = 0
        ' The grid is driven by aimg's size; if bimg is smaller, GetPixel fails and the error path
        ' returns True.
        For x = margin To aimg.Width - margin Step step_y
            For y = 2 To aimg.Height - 2 Step step_y
                'Get the RGB color of the specified pixel from both images
                Dim Value2 As System.Drawing.Color = bimg.GetPixel(x, y)
                r1 = Value2.R
                Dim Value1 As System.Drawing.Color = bimg.GetPixel(x, y)
                b1 = Value1.B
                Dim Value As System.Drawing.Color = bimg.GetPixel(x, y)
                g1 = Value.G
                Dim Value3 As System.Drawing.Color = aimg.GetPixel(x, y)
                r2 = Value3.R
                Dim Value4 As System.Drawing.Color = aimg.GetPixel(x, y)
                b2 = Value4.B
                Dim Value5 As System.Drawing.Color = aimg.GetPixel(x, y)
                g2 = Value5.G
                ' Euclidean distance in RGB, stored as an Integer: (100,100,100) against
                ' (160,160,160) gives the square root of 10800, about 103.9, stored as 104.
                dist = Math.Sqrt((r1 - r2) * (r1 - r2) + (g1 - g2) * (g1 - g2) + (b1 - b2) * (b1 - b2))
                ' A point counts as changed only when its distance is above 90; exactly 90 does
                ' not count.
                If dist - aret > 0 Then
                    count = count + 1
                End If

            Next
        Next

        ' More than 90 changed points, about 0.48 percent of a 640 x 480 grid, is reported as a
        ' difference by returning False.
        If count > aret Then
            Compare_Dot = False
            If Not aimg Is Nothing Then aimg.Dispose()
            If Not bimg Is Nothing Then bimg.Dispose()
            Exit Function
        End If
        'Close the objects which are no longer being used

Error_Init:
        ' Reached both after a normal pass with 90 or fewer changed points and after any error, so
        ' both cases return True.
        On Error Resume Next
        Compare_Dot = True
        If Not aimg Is Nothing Then aimg.Dispose()
        If Not bimg Is Nothing Then bimg.Dispose()
    End Function
End Class
