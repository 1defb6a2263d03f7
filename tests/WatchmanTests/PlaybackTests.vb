Imports System.Drawing.Imaging
Imports System.Reflection
Imports AForge.Video.FFMPEG

''' <summary>
''' Playback: the export of a still session to AVI (vplayer), the session list of videoplayer and the date search of
''' the photo gallery, on recordings laid out as the cameras write them (output\CAM1\dd-MM-yyyy\k\i-hh-mm-ss-AM.jpg).
''' </summary>
Public Class PlaybackTests
    Private ReadOnly output As String = Path.Combine(Path.GetTempPath(), "wmplay" & Guid.NewGuid().ToString("N"))
    Private ReadOnly today As String = Date.Today.ToString("dd-MM-yyyy")

    Public Sub New()
        Watchman.My.MyProject.Forms.frmwebcam.t3c2.Text = output
    End Sub

    Private Function Session(ByVal k As Integer, ByVal stills As Integer) As String
        Dim dir As String = Path.Combine(output, "CAM1", today, k.ToString())
        Directory.CreateDirectory(dir)
        For i As Integer = 1 To stills
            Using b As New Bitmap(320, 240)
                Graphics.FromImage(b).Clear(Color.Blue)
                b.Save(Path.Combine(dir, i & "-10-00-0" & i & "-AM.jpg"), ImageFormat.Jpeg)
            End Using
        Next
        Return dir
    End Function

    Private Shared Sub Run(ByVal form As Object, ByVal name As String, ByVal ParamArray args() As Object)
        form.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Sub

    ' vplayer on session k of camera 1, as videoplayer opens it.
    Private Function Player(ByVal k As Integer) As Watchman.vplayer
        Dim v As New Watchman.vplayer()
        v.playfilepath = output & "\CAM1\" & today & "\" & k
        v.camerano = 1 : v.curdate = today
        Return v
    End Function

    ' Runs a player's export into avi, tick by tick as its timers do (meanwhile runs after the first tick).
    Private Sub Export(ByVal v As Form, ByVal timer3 As Timer, ByVal avi As String, Optional ByVal meanwhile As Action = Nothing)
        Watchman.My.MyProject.Forms.frmwebcam.CamMonitor1 = New Watchman.CameraMonitor1(Nothing, Nothing, "Camera1")
        CType(v.GetType().GetField("save", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(v), SaveFileDialog).FileName = avi
        ' The last tick asks whether to open the file: answer it with No.
        Dim answer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.Text = "Open File" Then f.Close() : Exit For
                                    Next
                                End Sub
        Run(v, "Timer2_Tick", Nothing, EventArgs.Empty)
        If meanwhile IsNot Nothing Then meanwhile()
        For n As Integer = 1 To 20
            If Not timer3.Enabled Then Exit For
            Run(v, "Timer3_Tick", Nothing, EventArgs.Empty)
        Next
        answer.Dispose()
    End Sub

    <Fact>
    Public Sub ExportWritesEveryStillWithTheStamp()
        Session(1, 6)
        Dim avi As String = Path.Combine(output, "export.avi")
        Dim v As Watchman.vplayer = Player(1)
        Export(v, v.Timer3, avi)

        Dim first As Bitmap = Nothing
        Assert.Equal(6, Frames(avi, first))
        Dim red As Boolean = False
        For x As Integer = 0 To 150
            For y As Integer = 2 To 18
                Dim c As Color = first.GetPixel(x, y)
                If c.R > 150 AndAlso c.B < 100 Then red = True
            Next
        Next
        Assert.True(red, "no stamp on the first frame")
    End Sub

    Private Shared Function Frames(ByVal avi As String, Optional ByRef first As Bitmap = Nothing) As Integer
        Dim r As New VideoFileReader()
        r.Open(avi)
        first = r.ReadVideoFrame()
        Dim count As Integer = If(first Is Nothing, 0, 1)
        While r.ReadVideoFrame() IsNot Nothing
            count += 1
        End While
        r.Close()
        Return count
    End Function

    <Fact>
    Public Sub ASessionLeftAsVideoCompressorsAviOpensAndExports()
        ' VideoCompressor replaces the stills of a session by one AVI: the player and its export find no still.
        File.WriteAllText(Path.Combine(Session(1, 0), "10-00-01-AM to 10-00-06-AM.avi"), "")
        Dim v As Watchman.vplayer = Player(1)
        v.Show()
        Run(v, "Timer1_Tick", Nothing, EventArgs.Empty)
        Export(v, v.Timer3, Path.Combine(output, "export.avi"))
        v.Close()
    End Sub

    <Fact>
    Public Sub DayPlayerExportKeepsToItsSessionWhilePlaybackMovesOn()
        Session(1, 6)
        Session(2, 3)
        Dim p As New Watchman.playvideo()
        p.playfilepath = output & "\CAM1\" & today ' as frmplyr opens it
        p.camerano = 1 : p.curdate = today
        p.Show()
        Run(p, "Timer4_Tick", Nothing, EventArgs.Empty)
        Dim avi As String = Path.Combine(output, "export.avi")
        ' Playback reaches the end of session 1 and goes on to session 2 (b3_Click, as Timer1 does).
        Export(p, p.Timer3, avi, Sub() Run(p, "b3_Click", Nothing, EventArgs.Empty))
        Assert.Equal(6, Frames(avi))
        p.Close()
    End Sub

    <Fact>
    Public Sub VideoplayerListsSessionsOfFiveStillsOrMore()
        Session(1, 6)
        Session(2, 3)
        Dim vp As New Watchman.videoplayer()
        vp.Show()
        Run(vp, "getfiles")
        Assert.Equal(1, vp.t3.Items.Count)
        Assert.Equal("10-00-01-AM to 10-00-06-AM", vp.t3.Items(0))
        vp.Close()
    End Sub

    <Fact>
    Public Sub PlayerListsTheDaysLatestFirst()
        For Each d In {"31-12-2025", "01-01-2026", "15-06-2026"}
            Directory.CreateDirectory(Path.Combine(output, "CAM1", d, "1"))
        Next
        Dim p As New Watchman.frmplyr()
        p.Show()
        Assert.Equal({"15-06-2026", "01-01-2026", "31-12-2025"}, p.flist.Items.Cast(Of String)())
        p.Close()
    End Sub

    <Fact>
    Public Sub GallerySearchFindsTheSnapshotsOfTheDate()
        Dim snaps As String = Path.Combine(output, "motiondetection")
        Directory.CreateDirectory(snaps)
        Using b As New Bitmap(32, 24)
            b.Save(Path.Combine(snaps, today & " 10-5-3 AM.jpg"), ImageFormat.Jpeg)
            b.Save(Path.Combine(snaps, "01-02-2020 9-1-2 PM.jpg"), ImageFormat.Jpeg)
            ' A picture of the day named otherwise, put there by hand: listed as the gallery lists it.
            b.Save(Path.Combine(snaps, today & " door.jpg"), ImageFormat.Jpeg)
        End Using
        Dim g As New Watchman.Frmphotogal()
        g.Show()
        g.t8c2.Value = Date.Today
        g.Button2.PerformClick()
        Assert.Equal(2, g.dg.Rows.Count)
        Assert.Equal(today, g.dg.Rows(0).Cells(1).Value)
        g.t8c2.Value = New Date(2021, 1, 1)
        g.Button2.PerformClick()
        Assert.Equal(0, g.dg.Rows.Count)
        g.Close()
    End Sub
End Class
