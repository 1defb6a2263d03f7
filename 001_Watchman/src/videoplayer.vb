' Lists recordings for the camera chosen in t1 and the day chosen in t2. It looks under a
' per-camera, per-date folder in the path from frmwebcam.t3c2. Changing either choice shows Label1
' and arms Timer1, whose tick runs getfiles to fill t3 with display names and t4 with the matching
' paths. Double-clicking a t3 entry opens an .avi directly or hands a snapshot folder to vplayer.
' Closing the form can launch VideoCompressor.exe.
Imports System.IO
Imports System.Diagnostics
Public Class videoplayer

    Private Sub videoplayer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Failure to start the compressor is swallowed, so closing always completes.
        frmwebcam.bb7.Image = frmwebcam.b7.Image
        If frmwebcam.t3c16.Checked Then
            Try
                Process.Start(Application.StartupPath & IO.Path.DirectorySeparatorChar & "VideoCompressor.exe")
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub videoplayer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Opening with append False creates close.txt or truncates it to empty.
            Dim sw As New StreamWriter(Application.StartupPath & "\close.txt", False)
            sw.Close()
        Catch ex As Exception

        End Try
        t1.SelectedIndex = 0
        Me.Width = 515
        Me.Height = 302
        Me.CenterToScreen()

        Label1.Top = 0
        Label1.Left = 0
        Label1.Visible = True
        ' The scan is deferred to the timer tick, so Label1 is set visible before the directory
        ' work starts.
        Timer1.Enabled = True
    End Sub

    Private Sub getfiles()
        ' Builds the dd-MM-yyyy folder name by zero-padding day and month. For example, day 5 and
        ' month 3 give "05-03-" followed by the year.
        Dim d As Date = CDate(t2.Text)
        Dim dd As String = t2.Text
        If Len(d.Day.ToString) = 1 Then
            dd = "0" & d.Day
        Else
            dd = d.Day
        End If
        If Len(d.Month.ToString) = 1 Then
            dd = dd & "-0" & d.Month
        Else
            dd = dd & "-" & d.Month
        End If
        dd = dd & "-" & d.Year
        dd = dd.Replace("/", "-")
        Dim p2 As String = frmwebcam.t3c2.Text & "\"
        ' "Camera 2" becomes "CAM2", giving a path such as <t3c2>\CAM2\<date>.
        p2 = p2 & Replace(Replace(t1.Text, "Camera", "CAM"), " ", "")
        p2 = p2 & "\" & dd
        If Directory.Exists(p2) = False Then
            t3.Items.Clear()
            t3.Items.Add("Video file not found.")
            t3.Enabled = False
            Label1.Visible = False
            Exit Sub
        End If
        Dim l As New List(Of Integer)

        For Each dir As String In Directory.GetDirectories(p2)
            ' LastIndexOfAny is zero-based while Mid is one-based, so +2 starts just after the
            ' last separator. For example, "...\12-30" yields "12-30", then "1230", which sorts
            ' numerically.
            l.Add(CInt(Replace(Mid(dir, dir.LastIndexOfAny("\/") + 2), "-", "")))
        Next

        l.Sort()
        t3.Items.Clear()
        t4.Items.Clear()
        t3.Enabled = True
        ' t3 and t4 are filled in step, so index i of t3 always names the path at index i of t4.
        ' The double-click handler depends on this.
        For i = 0 To l.Count - 1

            Dim p As String()
            p = Directory.GetFiles(p2 & "\" & l(i), "*.avi")
            If p.Length > 0 Then
                For j = 0 To p.Length - 1
                    Dim x As String = Mid(p(j), p(j).LastIndexOfAny("\/") + 2)
                    x = Replace(x, ".avi", "")
                    t3.Items.Add(x)
                    t4.Items.Add(p(j))
                Next

            End If

            Dim ll As New List(Of Integer)
            Dim pj As String() = Directory.GetFiles(p2 & "\" & l(i), "*.jpg")
            ' Folders with fewer than five snapshots get no range entry, though their .avi files
            ' are still listed.
            If pj.Length < 5 Then
                Continue For
            End If
            ll.Clear()
            For j = 0 To pj.Length - 1

                Dim x As String = Mid(pj(j), pj(j).LastIndexOfAny("\/") + 2)
                ' The number before the first dash of each snapshot name is collected. The
                ' smallest and largest are used to find the first and last snapshot.
                x = Mid(x, 1, x.IndexOf("-"))

                ll.Add(CInt(x))

            Next

            ll.Sort()
            If ll.Count > 0 Then


                Dim sd As String()
                sd = Directory.GetFiles(p2 & "\" & l(i), ll(0) & "-*.jpg")
                Dim xd As String = sd(0)
                xd = Mid(sd(0), sd(0).LastIndexOfAny("\/") + 2)
                ' Keeps the text after the first dash, minus ".jpg", as that snapshot's label. The
                ' entry reads "<first label> to <last label>".
                xd = Mid(xd, xd.IndexOf("-") + 2)
                xd = Replace(xd, ".jpg", "")
                Dim xd2 As String = xd

                sd = Directory.GetFiles(p2 & "\" & l(i), ll(ll.Count - 1) & "-*.jpg")
                xd = sd(0)
                xd = Mid(sd(0), sd(0).LastIndexOfAny("\/") + 2)
                xd = Mid(xd, xd.IndexOf("-") + 2)
                xd = Replace(xd, ".jpg", "")

                xd = xd2 & " to " & xd
                t3.Items.Add(xd)
                t4.Items.Add(p2 & "\" & l(i))
            End If


        Next
        Label1.Visible = False
    End Sub

    Private Sub t3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles t3.DoubleClick
        If t3.Items.Count <= 0 Then Exit Sub
        ' The placeholder entry is not a real file, so it is ignored.
        If t3.Items(0) = "Video file not found." Then Exit Sub
        If t3.SelectedIndex < 0 Then Exit Sub
        Dim st As String = t4.Items(t3.SelectedIndex)
        ' This takes the last four characters. For example, a 10-character path gives Mid start 7,
        ' so characters 7 to 10.
        st = Mid(st, st.Length - 3)
        If st = ".avi" Then
            Process.Start(t4.Items(t3.SelectedIndex))
            Exit Sub
        Else
            vplayer.playfilepath = t4.Items(t3.SelectedIndex)
            ' Relies on t1 entries being "Camera " followed by a number.
            vplayer.camerano = CInt(Replace(t1.Text, "Camera ", ""))
            vplayer.curdate = t2.Value.ToString("dd-MM-yyyy")
            vplayer.dmv = frmwebcam.dmv
            vplayer.Show()
            Exit Sub
        End If

    End Sub

    Private Sub t1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t1.SelectedIndexChanged
        Label1.Top = 0
        Label1.Left = 0
        Label1.Visible = True
        Timer1.Enabled = True
    End Sub

    Private Sub t2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2.ValueChanged
        Label1.Top = 0
        Label1.Left = 0
        Label1.Visible = True
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        getfiles()
    End Sub

    Private Sub t3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t3.SelectedIndexChanged

    End Sub
End Class
