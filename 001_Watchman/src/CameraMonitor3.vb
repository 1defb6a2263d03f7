' Wraps one AForge video source: it shows a throttled share of frames in a PictureBox and, while
' recording, saves frames as numbered JPEG files in a dated folder tree. Frame handling is
' one-shot: startgetframe hooks cam_NewFrame, which unhooks itself at once and sets newframestat,
' so the caller must call startgetframe again for every frame it wants. Width and Height are fixed
' by the first frame handled, and RecordingPath by the first frame recorded. When recordonmotion
' is set, cam_NewFrame alternates between a saving phase of 100 frames and a paused phase that
' checks every 16th frame with Compare_Dot to decide when to resume.
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Threading

Public Class CameraMonitor3


    ''' <summary>
    ''' Target control for the preview; setimg swaps its Image and disposes the image it held
    ''' before.
    ''' </summary>
    Dim display As System.Windows.Forms.PictureBox
    Dim cam As IVideoSource
    Dim cameraName As String

    Dim md As AForge.Vision.Motion.MotionDetector
    ''' <summary>
    ''' Chooses the throttling rule in cam_NewFrame: True uses getf, False shows one frame in 16.
    ''' </summary>
    Dim livecammode As Boolean
    Dim lvfrm As Integer
    Dim calibrateAndResume As Integer = 0
    Dim MotionDetection As Object = False
    Dim motionDetected As Object = False
    ''' <summary>
    ''' Camera label drawn by DrawMessage; the constructor sets it to the same value as cameraName.
    ''' </summary>
    Dim cmnm As String

    ''' <summary>
    ''' Created unsignaled, so DoRecord blocks on it until something calls Set.
    ''' </summary>
    Private autoEvent As AutoResetEvent

    ''' <summary>
    ''' Starts the source right away, but no frame is handled until startgetframe attaches
    ''' cam_NewFrame; any exception here is swallowed and leaves the fields as far as they were set.
    ''' </summary>
    Sub New(ByVal display As System.Windows.Forms.PictureBox, ByVal monikerString As IVideoSource, ByVal cameraName As String)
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
    Sub camerapropertypage()
    End Sub

    ''' <summary>
    ''' Detaches the handler before signalling stop so no further frames reach cam_NewFrame;
    ''' SignalToStop does not wait for the source to finish, and errors, including a cam that is
    ''' already Nothing, are ignored.
    ''' </summary>
    Sub StopCapture()
        Try

            RemoveHandler cam.NewFrame, AddressOf cam_NewFrame
            cam.SignalToStop()
            cam = Nothing
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Paint handler that overlays the camera label with the current time, a red DEMO caption, and
    ''' a blinking record marker.
    ''' </summary>
    Private Sub DrawMessage(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try


            Using tahomaFont7 As Font = New Font("Tahoma", 10.0F, FontStyle.Bold)
                Dim tahomaFont28 As Font = New Font("Tahoma", 28.0F, FontStyle.Bold)
                e.Graphics.DrawString(cmnm + " " + Date.Now.ToString, tahomaFont7, Brushes.Green, New Point(2, 2))
                e.Graphics.DrawString("DEMO", tahomaFont28, Brushes.Red, New Point(2, 20))
                If IsRecording = True Then
                    ' The counter runs 11 to 20 with the marker shown, resets to 0 at 20 and is
                    ' then incremented to 1, so from the second cycle the marker is visible for 10
                    ' paints and hidden for 10.
                    If showRecordMarkerCount > 10 Then
                        e.Graphics.DrawString("[RECORDING]", tahomaFont7, Brushes.Red, New Point(2, 14))
                        If showRecordMarkerCount = 20 Then
                            showRecordMarkerCount = 0
                        End If
                    End If
                    showRecordMarkerCount = showRecordMarkerCount + 1
                End If
            End Using
        Catch ex As Exception

        End Try

    End Sub

#Region "Recording Handling"


    ''' <summary>
    ''' Sequence number that starts each saved file name; it restarts at 1 on StopRecording and when
    ''' a folder fills up.
    ''' </summary>
    Public imgcnt As Double = 1
    Public fps As Integer
    ''' <summary>
    ''' When True, saved images get a black box and a red DEMO stamp, or are fully blacked out when
    ''' blankjpg is also True, and DoRecord opens its writer at 80 frames per second instead of fps.
    ''' </summary>
    Public drv As Boolean
    ''' <summary>
    ''' One of "Original", "High", "Above Normal", "Normal", "Below Normal" or "Low"; any other text
    ''' leaves the JPEG quality at 0.
    ''' </summary>
    Public jpgq As String

    ''' <summary>
    ''' Frames counted in the current motion-mode phase; drec True is the saving phase and False is
    ''' the paused phase.
    ''' </summary>
    Dim morec As Double
    Dim drec As Boolean = True

    ''' <summary>
    ''' Blocks on autoEvent and then opens an FFMPEG writer sized from the Width and Height captured
    ''' from the first frame, so it must not run before a frame has arrived. It then drains the
    ''' frames queue until IsRecording turns False.
    ''' </summary>
    Private Sub DoRecord()
        autoEvent.WaitOne()
        Dim writer As New AForge.Video.FFMPEG.VideoFileWriter
        Dim poppedFrame As Bitmap


        If drv = True Then
            writer.Open(RecordingPath, Width, Height, 80)
        Else
            writer.Open(RecordingPath, Width, Height, fps)
        End If



        Do While IsRecording = True

            If frames.Count > 0 Then
                poppedFrame = frames.Dequeue
                writer.WriteVideoFrame(poppedFrame)
            End If
        Loop

        writer.Close()

    End Sub

    Public Sub StartRecording()
        If Not IsRecording Then
            IsRecording = True
        End If
    End Sub
    Public blankjpg As Boolean = False
    ''' <summary>
    ''' Keeps RecordingPath, so the next recording goes on in the same folder unless the caller sets
    ''' RecordingPath back to an empty string.
    ''' </summary>
    Public Sub StopRecording()
        IsRecording = False
        imgcnt = 1
    End Sub
    ''' <summary>
    ''' Only the exact text "640 X 480" keeps full-size frames; anything else scales them to
    ''' 320x240.
    ''' </summary>
    Public recordingresolution As String

    ''' <summary>
    ''' Set by the first frame cam_NewFrame handles, so later changes in the source's frame size do
    ''' not update Width and Height.
    ''' </summary>
    Dim isResolutionSet As Boolean = False
    Dim Width As Integer = 0
    Dim Height As Integer = 0
    Public IsRecording As Boolean = False

    Dim frames As New Queue(Of Bitmap)
    ''' <summary>
    ''' Starts at the startup path; cam_NewFrame builds a new dated folder only when this is an
    ''' empty string, using recpt as the root.
    ''' </summary>
    Public RecordingPath As String = Application.StartupPath
    Dim showRecordMarkerCount As Integer = 0


#End Region
    ''' <summary>
    ''' Live-mode throttle: one frame in getf+1 is shown. With getf = 2, tmpgetf goes 0, 1, 2 and
    ''' the third frame is displayed.
    ''' </summary>
    Public getf As Integer = 0
    Public tmpgetf As Integer = 0
    Public stoppreview As Boolean = False
    ''' <summary>
    ''' Set True by cam_NewFrame on every frame; nothing in this class clears it.
    ''' </summary>
    Public newframestat As Boolean
    ''' <summary>
    ''' Must be called once per wanted frame, because cam_NewFrame removes the handler again as its
    ''' first step.
    ''' </summary>
    Sub startgetframe(ByVal livemode As Boolean)

        livecammode = livemode
        Try

            AddHandler cam.NewFrame, AddressOf cam_NewFrame
        Catch ex As Exception

        End Try
    End Sub
    Sub stopgetframe()
        Try
            RemoveHandler cam.NewFrame, AddressOf cam_NewFrame
        Catch ex As Exception

        End Try

    End Sub
    Delegate Sub SetTextCallback(ByVal eventArgs As NewFrameEventArgs)
    ''' <summary>
    ''' The camera raises NewFrame on its own thread, so the call is re-sent through Invoke to the
    ''' control's thread before Image is touched.
    ''' </summary>
    Private Sub setimg(ByVal eventArgs As NewFrameEventArgs)
        If Me.display.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf setimg)
            Me.display.Invoke(d, New Object() {eventArgs})
        Else
            ' The control gets its own clone because the source reuses eventArgs.Frame, and the
            ' old image is disposed so only one frame is held at a time.
            Dim oldImage As Image = display.Image
            display.Image = CType(eventArgs.Frame.Clone(), Bitmap)
            If oldImage IsNot Nothing Then
                oldImage.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Last frame received, readable from outside; in 640 X 480 recording with drv set, the DEMO
    ''' stamp is drawn onto this same bitmap.
    ''' </summary>
    Public btmp As Bitmap

    ''' <summary>
    ''' Linear search of the installed GDI+ encoders by MIME type, returning Nothing when none
    ''' matches.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

    ''' <summary>
    ''' Quality is the GDI+ 0 to 100 scale, where lower values give smaller, lossier files; any
    ''' error, including a failed save, is silently skipped.
    ''' </summary>
    Private Sub SaveJPGWithCompressionSetting(ByVal image As Image,
 ByVal szFileName As String, ByVal lCompression As Long)
        On Error GoTo erre
        Dim myEncoderParameters As EncoderParameters
        myEncoderParameters = New EncoderParameters(1)
        ' Save the bitmap as a JPEG file with quality level.
        myEncoderParameters.Param(0) = New EncoderParameter(Encoder.Quality, lCompression)
        Dim myImageCodecInfo As ImageCodecInfo = GetEncoderInfo("image/jpeg")
        image.Save(Replace(szFileName, "\", "/"), myImageCodecInfo, myEncoderParameters)
        Exit Sub
erre:
        Resume Next
    End Sub

    Public previousimage As String
    ''' <summary>
    ''' Unstamped copy of the last frame saved in motion mode; it is the baseline for change
    ''' detection in the paused phase.
    ''' </summary>
    Private previousframe As Bitmap
    Public recordonmotion As Boolean = False

    Public recpt As String
    ''' <summary>
    ''' Runs once per startgetframe call: it throttles the preview and then, if recording, saves the
    ''' frame according to recordonmotion, recordingresolution, drv and jpgq.
    ''' </summary>
    Public Sub cam_NewFrame(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)
        ' Detaching first keeps a second frame from entering while this one is processed; On Error
        ' Resume Next below lets every later step fail without stopping the rest.
        stopgetframe()
        newframestat = True
        On Error Resume Next
        Dim tbmp As Bitmap = CType(eventArgs.Frame.Clone(), Bitmap)
        If isResolutionSet = False Then
            Width = tbmp.Width
            Height = tbmp.Height
            isResolutionSet = True
        End If
        btmp = tbmp
        If livecammode = False Then


            ' lvfrm counts 1 to 15 on skipped frames and the frame after 15 is shown, so one frame
            ' in 16 reaches the display.
            If lvfrm = 15 Then
                lvfrm = 0
                If tbmp IsNot Nothing Then
                    setimg(eventArgs)
                End If
            Else
                lvfrm = lvfrm + 1
            End If
        Else
            If tmpgetf = getf Then


                If tbmp IsNot Nothing Then
                    setimg(eventArgs)
                End If
                tmpgetf = 0
            Else
                tmpgetf = tmpgetf + 1
            End If
        End If

        If IsRecording = True Then

            Dim timepart As String
            Dim datepart As String
            If RecordingPath = "" Then
                datepart = Date.Today
                ' Day and month are padded to two digits and joined day-month-year, so day 5
                ' becomes "05" at the start of the folder name.
                If Len(Date.Today.Day.ToString) = 1 Then
                    datepart = "0" & Date.Today.Day

                Else
                    datepart = Date.Today.Day
                End If
                If Len(Date.Today.Month.ToString) = 1 Then
                    datepart = datepart & "-0" & Date.Today.Month

                Else
                    datepart = datepart & "-" & Date.Today.Month

                End If
                datepart = datepart & "-" & Date.Today.Year

                datepart = datepart.Replace("/", "-")

                RecordingPath = recpt

                If Not Directory.Exists(RecordingPath & "\CAM3\" & datepart) Then
                    Directory.CreateDirectory(RecordingPath & "\CAM3\" & datepart)
                End If

                Dim n As Integer
                ' Picks the first unused numbered folder under the day folder, so each recording
                ' started with an empty RecordingPath gets its own folder: 1, 2, 3 and so on.
                For n = 1 To 50000
                    If Not Directory.Exists(RecordingPath & "\CAM3\" & datepart & "\" & n) Then
                        Directory.CreateDirectory(RecordingPath & "\CAM3\" & datepart & "\" & n)
                        RecordingPath = RecordingPath & "\CAM3\" & datepart & "\" & n
                        Exit For
                    End If
                Next
            End If

            On Error Resume Next
            ' The 12-hour time with AM/PM is added to imgcnt in the file name, for example
            ' "7-03-15-42-PM.jpg"; imgcnt keeps names unique within the same second.
            timepart = Now.ToString("hh") & "-" & Now.ToString("mm") & "-" & Now.ToString("ss") & "-" & Now.ToString("tt")
            Dim bmp As Bitmap
            If recordonmotion = False Then

                If recordingresolution = "640 X 480" Then
                    ' No copy is made here, so the stamps below are drawn straight onto tbmp and
                    ' btmp.
                    bmp = tbmp
                    If drv = True Then
                        Dim gfx As Graphics
                        Dim rect As Rectangle
                        gfx = Graphics.FromImage(bmp)

                        If blankjpg = True Then
                            rect = New Rectangle(1, 1, 640, 480)
                        Else
                            rect = New Rectangle(140, 180, 355, 115)
                        End If

                        Dim blackBrush As SolidBrush = New SolidBrush(Color.Black)
                        Dim demoFont As Font = New Font("Verdana", 72, FontStyle.Bold)
                        Dim redBrush As SolidBrush = New SolidBrush(Color.Red)
                        gfx.FillRectangle(blackBrush, rect)
                        gfx.DrawString("DEMO", demoFont, redBrush, 140, 180)
                        redBrush.Dispose()
                        demoFont.Dispose()
                        blackBrush.Dispose()
                        gfx.Dispose()
                    End If
                Else
                    bmp = New Bitmap(tbmp, 320, 240)
                    If drv = True Then
                        Dim gfx As Graphics
                        Dim rect As Rectangle
                        gfx = Graphics.FromImage(bmp)
                        If blankjpg = True Then
                            rect = New Rectangle(1, 1, 320, 240)
                        Else
                            rect = New Rectangle(100, 100, 115, 40)
                        End If

                        Dim blackBrush As SolidBrush = New SolidBrush(Color.Black)
                        gfx.FillRectangle(blackBrush, rect)
                        gfx.DrawString("DEMO", New Font("Verdana", 24, FontStyle.Bold), New SolidBrush(Color.Red), 100, 100)
                        gfx.Dispose()
                    End If
                End If

                Dim jpgLevel As Integer
                If jpgq = "Original" Then
                    bmp.Save(Replace(RecordingPath & "\" & imgcnt & "-" & timepart & ".jpg", "\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)
                Else

                    If jpgq = "High" Then
                        jpgLevel = 35
                    ElseIf jpgq = "Above Normal" Then
                        jpgLevel = 30
                    ElseIf jpgq = "Normal" Then
                        jpgLevel = 25
                    ElseIf jpgq = "Below Normal" Then
                        jpgLevel = 20
                    ElseIf jpgq = "Low" Then
                        jpgLevel = 15
                    End If

                End If
                If jpgq <> "Original" Then
                    SaveJPGWithCompressionSetting(bmp, RecordingPath & "\" & imgcnt & "-" & timepart & ".jpg", Val(jpgLevel))
                End If
                ' Only the scaled 320x240 copy is owned here; tbmp stays alive as btmp.
                If bmp IsNot tbmp Then
                    bmp.Dispose()
                End If
                imgcnt = imgcnt + 1

                ' At 11700 files, RecordingPath is cut back to its parent folder and the first
                ' unused numbered sibling is created, so saving goes on in a fresh folder from
                ' imgcnt 1.
                If imgcnt >= 11700 Then
                    imgcnt = RecordingPath.LastIndexOfAny("\/")
                    RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))

                    Dim n As Integer
                    For n = 1 To 50000
                        If Not Directory.Exists(RecordingPath & "\" & n) Then
                            Directory.CreateDirectory(RecordingPath & "\" & n)
                            RecordingPath = RecordingPath & "\" & n
                            imgcnt = 1
                            Exit For
                        End If
                    Next
                End If

            Else
                ' Saving phase: frames are saved while morec counts 0 to 99; the frame that finds
                ' morec at 100 is not saved and switches to the paused phase.
                If drec = True Then
                    If morec = 100 Then
                        drec = False
                        morec = 0
                    Else

                        ' Stored before the save; the unstamped frame is the paused phase's reference.
                        previousimage = RecordingPath & "\" & imgcnt & "-" & timepart & ".jpg"
                        If previousframe IsNot Nothing Then previousframe.Dispose()
                        previousframe = tbmp.Clone()
                        If recordingresolution = "640 X 480" Then
                            bmp = tbmp
                            If drv = True Then
                                Dim gfx As Graphics
                                Dim rect As Rectangle
                                gfx = Graphics.FromImage(bmp)

                                If blankjpg = True Then
                                    rect = New Rectangle(1, 1, 640, 480)
                                Else
                                    rect = New Rectangle(140, 180, 355, 115)
                                End If

                                Dim blackBrush As SolidBrush = New SolidBrush(Color.Black)
                                gfx.FillRectangle(blackBrush, rect)

                                gfx.DrawString("DEMO", New Font("Verdana", 72, FontStyle.Bold), New SolidBrush(Color.Red), 140, 180)
                                gfx.Dispose()
                            End If

                        Else
                            bmp = New Bitmap(tbmp, 320, 240)
                            If drv = True Then
                                Dim gfx As Graphics
                                Dim rect As Rectangle
                                gfx = Graphics.FromImage(bmp)
                                If blankjpg = True Then
                                    rect = New Rectangle(1, 1, 320, 240)
                                Else
                                    rect = New Rectangle(100, 100, 115, 40)
                                End If

                                Dim blackBrush As SolidBrush = New SolidBrush(Color.Black)
                                gfx.FillRectangle(blackBrush, rect)

                                gfx.DrawString("DEMO", New Font("Verdana", 24, FontStyle.Bold), New SolidBrush(Color.Red), 100, 100)
                                gfx.Dispose()
                            End If

                        End If
                        Dim jpgLevel As Integer
                        If jpgq = "Original" Then
                            bmp.Save(Replace(RecordingPath & "\" & imgcnt & "-" & timepart & ".jpg", "\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)
                        Else

                            If jpgq = "High" Then
                                jpgLevel = 35
                            ElseIf jpgq = "Above Normal" Then
                                jpgLevel = 30
                            ElseIf jpgq = "Normal" Then
                                jpgLevel = 25
                            ElseIf jpgq = "Below Normal" Then
                                jpgLevel = 20
                            ElseIf jpgq = "Low" Then
                                jpgLevel = 15
                            End If

                        End If
                        If jpgq <> "Original" Then
                            SaveJPGWithCompressionSetting(bmp, RecordingPath & "\" & imgcnt & "-" & timepart & ".jpg", Val(jpgLevel))
                        End If
                        If bmp IsNot tbmp Then
                            bmp.Dispose()
                        End If
                        imgcnt = imgcnt + 1


                        If imgcnt >= 11700 Then
                            imgcnt = RecordingPath.LastIndexOfAny("\/")
                            RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))

                            Dim n As Integer
                            For n = 1 To 50000
                                If Not Directory.Exists(RecordingPath & "\" & n) Then
                                    Directory.CreateDirectory(RecordingPath & "\" & n)
                                    RecordingPath = RecordingPath & "\" & n
                                    imgcnt = 1
                                    Exit For
                                End If
                            Next
                        End If
                        ' Counts only saved frames, which is what bounds the saving phase at 100.
                        morec = morec + 1

                    End If

                Else
                    ' Paused phase: morec counts 0 to 14 on skipped frames, so every 16th frame is
                    ' compared with previousframe.
                    If morec = 15 Then

                        ' Compares against the frame of the last file written, before its stamps.
                        ' The caller hands both bitmaps to Compare_Dot, and Compare_Dot disposes
                        ' them.
                        Dim img1 As Bitmap = previousframe.Clone()
                        'Get a Bitmap Object.

                        Dim img2 As Bitmap = CType(tbmp.Clone, Bitmap)
                        'Grab a Second Bitmap Object

                        Dim mdet As Boolean = Compare_Dot(img1, img2)
                        ' False from Compare_Dot, meaning the scene changed or the comparison
                        ' failed, starts a new saving phase with morec at 0.
                        If mdet = False Then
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
    ''' Returns True when the two frames look alike and False when they differ or an error occurs,
    ''' including a width mismatch, since leaving through erre without an assignment returns the
    ''' default False. Both bitmaps are disposed on every exit path.
    ''' </summary>
    Public Function Compare_Dot(img1 As Bitmap, img2 As Bitmap) As Boolean
        On Error GoTo erre
        Dim bm1 As Bitmap = img1
        'Get a Bitmap Object.

        Dim bm2 As Bitmap = img2
        'Grab a Second Bitmap Object

        'Perform some initial setup.
        Dim accuracyLevel As Integer = 4
        'This variable can be anything from ZER0 to any positive number.
        'It represents the accuracy level of the image scan.
        'ZERO is completely accurate, but time consuming.  The larger the number
        'the less accurate, but the faster it conducts the scan.
        Dim pxlCountdown As Integer
        Dim cR1, cR2, cB1, cB2, cG1, cG2 As Integer
        'These represent the RGB values of the pixels we are comparing.
        Dim Red As System.Drawing.Color
        Dim Green As System.Drawing.Color
        Dim Blue As System.Drawing.Color
        'These are the actual pixel objects we'll pull our RGB values from.

        '----This is a simple error detection test to make sure we don't
        'perform this on two images of different size.
        If bm1.Width <> bm2.Width Then
            GoTo erre
        End If

        Dim sensitivity As Integer = 90
        'sensitivity can be between 0 and 255.  0 being that the images are exact image of 
        'each other, 255 being that the images have completely different pixel values.
        'setting this value extremely high or low will not work 100% of the time.
        'experiment and find a setting that works for you.
        Dim pxlDifference As Integer
        'This value represents the color difference between one pixel on image1 and 
        ' the corresponding pixel on image 2.
        Dim difCount As Integer = 0
        'this counter detects the number of different pixels on each image.
        Dim startX As Integer = 8
        Dim startY As Integer = 2

        Dim i As Integer
        Dim j As Integer
        'Compare all of the pixel values pixels.
        For i = startX To bm1.Width - 8 Step accuracyLevel
            For j = startY To bm1.Height - 2 Step accuracyLevel
                Red = bm2.GetPixel(i, j)
                cR1 = Red.R
                Blue = bm2.GetPixel(i, j)
                cB1 = Blue.B
                Green = bm2.GetPixel(i, j)
                cG1 = Green.G


                Red = bm1.GetPixel(i, j)
                cR2 = Red.R
                Blue = bm1.GetPixel(i, j)
                cB2 = Blue.B
                Green = bm1.GetPixel(i, j)
                cG2 = Green.G

                ' Euclidean RGB distance, rounded into an Integer: black against white gives 442
                ' and is counted, while a shift of 50 in every channel gives 87 and is not.
                pxlDifference = Math.Sqrt(((cR1 - cR2) * (cR1 - cR2)) + ((cG1 - cG2) * (cG1 - cG2)) + ((cB1 - cB2) * (cB1 - cB2)))
                If pxlDifference - sensitivity > 0 Then difCount = difCount + 1
            Next
        Next

        ' More than 90 differing samples counts as a change; on a 640x480 frame that is about half
        ' a percent of the grid.
        If difCount > 90 Then
            Compare_Dot = False
            If bm1 IsNot Nothing Then
                bm1.Dispose()
            End If
            If bm2 IsNot Nothing Then
                bm2.Dispose()
            End If
            Exit Function
        End If
        Compare_Dot = True
' Reached both after a normal True result and after any error, so the disposal below is shared by
' those two paths.
erre:
        If bm1 IsNot Nothing Then
            bm1.Dispose()
        End If
        If bm2 IsNot Nothing Then
            bm2.Dispose()
        End If

    End Function

End Class
