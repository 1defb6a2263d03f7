' Handles the camera form's toolbar, the defaults buttons of each settings tab, the multi-camera
' view cycling and the zoom controls. Tray, schedule and timer events reuse the same toolbar click
' handlers (bb1, bb2, bb3, bb5, bb6) that the user would press. Shared form fields such as
' viewstyle, currentviewcam, recordingon, brdon and motionmode decide which handler runs or
' whether a call is skipped. Timer2 fires at startup to run adjuscaption, readaction1 to
' readaction3 and the update check. The chosen view is recorded by writing a marker to vset.mul in
' the startup folder.
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts every control on this settings tab back to fixed defaults; nothing is saved here, only
    ''' the controls change.
    ''' </summary>
    Private Sub t3c5_Click(sender As Object, e As EventArgs) Handles t3c5.Click
        t3c1.Value = 30
        t3c2.Text = Application.StartupPath + "\Watchmanoutput"
        ' The folder is created here so that the restored default output path in t3c2 names a
        ' directory that exists, even on a first run.
        If Not IO.Directory.Exists(Application.StartupPath + "\Watchmanoutput") Then
            IO.Directory.CreateDirectory(Application.StartupPath + "\Watchmanoutput")
        End If
        t3c4.Value = 25
        t3c6.Checked = True
        t3c7.Checked = False
        t3c8.Checked = False
        t3c9.Checked = False
        t3c10.Checked = False
        t3c11.Text = "Original"
        t3c12.Checked = False
        ' Guarded because setting SelectedIndex to 0 on an empty combo box throws
        ' ArgumentOutOfRangeException.
        If t3c13.Items.Count > 0 Then
            t3c13.SelectedIndex = 0
        End If
        t3c14.Checked = False
        ' Unchecks every entry in chlist, whatever its length; an empty list skips the loop.
        For i = 0 To chlist.Items.Count - 1
            chlist.SetItemChecked(i, False)
        Next
        t3c15.Text = "320 X 240"
        t3c16.Checked = False
    End Sub
    ''' <summary>
    ''' Restores this tab's slider and checkbox defaults; the four captions are built from the
    ''' slider values as they stand before the reset below.
    ''' </summary>
    Private Sub t4c17_Click(sender As Object, e As EventArgs) Handles t4c17.Click
        t4c5.Text = "Area sensitivity (" & t4c6.Value & ")"
        t4c7.Text = "Color sensitivity (" & t4c8.Value & ")"
        t4c13.Text = "Area sensitivity (" & t4c14.Value & ")"
        t4c15.Text = "Color sensitivity (" & t4c16.Value & ")"

        t4c1.Checked = True
        t4c2.Value = 30
        t4c3.Checked = True
        t4c4.Text = "Camera 1"
        t4c6.Value = 20
        t4c8.Value = 20
        t4c10.Value = 30
        t4c11.Checked = True
        t4c12.Checked = False
        t4c14.Value = 11
        t4c16.Value = 11
        t4c18.Value = 12
        t4c19.Checked = True
        t4c20.Checked = False
        t4c21.Checked = False
        t4c22.Checked = False
        t4c23.Checked = False
        t4c24.Checked = False
        ' The Integer 10 is turned into the text "10" by implicit conversion.
        t4c25.Text = 10
        t4c26.Checked = False
    End Sub
    ''' <summary>
    ''' Restores this tab's defaults: port-like value 8080 in t5c1, "All" in t5c4, 30 in t5c6 and
    ''' the 320 X 240 size.
    ''' </summary>
    Private Sub t5c3_Click(sender As Object, e As EventArgs) Handles t5c3.Click
        t5c1.Value = 8080
        t5c4.Text = "All"
        t5c6.Value = 30
        ' Called directly so that t5c5 to t5c7 become visible to match "All", whether or not
        ' setting Text raised the event.
        t5c4_SelectedIndexChanged(sender, e)
        t5c8.Checked = True
        t5c14.Text = "320 X 240"
    End Sub
    Private Sub t6c12_Click(sender As Object, e As EventArgs) Handles t6c12.Click
        ' The Integer 1 becomes the text "1" by implicit conversion; the fields below are reset to
        ' fixed strings or emptied.
        t6c1.Text = 1
        t6c2.Text = "9600"
        t6c3.Text = "9999999999"
        t6c4.Text = ""
        t6c5.Text = ""
        t6c6.Text = ""
        t6c7.Text = ""
        t6c8.Text = "Alert... motion has been detected."
        t6c9.Text = ""
        t6c10.Text = ""
        t6c13.Checked = True
    End Sub
    ''' <summary>
    ''' Clears both checkboxes and the password text used by the tray unhide check.
    ''' </summary>
    Private Sub t7c4_Click(sender As Object, e As EventArgs) Handles t7c4.Click
        t7c1.Checked = False
        t7c2.Checked = False
        t7c3.Text = ""
    End Sub
    ''' <summary>
    ''' Lets other forms run bb8's click handler; both arguments are passed as Nothing.
    ''' </summary>
    Public Sub clickupdate()
        Dim e As System.EventArgs
        Dim sender As Object
        bb8_Click(sender, e)
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If dmv = True Then
            frmdemo.Show()
        End If
        ' Turning the timer off first makes the startup work below run once per enable.
        Timer2.Enabled = False
        adjuscaption()
        readaction1()
        readaction2()
        readaction3()
        ' The update prompt is skipped when dmv is True; otherwise the mere presence of update.txt
        ' sets updateproduct.
        If dmv = False Then
            If IO.File.Exists(Application.StartupPath + "\update.txt") Then
                updateproduct = True
            Else
                updateproduct = False
            End If
            If updateproduct = True Then
                frmpopup.Label2.Text = "New version available!" + vbNewLine + "Do you want to update?"
                frmpopup.Button2.Visible = True
                frmpopup.Show()
                popupshow = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects the cycling view: viewstyle 2, starting at camera 1, with li6 marked red and the
    ''' other links white.
    ''' </summary>
    Private Sub li6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li6.LinkClicked
        viewstyle = 2
        currentviewcam = 1
        li1.LinkColor = Color.White
        li2.LinkColor = Color.White
        li3.LinkColor = Color.White
        li4.LinkColor = Color.White
        li5.LinkColor = Color.White
        li6.LinkColor = Color.Red
        ' t1c5 is in seconds and Interval in milliseconds, so a value of 5 gives 5000 ms between
        ' camera switches.
        cyclecamera.Interval = t1c5.Value * 1000
        cyclecamera.Enabled = True
        Dim availablecam As IO.StreamWriter
        ' Opened with append False, so vset.mul is overwritten and holds only "v6".
        availablecam = New IO.StreamWriter(Application.StartupPath + "\vset.mul", False)
        availablecam.WriteLine("v6")
        availablecam.Close()
    End Sub
    ''' <summary>
    ''' Advances currentviewcam 1 to 2 to 3 to 4 and back to 1, but a step whose link (li3, li4 or
    ''' li5) is hidden wraps to 1; for example from 2 with li4 hidden the next camera is 1, and from
    ''' 4 the Else branch gives 1.
    ''' </summary>
    Private Sub cyclecamera_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cyclecamera.Tick
        If currentviewcam + 1 = 2 Then
            If Not li3.Visible Then
                currentviewcam = 1
            Else
                currentviewcam = 2
            End If
        ElseIf currentviewcam + 1 = 3 Then
            If Not li4.Visible Then
                currentviewcam = 1
            Else
                currentviewcam = 3
            End If
        ElseIf currentviewcam + 1 = 4 Then
            If Not li5.Visible Then
                currentviewcam = 1
            Else
                currentviewcam = 4
            End If
        Else
            currentviewcam = 1
        End If
        ' adjus and Button4_Click then redraw using the new currentviewcam.
        viewstyle = 2
        adjus()
        Button4_Click(sender, e)
    End Sub
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Hides the tray icon and always brings the form back maximized, whatever its earlier
        ' size. With t7c1 on, the password t7c3 is asked first.
        If t7c1.Checked = True AndAlso InputBox("Password", "Unhide Software") <> t7c3.Text Then Exit Sub
        NotifyIcon1.Visible = False
        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Hides the form and shows the tray icon; double-clicking the icon reverses this.
    ''' </summary>
    Private Sub bb5_Click(sender As Object, e As EventArgs) Handles bb5.Click
        Me.Visible = False
        NotifyIcon1.Visible = True
    End Sub
    Private Sub bb6_Click(sender As Object, e As EventArgs) Handles bb6.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Does a schedule row's action (frmshe) as the toolbar does it.
    ''' </summary>
    Friend Sub shedaction(ByVal act As String)
        ' Matching is on the exact action text; any other string does nothing.
        Select Case act
            Case "Start Recording"
                ' The same bb1_Click starts and stops recording, so it is called only when
                ' recordingon differs from what the action asks for.
                If recordingon = False Then bb1_Click(Me, EventArgs.Empty)
            Case "Stop Recording"
                If recordingon Then bb1_Click(Me, EventArgs.Empty)
            Case "Start Daymode Motion Detection", "Start Nightmode Motion Detection"
                ' bb2.Tag holds "on" or "off"; motionmode is set before the click so motion
                ' detection starts in the requested day or night mode.
                If bb2.Tag = "off" Then
                    motionmode = IIf(act = "Start Daymode Motion Detection", "day", "night")
                    bb2_Click(Me, EventArgs.Empty)
                End If
            Case "Stop Daymode Motion Detection", "Stop Nightmode Motion Detection"
                If bb2.Tag = "on" Then bb2_Click(Me, EventArgs.Empty)
            Case "Start Broadcast"
                If brdon = False Then bb3_Click(Me, EventArgs.Empty)
            Case "Stop Broadcast"
                If brdon Then bb3_Click(Me, EventArgs.Empty)
            Case "Hide Software"
                bb5_Click(Me, EventArgs.Empty)
            Case "Unhide Software"
                ' Unlike the tray double-click, no password is asked here.
                NotifyIcon1.Visible = False
                Me.Visible = True
                Me.WindowState = FormWindowState.Maximized
            Case "Close Software"
                bb6_Click(Me, EventArgs.Empty)
        End Select
    End Sub
    ''' <summary>
    ''' t5c5 to t5c7 are shown only while t5c4 reads "All".
    ''' </summary>
    Private Sub t5c4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t5c4.SelectedIndexChanged
        If t5c4.Text = "All" Then
            t5c5.Visible = True
            t5c6.Visible = True
            t5c7.Visible = True
        Else
            t5c5.Visible = False
            t5c6.Visible = False
            t5c7.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Force-ends any prt.exe process via TaskKill before opening frmset; a Shell failure is
    ''' ignored so the settings form still opens.
    ''' </summary>
    Private Sub bb4_Click(sender As Object, e As EventArgs) Handles bb4.Click
        Try
            Shell("TaskKill /F /IM prt.exe", AppWinStyle.MinimizedFocus)
        Catch ex As Exception
        End Try
        Try
            frmset.Show()
            ' The toolbar icon is swapped for b4a's image.
            bb4.Image = b4a.Image
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Creates or truncates an empty close.txt in the startup folder before showing frmpaselect; a
    ''' write failure is ignored.
    ''' </summary>
    Private Sub bb7_Click(sender As Object, e As EventArgs) Handles bb7.Click
        Try
            Dim closetxt As IO.StreamWriter
            closetxt = New IO.StreamWriter(Application.StartupPath + "\close.txt", False)
            closetxt.Close()
        Catch e1 As Exception
        End Try
        frmpaselect.Show()
        bb7.Image = b7a.Image
    End Sub
    ''' <summary>
    ''' Counts ticks toward the hour set in t4c18. calhrmin climbs to 59 and then resets to 0 as
    ''' calhour goes up by one. Once calhour equals t4c18, bb2_Click runs a single time and the
    ''' timer turns itself off.
    ''' </summary>
    Private Sub tmrhour_Tick(sender As Object, e As EventArgs) Handles tmrhour.Tick
        ' Each hour step takes 60 ticks, so from calhour 0 and calhrmin 0 with t4c18 at 12,
        ' calhour reaches 12 after 720 ticks and the 721st tick calls bb2_Click.
        If calhour = t4c18.Value Then
            bb2_Click(sender, e)
            tmrhour.Enabled = False
        Else
            If calhrmin = 59 Then
                calhour = calhour + 1
                calhrmin = 0
            Else
                calhrmin = calhrmin + 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Wheel down (negative Delta) zooms in and wheel up zooms out; Panel2 to Panel4 follow the
    ''' same rule with their own zoom methods.
    ''' </summary>
    Private Sub Panel1_MouseWheel(sender As Object, e As MouseEventArgs) Handles Panel1.MouseWheel
        If e.Delta < 0 Then
            ZoomIn1()
        Else
            ZoomOut1()
        End If
    End Sub
    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles Panel1.Click
        ' Panel1 takes focus and then focus returns to the form.
        Panel1.Focus()
        Me.Focus()
    End Sub
    Private Sub Panel2_MouseWheel(sender As Object, e As MouseEventArgs) Handles Panel2.MouseWheel
        If e.Delta < 0 Then
            ZoomIn2()
        Else
            ZoomOut2()
        End If
    End Sub
    Private Sub Panel2_Click(sender As Object, e As EventArgs) Handles Panel2.Click
        ' Clicking gives the panel focus so that its MouseWheel events reach this form's handler.
        Panel2.Focus()
    End Sub
    Private Sub Panel3_MouseWheel(sender As Object, e As MouseEventArgs) Handles Panel3.MouseWheel
        If e.Delta < 0 Then
            ZoomIn3()
        Else
            ZoomOut3()
        End If
    End Sub
    Private Sub Panel3_Click(sender As Object, e As EventArgs) Handles Panel3.Click
        Panel3.Focus()
    End Sub
    Private Sub Panel4_MouseWheel(sender As Object, e As MouseEventArgs) Handles Panel4.MouseWheel
        If e.Delta < 0 Then
            ZoomIn4()
        Else
            ZoomOut4()
        End If
    End Sub
    Private Sub Panel4_Click(sender As Object, e As EventArgs) Handles Panel4.Click
        Panel4.Focus()
    End Sub
    ''' <summary>
    ''' Zoom is refused in viewstyle 1 when ListBox1 holds more than one item; otherwise only the
    ''' panel matching currentviewcam is zoomed, and values outside 1 to 4 do nothing.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If viewstyle = 1 And ListBox1.Items.Count > 1 Then
            Return
        End If
        If currentviewcam = 1 Then
            ZoomIn1()
        End If
        If currentviewcam = 2 Then
            ZoomIn2()
        End If
        If currentviewcam = 3 Then
            ZoomIn3()
        End If
        If currentviewcam = 4 Then
            ZoomIn4()
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the zoom-in button, calling the ZoomOut methods instead.
    ''' </summary>
    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If viewstyle = 1 And ListBox1.Items.Count > 1 Then
            Return
        End If
        If currentviewcam = 1 Then
            ZoomOut1()
        End If
        If currentviewcam = 2 Then
            ZoomOut2()
        End If
        If currentviewcam = 3 Then
            ZoomOut3()
        End If
        If currentviewcam = 4 Then
            ZoomOut4()
        End If
    End Sub
    ''' <summary>
    ''' Applies li2's view first, then toggles detach mode; li7's own text records which mode is
    ''' current.
    ''' </summary>
    Private Sub li7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li7.LinkClicked
        li2_LinkClicked(sender, e)
        If li7.Text = "Detach View" Then
            li7.LinkColor = Color.Yellow
            li7.Text = "Normal View"
            ' Detaching collapses p1 and Panel6 to zero size, and restoring sets them back to 79
            ' and 243.
            p1.Height = 0
            Panel6.Width = 0
            adjus()
        Else
            li7.LinkColor = Color.White
            Panel6.Visible = True
            li7.Text = "Detach View"
            p1.Height = 79
            Panel6.Width = 243
            adjus()
        End If
    End Sub
    ''' <summary>
    ''' Restores this tab's defaults with t8c3 checked and t8c5 to t8c11 cleared and disabled;
    ''' unchecking t8c15 also disables both group boxes through its handler.
    ''' </summary>
    Private Sub t8c14_Click(sender As Object, e As EventArgs) Handles t8c14.Click
        t8c1.SelectedIndex = 0
        t8c3.Checked = True
        t8c4.Checked = False
        t8c5.Checked = False
        t8c6.Checked = False
        t8c7.Checked = False
        t8c8.Checked = False
        t8c9.Checked = False
        t8c10.Checked = False
        t8c11.Checked = False
        t8c5.Enabled = False
        t8c6.Enabled = False
        t8c7.Enabled = False
        t8c8.Enabled = False
        t8c9.Enabled = False
        t8c10.Enabled = False
        t8c11.Enabled = False
        t8c15.Checked = False
    End Sub
    Private Sub t8c15_CheckedChanged(sender As Object, e As EventArgs) Handles t8c15.CheckedChanged
        If t8c15.Checked = False Then
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
        Else
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' t8c3 clears and disables t8c5 to t8c11, while t8c4 clears and enables them, so only t8c4
    ''' allows choosing among them.
    ''' </summary>
    Private Sub t8c3_CheckedChanged(sender As Object, e As EventArgs) Handles t8c3.CheckedChanged
        If t8c3.Checked = True Then
            t8c5.Checked = False
            t8c6.Checked = False
            t8c7.Checked = False
            t8c8.Checked = False
            t8c9.Checked = False
            t8c10.Checked = False
            t8c11.Checked = False
            t8c5.Enabled = False
            t8c6.Enabled = False
            t8c7.Enabled = False
            t8c8.Enabled = False
            t8c9.Enabled = False
            t8c10.Enabled = False
            t8c11.Enabled = False
        End If
    End Sub
    Private Sub t8c4_CheckedChanged(sender As Object, e As EventArgs) Handles t8c4.CheckedChanged
        If t8c4.Checked = True Then
            t8c5.Checked = False
            t8c6.Checked = False
            t8c7.Checked = False
            t8c8.Checked = False
            t8c9.Checked = False
            t8c10.Checked = False
            t8c11.Checked = False
            t8c5.Enabled = True
            t8c6.Enabled = True
            t8c7.Enabled = True
            t8c8.Enabled = True
            t8c9.Enabled = True
            t8c10.Enabled = True
            t8c11.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Handles bb9 despite its name: swaps in b9a's image and opens the photo gallery form.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles bb9.Click
        bb9.Image = b9a.Image
        Frmphotogal.Show()
    End Sub
End Class
