' Restores the form's saved state and keeps each camera's caption in step with recording.
' getdefault first fills the rs1 table from the schedule file and binds it to the t8c13 grid. It
' then reads the settings file one line per control in a fixed sequence, so the line order is the
' file's format and any new setting must sit at the same position where the file is written. Both
' files are passed to decrypt before they are opened and to encrypt after they are closed. If the
' settings file is absent or a line fails to load, setalldefault and Savedata rebuild it and
' loading starts again. adjuscaption places and colours one camera's caption and starts that
' camera's recording when recording is on and t3c6 or the camera's own checkbox is checked.
Imports System.Threading
Imports AForge.Vision.Motion
Imports AForge.Video.DirectShow

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles camera numbers 1 to 4, and any other value does nothing. Each camera has two caption
    ''' labels: lbcamN is used when the camera's panel sits directly in Panel5, and lbcamNa is used
    ''' otherwise. Either label is moved to the panel's top-left corner. A red "[Rec]" caption and a
    ''' StartRecording call happen only when recordingon is True and t3c6 or the camera's own
    ''' checkbox is checked. Otherwise the caption is plain white text.
    ''' </summary>
    Private Sub adjuscaption(ByVal camno As Integer)
        If camno = 1 Then
            If Panel1.Parent.Name = "Panel5" Then
                lbcam1.Visible = True
                ' Only camera 1's Panel5 caption is raised above its sibling controls; the other
                ' captions keep their current z-order.
                lbcam1.BringToFront()
                lbcam1.Left = Panel1.Left
                lbcam1.Top = Panel1.Top
                If recordingon = True Then
                    ' t3c6 applies to every camera, while t3c7, t3c8, t3c9 and t3c10 each apply to
                    ' one camera, cameras 1 to 4 in turn.
                    If t3c6.Checked = True Or t3c7.Checked = True Then
                        lbcam1.Text = "CAM 1 [Rec]"
                        lbcam1.ForeColor = Color.Red
                        CamMonitor1.RecordingPath = ""
                        CamMonitor1.StartRecording()
                    Else
                        lbcam1.Text = "CAM 1"
                        lbcam1.ForeColor = Color.White
                    End If
                Else
                    lbcam1.Text = "CAM 1"
                    lbcam1.ForeColor = Color.White
                End If
            Else
                ' Panel1 is hosted somewhere other than Panel5, so the alternate lbcam1a caption
                ' is positioned and shown instead.
                lbcam1a.Left = Panel1.Left
                lbcam1a.Top = Panel1.Top
                lbcam1a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c7.Checked = True Then
                        lbcam1a.Text = "CAM 1 [Rec]"
                        lbcam1a.ForeColor = Color.Red
                        CamMonitor1.RecordingPath = ""
                        CamMonitor1.StartRecording()
                    Else
                        lbcam1a.Text = "CAM 1"
                        lbcam1a.ForeColor = Color.White
                    End If
                Else
                    lbcam1a.Text = "CAM 1"
                    lbcam1a.ForeColor = Color.White
                End If
            End If
        End If
        ' Camera 2 follows the same pattern, with t3c8 as its own recording checkbox.
        If camno = 2 Then
            If Panel2.Parent.Name = "Panel5" Then
                lbcam2.Left = Panel2.Left
                lbcam2.Top = Panel2.Top
                lbcam2.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c8.Checked = True Then
                        lbcam2.Text = "CAM 2 [Rec]"
                        lbcam2.ForeColor = Color.Red
                        CamMonitor2.RecordingPath = ""
                        CamMonitor2.StartRecording()
                    Else
                        lbcam2.Text = "CAM 2"
                        lbcam2.ForeColor = Color.White
                    End If
                Else
                    lbcam2.Text = "CAM 2"
                    lbcam2.ForeColor = Color.White
                End If
            Else
                lbcam2a.Left = Panel2.Left
                lbcam2a.Top = Panel2.Top
                lbcam2a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c8.Checked = True Then
                        lbcam2a.Text = "CAM 2 [Rec]"
                        lbcam2a.ForeColor = Color.Red
                        CamMonitor2.RecordingPath = ""
                        CamMonitor2.StartRecording()
                    Else
                        lbcam2a.Text = "CAM 2"
                        lbcam2a.ForeColor = Color.White
                    End If
                Else
                    lbcam2a.Text = "CAM 2"
                    lbcam2a.ForeColor = Color.White
                End If
            End If
        End If
        ' Camera 3 follows the same pattern, with t3c9 as its own recording checkbox.
        If camno = 3 Then
            If Panel3.Parent.Name = "Panel5" Then
                lbcam3.Left = Panel3.Left
                lbcam3.Top = Panel3.Top
                lbcam3.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c9.Checked = True Then
                        lbcam3.Text = "CAM 3 [Rec]"
                        lbcam3.ForeColor = Color.Red
                        CamMonitor3.RecordingPath = ""
                        CamMonitor3.StartRecording()
                    Else
                        lbcam3.Text = "CAM 3"
                        lbcam3.ForeColor = Color.White
                    End If
                Else
                    lbcam3.Text = "CAM 3"
                    lbcam3.ForeColor = Color.White
                End If
            Else
                lbcam3a.Left = Panel3.Left
                lbcam3a.Top = Panel3.Top
                lbcam3a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c9.Checked = True Then
                        lbcam3a.Text = "CAM 3 [Rec]"
                        lbcam3a.ForeColor = Color.Red
                        CamMonitor3.RecordingPath = ""
                        CamMonitor3.StartRecording()
                    Else
                        lbcam3a.Text = "CAM 3"
                        lbcam3a.ForeColor = Color.White
                    End If
                Else
                    lbcam3a.Text = "CAM 3"
                    lbcam3a.ForeColor = Color.White
                End If
            End If
        End If
        ' Camera 4 follows the same pattern, with t3c10 as its own recording checkbox.
        If camno = 4 Then
            If Panel4.Parent.Name = "Panel5" Then
                lbcam4.Left = Panel4.Left
                lbcam4.Top = Panel4.Top
                lbcam4.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c10.Checked = True Then
                        lbcam4.Text = "CAM 4 [Rec]"
                        lbcam4.ForeColor = Color.Red
                        CamMonitor4.RecordingPath = ""
                        CamMonitor4.StartRecording()
                    Else
                        lbcam4.Text = "CAM 4"
                        lbcam4.ForeColor = Color.White
                    End If
                Else
                    lbcam4.Text = "CAM 4"
                    lbcam4.ForeColor = Color.White
                End If
            Else
                lbcam4a.Left = Panel4.Left
                lbcam4a.Top = Panel4.Top
                lbcam4a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c10.Checked = True Then
                        lbcam4a.Text = "CAM 4 [Rec]"
                        lbcam4a.ForeColor = Color.Red
                        CamMonitor4.RecordingPath = ""
                        CamMonitor4.StartRecording()
                    Else
                        lbcam4a.Text = "CAM 4"
                        lbcam4a.ForeColor = Color.White
                    End If
                Else
                    lbcam4a.Text = "CAM 4"
                    lbcam4a.ForeColor = Color.White
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Loads the optional schedule into the t8c13 grid, then pushes every saved setting into its
    ''' control and applies the settings that drive Timer3, the title, the group boxes and frmshe.
    ''' </summary>
    Private Sub getdefault()
        ' The schedule file is optional; without it, rs1 and the grid keep whatever they already
        ' hold.
        If IO.File.Exists(Application.StartupPath & "\shed.mul") Then
            decrypt(Application.StartupPath & "\shed.mul")
            Dim k As New IO.StreamReader(Application.StartupPath & "\shed.mul", False)
            rs1.Rows.Clear()
            ' Each line is split on "|" and its first five fields go to columns c1 to c5, so
            ' "a|b|c|d|e" gives c1 = "a" through c5 = "e". A line needs at least five fields, and
            ' any extra fields are ignored.
            Do While k.Peek <> -1
                Dim items() As String = Split(k.ReadLine(), "|")
                Dim row As DataRow = rs1.NewRow
                row.Item("c1") = items(0)
                row.Item("c2") = items(1)
                row.Item("c3") = items(2)
                row.Item("c4") = items(3)
                row.Item("c5") = items(4)
                rs1.Rows.Add(row)
                ' The grid is rebound and its headers and widths are reapplied for every row read,
                ' so an empty schedule file leaves the grid unbound.
                t8c13.DataSource = rs1

                t8c13.Columns(0).HeaderText = "Sr. No."
                t8c13.Columns(0).Width = 73
                t8c13.Columns(1).HeaderText = "Action"
                t8c13.Columns(1).Width = 225
                t8c13.Columns(2).HeaderText = "Day"
                t8c13.Columns(2).Width = 60
                t8c13.Columns(3).HeaderText = "Time"
                t8c13.Columns(3).Width = 85
                t8c13.Columns(4).HeaderText = "Weekday"
                t8c13.Columns(4).Width = 232
            Loop
            k.Close()
            ' The schedule file stays decrypted only between the decrypt call above and this call.
            encrypt(Application.StartupPath & "\shed.mul")
        End If

        ' An existing settings file skips straight to loading; otherwise defaults are applied and
        ' written first.
        If IO.File.Exists(Application.StartupPath & "\settings.mul") Then GoTo loadsettings
' Ply is also the target of the Catch below. After any failure while reading, the settings are
' reset to defaults, saved, and then execution falls through to loadsettings to read them again.
Ply:
        setalldefault()
        Savedata()
loadsettings:

        decrypt(Application.StartupPath & "\settings.mul")

        Dim kr As New IO.StreamReader(Application.StartupPath & "\settings.mul", False)

        ' Each ReadLine feeds the next control, with implicit conversion from text to Boolean or
        ' number. Text that does not convert, or a value outside a control's range, jumps to the
        ' Catch.
        Try
            t1c1.Checked = kr.ReadLine
            t1c2.Checked = kr.ReadLine
            t1c3.Text = kr.ReadLine
            t1c4.Checked = kr.ReadLine
            t1c5.Value = kr.ReadLine
            t1c6.Checked = kr.ReadLine

            t2c3.Value = kr.ReadLine
            t2c6.Value = kr.ReadLine
            t2c9.Value = kr.ReadLine
            t2c12.Value = kr.ReadLine
            ' Captions embed the value just read; for example, a value of 5 gives "Decrease camera
            ' speed (5)".
            t2c2.Text = "Decrease camera speed (" & t2c3.Value & ")"
            t2c5.Text = "Decrease camera speed (" & t2c6.Value & ")"
            t2c8.Text = "Decrease camera speed (" & t2c9.Value & ")"
            t2c11.Text = "Decrease camera speed (" & t2c12.Value & ")"

            t3c1.Value = kr.ReadLine
            t3c2.Text = kr.ReadLine
            t3c4.Value = kr.ReadLine
            t4c1.Checked = kr.ReadLine
            ' An unchecked t4c1 selects t4c9 instead; t4c9 is never unchecked here.
            If t4c1.Checked = False Then t4c9.Checked = True

            t4c2.Value = kr.ReadLine
            t4c3.Checked = kr.ReadLine
            t4c4.Text = kr.ReadLine
            t4c6.Value = kr.ReadLine
            t4c8.Value = kr.ReadLine
            t4c5.Text = "Area sensitivity (" & t4c6.Value & ")"
            t4c7.Text = "Color sensitivity (" & t4c8.Value & ")"

            t4c10.Value = kr.ReadLine
            t4c11.Checked = kr.ReadLine
            t4c12.Checked = kr.ReadLine
            t4c14.Value = kr.ReadLine
            t4c16.Value = kr.ReadLine
            t4c13.Text = "Area sensitivity (" & t4c14.Value & ")"
            t4c15.Text = "Color sensitivity (" & t4c16.Value & ")"

            t5c1.Value = kr.ReadLine
            t6c1.Text = kr.ReadLine
            t6c2.Text = kr.ReadLine
            ' This line holds a comma list that fills whichever of t6c3 to t6c7 are still empty,
            ' at most five entries. The next five reads then assign those same boxes from their
            ' own lines.
            Dim getc() As String = Split(kr.ReadLine, ",")
            For i = 0 To getc.Length - 1
                If t6c3.Text = "" Then
                    t6c3.Text = getc(i)
                ElseIf t6c4.Text = "" Then
                    t6c4.Text = getc(i)
                ElseIf t6c5.Text = "" Then
                    t6c5.Text = getc(i)
                ElseIf t6c6.Text = "" Then
                    t6c6.Text = getc(i)
                ElseIf t6c7.Text = "" Then
                    t6c7.Text = getc(i)

                End If
            Next
            t6c3.Text = kr.ReadLine
            t6c4.Text = kr.ReadLine
            t6c5.Text = kr.ReadLine
            t6c6.Text = kr.ReadLine
            t6c7.Text = kr.ReadLine
            t6c8.Text = kr.ReadLine

            t7c1.Checked = kr.ReadLine
            t7c2.Checked = kr.ReadLine
            t7c3.Text = kr.ReadLine

            t5c4.Text = kr.ReadLine
            t5c6.Value = kr.ReadLine
            t4c18.Value = kr.ReadLine
            t3c6.Checked = kr.ReadLine
            t3c7.Checked = kr.ReadLine
            t3c8.Checked = kr.ReadLine
            t3c9.Checked = kr.ReadLine
            t3c10.Checked = kr.ReadLine
            t5c8.Checked = kr.ReadLine
            t5c9.Checked = kr.ReadLine
            t5c10.Checked = kr.ReadLine
            t5c11.Checked = kr.ReadLine
            t5c12.Checked = kr.ReadLine
            t5c13.Text = kr.ReadLine
            t4c19.Checked = kr.ReadLine
            t4c20.Checked = kr.ReadLine
            t4c21.Checked = kr.ReadLine
            t4c22.Checked = kr.ReadLine
            t4c23.Checked = kr.ReadLine
            t8c15.Checked = kr.ReadLine
            t6c13.Checked = kr.ReadLine
            t6c14.Checked = kr.ReadLine
            t1c8.Value = kr.ReadLine
            t2c14.Text = kr.ReadLine
            t10c1.Checked = kr.ReadLine
            t3c11.Text = kr.ReadLine
            t3c12.Checked = kr.ReadLine
            t3c13.Text = kr.ReadLine
            t4c24.Checked = kr.ReadLine
            t4c25.Text = kr.ReadLine
            t3c14.Checked = kr.ReadLine
            t4c26.Checked = kr.ReadLine
            ' GroupBox1 and GroupBox2 are disabled while t8c15 is unchecked; nothing here
            ' re-enables them when it is checked.
            If t8c15.Checked = False Then
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
            End If
            t10c3.Checked = kr.ReadLine
            ' This line holds comma-separated item indexes to tick in chlist. For example, "0,2,"
            ' ticks items 0 and 2 and skips the empty trailing entry, while "none" or an empty
            ' line unchecks t3c12 instead.
            Dim d As String = kr.ReadLine
            If d = "none" Or d = "" Then
                t3c12.Checked = False
            Else
                ' All items are cleared first so only the saved indexes end up checked. An index
                ' outside the list is swallowed by the empty Catch, and the indexes before it stay
                ' applied.
                Try
                    For i = 0 To chlist.Items.Count - 1
                        chlist.SetItemChecked(i, False)
                    Next

                    Dim cvb() As String = Split(d, ",")
                    For i = 0 To cvb.Length - 1
                        If cvb(i) <> "" Then
                            chlist.SetItemChecked(Val(cvb(i)), True)
                        End If
                    Next
                Catch : End Try
            End If
            ' chlist1 uses the same index-list format, and t4c24 is unchecked when nothing is
            ' saved.
            Dim d1 As String = kr.ReadLine
            If d1 = "none" Or d1 = "" Then
                t4c24.Checked = False
            Else
                Try
                    For i = 0 To chlist1.Items.Count - 1
                        chlist1.SetItemChecked(i, False)
                    Next

                    Dim cvb1() As String = Split(d1, ",")
                    For i = 0 To cvb1.Length - 1
                        If cvb1(i) <> "" Then
                            chlist1.SetItemChecked(Val(cvb1(i)), True)
                        End If
                    Next
                Catch : End Try
            End If
            t3c15.Text = kr.ReadLine
            t6c17.Text = kr.ReadLine
            t3c16.Checked = kr.ReadLine
            t5c14.Text = kr.ReadLine
            t2c30.Checked = kr.ReadLine
            ' The performance text selects Timer3's interval: 300, 150 or 75 ms for low, medium or
            ' live. The timer is disabled around the change and then re-enabled, and any other
            ' text leaves it untouched.
            If t2c14.Text = "Low (Minimum CPU Load)" Then
                Timer3.Enabled = False
                Timer3.Interval = 300
                Timer3.Enabled = True
            ElseIf t2c14.Text = "Medium (Normal CPU Load)" Then
                Timer3.Enabled = False
                Timer3.Interval = 150
                Timer3.Enabled = True
            ElseIf t2c14.Text = "Live (High CPU Load)" Then
                Timer3.Enabled = False
                Timer3.Interval = 75
                Timer3.Enabled = True
            End If
            ' The window title shows the selected performance text in brackets.
            Me.Text = "Telderel Watchman 1.8.1 [" & t2c14.Text & "]"
            If t8c15.Checked = False Then
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ' frmshe is closed when t8c15 is unchecked and shown otherwise.
                frmshe.Close()
            Else
                frmshe.Show()
            End If

        Catch ex As Exception
            ' On any read or conversion error, the reader is closed and control returns to Ply.
            ' The settings are then rebuilt from defaults, saved and read again, overwriting any
            ' controls already set from the failed pass.
            kr.Close()
            GoTo Ply
        End Try
        kr.Close()
        ' Reached only after a full successful read; the settings file is re-encrypted once the
        ' reader has been closed.
        encrypt(Application.StartupPath & "\settings.mul")
    End Sub

End Class
