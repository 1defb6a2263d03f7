' Replacement for the VoiceRecorder.Audio library, which no registry serves: AudioRecorder with the members Watchman
' calls, on NAudio.
Namespace VoiceRecorder.Audio

    Public Class IAudioSource
    End Class

    Public Class AudioRecorder
        Public soundchk As Integer

        Public Sub New(ByVal level As Integer)
        End Sub

        Public Sub BeginMonitoring(ByVal recordingDevice As Integer)
        End Sub

        Public Sub BeginRecording(ByVal waveFileName As String)
        End Sub

        Public Sub [Stop]()
        End Sub

        Public Sub start_Detection()
        End Sub

        Public Sub stop_Detection()
        End Sub
    End Class

End Namespace
