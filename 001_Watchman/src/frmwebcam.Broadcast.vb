' Implements three parts of the webcam form: burst snapshots after motion, a timer that feeds JPEG
' frames to the mobile server, and a routine that derives the dmvsrk string from a stored time
' stamp. Timer7 saves five stills from the camera named in curmotioncam into the motiondetection
' folder under recordingpath and then switches itself off. brdtmr, switched on and off by bb3,
' reads playbackpath on each tick. If it is set, the tick sends recorded video frames or recorded
' images. Otherwise it sends live frames from CamMonitor1–4. Every broadcast frame is scaled,
' encoded through GetEncoderInfo at JPEG quality 30 and stored as a byte array in a
' cam1bmp–cam4bmp slot of mobileserver. gendmsre writes the stamp file on first run and reads it
' back on later runs, so dmvsrk keeps the same value across runs.
Imports System.IO
Imports AForge
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports VoiceRecorder.Audio
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports NAudio.Wave

Imports System.Net.Sockets

Imports System.Drawing.Printing

Imports System.Threading.Thread
Imports System.Management

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed-length record layout. When the structure is written or read with FilePut/FileGet,
    ''' VBFixedString makes each field take exactly its declared width (20, 100, 100, 100, 100 and
    ''' 50 characters), padding or cutting the string as needed.
    ''' </summary>
    Public Structure wmireg
        <VBFixedString(20)> Public ff1 As String
        <VBFixedString(100)> Public ff2 As String
        <VBFixedString(100)> Public ff3 As String
        <VBFixedString(100)> Public ff4 As String
        <VBFixedString(100)> Public ff5 As String
        <VBFixedString(50)> Public ff6 As String
    End Structure

    ''' <summary>
    ''' Saves one snapshot on each tick until five have been taken. Starting from fivemotion = 0,
    ''' ticks one to five raise it to 5 and each saves a picture. Tick six finds 5, resets the
    ''' counter to 0 and disables the timer, so a fresh burst starts the next time the timer is
    ''' enabled.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        If (fivemotion >= 5) Then
            fivemotion = 0
            Timer7.Enabled = False
        Else
            fivemotion = fivemotion + 1
            Dim imgcam As Integer
            Try
                ' Maps curmotioncam to a monitor index from 0 to 3. A camera number above the
                ' count in ListBox1 is rewritten to "Camera 1" and the loop runs again, so it ends
                ' on index 0. An unrecognised name leaves imgcam at its default of 0.
                While True
                    If curmotioncam = "" Then curmotioncam = "Camera 1"
                    If (curmotioncam = "Camera 1") Then
                        imgcam = 0
                        Exit While
                    ElseIf (curmotioncam = "Camera 2") Then
                        If ListBox1.Items.Count < 2 Then
                            curmotioncam = "Camera 1"
                            Continue While
                        Else
                            imgcam = 1
                            Exit While
                        End If
                    ElseIf (curmotioncam = "Camera 3") Then
                        If ListBox1.Items.Count < 3 Then
                            curmotioncam = "Camera 1"
                            Continue While
                        Else
                            imgcam = 2
                            Exit While
                        End If
                    ElseIf (curmotioncam = "Camera 4") Then
                        If ListBox1.Items.Count < 4 Then
                            curmotioncam = "Camera 1"
                            Continue While
                        Else
                            imgcam = 3
                        End If
                    End If
                    Exit While
                End While
            Catch ex As Exception

            End Try

            Dim btmap1 As System.Drawing.Bitmap
            Try
                If imgcam = 0 Then
                    btmap1 = CamMonitor1.btmp
                ElseIf imgcam = 1 Then
                    btmap1 = CamMonitor2.btmp
                ElseIf imgcam = 2 Then
                    btmap1 = CamMonitor3.btmp
                ElseIf imgcam = 3 Then
                    btmap1 = CamMonitor4.btmp
                End If
            Catch ex As Exception

            End Try
            Dim xfname As String
            ' Hour, minute and second are not zero-padded, and Hour uses the 24-hour clock while
            ' "tt" adds AM/PM. For example, 14:05:09 gives todayvidnm followed by " 14-5-9 PM".
            xfname = todayvidnm & " " & Now.Hour & "-" & Now.Minute & "-" & Now.Second & " " & Now.ToString("tt")
            Try
                ' Backslashes in the path are turned into forward slashes before saving. Any
                ' failure in saving or disposing is swallowed, so a missed snapshot still counts
                ' toward the five.
                btmap1.Save(Replace(recordingpath & "\motiondetection\" & xfname & ".jpg", "\", "/"))
                btmap1.Dispose()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Switches broadcasting to the mobile server on and off, as bb1 and bb2 switch their jobs.
    ''' </summary>
    Private Sub bb3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb3.Click
        brdon = Not brdon
        brdtmr.Enabled = brdon
        If brdon Then
            bb3.Image = b3a.Image
        Else
            bb3.Image = b3.Image
        End If
        actions()
    End Sub
    ''' <summary>
    ''' Runs one of three modes on each tick: playback of a queue of video files, playback of an
    ''' indexed series of JPEG images, or live frames. totcam is refreshed on every tick, so the
    ''' server always sees the current camera count.
    ''' </summary>
    Private Sub brdtmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brdtmr.Tick
        mobileserver.totcam = ListBox1.Items.Count

        If playbackpath <> "" Then
            Dim bmppic As System.Drawing.Bitmap
            Dim vidavil As Integer
            vidavil = 0
            ' vidavil becomes 1 if any queue entry is non-empty, and the Integer is then read as
            ' True. An empty queue, or one that is all blank, falls through to image playback.
            If playbackavilist.Length > 0 Then
                For i = 0 To playbackavilist.Length - 1
                    If playbackavilist(i) <> "" Then vidavil = 1
                Next
            End If
            If vidavil Then
                bmppic = reader.ReadVideoFrame
                ' Once the reader returns no frame, the current file has ended. The first
                ' non-empty entry is blanked as the finished file, and the next non-empty entry is
                ' opened, so entries are consumed in array order. That tick sends no frame.
                If bmppic Is Nothing Then
                    reader.Close()
                    For i = 0 To playbackavilist.Length - 1
                        If (playbackavilist(i) <> "") Then
                            playbackavilist(i) = ""
                            Exit For
                        End If
                    Next
                    For i = 0 To playbackavilist.Length - 1
                        If (playbackavilist(i) <> "") Then
                            reader.Open(playbackavilist(i))
                            Exit For
                        End If
                    Next
                Else
                    Dim myMemoryStream As New MemoryStream
                    ' Scales the frame to 336x256 and encodes it as JPEG at quality 30. In
                    ' playback mode the result always goes into the cam1bmp slot.
                    Dim mybitmp As New Bitmap(bmppic, 336, 256)

                    Dim EncParms As New EncoderParameters(1)
                    EncParms.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                    Dim jgceinf As ImageCodecInfo
                    jgceinf = GetEncoderInfo("image/jpeg")
                    mybitmp.Save(myMemoryStream, jgceinf, EncParms)
                    mobileserver.cam1bmp = myMemoryStream.ToArray
                    myMemoryStream.Dispose()
                    mybitmp.Dispose()
                    bmppic.Dispose()
                End If
            Else
                Dim imgfls() As String
                Try
                    ' Finds files named after the current playbackimglist entry followed by "-".
                    ' If the lookup throws, the tick exits without moving playbackimgcnt, so the
                    ' same entry is tried again on the next tick.
                    imgfls = System.IO.Directory.GetFiles(playbackpath, playbackimglist(playbackimgcnt) & "-*.jpg")
                Catch ex As Exception
                    Exit Sub
                End Try
                If imgfls.Length > 0 Then
                    Dim imgnm As String
                    ' Builds a caption from the first match. LastIndexOfAny is 0-based and Mid is
                    ' 1-based, so adding 2 starts just past the last slash, and the second Mid
                    ' drops everything up to the first hyphen. For example, "p-10-30-15-AM.jpg"
                    ' becomes "10-30-15-AM", then "10:30:15:AM", then "10:30:15 AM".
                    imgnm = Mid(imgfls(0), imgfls(0).LastIndexOfAny("\/") + 2)
                    imgnm = Mid(imgnm, imgnm.IndexOf("-") + 2)
                    imgnm = Replace(imgnm, ".jpg", "")
                    imgnm = Replace(imgnm, "-", ":")
                    imgnm = Replace(imgnm, ":PM", " PM")
                    imgnm = Replace(imgnm, ":AM", " AM")
                    Dim plbknm() As String
                    Dim cam As String
                    ' Takes the camera and the folder above it from the playback path. For
                    ' example, with "D:\rec\day1\Camera 2\" the trailing backslash leaves an empty
                    ' last segment, so cam is "Camera 2" and the caption begins "day1 Camera 2".
                    plbknm = Split(playbackpath, "\")
                    cam = plbknm(plbknm.Length - 2)
                    imgnm = plbknm(plbknm.Length - 3) & " " & cam & " " & imgnm
                    Dim bmp1 As Bitmap
                    bmp1 = Image.FromFile(CStr(imgfls(0).Clone).Replace("\", "/"))
                    Dim gr As Graphics = Graphics.FromImage(bmp1)
                    ' Draws a half-transparent white band, 360x30 at the top left, with the
                    ' caption in black bold Verdana on top, before scaling.
                    Dim rect As New Rectangle(0, 0, 360, 30)
                    Dim bmp2 As SolidBrush = New SolidBrush(Color.FromArgb(128, 255, 255, 255))
                    gr.FillRectangle(bmp2, rect)
                    Dim fnt As New Font("Verdana", 14, FontStyle.Bold)
                    Dim blkbr As New SolidBrush(Color.Black)
                    gr.DrawString(imgnm, fnt, blkbr, 2, 2)
                    fnt.Dispose()
                    blkbr.Dispose()
                    bmp2.Dispose()
                    gr.Dispose()

                    Dim myMemoryStream As New MemoryStream
                    Dim mybitmp As New Bitmap(bmp1, 336, 256)

                    Dim EncParms As New EncoderParameters(1)
                    EncParms.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                    Dim jgceinf As ImageCodecInfo
                    jgceinf = GetEncoderInfo("image/jpeg")
                    mybitmp.Save(myMemoryStream, jgceinf, EncParms)
                    mobileserver.cam1bmp = myMemoryStream.ToArray
                    myMemoryStream.Dispose()
                    mybitmp.Dispose()
                    bmp1.Dispose()
                End If
                ' Moves to the next image entry even when no file matched, so missing entries are
                ' skipped rather than retried.
                playbackimgcnt += 1
            End If
        Else
            Try
                ' Live mode sends camera n only when ListBox1 holds at least n cameras and
                ' broadcastcam is "allcam" or "zoomcam" followed by n. "allcam" sends every
                ' available camera as a 160x120 thumbnail, and a "zoomcam" value sends just that
                ' camera at 336x256 into its own slot.
                If ListBox1.Items.Count >= 1 Then
                    If ((broadcastcam = "allcam") Or (broadcastcam = "zoomcam1")) Then
                        If (broadcastcam = "zoomcam1") Then
                            Dim myMemoryStream1 As New MemoryStream
                            Dim mybitmp1 As New Bitmap(CamMonitor1.btmp, 336, 256)

                            Dim EncParms1 As New EncoderParameters(1)
                            EncParms1.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf1 As ImageCodecInfo
                            jgceinf1 = GetEncoderInfo("image/jpeg")
                            mybitmp1.Save(myMemoryStream1, jgceinf1, EncParms1)
                            mobileserver.cam1bmp = myMemoryStream1.ToArray
                            myMemoryStream1.Dispose()
                            mybitmp1.Dispose()
                        Else
                            Dim myMemoryStream1 As New MemoryStream
                            Dim mybitmp1 As New Bitmap(CamMonitor1.btmp, 160, 120)
                            Dim EncParms1 As New EncoderParameters(1)
                            EncParms1.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf1 As ImageCodecInfo
                            jgceinf1 = GetEncoderInfo("image/jpeg")
                            mybitmp1.Save(myMemoryStream1, jgceinf1, EncParms1)
                            mobileserver.cam1bmp = myMemoryStream1.ToArray
                            myMemoryStream1.Dispose()
                            mybitmp1.Dispose()
                        End If
                    End If
                End If
                ' Every live camera shares one Try, so an exception while encoding one camera
                ' skips the cameras after it until the next tick.
                If ListBox1.Items.Count >= 2 Then
                    If ((broadcastcam = "allcam") Or (broadcastcam = "zoomcam2")) Then
                        If (broadcastcam = "zoomcam2") Then
                            Dim myMemoryStream2 As New MemoryStream
                            Dim mybitmp2 As New Bitmap(CamMonitor2.btmp, 336, 256)

                            Dim EncParms2 As New EncoderParameters(1)
                            EncParms2.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf2 As ImageCodecInfo
                            jgceinf2 = GetEncoderInfo("image/jpeg")
                            mybitmp2.Save(myMemoryStream2, jgceinf2, EncParms2)
                            mobileserver.cam2bmp = myMemoryStream2.ToArray
                            myMemoryStream2.Dispose()
                            mybitmp2.Dispose()
                        Else
                            Dim myMemoryStream2 As New MemoryStream
                            Dim mybitmp2 As New Bitmap(CamMonitor2.btmp, 160, 120)
                            Dim EncParms2 As New EncoderParameters(1)
                            EncParms2.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf2 As ImageCodecInfo
                            jgceinf2 = GetEncoderInfo("image/jpeg")
                            mybitmp2.Save(myMemoryStream2, jgceinf2, EncParms2)
                            mobileserver.cam2bmp = myMemoryStream2.ToArray
                            myMemoryStream2.Dispose()
                            mybitmp2.Dispose()
                        End If
                    End If
                End If

                If ListBox1.Items.Count >= 3 Then

                    If ((broadcastcam = "allcam") Or (broadcastcam = "zoomcam3")) Then
                        If (broadcastcam = "zoomcam3") Then
                            Dim myMemoryStream3 As New MemoryStream
                            Dim mybitmp3 As New Bitmap(CamMonitor3.btmp, 336, 256)

                            Dim EncParms3 As New EncoderParameters(1)
                            EncParms3.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf3 As ImageCodecInfo
                            jgceinf3 = GetEncoderInfo("image/jpeg")
                            mybitmp3.Save(myMemoryStream3, jgceinf3, EncParms3)
                            mobileserver.cam3bmp = myMemoryStream3.ToArray
                            myMemoryStream3.Dispose()
                            mybitmp3.Dispose()
                        Else
                            Dim myMemoryStream3 As New MemoryStream
                            Dim mybitmp3 As New Bitmap(CamMonitor3.btmp, 160, 120)
                            Dim EncParms3 As New EncoderParameters(1)
                            EncParms3.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf3 As ImageCodecInfo
                            jgceinf3 = GetEncoderInfo("image/jpeg")
                            mybitmp3.Save(myMemoryStream3, jgceinf3, EncParms3)
                            mobileserver.cam3bmp = myMemoryStream3.ToArray
                            myMemoryStream3.Dispose()
                            mybitmp3.Dispose()
                        End If
                    End If

                End If
                If ListBox1.Items.Count >= 4 Then
                    If ((broadcastcam = "allcam") Or (broadcastcam = "zoomcam4")) Then
                        If (broadcastcam = "zoomcam4") Then
                            Dim myMemoryStream4 As New MemoryStream
                            Dim mybitmp4 As New Bitmap(CamMonitor4.btmp, 336, 256)

                            Dim EncParms4 As New EncoderParameters(1)
                            EncParms4.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf4 As ImageCodecInfo
                            jgceinf4 = GetEncoderInfo("image/jpeg")
                            mybitmp4.Save(myMemoryStream4, jgceinf4, EncParms4)
                            mobileserver.cam4bmp = myMemoryStream4.ToArray
                            myMemoryStream4.Dispose()
                            mybitmp4.Dispose()
                        Else
                            Dim myMemoryStream4 As New MemoryStream
                            Dim mybitmp4 As New Bitmap(CamMonitor4.btmp, 160, 120)
                            Dim EncParms4 As New EncoderParameters(1)
                            EncParms4.Param(0) = New EncoderParameter(Encoder.Quality, 30)
                            Dim jgceinf4 As ImageCodecInfo
                            jgceinf4 = GetEncoderInfo("image/jpeg")
                            mybitmp4.Save(myMemoryStream4, jgceinf4, EncParms4)
                            mobileserver.cam4bmp = myMemoryStream4.ToArray
                            myMemoryStream4.Dispose()
                            mybitmp4.Dispose()
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the first installed GDI+ image encoder whose MimeType equals mimeType exactly. Every
    ''' JPEG encode in the broadcast timer calls this.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders() As ImageCodecInfo

        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length
            If encoders(j).MimeType = mimeType Then Return encoders(j)
        Next j
        Return Nothing

    End Function
    ''' <summary>
    ''' Sets dmvsrk from a time stamp kept in the file at Application.StartupPath plus item 7 of
    ''' newdb; the item is appended with no separator added. Running it again after the file exists
    ''' gives the value from the time the file was first written.
    ''' </summary>
    Private Sub gendmsre()

        If File.Exists(Application.StartupPath & newdb.Items(7)) = False Then
            Dim ddt As String
            ' Pads day and month to two digits, so day 7 becomes "07". The year has four digits,
            ' while "hh", "mm" and "ss" give the 12-hour hour, minutes and seconds, each two
            ' digits wide.
            If Len(DateTime.Today.Day.ToString) = 1 Then
                ddt = "0" & DateTime.Today.Day
            Else
                ddt = DateTime.Today.Day
            End If
            Dim dmt As String
            If Len(DateTime.Today.Month.ToString) = 1 Then
                dmt = "0" & DateTime.Today.Month
            Else
                dmt = DateTime.Today.Month
            End If
            Dim dyr As String
            dyr = DateTime.Today.Year
            Dim dhr As String
            dhr = Now.ToString("hh")
            Dim dmns As String
            dmns = Now.ToString("mm")
            Dim dscn As String
            dscn = Now.ToString("ss")
            Dim MyFile As StreamWriter
            MyFile = New StreamWriter(Application.StartupPath & newdb.Items(7), False)
            ' Two-digit literals sit between the fields, which puts them at fixed 1-based offsets:
            ' seconds at 5, month at 9, year at 13 (four characters), minutes at 19, day at 23 and
            ' hour at 27. The read-back branch relies on these offsets.
            MyFile.WriteLine("0015" & dscn & "78" & dmt & "15" & dyr & "14" & dmns & "59" & ddt & "74" & dhr & "6711")
            MyFile.Close()
            dmvsrk = "00"
            ' Combines "00", day, hour, minutes, year, seconds, month and "11" into 18 characters.
            ' The read-back branch puts the fields in the same order, so both paths build the same
            ' string from the same time stamp.
            dmvsrk = dmvsrk & ddt & dhr & dmns & dyr & dscn & dmt & "11"
        Else
            Dim srr As String
            srr = Application.StartupPath & newdb.Items(7)
            Dim sr As New System.IO.StreamReader(srr, False)
            Dim lnda As String
            Dim bdt, dsecs, byr As String
            Dim bhrs, bmns, bmnt As String
            Try
                lnda = sr.ReadLine
                ' Extracts each field by the offsets used when writing. If reading or parsing
                ' throws, End terminates the whole application.
                dsecs = Mid(lnda, 5, 2)
                bmnt = Mid(lnda, 9, 2)
                byr = Mid(lnda, 13, 4)
                bmns = Mid(lnda, 19, 2)
                bdt = Mid(lnda, 23, 2)
                bhrs = Mid(lnda, 27, 2)
            Catch ex As Exception
                End
            End Try
            sr.Close()
            dmvsrk = "00"
            dmvsrk = dmvsrk & bdt & bhrs & bmns & byr & dsecs & bmnt & "11"
        End If
    End Sub
End Class
