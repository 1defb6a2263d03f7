Public Class vplayer
    Dim ZOOMFACTOR As Double = 1.25     ' Zoom by 125% (change to suit)
    ' Define a MIN/MAXIMUM sizes, (change to suit)
    Dim MINMAX As Integer = 5
    ''' <summary>
    ''' playfilepath, camerano and curdate are read in Load and later handlers, so the caller must
    ''' set them before the form is shown.
    ''' </summary>
    Public playfilepath As String
    Public totalfile As Double
    Public camerano As Integer
    Public curdate As String
    Public dmv As Boolean
    Private save As New SaveFileDialog
    Dim fcnt As Integer = 0
    ''' <summary>
    ''' imglist1 drives the trackbar and imglist drives export and calculateframerate; both hold the
    ''' integer before the first hyphen of each jpg name, sorted as numbers so 10 follows 9.
    ''' </summary>
    Dim imglist, imglist1 As New List(Of Integer)
    Private Sub vplayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Creates or empties close.txt in the startup folder; any failure is ignored.
            Dim sr As New System.IO.StreamWriter(Application.StartupPath + "\close.txt", False)
            sr.Close()
        Catch ex As Exception

        End Try
        ' Label5 covers the whole form until Timer4's first tick hides it.
        Label5.Visible = True
        Label5.Top = 0
        Label5.Left = 0
        Label5.Width = Me.Width
        Label5.Height = Me.Height
        Timer4.Enabled = True

        ' Playback steps at the same interval as frmwebcam's Timer3.
        Timer1.Interval = frmwebcam.Timer3.Interval
        Dim aa As String() = System.IO.Directory.GetFiles(playfilepath, "*.jpg")
        Dim ss As String
        imglist1.Clear()
        For i = 0 To aa.Length - 1
            ' Mid is 1-based, so +2 skips the separator: for "C:\rec\42-10-15-30-PM.jpg" this
            ' gives "42-10-15-30-PM.jpg", and the next line keeps "42".
            ss = Mid(aa(i), aa(i).LastIndexOfAny("\/") + 2)
            ss = Mid(ss, 1, ss.IndexOf("-"))
            imglist1.Add(CInt(ss))
        Next
        imglist1.Sort()

        ' Trackbar values run from 1 to Count, so imglist1 is indexed with Value - 1. A session
        ' with no still (VideoCompressor made it an AVI) shows no frame.
        TrackBar1.Maximum = imglist1.Count
        If imglist1.Count > 0 Then
            TrackBar1.Value = 1
            TrackBar1_Scroll(sender, e)
        End If
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll

        ' Finds the file for the current frame by its numeric prefix and uses the first match.
        Dim aa As String() = System.IO.Directory.GetFiles(playfilepath, imglist1(TrackBar1.Value - 1) & "-*.jpg")

        Label4.Text = "Frame Length " & TrackBar1.Value & " of " & TrackBar1.Maximum
        Try

            PictureBox1.Image = Image.FromFile(Replace(aa(0), "\", "/"))
            Dim sstr As String = Mid(aa(0), aa(0).LastIndexOfAny("\/") + 2)
            sstr = Mid(sstr, sstr.IndexOf("-") + 2)
            sstr = sstr.Replace(".jpg", "")
            Label2.Text = "Camera" & camerano

            Label2.Text = Label2.Text & " " & curdate
            Label2.Text = Label2.Text & " " & sstr.Replace("-", ":")
            Label2.Text = Replace(Label2.Text, ":PM", " PM")
            Label2.Text = Replace(Label2.Text, ":AM", " AM")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' At the last frame playback stops, rewinds to frame 1 and resets the button, so Play
        ' restarts from the beginning.
        If TrackBar1.Value >= TrackBar1.Maximum Then
            Timer1.Enabled = False
            If imglist1.Count > 0 Then
                TrackBar1.Value = 1
                TrackBar1_Scroll(sender, e)
            End If
            b2.Text = "Play"
        Else
            TrackBar1.Value = TrackBar1.Value + 1
            TrackBar1_Scroll(sender, e)
        End If
    End Sub

    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b2.Click
        ' The button text doubles as the play state.
        If b2.Text = "Play" Then
            Timer1.Enabled = True
            b2.Text = "Pause"
        Else
            b2.Text = "Play"
            Timer1.Enabled = False

        End If
    End Sub

    Private Sub vplayer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The buttons are chained left to right from b2, and 350 is treated as their combined
        ' width for centring.
        b2.Left = (Me.Width - 350) / 2
        b4.Left = b2.Left + b2.Width
        b5.Left = b4.Left + b4.Width
        b6.Left = b5.Left + b5.Width
        Panel2.Height = Panel1.Top
        Label1.Top = (Panel1.Height - Label1.Height) / 2
        Label1.Left = Panel1.Width - Label1.Width - 50
        Label4.Top = (Panel1.Height - Label1.Height) / 2
        Label4.Left = 50
        ' Resizing resets any zoom, fitting PictureBox1 back to Panel2.
        PictureBox1.Top = 0
        PictureBox1.Left = 0
        PictureBox1.Width = Panel2.Width
        PictureBox1.Height = Panel2.Height
    End Sub

    Private Sub ZoomIn()
        ' The check runs before growing, so with an 800-wide panel the width goes 800, 1000, 1250
        ' and onward, and the last step can pass 4000.
        If (PictureBox1.Width < MINMAX * Panel2.Width) AndAlso (PictureBox1.Height < MINMAX * Panel2.Height) Then
            PictureBox1.Width = Convert.ToInt32(PictureBox1.Width * ZOOMFACTOR)
            PictureBox1.Height = Convert.ToInt32(PictureBox1.Height * ZOOMFACTOR)
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        End If
    End Sub

    Private Sub ZoomOut()
        If (PictureBox1.Width > Panel2.Width / MINMAX AndAlso PictureBox1.Height > Panel2.Height / MINMAX) Then
            ' Shrinking happens only while both sides exceed the panel; once either side is at or
            ' below it, only the size mode changes, so repeated zoom out stops at panel size.
            If PictureBox1.Width <= Panel2.Width OrElse PictureBox1.Height <= Panel2.Height Then
                PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
            Else
                PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
                PictureBox1.Width = Convert.ToInt32(PictureBox1.Width / ZOOMFACTOR)
                PictureBox1.Height = Convert.ToInt32(PictureBox1.Height / ZOOMFACTOR)
            End If
        End If
    End Sub


    Private Sub b4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b4.Click
        ZoomIn()
    End Sub

    Private Sub b5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b5.Click
        ZoomOut()
    End Sub

    ''' <summary>
    ''' The dialog and overlay run here, and Timer2 does the export once on a later tick of the UI
    ''' thread.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b6.Click

        save.Filter = "AVI File (*.avi)|*.avi;"
        If save.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        b6.Text = "Please Wait"
        b6.Enabled = False
        Label5.Visible = True
        Label5.Top = 0
        Label5.Left = 0
        Label5.Width = Me.Width
        Label5.Height = Me.Height
        prob1.Visible = True
        prob1.BringToFront()

        prob1.Left = (Label5.Width - prob1.Width) / 2
        prob1.Top = (Label5.Height - prob1.Height) / 2 + 50

        Timer2.Enabled = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False

        ' imglist must be rebuilt before calculateframerate, which iterates it.
        Dim aa As String() = System.IO.Directory.GetFiles(playfilepath, "*.jpg")
        Dim ss As String
        imglist.Clear()
        For i = 0 To aa.Length - 1
            ss = Mid(aa(i), aa(i).LastIndexOfAny("\/") + 2)
            ss = Mid(ss, 1, ss.IndexOf("-"))
            imglist.Add(CInt(ss))
        Next
        imglist.Sort()

        Dim framerate As Integer = calculateframerate(playfilepath)

        Dim wid, hei As Integer
        ' The AVI size comes from the first frame; with no frames wid and hei stay 0.
        If imglist.Count > 0 Then
            Dim aa1 As String() = System.IO.Directory.GetFiles(playfilepath, imglist(0) & "-*")
            Dim mpic As Bitmap = Bitmap.FromFile(Replace(aa1(0), "\", "/"))
            wid = mpic.Width
            hei = mpic.Height
            mpic.Dispose()
        End If
        frmwebcam.CamMonitor1.openavi(save.FileName, wid, hei, framerate)
        ' fcnt indexes imglist; Timer3 writes one frame per tick so the progress bar can update
        ' between frames.
        fcnt = 0
        Timer3.Enabled = True

        prob1.Maximum = imglist.Count
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' After the last frame the AVI is closed, and Process.Start opens it with the shell's
        ' default program.
        If fcnt >= imglist.Count Then
            frmwebcam.CamMonitor1.closeavi()
            Label5.Visible = False

            prob1.Visible = False
            Timer3.Enabled = False

            If MsgBox("File exported successfully.Do you want to open ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Open File") = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(save.FileName)
            End If
            b6.Text = "Export"
            b6.Enabled = True
        Else
            prob1.Value = fcnt
            Dim aa As String() = System.IO.Directory.GetFiles(playfilepath, imglist(fcnt) & "-*")
            ' A prefix with no matching file is skipped, but fcnt still advances.
            If aa.Length > 0 Then
                frmwebcam.CamMonitor1.addframe(aa(0), camerano, curdate)
            End If
            fcnt = fcnt + 1
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Label5.Visible = False
        Timer4.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns 25 when the folder has 25 or fewer jpgs; otherwise estimates frames per distinct
    ''' name field from imglist, which must already be filled.
    ''' </summary>
    Public Function calculateframerate(ByVal folderpath As String) As Integer
        Dim recframerate As Integer
        If ithasimage(folderpath) = True Then

            Dim recIsOLDFormat As Boolean = False
            Dim av As Integer = 0
            Dim ctrav As Integer = 0
            Dim lastmin As String
            Dim secnd, ss As String
            Dim av1 As Integer()
            Dim frmcnt As Integer
            For zzz = 0 To imglist.Count - 1

                Dim aa As String() = System.IO.Directory.GetFiles(folderpath, imglist(zzz) & "-*")
                If aa.Length > 0 Then
                    If recIsOLDFormat = False Then
                        ' Takes the two characters before the last hyphen of the file name: for
                        ' "C:\rec\42-10-15-30-PM.jpg" the substring is "\42-10-15-30" and the
                        ' field is "30".
                        ss = aa(0).Substring(aa(0).LastIndexOfAny("\/"), aa(0).LastIndexOf("-") - aa(0).LastIndexOfAny("\/"))
                        ss = Mid(ss, ss.LastIndexOf("-") + 2, 2)
                        ' Frames are skipped until the field first changes, so the first, possibly
                        ' partial, run is not counted; the changing frame jumps to 10 and starts
                        ' the count at 1.
                        If lastmin = "" Then
                            lastmin = ss
                        Else
                            If lastmin <> ss Then
                                recIsOLDFormat = True
                                lastmin = ss
                                GoTo 10
                            End If
                        End If
                        Continue For
                    End If
10:
                    secnd = aa(0).Substring(aa(0).LastIndexOfAny("\/"), aa(0).LastIndexOf("-") - aa(0).LastIndexOfAny("\/"))
                    secnd = Mid(secnd, secnd.LastIndexOf("-") + 2, 2)
                    ' Each field change appends the finished run's count to av1, which ReDim
                    ' Preserve grows to ctrav + 1 elements; the run still open at the end is never
                    ' appended.
                    If lastmin <> secnd Then
                        lastmin = secnd
                        ReDim Preserve av1(ctrav)
                        av1(ctrav) = frmcnt
                        frmcnt = 1
                        av = 0
                        For o As Integer = 0 To av1.Length - 1
                            secnd = av1(o)
                            av = av + av1(o)
                        Next
                        Try
                            av = av / ctrav
                        Catch ex As Exception
                        End Try
                        ctrav = ctrav + 1
                    Else
                        frmcnt = frmcnt + 1
                    End If
                End If
            Next

            av = 0

            ' With no completed run the total frame count is used. For example, fields
            ' 30,30,31,31,31,32,32,33 give runs of 3 and 2, so the average is 2.5, which rounds to
            ' 2 on the Integer assignment and is then raised to 12.
            If ctrav <= 0 Then
                av = imglist.Count
            Else
                For o As Integer = 0 To av1.Length - 1
                    av = av + av1(o)
                Next

                Try
                    av = av / ctrav
                Catch ex As Exception
                End Try
            End If

            If av < 8 Then av = 12
            recframerate = av

        Else
            recframerate = 25
        End If
        Return recframerate

    End Function

    Public Function ithasimage(ByVal folderpath As String) As Boolean
        Dim str1 As String() = System.IO.Directory.GetFiles(folderpath, "*.jpg")
        ' The folder must hold more than 25 jpgs for a rate to be estimated.
        If str1.Length > 25 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
