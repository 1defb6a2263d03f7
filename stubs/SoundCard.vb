' Replacement for the sound-card classes of Watchman's startaudiodetection (WaveInRecorder, WaveOutPlayer, FifoStream,
' WaveNative) and AudioFrame's SignalGenerator and FourierTransform: only the members the code calls. Recording and
' playing go through NAudio to the sound card (winmm.dll; here its stand-in libwinmm.so, see stubs/winmm/winmm.c).
Imports NAudio.Wave

Public Delegate Sub BufferDoneEventHandler(ByVal data As IntPtr, ByVal size As Integer)
Public Delegate Sub BufferFillEventHandler(ByVal data As IntPtr, ByVal size As Integer)

Public Class WaveNative
    Public Shared Function waveInGetNumDevs() As Integer
        Return WaveIn.DeviceCount
    End Function
End Class

''' <summary>Records input device device in format, handing each filled buffer of bufferSize bytes to doneProc.</summary>
Public Class WaveInRecorder
    Implements IDisposable
    Private ReadOnly source As New WaveIn(WaveCallbackInfo.FunctionCallback())
    Private ReadOnly doneProc As BufferDoneEventHandler

    Public Sub New(ByVal device As Integer, ByVal format As WaveFormat, ByVal bufferSize As Integer, ByVal bufferCount As Integer, ByVal doneProc As BufferDoneEventHandler)
        Me.doneProc = doneProc
        source.DeviceNumber = device
        source.WaveFormat = format
        ' NAudio sizes each buffer from whole milliseconds, so the buffers handed to doneProc only
        ' come near bufferSize. For example, 4096 bytes at 88200 bytes per second (44.1 kHz, 16
        ' bit, mono) gives 46 ms, a little under 4096 bytes. A bufferSize worth less than 1 ms
        ' gives 0.
        source.BufferMilliseconds = CInt(bufferSize * 1000L \ format.AverageBytesPerSecond)
        source.NumberOfBuffers = bufferCount
        AddHandler source.DataAvailable, AddressOf DataAvailable
        source.StartRecording()
    End Sub

    Private Sub DataAvailable(ByVal sender As Object, ByVal e As WaveInEventArgs)
        Dim pinned As Runtime.InteropServices.GCHandle = Runtime.InteropServices.GCHandle.Alloc(e.Buffer, Runtime.InteropServices.GCHandleType.Pinned)
        Try
            doneProc(pinned.AddrOfPinnedObject(), e.BytesRecorded)
        Finally
            pinned.Free()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        source.StopRecording()
        source.Dispose()
    End Sub
End Class

''' <summary>Plays on output device device (-1: the default one) what fillProc writes into each buffer of bufferSize bytes.</summary>
Public Class WaveOutPlayer
    Implements IDisposable, IWaveProvider
    Private ReadOnly output As New WaveOut(WaveCallbackInfo.FunctionCallback())
    Private ReadOnly format As WaveFormat
    Private ReadOnly fillProc As BufferFillEventHandler

    Public Sub New(ByVal device As Integer, ByVal format As WaveFormat, ByVal bufferSize As Integer, ByVal bufferCount As Integer, ByVal fillProc As BufferFillEventHandler)
        Me.format = format
        Me.fillProc = fillProc
        output.DeviceNumber = device
        output.NumberOfBuffers = bufferCount
        ' NAudio's WaveOut splits DesiredLatency over NumberOfBuffers, so each buffer again comes
        ' to about bufferSize. For example, 4096 bytes in 2 buffers at 88200 bytes per second
        ' gives 92 ms, which is 46 ms per buffer.
        output.DesiredLatency = CInt(bufferSize * 1000L * bufferCount \ format.AverageBytesPerSecond)
        output.Init(Me)
        output.Play()
    End Sub

    Private ReadOnly Property WaveFormat As WaveFormat Implements IWaveProvider.WaveFormat
        Get
            Return format
        End Get
    End Property

    Private Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer Implements IWaveProvider.Read
        Dim pinned As Runtime.InteropServices.GCHandle = Runtime.InteropServices.GCHandle.Alloc(buffer, Runtime.InteropServices.GCHandleType.Pinned)
        Try
            fillProc(pinned.AddrOfPinnedObject() + offset, count)
        Finally
            pinned.Free()
        End Try
        ' Because the full count is always returned, NAudio never sees the stream end, so playback
        ' runs until Dispose.
        Return count
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        output.Stop()
        output.Dispose()
    End Sub
End Class

''' <summary>Bytes written are read back in the same order.</summary>
Public Class FifoStream
    Private ReadOnly bytes As New Queue(Of Byte)

    Public ReadOnly Property Length As Long
        Get
            SyncLock bytes
                Return bytes.Count
            End SyncLock
        End Get
    End Property

    Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        SyncLock bytes
            For i As Integer = offset To offset + count - 1
                bytes.Enqueue(buffer(i))
            Next
        End SyncLock
    End Sub

    Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
        SyncLock bytes
            count = Math.Min(count, bytes.Count)
            For i As Integer = offset To offset + count - 1
                buffer(i) = bytes.Dequeue()
            Next
        End SyncLock
        Return count
    End Function

    ''' <summary>Drops what has not been read.</summary>
    Public Sub Flush()
        SyncLock bytes
            bytes.Clear()
        End SyncLock
    End Sub
End Class

Public Class SignalGenerator
    Private waveform As String = "Sine"
    Private samplingRate As Double = 44100
    Private samples As Integer = 1024
    Private frequency As Double = 1000
    Private amplitude As Double = 1

    Public Sub SetWaveform(ByVal value As String)
        waveform = value
    End Sub
    Public Sub SetSamplingRate(ByVal value As Double)
        samplingRate = value
    End Sub
    Public Sub SetSamples(ByVal value As Double)
        samples = CInt(value)
    End Sub
    Public Sub SetFrequency(ByVal value As Double)
        frequency = value
    End Sub
    Public Sub SetAmplitude(ByVal value As Double)
        amplitude = value
    End Sub

    ''' <summary>Samples of a sine wave (another waveform name gives a square wave).</summary>
    Public Function GenerateSignal() As Double()
        Dim signal(samples - 1) As Double
        For i As Integer = 0 To samples - 1
            signal(i) = amplitude * Math.Sin(2 * Math.PI * frequency * i / samplingRate)
            If waveform <> "Sine" Then signal(i) = amplitude * Math.Sign(signal(i))
        Next
        Return signal
    End Function
End Class

Public Class FourierTransform
    ''' <summary>Magnitude in decibels of the first half of the discrete Fourier transform of x.</summary>
    Public Shared Function FFTDb(ByVal x As Double()) As Double()
        Dim n As Integer = x.Length
        Dim result(n \ 2 - 1) As Double
        For k As Integer = 0 To n \ 2 - 1
            Dim re As Double = 0, im As Double = 0
            For t As Integer = 0 To n - 1
                re += x(t) * Math.Cos(2 * Math.PI * k * t / n)
                im -= x(t) * Math.Sin(2 * Math.PI * k * t / n)
            Next
            result(k) = 20 * Math.Log10(Math.Sqrt(re * re + im * im) + 0.0000001)
        Next
        Return result
    End Function
End Class
