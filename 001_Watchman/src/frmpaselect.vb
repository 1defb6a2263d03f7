''' <summary>
''' Chooses among the three players: recorded stills (frmplyr), recorded videos by camera and date (videoplayer)
''' and audio recordings (frmaudplyr).
''' </summary>
Public Class frmpaselect

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmplyr.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        videoplayer.Show()
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        frmaudplyr.Show()
        Me.Close()
    End Sub
End Class
