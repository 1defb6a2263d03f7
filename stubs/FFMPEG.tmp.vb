' TEMPORARY compile skeleton; replaced by AForge.Video.FFMPEG.vb
Namespace AForge.Video.FFMPEG
    Public Class VideoFileWriter
        Public Sub Open(ByVal fileName As String, ByVal width As Integer, ByVal height As Integer, ByVal frameRate As Integer)
        End Sub
        Public Sub WriteVideoFrame(ByVal frame As Bitmap)
        End Sub
        Public Sub Close()
        End Sub
    End Class
    Public Class VideoFileReader
        Public Sub Open(ByVal fileName As String)
        End Sub
        Public Function ReadVideoFrame() As Bitmap
            Return Nothing
        End Function
        Public Sub Close()
        End Sub
    End Class
End Namespace
