' Stand-in for AForge.Video.DirectShow: the webcam is a device that this machine lacks. The environment variable
' WATCHMAN_WEBCAMS names a folder with one subfolder of image files per camera; each subfolder is one device, which
' raises NewFrame with its images in turn (read anew each time, so they can be changed) at a steady rate. With no
' setting there is no webcam.
Imports System.IO

Namespace AForge.Video.DirectShow

    Public Class FilterCategory
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    Public Class FilterInfo
        Public ReadOnly Name As String
        Public ReadOnly MonikerString As String

        Public Sub New(ByVal monikerString As String)
            Me.MonikerString = monikerString
            Name = Path.GetFileName(monikerString)
        End Sub
    End Class

    Public Class FilterInfoCollection
        Inherits List(Of FilterInfo)

        Public Sub New(ByVal category As Guid)
            Dim root As String = Environment.GetEnvironmentVariable("WATCHMAN_WEBCAMS")
            If root = "" OrElse Not Directory.Exists(root) Then Return
            Dim dirs As String() = Directory.GetDirectories(root)
            Array.Sort(dirs, StringComparer.Ordinal)
            For Each d As String In dirs
                Add(New FilterInfo(d))
            Next
        End Sub
    End Class

    Public Class VideoCaptureDevice
        Inherits AForge.Video.FrameThreadSource
        Private ReadOnly folder As String
        Private position As Integer

        Public Sub New(ByVal deviceMoniker As String)
            folder = deviceMoniker
            position = -1
        End Sub

        Protected Overrides Function GetFrame() As Bitmap
            Dim files As String() = Directory.GetFiles(folder)
            If files.Length = 0 Then Return Nothing
            Array.Sort(files, StringComparer.Ordinal)
            position = (position + 1) Mod files.Length
            Return Decode(File.ReadAllBytes(files(position)))
        End Function

        Public Sub DisplayPropertyPage(ByVal parentWindow As IntPtr)
            MessageBox.Show("Video device: " & Path.GetFileName(folder), "Properties")
        End Sub
    End Class

End Namespace
