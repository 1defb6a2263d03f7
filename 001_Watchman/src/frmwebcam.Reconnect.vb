' Two timer handlers watch up to four local video-capture slots and rebuild the capture for any
' slot whose frame flag is still False when the timer fires. Each tick re-enumerates the
' DirectShow video input devices. For each slot whose panel is tagged "webcam" and whose number
' fits within ListBox1's item count, it stops the old monitor, shows a red "Connecting..." label,
' and builds a new VideoCaptureDevice and CameraMonitor bound to the matching device index and
' display. Timer5 is a recurring watchdog that clears each healthy slot's flag so the next tick
' can spot a stall, while Timer6 retries without clearing flags and switches itself off once every
' listed slot has its flag set or is tagged "ip". Slot n always maps to device n−1 in the fresh
' enumeration, so the order of that list decides which camera appears in which panel.
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Watchdog pass made of four independent If blocks, one per slot, each gated by
    ''' ListBox1.Items.Count being at least the slot number. With 3 items, slots 1, 2 and 3 are
    ''' checked and slot 4 is skipped. A slot is rebuilt when its flag is False. Otherwise the flag
    ''' is cleared, so it must be set True again before the next tick to avoid a rebuild.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ' Re-enumerated on every tick so the device indexes used below reflect the devices present
        ' right now; Timer6 re-enumerates into the same field.
        webcam = New AForge.Video.DirectShow.FilterInfoCollection(AForge.Video.DirectShow.FilterCategory.VideoInputDevice)
        If Me.ListBox1.Items.Count >= 1 Then
            ' Only slots showing a local capture device are handled; a panel with any other tag,
            ' such as "ip", is left untouched.
            If Me.Panel1.Tag = "webcam" Then
                ' False means the flag has not been set since the previous tick cleared it, so the
                ' slot is treated as stalled and rebuilt.
                If CamMonitor1.newframestat = False Then
                    ' Stopping and relabelling share one Try with an empty Catch, so a failure in
                    ' StopCapture skips the label update but never blocks the rebuild in the
                    ' following Try.
                    Try
                        CamMonitor1.StopCapture()
                        ' The panel's current parent picks which label is used: lbcam1 when hosted
                        ' in Panel5, lbcam1a otherwise. Either one gets the same red
                        ' "Connecting..." text and is moved to the front of its container's
                        ' z-order.
                        If Me.Panel1.Parent.Name = "Panel5" Then
                            Me.lbcam1.Text = "Connecting..."
                            Me.lbcam1.ForeColor = Color.Red
                            Me.lbcam1.BringToFront()
                        Else
                            Me.lbcam1a.Text = "Connecting..."
                            Me.lbcam1a.ForeColor = Color.Red
                            Me.lbcam1a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        ' Cleared on the old monitor before it is replaced. If the next line
                        ' throws, this old instance stays in CamMonitor1 with capture stopped and
                        ' the flag False, so the following tick tries again.
                        CamMonitor1.newframestat = False
                        ' Slot 1 uses device index 0. If fewer devices are enumerated than
                        ' ListBox1 has items, Item throws, the empty Catch swallows it, and the
                        ' slot keeps its previous monitor until a later tick finds the device.
                        vidcap1 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(0).MonikerString)
                        ' The new monitor is tied to this slot's display reference and named by
                        ' concatenation, giving "Camera1". The old monitor is simply dropped after
                        ' the StopCapture above.
                        CamMonitor1 = New CameraMonitor1(Me.DisplayReference1, vidcap1, "Camera" & 1)
                        ' Caption and per-camera settings run only after the new monitor is
                        ' assigned, so they act on the rebuilt slot. If either throws, the monitor
                        ' has still been replaced.
                        Me.adjuscaption(1)
                        Me.campera(1)
                    Catch ex As Exception

                    End Try
                Else
                    ' A healthy slot is reset here, so the check on the next tick depends on the
                    ' flag being set True again in between.
                    CamMonitor1.newframestat = False
                End If
            End If
        End If

        ' Same pattern for slot 2, using device index 1, lbcam2/lbcam2a and CamMonitor2. It runs
        ' whether or not slot 1 was rebuilt and needs at least two items in ListBox1.
        If Me.ListBox1.Items.Count >= 2 Then
            If Me.Panel2.Tag = "webcam" Then
                If CamMonitor2.newframestat = False Then
                    Try
                        CamMonitor2.StopCapture()
                        If Me.Panel2.Parent.Name = "Panel5" Then
                            Me.lbcam2.Text = "Connecting..."
                            Me.lbcam2.ForeColor = Color.Red
                            Me.lbcam2.BringToFront()
                        Else
                            Me.lbcam2a.Text = "Connecting..."
                            Me.lbcam2a.ForeColor = Color.Red
                            Me.lbcam2a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor2.newframestat = False
                        vidcap2 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(1).MonikerString)
                        CamMonitor2 = New CameraMonitor2(Me.DisplayReference2, vidcap2, "Camera" & 2)
                        Me.adjuscaption(2)
                        Me.campera(2)
                    Catch ex As Exception

                    End Try
                Else
                    CamMonitor2.newframestat = False
                End If
            End If
        End If

        ' Slot 3 uses device index 2 and needs at least three items in ListBox1.
        If Me.ListBox1.Items.Count >= 3 Then
            If Me.Panel3.Tag = "webcam" Then
                If CamMonitor3.newframestat = False Then
                    Try
                        CamMonitor3.StopCapture()
                        If Me.Panel3.Parent.Name = "Panel5" Then
                            Me.lbcam3.Text = "Connecting..."
                            Me.lbcam3.ForeColor = Color.Red
                            Me.lbcam3.BringToFront()
                        Else
                            Me.lbcam3a.Text = "Connecting..."
                            Me.lbcam3a.ForeColor = Color.Red
                            Me.lbcam3a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor3.newframestat = False
                        vidcap3 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(2).MonikerString)
                        CamMonitor3 = New CameraMonitor3(Me.DisplayReference3, vidcap3, "Camera" & 3)
                        Me.adjuscaption(3)
                        Me.campera(3)
                    Catch ex As Exception

                    End Try
                Else
                    CamMonitor3.newframestat = False
                End If
            End If
        End If

        ' Slot 4 uses device index 3. No slot beyond the fourth is ever checked, however many
        ' items ListBox1 holds.
        If Me.ListBox1.Items.Count >= 4 Then
            If Me.Panel4.Tag = "webcam" Then
                If CamMonitor4.newframestat = False Then
                    Try
                        CamMonitor4.StopCapture()
                        If Me.Panel4.Parent.Name = "Panel5" Then
                            Me.lbcam4.Text = "Connecting..."
                            Me.lbcam4.ForeColor = Color.Red
                            Me.lbcam4.BringToFront()
                        Else
                            Me.lbcam4a.Text = "Connecting..."
                            Me.lbcam4a.ForeColor = Color.Red
                            Me.lbcam4a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor4.newframestat = False
                        vidcap4 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(3).MonikerString)
                        CamMonitor4 = New CameraMonitor4(Me.DisplayReference4, vidcap4, "Camera" & 4)
                        Me.adjuscaption(4)
                        Me.campera(4)
                    Catch ex As Exception

                    End Try
                Else
                    CamMonitor4.newframestat = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Retry loop that picks a single branch by the exact ListBox1 count (1 to 4). It rebuilds
    ''' every "webcam" slot whose flag is False and never clears a flag itself. It disables itself
    ''' once all slots in that branch are satisfied. With any other count no slot is touched, but
    ''' campera() at the end still runs.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        webcam = New AForge.Video.DirectShow.FilterInfoCollection(AForge.Video.DirectShow.FilterCategory.VideoInputDevice)
        ' With exactly one item only slot 1 is considered, and the timer stops from the Else
        ' branch once slot 1's flag is True.
        If Me.ListBox1.Items.Count = 1 Then
            If Me.Panel1.Tag = "webcam" Then
                If CamMonitor1.newframestat = False Then
                    Try
                        CamMonitor1.StopCapture()
                        If Me.Panel1.Parent.Name = "Panel5" Then
                            Me.lbcam1.Text = "Connecting..."
                            Me.lbcam1.ForeColor = Color.Red
                            Me.lbcam1.BringToFront()
                        Else
                            Me.lbcam1a.Text = "Connecting..."
                            Me.lbcam1a.ForeColor = Color.Red
                            Me.lbcam1a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor1.newframestat = False
                        ' Same rebuild as in Timer5: slot 1 always takes device index 0 from the
                        ' enumeration made at the top of this tick.
                        vidcap1 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(0).MonikerString)
                        CamMonitor1 = New CameraMonitor1(Me.DisplayReference1, vidcap1, "Camera" & 1)
                        Me.adjuscaption(1)
                        Me.campera(1)
                    Catch ex As Exception

                    End Try
                Else
                    ' Reached only when slot 1 is tagged "webcam" and its flag is already True on
                    ' this tick.
                    Timer6.Enabled = False
                End If
            End If
        ElseIf Me.ListBox1.Items.Count = 2 Then
            ' There is no per-slot Else here; whether to stop is decided only after both slots are
            ' processed, in the combined check below.
            If Me.Panel1.Tag = "webcam" Then
                If CamMonitor1.newframestat = False Then
                    Try
                        CamMonitor1.StopCapture()
                        If Me.Panel1.Parent.Name = "Panel5" Then
                            Me.lbcam1.Text = "Connecting..."
                            Me.lbcam1.ForeColor = Color.Red
                            Me.lbcam1.BringToFront()
                        Else
                            Me.lbcam1a.Text = "Connecting..."
                            Me.lbcam1a.ForeColor = Color.Red
                            Me.lbcam1a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor1.newframestat = False
                        vidcap1 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(0).MonikerString)
                        CamMonitor1 = New CameraMonitor1(Me.DisplayReference1, vidcap1, "Camera" & 1)
                        Me.adjuscaption(1)
                        Me.campera(1)
                    Catch ex As Exception

                    End Try
                End If
            End If

            ' Slot 2 is processed even if slot 1 was just rebuilt, so both can restart on the same
            ' tick.
            If Me.Panel2.Tag = "webcam" Then
                If CamMonitor2.newframestat = False Then
                    Try
                        CamMonitor2.StopCapture()
                        If Me.Panel2.Parent.Name = "Panel5" Then
                            Me.lbcam2.Text = "Connecting..."
                            Me.lbcam2.ForeColor = Color.Red
                            Me.lbcam2.BringToFront()
                        Else
                            Me.lbcam2a.Text = "Connecting..."
                            Me.lbcam2a.ForeColor = Color.Red
                            Me.lbcam2a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor2.newframestat = False
                        vidcap2 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(1).MonikerString)
                        CamMonitor2 = New CameraMonitor2(Me.DisplayReference2, vidcap2, "Camera" & 2)
                        Me.adjuscaption(2)
                        Me.campera(2)
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' The timer stops only when each slot is either flagged True or tagged "ip". A slot
            ' rebuilt on this tick counts only if its new monitor's flag already reads True. VB's
            ' Or and And evaluate every operand, so all flags are read each time. Example: slot 1
            ' flag True and slot 2 tagged "ip" gives True And True, so the timer is disabled.
            If (CamMonitor1.newframestat Or Me.Panel1.Tag = "ip") And (CamMonitor2.newframestat Or Me.Panel2.Tag = "ip") Then
                Timer6.Enabled = False
            End If
        ElseIf Me.ListBox1.Items.Count = 3 Then
            ' With three items, slots 1 to 3 each get the same stop, relabel and rebuild sequence
            ' as in Timer5, on device indexes 0, 1 and 2.
            If Me.Panel1.Tag = "webcam" Then
                If CamMonitor1.newframestat = False Then
                    Try
                        CamMonitor1.StopCapture()
                        If Me.Panel1.Parent.Name = "Panel5" Then
                            Me.lbcam1.Text = "Connecting..."
                            Me.lbcam1.ForeColor = Color.Red
                            Me.lbcam1.BringToFront()
                        Else
                            Me.lbcam1a.Text = "Connecting..."
                            Me.lbcam1a.ForeColor = Color.Red
                            Me.lbcam1a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor1.newframestat = False
                        vidcap1 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(0).MonikerString)
                        CamMonitor1 = New CameraMonitor1(Me.DisplayReference1, vidcap1, "Camera" & 1)
                        Me.adjuscaption(1)
                        Me.campera(1)
                    Catch ex As Exception

                    End Try
                End If
            End If

            If Me.Panel2.Tag = "webcam" Then
                If CamMonitor2.newframestat = False Then
                    Try
                        CamMonitor2.StopCapture()
                        If Me.Panel2.Parent.Name = "Panel5" Then
                            Me.lbcam2.Text = "Connecting..."
                            Me.lbcam2.ForeColor = Color.Red
                            Me.lbcam2.BringToFront()
                        Else
                            Me.lbcam2a.Text = "Connecting..."
                            Me.lbcam2a.ForeColor = Color.Red
                            Me.lbcam2a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor2.newframestat = False
                        vidcap2 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(1).MonikerString)
                        CamMonitor2 = New CameraMonitor2(Me.DisplayReference2, vidcap2, "Camera" & 2)
                        Me.adjuscaption(2)
                        Me.campera(2)
                    Catch ex As Exception

                    End Try
                End If
            End If
            If Me.Panel3.Tag = "webcam" Then
                If CamMonitor3.newframestat = False Then
                    Try
                        CamMonitor3.StopCapture()
                        If Me.Panel3.Parent.Name = "Panel5" Then
                            Me.lbcam3.Text = "Connecting..."
                            Me.lbcam3.ForeColor = Color.Red
                            Me.lbcam3.BringToFront()
                        Else
                            Me.lbcam3a.Text = "Connecting..."
                            Me.lbcam3a.ForeColor = Color.Red
                            Me.lbcam3a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor3.newframestat = False
                        vidcap3 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(2).MonikerString)
                        CamMonitor3 = New CameraMonitor3(Me.DisplayReference3, vidcap3, "Camera" & 3)
                        Me.adjuscaption(3)
                        Me.campera(3)
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' Same all-slots condition extended to slot 3; one stalled "webcam" slot keeps the
            ' timer running for another tick.
            If (CamMonitor1.newframestat Or Me.Panel1.Tag = "ip") And (CamMonitor2.newframestat Or Me.Panel2.Tag = "ip") And (CamMonitor3.newframestat Or Me.Panel3.Tag = "ip") Then
                Timer6.Enabled = False
            End If

        ElseIf Me.ListBox1.Items.Count = 4 Then
            ' With four items every slot is handled, on device indexes 0 to 3.
            If Me.Panel1.Tag = "webcam" Then
                If CamMonitor1.newframestat = False Then
                    Try
                        CamMonitor1.StopCapture()
                        If Me.Panel1.Parent.Name = "Panel5" Then
                            Me.lbcam1.Text = "Connecting..."
                            Me.lbcam1.ForeColor = Color.Red
                            Me.lbcam1.BringToFront()
                        Else
                            Me.lbcam1a.Text = "Connecting..."
                            Me.lbcam1a.ForeColor = Color.Red
                            Me.lbcam1a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor1.newframestat = False
                        vidcap1 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(0).MonikerString)
                        CamMonitor1 = New CameraMonitor1(Me.DisplayReference1, vidcap1, "Camera" & 1)
                        Me.adjuscaption(1)
                        Me.campera(1)
                    Catch ex As Exception

                    End Try
                End If
            End If

            If Me.Panel2.Tag = "webcam" Then
                If CamMonitor2.newframestat = False Then
                    Try
                        CamMonitor2.StopCapture()
                        If Me.Panel2.Parent.Name = "Panel5" Then
                            Me.lbcam2.Text = "Connecting..."
                            Me.lbcam2.ForeColor = Color.Red
                            Me.lbcam2.BringToFront()
                        Else
                            Me.lbcam2a.Text = "Connecting..."
                            Me.lbcam2a.ForeColor = Color.Red
                            Me.lbcam2a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor2.newframestat = False
                        vidcap2 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(1).MonikerString)
                        CamMonitor2 = New CameraMonitor2(Me.DisplayReference2, vidcap2, "Camera" & 2)
                        Me.adjuscaption(2)
                        Me.campera(2)
                    Catch ex As Exception

                    End Try
                End If
            End If

            If Me.Panel3.Tag = "webcam" Then
                If CamMonitor3.newframestat = False Then
                    Try
                        CamMonitor3.StopCapture()
                        If Me.Panel3.Parent.Name = "Panel5" Then
                            Me.lbcam3.Text = "Connecting..."
                            Me.lbcam3.ForeColor = Color.Red
                            Me.lbcam3.BringToFront()
                        Else
                            Me.lbcam3a.Text = "Connecting..."
                            Me.lbcam3a.ForeColor = Color.Red
                            Me.lbcam3a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor3.newframestat = False
                        vidcap3 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(2).MonikerString)
                        CamMonitor3 = New CameraMonitor3(Me.DisplayReference3, vidcap3, "Camera" & 3)
                        Me.adjuscaption(3)
                        Me.campera(3)
                    Catch ex As Exception

                    End Try
                End If
            End If

            ' Slot 4 mirrors Timer5's slot-4 block, using CamMonitor4 with lbcam4 or lbcam4a
            ' depending on the panel's parent.
            If Me.Panel4.Tag = "webcam" Then
                If CamMonitor4.newframestat = False Then
                    Try
                        CamMonitor4.StopCapture()
                        If Me.Panel4.Parent.Name = "Panel5" Then
                            Me.lbcam4.Text = "Connecting..."
                            Me.lbcam4.ForeColor = Color.Red
                            Me.lbcam4.BringToFront()
                        Else
                            Me.lbcam4a.Text = "Connecting..."
                            Me.lbcam4a.ForeColor = Color.Red
                            Me.lbcam4a.BringToFront()
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        CamMonitor4.newframestat = False
                        vidcap4 = New AForge.Video.DirectShow.VideoCaptureDevice(webcam.Item(3).MonikerString)
                        CamMonitor4 = New CameraMonitor4(Me.DisplayReference4, vidcap4, "Camera" & 4)
                        Me.adjuscaption(4)
                        Me.campera(4)
                    Catch ex As Exception

                    End Try
                End If
            End If

            ' All four slots must be flagged True or tagged "ip" before the timer disables itself.
            If (CamMonitor1.newframestat Or Me.Panel1.Tag = "ip") And (CamMonitor2.newframestat Or Me.Panel2.Tag = "ip") And (CamMonitor3.newframestat Or Me.Panel3.Tag = "ip") And (CamMonitor4.newframestat Or Me.Panel4.Tag = "ip") Then
                Timer6.Enabled = False
            End If

        End If
        ' Called on every tick after whichever branch ran, even when the timer has just disabled
        ' itself. This call takes no slot number, unlike the per-slot calls above.
        Me.campera()
    End Sub

End Class
