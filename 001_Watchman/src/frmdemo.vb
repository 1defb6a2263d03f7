''' <summary>
''' Small fixed-size window, centred in the screen's working area on load, where one button opens a
''' web page through the shell's default handler and the other closes the window.
''' </summary>
Public Class frmdemo

    Private Sub frmdemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 608
        Me.Height = 311
        Me.Left = (My.Computer.Screen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (My.Computer.Screen.WorkingArea.Height - Me.Height) / 2
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ln As String = "http://www.vendor.example/pricing.php?b=b"
        System.Diagnostics.Process.Start(ln)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
