' Replacement for AForge.Video, which no registry here serves: the video-source interface and its frame event as
' Watchman calls them, and JPEGStream, which fetches the JPEG at its URL over HTTP again and again (Login/Password
' as HTTP basic credentials when set) and raises NewFrame with each decoded image until SignalToStop.
Imports System.IO
Imports System.Net
Imports System.Threading

Namespace AForge.Video

    Public Delegate Sub NewFrameEventHandler(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)

    Public Class NewFrameEventArgs
        Inherits EventArgs
        Private ReadOnly img As Bitmap

        Public Sub New(ByVal frame As Bitmap)
            img = frame
        End Sub

        Public ReadOnly Property Frame() As Bitmap
            Get
                Return img
            End Get
        End Property
    End Class

    Public Interface IVideoSource
        Event NewFrame As NewFrameEventHandler
        Sub Start()
        Sub SignalToStop()
        ReadOnly Property IsRunning() As Boolean
    End Interface

    ''' <summary>Runs GetFrame on a background thread every Interval ms (25 a second) and raises NewFrame with each image.</summary>
    Public MustInherit Class FrameThreadSource
        Implements IVideoSource
        Private worker As Thread
        Private stopEvent As ManualResetEvent
        Protected Interval As Integer = 40

        Public Event NewFrame As NewFrameEventHandler Implements IVideoSource.NewFrame

        ''' <summary>The next frame, or Nothing when there is none this time.</summary>
        Protected MustOverride Function GetFrame() As Bitmap

        Public ReadOnly Property IsRunning() As Boolean Implements IVideoSource.IsRunning
            Get
                Return worker IsNot Nothing AndAlso worker.IsAlive
            End Get
        End Property

        Public Sub Start() Implements IVideoSource.Start
            If IsRunning Then Return
            stopEvent = New ManualResetEvent(False)
            worker = New Thread(AddressOf Run)
            worker.IsBackground = True
            worker.Start()
        End Sub

        Public Sub SignalToStop() Implements IVideoSource.SignalToStop
            If stopEvent IsNot Nothing Then stopEvent.Set()
        End Sub

        Private Sub Run()
            Do
                Dim frame As Bitmap = Nothing
                Try
                    frame = GetFrame()
                Catch ex As Exception
                    frame = Nothing
                End Try
                If frame IsNot Nothing Then
                    Try
                        RaiseEvent NewFrame(Me, New NewFrameEventArgs(frame))
                    Catch ex As Exception
                    End Try
                    frame.Dispose()
                End If
            Loop Until stopEvent.WaitOne(Interval)
        End Sub

        ''' <summary>Decodes image bytes into a Bitmap that does not keep the stream.</summary>
        Protected Shared Function Decode(ByVal data As Byte()) As Bitmap
            Using ms As New MemoryStream(data), img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Function
    End Class

    Public Class JPEGStream
        Inherits FrameThreadSource
        Public Login As String
        Public Password As String
        Private ReadOnly url As String

        Public Sub New(ByVal source As String)
            url = source
        End Sub

        Protected Overrides Function GetFrame() As Bitmap
            Using client As New WebClient()
                If Login <> "" OrElse Password <> "" Then
                    client.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Login & ":" & Password))
                End If
                Return Decode(client.DownloadData(url))
            End Using
        End Function
    End Class

End Namespace
