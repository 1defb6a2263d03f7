Namespace ScreenShot
    ''' <summary>
    ''' Screen capture helper that motion detection makes before taking a snapshot; the snapshots themselves are
    ''' the camera frames, so it holds nothing.
    ''' </summary>
    Public Class ScreenCapture
    End Class
End Namespace
