' Handles the form's camera view layout: picking a view style and camera, pausing the preview
' while the window is minimized, and cycling blank-frame output while recording. Each view choice
' follows the same order: set viewstyle and currentviewcam, call adjus to lay out the panels, mark
' the chosen control red and the others white, then overwrite vset.mul in the startup folder with
' a tag from v1 to v5. Panel double-clicks go through the link handlers, so selecting a panel
' behaves exactly like clicking its link. The handlers coordinate only through shared form fields
' such as viewstyle, currentviewcam, recordingon and dmv.
Imports System.IO
Imports System.Threading
Imports vrecording
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only when a minimize stops the preview, and cleared again once the preview is restarted.
    ''' </summary>
    Private previewStoppedOnMinimize As Boolean = False

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    End Sub


    Private Sub frmwebcam_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' With t1c6 checked, minimizing moves the app to the tray: the form is hidden and the
        ' notify icon appears with a balloon hint.
        If t1c6.Checked = True Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Visible = False
                NotifyIcon1.Visible = True
                NotifyIcon1.ShowBalloonTip(1, "Watchman", "Double click on icon to restore", ToolTipIcon.Info)
            End If
        End If
        ' A return to Normal state restarts preview only after a minimize. Maximized always restarts it.
        If Me.WindowState = FormWindowState.Minimized Then
            stoppreview()
            previewStoppedOnMinimize = True
        ElseIf Me.WindowState = FormWindowState.Maximized OrElse previewStoppedOnMinimize Then
            startpreview()
            previewStoppedOnMinimize = False
        End If

        ' Errors in the rest of this handler are ignored, so a failure inside adjus during a
        ' resize never reaches the user.
        On Error Resume Next
        adjus()
    End Sub

    Private Sub Panel1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Selecting a panel has no effect in viewstyle 1. Otherwise the panel's number becomes the
        ' current camera and the layout is redone.
        If viewstyle = 1 Then Exit Sub
        currentviewcam = 1
        adjus()
    End Sub

    Private Sub Panel2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If viewstyle = 1 Then Exit Sub
        currentviewcam = 2
        adjus()
    End Sub

    Private Sub Panel3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If viewstyle = 1 Then Exit Sub
        currentviewcam = 3
        adjus()
    End Sub

    Private Sub Panel4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If viewstyle = 1 Then Exit Sub
        currentviewcam = 4
        adjus()
    End Sub

    Private Sub Panel1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If viewstyle = 1 Then Exit Sub
        currentviewcam = 1
        adjus()
    End Sub

    Private Sub v1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles v1.Click
        ' v1 selects viewstyle 1 with camera 1. v2 to v5 select viewstyle 2 with cameras 1 to 4 in
        ' order.
        v1.BackColor = Color.Red
        viewstyle = 1
        currentviewcam = 1
        adjus()
        Button4_Click(sender, e)
        v2.BackColor = Color.White
        v3.BackColor = Color.White
        v4.BackColor = Color.White
        v5.BackColor = Color.White
        ' Append is False, so vset.mul always holds only the most recent choice tag.
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v1")
        s.Close()
    End Sub

    Private Sub v2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles v2.Click
        v2.BackColor = Color.Red
        viewstyle = 2
        currentviewcam = 1
        adjus()
        Button4_Click(sender, e)
        v1.BackColor = Color.White
        v3.BackColor = Color.White
        v4.BackColor = Color.White
        v5.BackColor = Color.White
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v2")
        s.Close()
    End Sub

    Private Sub v3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles v3.Click
        v3.BackColor = Color.Red
        viewstyle = 2
        currentviewcam = 2
        adjus()
        Button4_Click(sender, e)
        v1.BackColor = Color.White
        v2.BackColor = Color.White
        v4.BackColor = Color.White
        v5.BackColor = Color.White
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v3")
        s.Close()

    End Sub

    Private Sub v4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles v4.Click
        v4.BackColor = Color.Red
        viewstyle = 2
        currentviewcam = 3
        adjus()
        Button4_Click(sender, e)
        v1.BackColor = Color.White
        v3.BackColor = Color.White
        v2.BackColor = Color.White
        v5.BackColor = Color.White
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v4")
        s.Close()

    End Sub

    Private Sub v5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles v5.Click
        v5.BackColor = Color.Red
        viewstyle = 2
        currentviewcam = 4
        adjus()
        Button4_Click(sender, e)
        v1.BackColor = Color.White
        v3.BackColor = Color.White
        v4.BackColor = Color.White
        v2.BackColor = Color.White
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v5")
        s.Close()

    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Centers the label horizontally. The division gives a Double that becomes an Integer with
        ' banker's rounding: a panel width of 200 and a label width of 51 give 74.5, which rounds
        ' to 74.
        l1.Left = (Panel1.Width - l1.Width) / 2
        l1.Top = 2
    End Sub

    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        l2.Left = (Panel2.Width - l2.Width) / 2
        l2.Top = 2
    End Sub

    Private Sub Panel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        l3.Left = (Panel3.Width - l3.Width) / 2
        l3.Top = 2
    End Sub

    Private Sub Panel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        l4.Left = (Panel4.Width - l4.Width) / 2
        l4.Top = 2
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to r1.Click.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r1.Click
        Button4_Click(sender, e)
    End Sub

    Private Sub motmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles motmr.Tick
        ' These fields are set before bb2_Click runs, so that handler sees imp as "test", the
        ' restart counter reloaded from restartmin, and motonoff as "off".
        imp = "test"
        rsmcnt = restartmin
        motonoff = "off"
        bb2_Click(sender, e)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li.LinkClicked
        ' Timer6 acts as a guard. Once this sequence has enabled it, further clicks do nothing
        ' while it stays enabled, so the camera connect sequence cannot run twice in a row.
        If Timer6.Enabled = True Then Exit Sub
        connectcam()
        camset()
        campera()
        ' Zoom scales each picture to fit its panel while keeping its aspect ratio.
        Panel1.SizeMode = PictureBoxSizeMode.Zoom
        Panel2.SizeMode = PictureBoxSizeMode.Zoom
        Panel3.SizeMode = PictureBoxSizeMode.Zoom
        Panel4.SizeMode = PictureBoxSizeMode.Zoom
        adjus()
        Button4_Click(sender, e)
        ' This handler only switches Timer3 on and never turns it off.
        If Timer3.Enabled = False Then
            Timer3.Enabled = True
        End If
        Timer6.Enabled = True

    End Sub
    ''' <summary>
    ''' Runs the same reconnect and layout sequence as the li link, but without campera, without the
    ''' timer changes and without the Timer6 guard. It passes Nothing for both sender and event
    ''' args.
    ''' </summary>
    Private Sub refreshcam()
        connectcam()
        camset()
        Panel1.SizeMode = PictureBoxSizeMode.Zoom
        Panel2.SizeMode = PictureBoxSizeMode.Zoom
        Panel3.SizeMode = PictureBoxSizeMode.Zoom
        Panel4.SizeMode = PictureBoxSizeMode.Zoom
        adjus()
        Button4_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' The li links use the same viewstyle, camera and file-tag mapping as v1 to v5. They also
    ''' disable cyclecamera, so choosing a view by hand stops it.
    ''' </summary>
    Private Sub li1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li1.LinkClicked
        li1.LinkColor = Color.Red
        viewstyle = 1
        currentviewcam = 1
        adjus()
        Button4_Click(sender, e)
        li2.LinkColor = Color.White
        li3.LinkColor = Color.White
        li4.LinkColor = Color.White
        li5.LinkColor = Color.White
        ' li6 is reset to white here, but no li6 handler appears in this code.
        li6.LinkColor = Color.White
        cyclecamera.Enabled = False
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v1")
        s.Close()
    End Sub

    Private Sub li2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li2.LinkClicked
        li2.LinkColor = Color.Red
        viewstyle = 2
        currentviewcam = 1
        adjus()
        Button4_Click(sender, e)
        li1.LinkColor = Color.White
        li3.LinkColor = Color.White
        li4.LinkColor = Color.White
        li5.LinkColor = Color.White
        li6.LinkColor = Color.White
        cyclecamera.Enabled = False
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v2")
        s.Close()
    End Sub

    Private Sub li3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li3.LinkClicked
        li3.LinkColor = Color.Red
        viewstyle = 2
        currentviewcam = 2
        adjus()
        Button4_Click(sender, e)
        li1.LinkColor = Color.White
        li2.LinkColor = Color.White
        li4.LinkColor = Color.White
        li5.LinkColor = Color.White
        li6.LinkColor = Color.White
        cyclecamera.Enabled = False
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v3")
        s.Close()

    End Sub

    Private Sub li4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li4.LinkClicked
        li4.LinkColor = Color.Red
        viewstyle = 2
        currentviewcam = 3
        adjus()
        Button4_Click(sender, e)
        li1.LinkColor = Color.White
        li3.LinkColor = Color.White
        li2.LinkColor = Color.White
        li5.LinkColor = Color.White
        li6.LinkColor = Color.White
        cyclecamera.Enabled = False
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v4")
        s.Close()

    End Sub

    Private Sub li5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li5.LinkClicked
        li5.LinkColor = Color.Red
        viewstyle = 2
        currentviewcam = 4
        adjus()
        Button4_Click(sender, e)
        li1.LinkColor = Color.White
        li3.LinkColor = Color.White
        li4.LinkColor = Color.White
        li2.LinkColor = Color.White
        li6.LinkColor = Color.White
        cyclecamera.Enabled = False
        Dim s As New StreamWriter(Application.StartupPath + "\vset.mul", False)
        s.WriteLine("v5")
        s.Close()

    End Sub



    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Opens a fixed web address through Process.Start, which hands it to the system's default
        ' handler.
        Dim i As String
        i = "http://www.cydarel.in/"
        Process.Start(i)
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub


    ''' <summary>
    ''' A double-click on panel N runs the li(N+1) handler, which means viewstyle 2 with camera N,
    ''' including the file write and the cyclecamera disable. The event args are passed as Nothing.
    ''' </summary>
    Private Sub Panel1_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.DoubleClick
        li2_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Panel2_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.DoubleClick
        li3_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Panel3_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel3.DoubleClick
        li4_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Panel4_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel4.DoubleClick
        li5_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' While recording, cycles the blankjpg flag on up to four camera monitors, using tmrmcnt.Tag
    ''' as a tick counter.
    ''' </summary>
    Private Sub tmrmcnt_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrmcnt.Tick
        ' When dmv is False, the timer turns itself off, and ticking stops until something enables
        ' it again.
        If dmv = False Then
            tmrmcnt.Enabled = False
            Exit Sub
        Else
            ' When recording is off, the tick returns without advancing the counter, so the cycle
            ' resumes from the same point later.
            If recordingon = False Then
                Exit Sub
            Else
                If tmrmcnt.Tag = 0 Then
                    Try

                        tmrmcnt.Tag = 0
                        ' The number of entries in ListBox1 limits which monitors are touched.
                        ' With two entries, only CamMonitor1 and CamMonitor2 change.
                        If ListBox1.Items.Count >= 1 Then
                            CamMonitor1.blankjpg = False
                        End If
                        If ListBox1.Items.Count >= 2 Then
                            CamMonitor2.blankjpg = False
                        End If
                        If ListBox1.Items.Count >= 3 Then
                            CamMonitor3.blankjpg = False
                        End If
                        If ListBox1.Items.Count >= 4 Then
                            CamMonitor4.blankjpg = False
                        End If

                    Catch ex As Exception

                    End Try
                End If

                ' The counter counts ticks. A tick that finds 0 clears the flags and leaves the
                ' counter at 1, and the following ticks raise it to 2, 3 and so on.
                tmrmcnt.Tag = Val(tmrmcnt.Tag) + 1

                ' Ticks that leave the counter at 31 through 35 set blankjpg, so the monitors are
                ' blanked for five ticks in each 36-tick cycle.
                If Val(tmrmcnt.Tag) > 30 Then
                    Try
                        If ListBox1.Items.Count >= 1 Then
                            CamMonitor1.blankjpg = True
                        End If
                        If ListBox1.Items.Count >= 2 Then
                            CamMonitor2.blankjpg = True
                        End If
                        If ListBox1.Items.Count >= 3 Then
                            CamMonitor3.blankjpg = True
                        End If
                        If ListBox1.Items.Count >= 4 Then
                            CamMonitor4.blankjpg = True
                        End If

                    Catch ex As Exception

                    End Try

                End If
                ' On the tick that reaches 36, the previous block has already set the flags, so
                ' they are set and then cleared within the same tick. The counter returns to 0 and
                ' the next tick starts a new cycle.
                If Val(tmrmcnt.Tag) > 35 Then
                    Try
                        tmrmcnt.Tag = 0
                        If ListBox1.Items.Count >= 1 Then
                            CamMonitor1.blankjpg = False
                        End If
                        If ListBox1.Items.Count >= 2 Then
                            CamMonitor2.blankjpg = False
                        End If
                        If ListBox1.Items.Count >= 3 Then
                            CamMonitor3.blankjpg = False
                        End If
                        If ListBox1.Items.Count >= 4 Then
                            CamMonitor4.blankjpg = False
                        End If

                    Catch ex As Exception

                    End Try
                End If

            End If


        End If

    End Sub



End Class
