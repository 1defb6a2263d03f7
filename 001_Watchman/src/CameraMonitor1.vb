' Wraps one camera's video source. Frames arrive through the NewFrame event and are shown on a
' PictureBox at a reduced rate. While recording is on, they are saved as numbered JPEG stills in a
' per-day, per-session folder tree. In motion mode, saving alternates between a burst of stills
' and a watch phase. The watch phase compares the last burst frame with a later frame by sampling
' pixel colour distances, and the burst resumes once enough pixels differ. One VideoFileWriter
' field is shared by makeavi and by the openavi, addframe, closeavi sequence, which stamp stored
' stills with a caption and write them into a video. The frame handler detaches itself on each
' frame, so startgetframe must be called again for every further frame.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports NAudio.Wave

Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Vision
Imports AForge.Vision.Motion
Imports AForge.Video.FFMPEG

Public Class CameraMonitor1
    Private display As PictureBox
    Private cam As IVideoSource
    Private cameraName As String
    Private md As MotionDetector
    Private livecammode As Boolean
    ''' <summary>
    ''' Frame counter for non-live mode: the display is updated only when it reaches 15, so starting
    ''' from 0, fifteen frames are skipped and the sixteenth is shown.
    ''' </summary>
    Private lvfrm As Integer
    Private calibrateAndResume As Integer = 0
    Private MotionDetection As Object = False
    Private motionDetected As Object = False
    Private cmnm As String
    Private autoEvent As AutoResetEvent
    Public btmp As System.Drawing.Bitmap
    Public drv As Boolean
    Public fps As Integer
    Public blankjpg As Boolean = False
    ''' <summary>
    ''' In live mode a frame is shown when tmpgetf equals getf. For example, getf = 0 shows every
    ''' frame and getf = 2 shows every third.
    ''' </summary>
    Public getf As Integer = 0
    Public tmpgetf As Integer = 0
    Public stoppreview As Boolean = False
    ''' <summary>
    ''' Numeric prefix of each saved still's file name. StopRecording resets it to 1, and it also
    ''' restarts at 1 when a session folder rolls over.
    ''' </summary>
    Public imgcnt As Double = 1
    Public jpgq As String
    ''' <summary>
    ''' Shared counter whose meaning depends on drec: it counts stills saved in the burst phase (up
    ''' to 100) and frames waited in the watch phase (up to 15).
    ''' </summary>
    Private morec As Double
    ''' <summary>
    ''' True while motion mode is saving a burst of stills; False while it is only watching for
    ''' change.
    ''' </summary>
    Private drec As Boolean = True
    Public previousimage As String
    ''' <summary>
    ''' Unstamped clone of the most recent burst frame. Each watch-phase check compares against this
    ''' same frame until a new burst replaces it.
    ''' </summary>
    Private previousframe As Bitmap
    Public recordonmotion As Boolean = False
    Public recordingresolution As String
    ''' <summary>
    ''' Single writer used by both makeavi and openavi/addframe/closeavi, so only one of those
    ''' videos can be open at a time.
    ''' </summary>
    Private writer As New VideoFileWriter()
    Public newframestat As Boolean
    Public recpt As String
    ''' <summary>
    ''' Width and Height are latched from the first frame received and passed to the writer in
    ''' DoRecord, so at least one frame must arrive before recording to video.
    ''' </summary>
    Private isResolutionSet As Boolean = False
    Private Width As Integer = 0
    Private Height As Integer = 0
    Public IsRecording As Boolean = False
    Private frames As New Queue(Of Bitmap)()
    ''' <summary>
    ''' When this is empty at the moment a frame is recorded, cam_NewFrame builds a fresh session
    ''' folder under recpt and stores its path here.
    ''' </summary>
    Public RecordingPath As String = Application.StartupPath
    ''' <summary>
    ''' Starts the source immediately. Any exception during setup, including from cam.Start, is
    ''' swallowed, so iscamerarunning is the way to learn whether capture began.
    ''' </summary>
    Public Sub New(ByVal display As PictureBox, ByVal monikerString As IVideoSource, ByVal cameraName As String)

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
    ''' Returns False once StopCapture has set cam to Nothing, as well as when the source reports it
    ''' is not running.
    ''' </summary>
    Public Function iscamerarunning() As Boolean
        Return cam IsNot Nothing AndAlso cam.IsRunning
    End Function

    ''' <summary>
    ''' Detaches the handler, asks the source to stop without waiting for it, and drops the
    ''' reference. Later calls that touch cam fail and are swallowed by their own Try blocks.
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
    ''' Blink counter for the recording marker: the marker is drawn while the count is 11 through
    ''' 20, then the count resets to 0 and is incremented back to 1. This gives about ten paints on
    ''' and ten off.
    ''' </summary>
    Private showRecordMarkerCount As Integer = 0
    ''' <summary>
    ''' Has the Paint event signature, so it can be attached to a control's Paint event. It draws
    ''' the camera name with the current time, a large DEMO label, and the blinking marker while
    ''' recording.
    ''' </summary>
    Private Sub DrawMessage(ByVal sender As Object, ByVal e As PaintEventArgs)
        Try
            Using labelFont As New Font("Tahoma", 10, FontStyle.Bold), font2 As New Font("Tahoma", 28, FontStyle.Bold)

                e.Graphics.DrawString(cmnm + " " + DateTime.Now.ToString(), labelFont, Brushes.Green, New Point(2, 2))

                e.Graphics.DrawString("DEMO", font2, Brushes.Red, New Point(2, 20))

                If IsRecording Then

                    If (showRecordMarkerCount > 10) Then
                        e.Graphics.DrawString("[RECORDING]", labelFont, Brushes.Red, New Point(2, 14))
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

    ''' <summary>
    ''' Opens the shared writer at 640x480 and 15 fps. It then looks for a file named
    ''' "&lt;z+1&gt;-*" for z from 0 up to the file count minus one, so stills go in numeric order
    ''' instead of directory order. Missing numbers are skipped and only the first match for each
    ''' number is used.
    ''' </summary>
    Function makeavi(ByVal rpath As String, ByVal srcpath As String, ByVal camerano As Integer, ByVal daterec As String)

        writer.Open(rpath, 640, 480, 15)

        Dim Allfiles() As String
        Dim Allfiles1() As String

        Allfiles = Directory.GetFiles(srcpath)

        If Allfiles.Length > 0 Then

            For z As Integer = 0 To Allfiles.Length - 1

                ' The pattern "1-*" matches names beginning with "1-" but not "10-...", so each
                ' number selects only its own file.
                Allfiles1 = Directory.GetFiles(srcpath, CStr(z + 1) + "-*")

                If Allfiles1.Length > 0 Then
                    Dim frm1 As Bitmap

                    frm1 = Image.FromFile(Replace(Allfiles1(0), "\", "/"))

                    Dim g As Graphics = Graphics.FromImage(frm1)
                    Dim pn As New Pen(Color.Red)
                    pn.Width = 5

                    Using drawFont As New Font("Tahoma", 12, FontStyle.Bold), drawFont1 As New Font("Tahoma", 72, FontStyle.Bold)

                        Dim tmptime As String
                        ' Mid is 1-based while LastIndexOfAny is 0-based, so adding 2 starts just
                        ' after the last separator. For example, "C:\rec\7-03-15-42-PM.jpg"
                        ' becomes "7-03-15-42-PM.jpg", then "03-15-42-PM.jpg". The replacements
                        ' then turn it into "03:15:42 PM".
                        tmptime = Mid(Allfiles1(0), Allfiles1(0).LastIndexOfAny("\/") + 2)

                        tmptime = Mid(tmptime, tmptime.IndexOf("-") + 2)


                        tmptime = Replace(tmptime, ".jpg", "")
                        tmptime = Replace(tmptime, "-AM", " AM")
                        tmptime = Replace(tmptime, "-PM", " PM")
                        tmptime = Replace(tmptime, "-", ":")

                        g.DrawString("Camera " & camerano & " " & daterec & " " & tmptime, drawFont, Brushes.Red, New Point(2, 2))

                        ' When drv is set, a large DEMO label is drawn over the caption area of
                        ' each frame.
                        If drv = True Then
                            g.DrawString("DEMO", drawFont1, Brushes.Red, New Point(166, 181))
                        End If
                    End Using
                    writer.WriteVideoFrame(frm1)
                    frm1.Dispose()
                End If

            Next


        End If
        writer.Close()


    End Function

    ''' <summary>
    ''' Opens the shared writer for the addframe sequence. Each call must be matched by closeavi
    ''' before makeavi or another openavi reuses the writer.
    ''' </summary>
    Public Function openavi(ByVal rpath As String, ByVal fwidth As Integer, ByVal fheight As Integer, ByVal frate As Integer)

        writer.Open(rpath, fwidth, fheight, frate)

    End Function

    ''' <summary>
    ''' Stamps one stored still with the same camera, date and parsed time caption as makeavi, then
    ''' appends it to the video that openavi opened.
    ''' </summary>
    Public Function addframe(ByVal frms1 As String, ByVal camerano As String, ByVal daterec As String)

        Dim frm As Bitmap

        frm = Image.FromFile(Replace(frms1, "\", "/"))


        Dim g As Graphics = Graphics.FromImage(frm)

        Dim pn As New Pen(Color.Red)
        pn.Width = 5

        Using drawFont As New Font("Tahoma", 12, FontStyle.Bold), drawFont1 As New Font("Tahoma", 72, FontStyle.Bold)

            Dim tmptime As String
            tmptime = Mid(frms1, frms1.LastIndexOfAny("\/") + 2)

            tmptime = Mid(tmptime, tmptime.IndexOf("-") + 2)


            tmptime = Replace(tmptime, ".jpg", "")
            tmptime = Replace(tmptime, "-AM", " AM")
            tmptime = Replace(tmptime, "-PM", " PM")
            tmptime = Replace(tmptime, "-", ":")

            g.DrawString("Camera " & camerano & " " & daterec & " " & tmptime, drawFont, Brushes.Red, New Point(2, 2))

            If drv = True Then
                g.DrawString("DEMO", drawFont1, Brushes.Red, New Point(166, 181))
            End If
        End Using

        writer.WriteVideoFrame(frm)
        frm.Dispose()

    End Function

    Function closeavi()
        writer.Close()
    End Function

    ' Writes the queued frames to a video file while recording is on.
    Private Sub DoRecord()
        ' Wait for starting
        autoEvent.WaitOne()

        ' Objects
        Dim objVideoWriter As New FFMPEG.VideoFileWriter()
        ' Frame rate is fixed at 80 when drv is set; otherwise it uses the public fps field.
        Dim pop As Bitmap

        ' DoRecord blocks on autoEvent until another thread signals it.
        If drv Then
            objVideoWriter.Open(RecordingPath, Width, Height, 80)
        Else
            objVideoWriter.Open(RecordingPath, Width, Height, fps)
        End If

        ' The queue is read only while IsRecording is True; clearing the flag ends the loop and
        ' closes the file.
        While IsRecording
            If frames.Count > 0 Then
                pop = frames.Dequeue()
                objVideoWriter.WriteVideoFrame(pop)
            End If
        End While

        ' Closes the video file
        objVideoWriter.Close()

    End Sub
    ''' <summary>
    ''' Only raises the flag; the next frame handled by cam_NewFrame sees it and starts saving.
    ''' </summary>
    Public Sub StartRecording()

        If Not IsRecording Then
            IsRecording = True
        End If

    End Sub
    ''' <summary>
    ''' Resets numbering but keeps RecordingPath. A following session therefore writes into the same
    ''' folder unless the caller clears the path, and only the time part keeps the names apart.
    ''' </summary>
    Public Sub StopRecording()
        imgcnt = 1
        IsRecording = False
    End Sub

    ''' <summary>
    ''' Stores the display mode and attaches the handler. Failures, such as cam being Nothing after
    ''' StopCapture, are swallowed.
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

    Public Delegate Sub SetTextCallback(ByVal eventArgs As NewFrameEventArgs)
    ''' <summary>
    ''' NewFrame is raised off the UI thread, so the call is marshalled through Invoke, which waits
    ''' for the UI thread. The clone gives the PictureBox its own copy, and the old image is
    ''' disposed only after it has been swapped out of the control.
    ''' </summary>
    Private Sub setimg(ByVal eventArgs As NewFrameEventArgs)

        If Me.display.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf setimg)
            Me.display.Invoke(d, New Object() {eventArgs})
        Else
            Dim oldImage As Image = display.Image
            display.Image = DirectCast(eventArgs.Frame.Clone(), Bitmap)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' On Error GoTo L0 followed by Resume Next means a failing statement is skipped and execution
    ''' continues with the next one, so a failed save returns without notice. Callers pass quality
    ''' values from 15 to 35.
    ''' </summary>
    Private Sub SaveJPGWithCompressionSetting(ByVal sourceImage As Image, ByVal szFileName As String, ByVal lCompression As Long)
        On Error GoTo L0
        Dim eps As New EncoderParameters(1)
        eps.Param(0) = New EncoderParameter(Encoder.Quality, lCompression)
        Dim ici As ImageCodecInfo = GetEncoderInfo("image/jpeg")
        sourceImage.Save(Replace(szFileName, "\", "/"), ici, eps)
        Return
L0:
        Resume Next
    End Sub

    ''' <summary>
    ''' Searches the installed GDI+ encoders for the first one whose MIME type matches, returning
    ''' Nothing after the loop.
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
    ''' Encodes in the bitmap's own RawFormat, so the bytes keep the format the image was loaded
    ''' from.
    ''' </summary>
    Public Shared Function ConvertToByteArray(value As Bitmap) As Byte()
        Using stream = New IO.MemoryStream()
            value.Save(stream, value.RawFormat)
            Return stream.ToArray()
        End Using
    End Function

    Public Sub cam_NewFrame(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)
        ' Removing the handler first means this method runs once per startgetframe call.
        stopgetframe()
        newframestat = True
        ' From here on, any failing statement is skipped instead of ending the handler.
        On Error Resume Next

        ' The clone is also published as btmp and, at 640x480, is stamped in place, so btmp can
        ' carry the DEMO overlay.
        Dim frameImage As Bitmap = DirectCast(eventArgs.Frame.Clone(), Bitmap)

        ' Size is taken only from the first frame; a later change of source resolution is not
        ' picked up.
        If isResolutionSet = False Then
            Width = frameImage.Width
            Height = frameImage.Height
            isResolutionSet = True
        End If


        btmp = frameImage

        If livecammode = False Then
            If lvfrm = 15 Then
                lvfrm = 0
                If frameImage IsNot Nothing Then
                    setimg(eventArgs)
                End If

            Else
                lvfrm = lvfrm + 1

            End If

        Else
            If tmpgetf = getf Then

                If frameImage IsNot Nothing Then
                    setimg(eventArgs)
                End If

                tmpgetf = 0

            Else
                tmpgetf = tmpgetf + 1
            End If

        End If


        If IsRecording Then

            ' Builds a folder name as two-digit day, two-digit month and four-digit year joined by
            ' dashes, under recpt\CAM1. It then creates the first unused numbered subfolder from 1
            ' upward as the session folder. If all 50000 exist, RecordingPath stays equal to
            ' recpt.
            If RecordingPath = "" Then
                Dim tmpdate1 As String = DateTime.Today
                If Len(DateTime.Today.Day.ToString()) = 1 Then
                    tmpdate1 = "0" & DateTime.Today.Day
                Else
                    tmpdate1 = DateTime.Today.Day
                End If

                If Len(DateTime.Today.Month.ToString()) = 1 Then
                    tmpdate1 = tmpdate1 + "-0" & DateTime.Today.Month
                Else
                    tmpdate1 = tmpdate1 + "-" & DateTime.Today.Month
                End If


                tmpdate1 = tmpdate1 + "-" & DateTime.Today.Year
                tmpdate1 = tmpdate1.Replace("/", "-")

                RecordingPath = recpt
                If Not Directory.Exists(RecordingPath & "\CAM1\" & tmpdate1) Then
                    Directory.CreateDirectory(RecordingPath & "\CAM1\" & tmpdate1)
                End If

                For i As Integer = 1 To 50000
                    If Not Directory.Exists(RecordingPath & "\CAM1\" & tmpdate1 & "\" & CStr(i)) Then
                        Directory.CreateDirectory(RecordingPath & "\CAM1\" & tmpdate1 & "\" & CStr(i))
                        RecordingPath = RecordingPath & "\CAM1\" & tmpdate1 & "\" & CStr(i)
                        Exit For
                    End If
                Next
            End If

            On Error Resume Next

            Dim tmptime As String
            ' 12-hour time with AM/PM designator, joined by dashes. This gives names like
            ' "<imgcnt>-hh-mm-ss-tt.jpg", which makeavi and addframe parse back into a caption.
            tmptime = Now.ToString("hh")
            tmptime = tmptime & "-" & Now.ToString("mm")
            tmptime = tmptime & "-" & Now.ToString("ss")
            tmptime = tmptime & "-" & Now.ToString("tt")


            ' Continuous mode saves every frame that arrives while recording.
            If recordonmotion = False Then

                Dim nbitmap1 As Bitmap
                ' Only the exact string "640 X 480" keeps the native frame; any other value scales
                ' a copy to 320x240.
                If recordingresolution = "640 X 480" Then
                    nbitmap1 = frameImage
                    If drv Then


                        Dim g As Graphics = Graphics.FromImage(nbitmap1)
                        Dim nnfont As Rectangle
                        ' blankjpg blacks out the whole frame; otherwise only a box behind the
                        ' DEMO label is filled.
                        If blankjpg = True Then
                            nnfont = New Rectangle(1, 1, 640, 480)
                        Else
                            nnfont = New Rectangle(140, 180, 355, 115)
                        End If

                        Dim Blockcolor As New SolidBrush(Color.Black)
                        g.FillRectangle(Blockcolor, nnfont)

                        g.DrawString("DEMO", New Font("Verdana", 72, FontStyle.Bold), New SolidBrush(Color.Red), 140, 180)
                        g.Dispose()


                    End If


                Else
                    nbitmap1 = New Bitmap(frameImage, 320, 240)

                    If drv Then


                        Dim g As Graphics = Graphics.FromImage(nbitmap1)
                        Dim nnfont As Rectangle
                        If blankjpg = True Then
                            nnfont = New Rectangle(1, 1, 320, 240)
                        Else
                            nnfont = New Rectangle(100, 100, 115, 40)
                        End If

                        Dim Blockcolor As New SolidBrush(Color.Black)
                        g.FillRectangle(Blockcolor, nnfont)

                        g.DrawString("DEMO", New Font("Verdana", 24, FontStyle.Bold), New SolidBrush(Color.Red), 100, 100)
                        g.Dispose()


                    End If

                End If

                Dim qq As Integer
                ' "Original" saves with the default JPEG encoder settings. The other names map to
                ' quality 35 down to 15. An unrecognised name leaves qq at 0 and still goes
                ' through the quality-setting save.
                If jpgq = "Original" Then

                    nbitmap1.Save(Replace(RecordingPath & "\" & CStr(imgcnt) & "-" & tmptime & ".jpg", "\", "/"), ImageFormat.Jpeg)

                Else

                    If jpgq = "High" Then
                        qq = 35
                    ElseIf jpgq = "Above Normal" Then
                        qq = 30
                    ElseIf jpgq = "Normal" Then
                        qq = 25
                    ElseIf jpgq = "Below Normal" Then
                        qq = 20
                    ElseIf jpgq = "Low" Then
                        qq = 15
                    End If


                End If

                If jpgq <> "Original" Then

                    SaveJPGWithCompressionSetting(nbitmap1, RecordingPath & "\" & CStr(imgcnt) & "-" & tmptime & ".jpg", Val(qq))

                End If
                ' Only the scaled copy is disposed; frameImage stays alive as btmp.
                If nbitmap1 IsNot frameImage Then nbitmap1.Dispose()

                imgcnt = imgcnt + 1

                ' After 11700 stills, a sibling session folder is chosen. LastIndexOfAny returns
                ' the count of characters before the last separator, so Mid keeps exactly the
                ' parent. For example, "...\CAM1\D\3" becomes "...\CAM1\D"; if folders 1 to 3
                ' exist, "4" is created and numbering restarts at 1.
                If imgcnt >= 11700 Then
                    imgcnt = RecordingPath.LastIndexOfAny("\/")
                    RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))

                    For i As Integer = 1 To 50000
                        If Not Directory.Exists(RecordingPath & "\" & CStr(i)) Then
                            Directory.CreateDirectory(RecordingPath & "\" & CStr(i))
                            RecordingPath = RecordingPath & "\" & CStr(i)
                            imgcnt = 1
                            Exit For
                        End If
                    Next
                End If


            Else
                ' Burst phase: 100 stills are saved as morec goes 0 to 99. The frame seen at 100
                ' switches to the watch phase without being saved.
                If drec = True Then
                    If morec = 100 Then
                        drec = False
                        morec = 0
                    Else
                        ' Path of the still about to be written; the frame itself, before any stamp,
                        ' is kept as the reference for comparison.
                        previousimage = RecordingPath & "\" & CStr(imgcnt) & "-" & tmptime & ".jpg"
                        ' The old reference is disposed before being replaced. The clone is taken
                        ' before any stamping, so comparisons see raw pixels.
                        If previousframe IsNot Nothing Then previousframe.Dispose()
                        previousframe = frameImage.Clone()
                        Dim nbitmap As Bitmap
                        If recordingresolution = "640 X 480" Then
                            nbitmap = frameImage
                            If drv Then


                                Dim g As Graphics = Graphics.FromImage(nbitmap)
                                Dim nnfont As Rectangle
                                If blankjpg = True Then
                                    nnfont = New Rectangle(1, 1, 640, 480)
                                Else
                                    nnfont = New Rectangle(140, 180, 355, 115)
                                End If

                                Dim Blockcolor As New SolidBrush(Color.Black)
                                g.FillRectangle(Blockcolor, nnfont)

                                g.DrawString("DEMO", New Font("Verdana", 72, FontStyle.Bold), New SolidBrush(Color.Red), 140, 180)
                                g.Dispose()


                            End If


                        Else
                            nbitmap = New Bitmap(frameImage, 320, 240)

                            If drv Then


                                Dim g As Graphics = Graphics.FromImage(nbitmap)
                                Dim nnfont As Rectangle
                                If blankjpg = True Then
                                    nnfont = New Rectangle(1, 1, 320, 240)
                                Else
                                    nnfont = New Rectangle(100, 100, 115, 40)
                                End If

                                Dim Blockcolor As New SolidBrush(Color.Black)
                                g.FillRectangle(Blockcolor, nnfont)

                                g.DrawString("DEMO", New Font("Verdana", 24, FontStyle.Bold), New SolidBrush(Color.Red), 100, 100)
                                g.Dispose()


                            End If

                        End If

                        ' Motion-mode stills also get a half-transparent white bar (alpha 0x80)
                        ' across the top 360x30 pixels with a black DEMO label, whatever drv is.
                        Dim g1 As Graphics = Graphics.FromImage(nbitmap)
                        Dim nnfont3 As New Rectangle(0, 0, 360, 30)


                        Dim Blockcolor2 As New SolidBrush(Color.FromArgb(&H80, &HFF, &HFF, &HFF))

                        g1.FillRectangle(Blockcolor2, nnfont3)

                        g1.DrawString("DEMO", New Font("Verdana", 14, FontStyle.Bold), New SolidBrush(Color.Black), 2, 2)
                        g1.Dispose()


                        Dim qq1 As Integer

                        If jpgq = "Original" Then

                            nbitmap.Save(Replace(RecordingPath & "\" & CStr(imgcnt) & "-" & tmptime & ".jpg", "\", "/"), ImageFormat.Jpeg)

                        Else

                            If jpgq = "High" Then
                                qq1 = 35
                            ElseIf jpgq = "Above Normal" Then
                                qq1 = 30
                            ElseIf jpgq = "Normal" Then
                                qq1 = 25
                            ElseIf jpgq = "Below Normal" Then
                                qq1 = 20
                            ElseIf jpgq = "Low" Then
                                qq1 = 15
                            End If


                        End If

                        If jpgq <> "Original" Then

                            SaveJPGWithCompressionSetting(nbitmap, RecordingPath & "\" & CStr(imgcnt) & "-" & tmptime & ".jpg", Val(qq1))

                        End If
                        If nbitmap IsNot frameImage Then nbitmap.Dispose()

                        imgcnt = imgcnt + 1

                        If imgcnt >= 11700 Then
                            imgcnt = RecordingPath.LastIndexOfAny("\/")
                            RecordingPath = Mid(RecordingPath, 1, RecordingPath.LastIndexOfAny("\/"))

                            For i As Integer = 1 To 50000
                                If Not Directory.Exists(RecordingPath & "\" & CStr(i)) Then
                                    Directory.CreateDirectory(RecordingPath & "\" & CStr(i))
                                    RecordingPath = RecordingPath & "\" & CStr(i)
                                    imgcnt = 1
                                    Exit For
                                End If
                            Next
                        End If

                        morec = morec + 1


                    End If

                Else
                    ' Watch phase: frames are counted 0 to 14 and the sixteenth is compared.
                    ' Clones are passed because Compare_Dot disposes both arguments. A False
                    ' result means the scene changed, so the burst resumes.
                    If morec = 15 Then
                        Dim nbitmap As Bitmap = previousframe.Clone()
                        Dim objtmp As Bitmap = frameImage.Clone

                        Dim resultdrec As Boolean

                        resultdrec = Compare_Dot(nbitmap, objtmp)
                        If resultdrec = False Then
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
    ''' Samples every fourth pixel from x = 8 to width - 8 and y = 2 to height - 2, and counts
    ''' samples whose RGB distance exceeds 90. More than 90 such samples returns False. At 640x480
    ''' that is 157 by 120, or 18840 samples, so about 0.5% must change.
    ''' </summary>
    Public Function Compare_Dot(ByVal img1 As Bitmap, ByVal img2 As Bitmap) As Boolean

        ' Any error, such as reading past the second image's edge, jumps to L0 and returns True,
        ' so a failed check counts as no change. Both bitmaps are disposed on every exit.
        On Error GoTo L0

        Dim Tempbitmap1 As Bitmap
        Tempbitmap1 = img1
        Dim Tempbitmap2 As Bitmap
        Tempbitmap2 = img2
        Dim R1, G1, B1, R2, G2, B2 As Integer

        Dim rad = 4


        If rad = 24 Then
            Exit Function
        End If

        Dim K As Integer = 90
        Dim cnt As Integer = 1
        Dim tmpcnt As Integer = 0
        For i = 8 To Tempbitmap1.Width - 8 Step rad
            For j = 2 To Tempbitmap1.Height - 2 Step rad
                R1 = Tempbitmap2.GetPixel(i, j).R
                B1 = Tempbitmap2.GetPixel(i, j).B
                G1 = Tempbitmap2.GetPixel(i, j).G
                R2 = Tempbitmap1.GetPixel(i, j).R
                B2 = Tempbitmap1.GetPixel(i, j).B
                G2 = Tempbitmap1.GetPixel(i, j).G

                ' The distance is rounded when stored as Integer. Black against (100,0,0) gives
                ' 100, which counts; a distance of 90.4 rounds to 90 and does not count.
                Dim Значение As Integer = Math.Sqrt((R1 - R2) * (R1 - R2) + (G1 - G2) * (G1 - G2) + (B1 - B2) * (B1 - B2))

                If Значение - K > 0 Then
                    tmpcnt = tmpcnt + 1
                End If

            Next

        Next

        If tmpcnt > 90 Then
            Compare_Dot = False
            If Not (Tempbitmap1 Is Nothing) Then
                Tempbitmap1.Dispose()
            End If
            If Not (Tempbitmap2 Is Nothing) Then
                Tempbitmap2.Dispose()
            End If
            Exit Function
        End If

L0:

        Compare_Dot = True

        If Not (Tempbitmap1 Is Nothing) Then
            Tempbitmap1.Dispose()
        End If
        If Not (Tempbitmap2 Is Nothing) Then
            Tempbitmap2.Dispose()
        End If

    End Function
    ''' <summary>
    ''' Orders FileInfo objects by Name as text, not as numbers, so "10-..." sorts before "2-...".
    ''' Arguments that are not FileInfo cause a cast failure.
    ''' </summary>
    Public Class FileNameComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
        Implements System.Collections.IComparer.Compare

            Dim fileX As System.IO.FileInfo = x
            Dim fileY As System.IO.FileInfo = y
            If fileX.Name > fileY.Name Then
                Return 1
            ElseIf fileX.Name < fileY.Name Then
                Return -1
            Else
                Return 0
            End If

        End Function 'IComparer.Compare
    End Class

End Class
