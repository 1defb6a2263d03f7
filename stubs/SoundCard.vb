' Stand-in for the sound-card classes of Watchman's startaudiodetection (WaveInRecorder, WaveOutPlayer, FifoStream,
' WaveNative) and AudioFrame's SignalGenerator and FourierTransform: only the members the code calls.
Imports NAudio.Wave

Public Delegate Sub BufferDoneEventHandler(ByVal data As IntPtr, ByVal size As Integer)
Public Delegate Sub BufferFillEventHandler(ByVal data As IntPtr, ByVal size As Integer)

Public Class WaveNative
    Public Shared Function waveInGetNumDevs() As Integer
        Return WaveIn.DeviceCount
    End Function
End Class

Public Class WaveInRecorder
    Implements IDisposable
    Public Sub New(ByVal device As Integer, ByVal format As WaveFormat, ByVal bufferSize As Integer, ByVal bufferCount As Integer, ByVal doneProc As BufferDoneEventHandler)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class WaveOutPlayer
    Implements IDisposable
    Public Sub New(ByVal device As Integer, ByVal format As WaveFormat, ByVal bufferSize As Integer, ByVal bufferCount As Integer, ByVal fillProc As BufferFillEventHandler)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class FifoStream
    Inherits IO.MemoryStream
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
