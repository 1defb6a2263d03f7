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

    ' Runs vplayer's export of session k of camera 1 into avi, tick by tick as its timers do.
    Private Sub Export(ByVal k As Integer, ByVal avi As String)
        Watchman.My.MyProject.Forms.frmwebcam.CamMonitor1 = New Watchman.CameraMonitor1(Nothing, Nothing, "Camera1")
        Dim v As New Watchman.vplayer()
        v.playfilepath = output & "\CAM1\" & today & "\" & k ' as videoplayer passes it
        v.camerano = 1 : v.curdate = today
        CType(GetType(Watchman.vplayer).GetField("save", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(v), SaveFileDialog).FileName = avi
        ' The last tick asks whether to open the file: answer it with No.
        Dim answer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.Text = "Open File" Then f.Close() : Exit For
                                    Next
                                End Sub
        Run(v, "Timer2_Tick", Nothing, EventArgs.Empty)
        For n As Integer = 1 To 20
            If Not v.Timer3.Enabled Then Exit For
            Run(v, "Timer3_Tick", Nothing, EventArgs.Empty)
        Next
        answer.Dispose()
    End Sub

    <Fact>
    Public Sub ExportWritesEveryStillWithTheStamp()
        Session(1, 6)
        Dim avi As String = Path.Combine(output, "export.avi")
        Export(1, avi)

        Dim r As New VideoFileReader()
        r.Open(avi)
        Dim first As Bitmap = r.ReadVideoFrame()
        Dim frames As Integer = 1
        While r.ReadVideoFrame() IsNot Nothing
            frames += 1
        End While
        r.Close()
        Assert.Equal(6, frames)
        Dim red As Boolean = False
        For x As Integer = 0 To 150
            For y As Integer = 2 To 18
                Dim c As Color = first.GetPixel(x, y)
                If c.R > 150 AndAlso c.B < 100 Then red = True
            Next
        Next
        Assert.True(red, "no stamp on the first frame")
    End Sub

    <Fact>
    Public Sub ExportOfASessionLeftAsVideoCompressorsAviGoesOn()
        ' VideoCompressor replaces the stills of a session by one AVI: the export finds no still.
        File.WriteAllText(Path.Combine(Session(1, 0), "10-00-01-AM to 10-00-06-AM.avi"), "")
        Export(1, Path.Combine(output, "export.avi"))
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
        End Using
        Dim g As New Watchman.Frmphotogal()
        g.Show()
        g.t8c2.Value = Date.Today
        g.Button2.PerformClick()
        Assert.Equal(1, g.dg.Rows.Count)
        Assert.Equal(today, g.dg.Rows(0).Cells(1).Value)
        g.t8c2.Value = New Date(2021, 1, 1)
        g.Button2.PerformClick()
        Assert.Equal(0, g.dg.Rows.Count)
        g.Close()
    End Sub
End Class
