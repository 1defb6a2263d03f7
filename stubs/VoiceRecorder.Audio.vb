' Replacement for the VoiceRecorder.Audio library, which no registry serves: AudioRecorder with the members Watchman
' calls, on NAudio. It records a sound-input device (NAudio's WaveIn) in the device's own format to a WAV file
' (NAudio's WaveFileWriter) and measures the loudness of what the device hears.
Imports NAudio.Wave

Namespace VoiceRecorder.Audio

    ' Watchman imports VoiceRecorder.Audio.IAudioSource and uses nothing of it.
    Public Class IAudioSource
    End Class

    Public Class AudioRecorder
        ''' <summary>Set to 1 when detection measures a sound louder than the level given to New.</summary>
        Public soundchk As Integer

        Private ReadOnly level As Integer
        Private source As WaveIn
        Private writer As WaveFileWriter
        Private detecting As Boolean
        Private ReadOnly writerLock As New Object

        ''' <param name="level">Sound level in decibels, full scale being 100, above which detection reports a sound.</param>
        Public Sub New(ByVal level As Integer)
            Me.level = level
        End Sub

        ''' <summary>Opens input device recordingDevice in its own format and starts hearing it.</summary>
        Public Sub BeginMonitoring(ByVal recordingDevice As Integer)
            Dim caps As WaveInCapabilities = WaveIn.GetCapabilities(recordingDevice)
            Dim rates() As Integer = {11025, 22050, 44100, 48000, 96000}
            source = New WaveIn(WaveCallbackInfo.FunctionCallback())
            source.DeviceNumber = recordingDevice
            ' The device's best format: four flags per rate (mono 8 bit, stereo 8 bit, mono 16 bit, stereo 16 bit).
            For b As Integer = 19 To 0 Step -1
                If caps.SupportsWaveFormat(CType(1 << b, SupportedWaveFormat)) Then
                    source.WaveFormat = New WaveFormat(rates(b \ 4), If(b Mod 4 >= 2, 16, 8), 1 + b Mod 2)
                    Exit For
                End If
            Next
            AddHandler source.DataAvailable, AddressOf DataAvailable
            source.StartRecording()
        End Sub

        ''' <summary>Writes what the device hears from now on to the WAV file waveFileName.</summary>
        Public Sub BeginRecording(ByVal waveFileName As String)
            SyncLock writerLock
                writer = New WaveFileWriter(waveFileName, source.WaveFormat)
            End SyncLock
        End Sub

        ''' <summary>Stops hearing the device and closes the WAV file.</summary>
        Public Sub [Stop]()
            detecting = False
            If source IsNot Nothing Then
                source.StopRecording()
                source.Dispose()
                source = Nothing
            End If
            SyncLock writerLock
                If writer IsNot Nothing Then writer.Dispose()
                writer = Nothing
            End SyncLock
        End Sub

        Public Sub start_Detection()
            detecting = True
        End Sub

        ''' <summary>Ends detection, and hearing the device when it is not being recorded.</summary>
        Public Sub stop_Detection()
            detecting = False
            If writer Is Nothing Then [Stop]()
        End Sub

        Private Sub DataAvailable(ByVal sender As Object, ByVal e As WaveInEventArgs)
            SyncLock writerLock
                If writer IsNot Nothing Then writer.Write(e.Buffer, 0, e.BytesRecorded)
            End SyncLock
            If detecting AndAlso soundchk = 0 AndAlso Decibels(e.Buffer, e.BytesRecorded) > level Then soundchk = 1
        End Sub

        ''' <summary>Level of the loudest sample in decibels, 100 being full scale.</summary>
        Private Function Decibels(ByVal buffer() As Byte, ByVal count As Integer) As Double
            Dim peak As Integer = 0
            If source.WaveFormat.BitsPerSample = 16 Then
                For i As Integer = 0 To count - 2 Step 2
                    peak = Math.Max(peak, Math.Abs(CInt(BitConverter.ToInt16(buffer, i))))
                Next
            Else
                For i As Integer = 0 To count - 1
                    peak = Math.Max(peak, Math.Abs(buffer(i) - 128) * 256)
                Next
            End If
            Return 100 + 20 * Math.Log10(Math.Max(peak, 1) / 32768.0)
        End Function
    End Class

End Namespace
