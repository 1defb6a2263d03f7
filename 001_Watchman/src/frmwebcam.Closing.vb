Imports System.IO
Imports System.Net.Sockets
Imports System.Math
Imports System.Management
Imports System.Threading

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Try wraps the whole loop, so one failed delete silently skips all the files after it.
    ''' End then terminates the whole application, not only this form.
    ''' </summary>
    Private Sub frmwebcam_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim files() As String = Directory.GetFiles( _
Application.StartupPath, "*.jpg")
        Try
            For i = 0 To files.Length - 1
                File.Delete(files(i))

            Next
        Catch ex As Exception

        End Try
        End


    End Sub
    Private Sub clean()
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Returns the text that getdatafrompage gives for a fixed remote page, unparsed.
    ''' </summary>
    Public Function GetExternalIp() As String

        Return getdatafrompage("http://www.telderelindia.com/getip.php")


    End Function
''' <summary>
''' Writes an .srt file beside the recording, using the same path with ".mpg" replaced. It writes
''' one cue per second of wall time from sttime up to endtime, and each cue's text is the camera
''' number plus the time of that second. Offsets start at one second, not zero. Example: sttime
''' 10:00:00 and endtime 10:00:03 give three cues, 00:00:01--&gt;00:00:02, 00:00:02--&gt;00:00:03
''' and 00:00:03--&gt;00:00:04. If sttime is not before endtime, no file is created.
''' </summary>
Private Function makesubfile(ByVal sttime As Date, ByVal endtime As Date, ByVal path As String, ByVal camno As Integer)
        path = path.Replace(".mpg", ".srt")
        Dim cnt As Integer = 1
        Dim hour1 As String = "00"
        Dim min1 As String = "00"
        Dim sec1 As String = "01"

        Dim hour2 As String = "00"
        Dim min2 As String = "00"
        Dim sec2 As String = "01"

        If sttime < endtime Then


            Dim sw As New IO.StreamWriter(path)


            Do
                ' Seconds carry into minutes at 60. For example, sec1 "59" gives sec2 "60", which
                ' wraps to "00" and advances the minute.
                sec2 = (Val(sec1) + 1).ToString("00")
                If Val(sec2) = 60 Then
                    sec2 = "00"
                    min2 = (Val(min1) + 1).ToString("00")
                    If Val(min2) = 60 Then
                        min2 = "00"
                        hour2 = (Val(hour2) + 1).ToString("00")

                    End If
                End If

                sw.WriteLine(cnt)
                sw.WriteLine(hour1 + ":" + min1 + ":" + sec1 + ",0-->" + hour2 + ":" + min2 + ":" + sec2 + ",0")
                ' sttime is formatted with the default Date conversion, so the cue text follows
                ' the current culture.
                sw.WriteLine("CAM:" & camno & " " & sttime)
                sw.WriteLine()
                ' The end of this cue becomes the start of the next, so the cues are contiguous
                ' with no gaps.
                hour1 = hour2
                min1 = min2
                sec1 = sec2
                sttime = sttime.AddSeconds(1)
                cnt += 1
            Loop Until sttime >= endtime
            sw.Close()

        End If


    End Function

''' <summary>
''' Saving the position comes first, and its errors are swallowed so a file problem cannot block
''' closing. When t7c2 is checked, the close is cancelled and frmshkey.sh runs instead, so the form
''' stays alive.
''' </summary>
Public Sub frmwebcam_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Call savescreenposition()

        Catch ex As Exception

        End Try
        If t7c2.Checked = True Then
            e.Cancel = True
            frmshkey.sh()
        End If

    End Sub
    Private Sub actions()
        ' Overwrites act.mul with exactly three lines of "1" or "0": recordingon, then
        ' motiontmr.Enabled, then brdon. readaction1, 2 and 3 depend on this order.
        Dim sw As New IO.StreamWriter(Application.StartupPath + "\act.mul", False)
        If recordingon = True Then
            sw.WriteLine("1")
        Else
            sw.WriteLine("0")
        End If
        If motiontmr.Enabled = True Then
            sw.WriteLine("1")
        Else
            sw.WriteLine("0")
        End If
        If brdon = True Then
            sw.WriteLine("1")

        Else
            sw.WriteLine("0")

        End If

        sw.Close()


    End Sub

    ''' <summary>
    ''' Runs only when t1c4 is checked and act.mul exists. If the first line compares equal to 1, it
    ''' replays bb1_Click with Nothing arguments. The comparison converts the string to a number, so
    ''' a non-numeric line throws, and the Catch swallows it.
    ''' </summary>
    Private Sub readaction1()
        If t1c4.Checked = True Then
            If IO.File.Exists(Application.StartupPath + "\act.mul") = True Then
                Dim sr As New IO.StreamReader(Application.StartupPath + "\act.mul", False)
                Dim line As String
                Try
                    line = sr.ReadLine()
                    If line = 1 Then
                        Call bb1_Click(Nothing, Nothing)
                    End If
                Catch ex As Exception
                End Try
                sr.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Skips the first line and acts on the second, the motiontmr.Enabled flag, by calling
    ''' bb2_Click.
    ''' </summary>
    Private Sub readaction2()
        If t1c4.Checked = True Then
            If IO.File.Exists(Application.StartupPath + "\act.mul") = True Then
                Dim sr As New IO.StreamReader(Application.StartupPath + "\act.mul", False)
                Dim line As String
                Try
                    line = sr.ReadLine()
                    line = sr.ReadLine()
                    If line = 1 Then
                        Call bb2_Click(Nothing, Nothing)
                    End If

                Catch ex As Exception
                End Try
                sr.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Skips two lines and acts on the third, the brdon flag, by calling bb3_Click.
    ''' </summary>
    Private Sub readaction3()
        If t1c4.Checked = True Then
            If IO.File.Exists(Application.StartupPath + "\act.mul") = True Then
                Dim sr As New IO.StreamReader(Application.StartupPath + "\act.mul", False)
                Dim line As String
                Try
                    line = sr.ReadLine()
                    line = sr.ReadLine()
                    line = sr.ReadLine()
                    If line = 1 Then
                        Call bb3_Click(Nothing, Nothing)
                    End If
                Catch ex As Exception
                End Try
                sr.Close()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Does nothing in viewstyle 1 when ListBox1 has more than one item, or when camera 1 is not
    ''' current. Otherwise it grows Panel1 by ZOOMFACTOR unless either dimension already reaches
    ''' MINMAX times Panel5's, and switches to stretch mode so the image fills the enlarged panel.
    ''' </summary>
    Private Sub ZoomIn1()

        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub
        If currentviewcam <> 1 Then Exit Sub
        If Not (Panel1.Width >= MINMAX * Panel5.Width OrElse Panel1.Height >= MINMAX * Panel5.Height) Then
            Panel1.Width = Convert.ToInt32(Panel1.Width * ZOOMFACTOR)
            Panel1.Height = Convert.ToInt32(Panel1.Height * ZOOMFACTOR)
            Panel1.SizeMode = PictureBoxSizeMode.StretchImage
        End If

    End Sub
    ''' <summary>
    ''' Shrinks Panel1 only while it is larger than Panel5 in both dimensions. Once it is not, the
    ''' size stays put and Zoom mode fits the image with its aspect ratio kept. The outer test also
    ''' stops any change once either dimension is at or below Panel5 divided by MINMAX.
    ''' </summary>
    Private Sub ZoomOut1()

        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub
        If currentviewcam <> 1 Then Exit Sub
        If Panel1.Width > Panel5.Width / MINMAX AndAlso Panel1.Height > Panel5.Height / MINMAX Then
            If Panel1.Width > Panel5.Width AndAlso Panel1.Height > Panel5.Height Then

                Panel1.SizeMode = PictureBoxSizeMode.StretchImage
                Panel1.Width = Convert.ToInt32(Panel1.Width / ZOOMFACTOR)
                Panel1.Height = Convert.ToInt32(Panel1.Height / ZOOMFACTOR)
            Else
                Panel1.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rules as ZoomIn1, applied to Panel2 when camera 2 is current.
    ''' </summary>
    Private Sub ZoomIn2()
        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub

        If currentviewcam <> 2 Then Exit Sub
        If Not (Panel2.Width >= MINMAX * Panel5.Width OrElse Panel2.Height >= MINMAX * Panel5.Height) Then
            Panel2.Width = Convert.ToInt32(Panel2.Width * ZOOMFACTOR)
            Panel2.Height = Convert.ToInt32(Panel2.Height * ZOOMFACTOR)
            Panel2.SizeMode = PictureBoxSizeMode.StretchImage
        End If

    End Sub
    ''' <summary>
    ''' Same rules as ZoomOut1, applied to Panel2 when camera 2 is current.
    ''' </summary>
    Private Sub ZoomOut2()

        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub
        If currentviewcam <> 2 Then Exit Sub
        If Panel2.Width > Panel5.Width / MINMAX AndAlso Panel2.Height > Panel5.Height / MINMAX Then
            If Panel2.Width > Panel5.Width AndAlso Panel2.Height > Panel5.Height Then
                Panel2.SizeMode = PictureBoxSizeMode.StretchImage
                Panel2.Width = Convert.ToInt32(Panel2.Width / ZOOMFACTOR)
                Panel2.Height = Convert.ToInt32(Panel2.Height / ZOOMFACTOR)
            Else
                Panel2.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same rules as ZoomIn1, applied to Panel3 when camera 3 is current.
    ''' </summary>
    Private Sub ZoomIn3()
        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub

        If currentviewcam <> 3 Then Exit Sub
        If Not (Panel3.Width >= MINMAX * Panel5.Width OrElse Panel3.Height >= MINMAX * Panel5.Height) Then
            Panel3.Width = Convert.ToInt32(Panel3.Width * ZOOMFACTOR)
            Panel3.Height = Convert.ToInt32(Panel3.Height * ZOOMFACTOR)
            Panel3.SizeMode = PictureBoxSizeMode.StretchImage
        End If
    End Sub
    ''' <summary>
    ''' Same rules as ZoomOut1, applied to Panel3 when camera 3 is current.
    ''' </summary>
    Private Sub ZoomOut3()
        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub

        If currentviewcam <> 3 Then Exit Sub
        If Panel3.Width > Panel5.Width / MINMAX AndAlso Panel3.Height > Panel5.Height / MINMAX Then
            If Panel3.Width > Panel5.Width AndAlso Panel3.Height > Panel5.Height Then
                Panel3.SizeMode = PictureBoxSizeMode.StretchImage
                Panel3.Width = Convert.ToInt32(Panel3.Width / ZOOMFACTOR)
                Panel3.Height = Convert.ToInt32(Panel3.Height / ZOOMFACTOR)
            Else
                Panel3.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same rules as ZoomIn1, applied to Panel4 when camera 4 is current.
    ''' </summary>
    Private Sub ZoomIn4()
        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub

        If currentviewcam <> 4 Then Exit Sub
        If Not (Panel4.Width >= MINMAX * Panel5.Width OrElse Panel4.Height >= MINMAX * Panel5.Height) Then
            Panel4.Width = Convert.ToInt32(Panel4.Width * ZOOMFACTOR)
            Panel4.Height = Convert.ToInt32(Panel4.Height * ZOOMFACTOR)
            Panel4.SizeMode = PictureBoxSizeMode.StretchImage
        End If

    End Sub
    ''' <summary>
    ''' Same rules as ZoomOut1, applied to Panel4 when camera 4 is current.
    ''' </summary>
    Private Sub ZoomOut4()

        If viewstyle = 1 And ListBox1.Items.Count > 1 Then Exit Sub

        If currentviewcam <> 4 Then Exit Sub
        If Panel4.Width > Panel5.Width / MINMAX AndAlso Panel4.Height > Panel5.Height / MINMAX Then
            If Panel4.Width > Panel5.Width AndAlso Panel4.Height > Panel5.Height Then
                Panel4.SizeMode = PictureBoxSizeMode.StretchImage
                Panel4.Width = Convert.ToInt32(Panel4.Width / ZOOMFACTOR)
                Panel4.Height = Convert.ToInt32(Panel4.Height / ZOOMFACTOR)
            Else
                Panel4.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If


    End Sub
    ''' <summary>
    ''' Overwrites srcset.mul with five lines in a fixed order: window state, left, top, height,
    ''' width. Anything that reads the file back must use the same order.
    ''' </summary>
    Private Sub savescreenposition()

        Dim sw As New IO.StreamWriter(Application.StartupPath + "\srcset.mul", False)
        sw.WriteLine(WindowState)
        sw.WriteLine(Left)
        sw.WriteLine(Top)
        sw.WriteLine(Height)
        sw.WriteLine(Width)
        sw.Close()


    End Sub

End Class
