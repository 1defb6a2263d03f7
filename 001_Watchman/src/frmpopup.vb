''' <summary>
''' Shows a notification form that slides up into the screen's bottom-right corner, stays on top,
''' and slides back down and closes when either button is pressed. Timer1 drives the rise and Timer2
''' the fall. Both buttons clear frmwebcam.popupshow before the form leaves.
''' </summary>
Public Class frmpopup

    Private Sub frmpopup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts one full form height below the screen's bottom edge, so the form stays hidden
        ' until Timer1 raises it.
        Me.Top = My.Computer.Screen.Bounds.Height + Me.Height
        Me.Left = My.Computer.Screen.Bounds.Width - Me.Width
        TopMost = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Rises 5 pixels per tick until its bottom edge meets the screen's bottom edge. For
        ' example, with a screen height of 768 and a form height of 100, Top falls from 868 to
        ' 668.
        If Me.Top > My.Computer.Screen.Bounds.Height - Me.Height Then
            Me.Top = Me.Top - 5
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Drops 10 pixels per tick back to its hidden starting height, then closes.
        If Me.Top < My.Computer.Screen.Bounds.Height + Me.Height Then
            Me.Top = Me.Top + 10
        Else
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmwebcam.popupshow = False
        Timer2.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' When frmwebcam is disabled the click does nothing: clickupdate is not called and the
        ' popup stays open.
        If frmwebcam.Enabled = True Then
            frmwebcam.clickupdate()
            frmwebcam.popupshow = False
            Timer2.Enabled = True
        End If
    End Sub
End Class
