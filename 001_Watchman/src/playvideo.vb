''' <summary>
''' Plays back recorded camera sessions, each stored as a folder of JPEG frames under playfilepath,
''' and exports one session to an AVI file. Timer4 does the loading after the form opens: it deletes
''' session folders that have no first frame, lists the rest in ListBox1 in sorted order, and shows
''' frame 1. Timer1 moves TrackBar1 forward one frame per tick, and TrackBar1_Scroll loads the file
''' whose name starts with that number. At the last frame, b3_Click moves playback on to the next
''' session. Export is split across timers: b6 asks for a path, Timer2 builds imglist, sets the
''' frame rate and opens the AVI, and Timer3 appends one frame per tick.
''' </summary>
Public Class playvideo
    ''' <summary>
    ''' Each zoom step multiplies or divides the picture size by this value, so a width of 800
    ''' becomes 1000.
    ''' </summary>
    Dim ZOOMFACTOR As Double = 1.25
    ''' <summary>
    ''' ZoomIn uses the same value as a cap: the picture grows only while it is smaller than five
    ''' times the panel.
    ''' </summary>
    Dim MINMAX As Integer = 5  ' least part of the picturebox that must be left on screen when zoomed out


    Public playfilepath As String
    Public totalfile As Double
    Public camerano As Integer
    Public curdate As String
    Public dmv As Boolean
    Dim save As New SaveFileDialog
    ''' <summary>
    ''' Index into imglist of the next frame that Timer3 writes.
    ''' </summary>
    Private fcnt As Integer = 0
    ''' <summary>
    ''' Holds the frame numbers parsed from the file-name prefixes. Because the list is of Integer,
    ''' Sort orders them numerically, so 2 comes before 10.
    ''' </summary>
    Dim imglist As New List(Of Integer)
    ' The session being exported; playback may move ListBox1 on meanwhile.
    Private exportfolder As String

    ''' <summary>
    ''' Label5 covers the whole form as a wait overlay until Timer4_Tick has finished loading.
    ''' Playback speed copies the interval of frmwebcam's Timer3.
    ''' </summary>
    Private Sub playvideo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label5.Visible = True
        Label5.Top = 0
        Label5.Left = 0
        Label5.Width = Me.Width
        Label5.Height = Me.Height
        If dmv = False Then
            Label3.Visible = False
        End If
        Timer4.Enabled = True
        Timer1.Interval = frmwebcam.Timer3.Interval
    End Sub
    ''' <summary>
    ''' Tries to delete every session folder that has no file matching "1-*". Delete errors are
    ''' ignored, so a folder that still holds other files stays in place. The function always
    ''' returns Nothing.
    ''' </summary>
    Function deleteemptyfolder()
        Dim foldcol As New List(Of Integer)
        Dim folderlist As String() = IO.Directory.GetDirectories(playfilepath)
        For i = 0 To folderlist.Length - 1
            Dim filearray As String() = IO.Directory.GetFiles(folderlist(i), "1-*")
            If filearray.Length <= 0 Then
                Try
                    IO.Directory.Delete(folderlist(i))
                Catch ex As Exception

                End Try
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' First fills ListBox1 with the parent path of each folder, then rewrites the items with the
    ''' folder names in sorted order. This gives correct paths only because all folders share one
    ''' parent. Adding the names to a List(Of Integer) converts them, so the names must be numeric.
    ''' </summary>
    Private Sub gettotalfiles()
        Dim sender As Object
        Dim e As System.EventArgs
        Dim col As New List(Of Integer)
        Dim flist As String() = IO.Directory.GetDirectories(playfilepath)
        For i = 0 To flist.Length - 1
            ' Mid is 1-based and LastIndexOfAny is 0-based. For "C:\rec\12", the index is 6, so
            ' Mid(s,1,6) gives "C:\rec" and Mid(s,8) gives "12".
            ListBox1.Items.Add(Mid(flist(i), 1, flist(i).LastIndexOfAny("\/")))
            Dim folder As String = Mid(flist(i), flist(i).LastIndexOfAny("\/") + 2)
            col.Add(Mid(flist(i), flist(i).LastIndexOfAny("\/") + 2))


        Next
        col.Sort()
        For i = 0 To col.Count - 1

            ' Folders named "10" and "9" end up listed as 9 then 10.
            ListBox1.Items(i) = ListBox1.Items(i) & "\" & col(i)
        Next

        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
            ListBox1_SelectedIndexChanged(sender, e)
            Me.Text = "Watchman Player (" & ListBox1.SelectedIndex + 1 & " of " & ListBox1.Items.Count & ")"
            Label1.Text = "" & ListBox1.SelectedIndex + 1 & " of " & ListBox1.Items.Count & " files"
            ' A value of 1 selects the file named "1-*", which is the first frame of the session.
            TrackBar1.Value = 1
            TrackBar1_Scroll(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Loads the first file named "&lt;value&gt;-*.jpg". The label shows the part of the name after
    ''' the first dash, with the dashes turned into colons: "3-14-05-22.jpg" is shown as "14:05:22".
    ''' If no file matches, flist(0) throws, the error is swallowed, and the previous image stays on
    ''' screen.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        If ListBox1.Items.Count <= 0 Then
            Exit Sub
        End If
        Dim flist As String() = IO.Directory.GetFiles(ListBox1.Text, TrackBar1.Value & "-*.jpg")
        Label4.Text = "Frame Length " & TrackBar1.Value & " of " & TrackBar1.Maximum
        Try
            PictureBox1.Image = Image.FromFile(Replace(flist(0), "\", "/"))
            Dim filename As String = Mid(flist(0), flist(0).LastIndexOfAny("\/") + 2)
            filename = Mid(filename, filename.IndexOf("-") + 2)
            filename = filename.Replace(".jpg", "")

            Label2.Text = "Camera" & camerano
            Label2.Text = Label2.Text & " " & curdate
            Label2.Text = Label2.Text & " " & filename.Replace("-", ":")

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets the trackbar maximum to the number of files in the folder, so it assumes one file per
    ''' frame.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim flist As String() = IO.Directory.GetFiles(ListBox1.Text)
        TrackBar1.Maximum = flist.Length
    End Sub

    ''' <summary>
    ''' Once the last frame is reached, b3_Click switches to the next session. That handler restarts
    ''' playback itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ListBox1.Items.Count <= 0 Then
            Exit Sub
        End If
        If TrackBar1.Value >= TrackBar1.Maximum Then

            Timer1.Enabled = False
            b3_Click(sender, e)
            Exit Sub
        End If
        TrackBar1.Value += 1
        TrackBar1_Scroll(sender, e)
    End Sub

    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b2.Click
        If ListBox1.Items.Count <= 0 Then
            Exit Sub
        End If

        If b2.Text = "Play" Then
            Timer1.Enabled = True
            b2.Text = "Pause"
        Else
            b2.Text = "Play"
            Timer1.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Moves to the next session, wrapping from the last back to the first. b2.Text is set to
    ''' "Pause" so the first b2_Click call stops Timer1. The second call then sees "Play" and starts
    ''' Timer1 again, so playback always resumes. Setting TrackBar1 to 0 means the first tick
    ''' advances to frame 1.
    ''' </summary>
    Private Sub b3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b3.Click
        If ListBox1.Items.Count <= 0 Then
            Exit Sub
        End If
        If ListBox1.Items.Count - 1 = ListBox1.SelectedIndex Then
            ListBox1.SelectedIndex = 0
        Else
            ListBox1.SelectedIndex = ListBox1.SelectedIndex + 1
        End If
        b2.Text = "Pause"
        b2_Click(sender, e)
        ListBox1_SelectedIndexChanged(sender, e)
        TrackBar1.Value = 0


        Me.Text = "Watchman Player (" & ListBox1.SelectedIndex + 1 & " of " & ListBox1.Items.Count & ")"
        Label1.Text = "" & ListBox1.SelectedIndex + 1 & " of " & ListBox1.Items.Count & " files"
        b2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same as b3_Click, but moves backwards and wraps from the first session to the last.
    ''' </summary>
    Private Sub b1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b1.Click
        If ListBox1.Items.Count <= 0 Then
            Exit Sub
        End If
        If ListBox1.SelectedIndex = 0 Then
            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        Else
            ListBox1.SelectedIndex = ListBox1.SelectedIndex - 1
        End If
        b2.Text = "Pause"
        b2_Click(sender, e)
        ListBox1_SelectedIndexChanged(sender, e)
        TrackBar1.Value = 0


        Me.Text = "Watchman Player (" & ListBox1.SelectedIndex + 1 & " of " & ListBox1.Items.Count & ")"
        Label1.Text = "" & ListBox1.SelectedIndex + 1 & " of " & ListBox1.Items.Count & " files"
        b2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Lays the six buttons side by side, starting at the form width minus 600, halved. Panel2 is
    ''' sized to end where Panel1 begins. PictureBox1 is reset to the panel size, which undoes any
    ''' zoom.
    ''' </summary>
    Private Sub playvideo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        b1.Left = (Me.Width - 600) / 2
        b2.Left = b1.Left + b1.Width
        b3.Left = b2.Left + b2.Width
        b4.Left = b3.Left + b3.Width
        b5.Left = b4.Left + b4.Width
        b6.Left = b5.Left + b5.Width

        Panel2.Height = Panel1.Top

        Label1.Top = (Panel1.Height - Label1.Height) / 2
        Label1.Left = Panel1.Width - Label1.Width - 50

        Label4.Top = (Panel1.Height - Label1.Height) / 2
        Label4.Left = 50

        PictureBox1.Top = 0
        PictureBox1.Left = 0
        PictureBox1.Width = Panel2.Width
        PictureBox1.Height = Panel2.Height
        If dmv = True Then
            Label3.Top = (Panel2.Height - Label3.Height) / 2
            Label3.Left = (Panel2.Width - Label3.Width) / 2
        End If
    End Sub


    ''' <summary>
    ''' Grows the picture only while both dimensions are below five times the panel. With a panel
    ''' 800 wide, the width goes 800, 1000, 1250 and so on, with no further growth once it reaches
    ''' 4000.
    ''' </summary>
    Private Sub ZoomIn()
        If PictureBox1.Width < MINMAX * Panel2.Width AndAlso PictureBox1.Height < MINMAX * Panel2.Height Then
            PictureBox1.Width = Convert.ToInt32(PictureBox1.Width * ZOOMFACTOR)
            PictureBox1.Height = Convert.ToInt32(PictureBox1.Height * ZOOMFACTOR)

            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        End If
    End Sub

    ''' <summary>
    ''' While the picture is larger than the panel in both dimensions, it shrinks by one step.
    ''' Otherwise it is left at its size and switched to Zoom mode, which fits the image inside the
    ''' box with its aspect ratio kept.
    ''' </summary>
    Private Sub ZoomOut()
        If PictureBox1.Width > Panel2.Width / MINMAX AndAlso PictureBox1.Height > Panel2.Height / MINMAX Then
            If PictureBox1.Width > Panel2.Width AndAlso PictureBox1.Height > Panel2.Height Then
                PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

                PictureBox1.Width = Convert.ToInt32(PictureBox1.Width / ZOOMFACTOR)
                PictureBox1.Height = Convert.ToInt32(PictureBox1.Height / ZOOMFACTOR)
            Else
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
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
    ''' Shows the overlay and the progress bar, then starts Timer2. The export work runs from
    ''' Timer2's tick, after this handler has returned.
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

    ''' <summary>
    ''' Timer2 fires only once. The frame number is the part of the name before the first dash, so
    ''' "3-14-05-22.jpg" gives 3.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        exportfolder = ListBox1.Text

        Dim afilelist As String() = IO.Directory.GetFiles(ListBox1.Text, "*.jpg")
        imglist.Clear()
        For i = 0 To afilelist.Length - 1
            Dim filename As String = Mid(afilelist(i), afilelist(i).LastIndexOfAny("\/") + 2)
            filename = Mid(filename, 1, filename.IndexOf("-"))
            imglist.Add(filename)
        Next
        imglist.Sort()

        ' This call must come after imglist is filled, because calculateframerate reads imglist.
        ' The AVI size is taken from the first frame; if there are no frames, cwidth and cheight
        ' stay 0.
        Dim frate As Integer = calculateframerate(ListBox1.Text)
        Dim cwidth As Integer
        Dim cheight As Integer
        If imglist.Count > 0 Then
            Dim flist As String() = IO.Directory.GetFiles(ListBox1.Text, imglist(0) & "-*")
            Dim img As Bitmap = Bitmap.FromFile(Replace(flist(0), "\", "/"))
            cwidth = img.Width
            cheight = img.Height
            img.Dispose()

        End If
        frmwebcam.CamMonitor1.openavi(save.FileName, cwidth, cheight, frate)
        fcnt = 0
        Timer3.Enabled = True
        prob1.Maximum = imglist.Count


    End Sub

    ''' <summary>
    ''' Writes one frame per tick. If a frame's file is missing it is skipped but still counted.
    ''' Once fcnt reaches the number of frames, the AVI is closed, the overlay is hidden, and the
    ''' user is offered the chance to open the file.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        If fcnt >= imglist.Count Then
            frmwebcam.CamMonitor1.closeavi()
            Label5.Visible = False
            prob1.Visible = False
            Timer3.Enabled = False
            If MsgBox("File exported successfully.Do you want to open ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Open File") = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(save.FileName)
            End If
            b6.Text = "Export"
            b6.Enabled = True
            Exit Sub
        End If
        ' The bar is updated before fcnt is incremented, so it shows the number of frames already
        ' written.
        prob1.Value = fcnt
        Dim flist As String() = IO.Directory.GetFiles(exportfolder, imglist(fcnt) & "-*")

        If flist.Length > 0 Then

            frmwebcam.CamMonitor1.addframe(flist(0), camerano, curdate)
        End If
        fcnt += 1
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        deleteemptyfolder()
        gettotalfiles()


        Label5.Visible = False
        Timer4.Enabled = False
    End Sub

    ''' <summary>
    ''' Groups the frames, in imglist order, by the second-to-last dash field of each name ("05" in
    ''' "3-14-05-22.jpg"). It then averages the length of each group. The first group is skipped,
    ''' and the last group is never stored, so only the complete middle groups count. For example,
    ''' groups of 3, 10, 12 and 4 store 10 and 12, giving an average of 11.
    ''' </summary>
    Function calculateframerate(ByVal folderpath As String) As Integer
        If ithasimage(folderpath) = True Then

            Dim unique As Integer = 0
            Dim diff As Boolean = False
            Dim col() As Integer
            Dim filename As String = ""
            Dim cnt As Integer = 0
            Dim framerate As Integer = 0

            For i = 0 To imglist.Count - 1
                Dim flist As String() = IO.Directory.GetFiles(folderpath, imglist(i) & "-*")
                If flist.Length <= 0 Then
                    Continue For
                End If
                If diff = False Then
                    ' With the path "...\3-14-05-22.jpg", the substring runs from the last
                    ' backslash up to the last dash, giving "\3-14-05". The Mid call then takes
                    ' the two characters after its last dash, "05".
                    Dim tmp As String = flist(0).Substring(flist(0).LastIndexOfAny("\/"), flist(0).LastIndexOf("-") - flist(0).LastIndexOfAny("\/"))
                    tmp = Mid(tmp, tmp.LastIndexOf("-") + 2, 2)
                    If filename = "" Then
                        filename = tmp
                        Continue For
                    ElseIf filename <> tmp Then
                        diff = True
                        filename = tmp
                    Else
                        Continue For
                    End If
                Else

                End If

                Dim tmp2 As String = flist(0).Substring(flist(0).LastIndexOfAny("\/"), flist(0).LastIndexOf("-") - flist(0).LastIndexOfAny("\/"))
                tmp2 = Mid(tmp2, tmp2.LastIndexOf("-") + 2, 2)
                If filename <> tmp2 Then
                    filename = tmp2
                    ReDim Preserve col(cnt)
                    col(cnt) = unique
                    unique = 1
                    framerate = 0
                    For j = 0 To col.Length - 1
                        tmp2 = col(j)

                        framerate += col(j)
                    Next
                    Try
                        framerate = framerate / cnt
                    Catch ex As Exception
                        '0 division
                    End Try
                    cnt += 1
                Else
                    unique += 1
                End If
            Next

            framerate = 0
            ' If fewer than two field changes were seen, the total frame count is used instead.
            If cnt <= 0 Then
                framerate = imglist.Count
            Else
                For j = 0 To col.Length - 1

                    framerate += col(j)
                Next
                Try
                    ' The "/" operator returns a Double, which is rounded when it is assigned to
                    ' an Integer. So 23/2 = 11.5 becomes 12.
                    framerate = framerate / cnt
                Catch ex As Exception
                    'maths error
                End Try

            End If
            ' Any result below 8 is raised to 12.
            If framerate < 8 Then
                framerate = 12
            End If


            Return framerate
        Else
            ' Folders with 25 or fewer JPEGs get a fixed rate of 25.
            Return 25
        End If

    End Function

    ''' <summary>
    ''' Returns True only when the folder holds more than 25 JPEG files.
    ''' </summary>
    Function ithasimage(ByVal folderpath As String) As Boolean
        Dim flist As String() = IO.Directory.GetFiles(folderpath, "*.jpg")
        If flist.Length > 25 Then

            Return True
        End If
        Return False

    End Function

End Class
