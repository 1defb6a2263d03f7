Class AudioFrame
    ''' <summary>
    ''' Only RenderFrequencyDomain sets this, and only to 1; nothing here clears it back to 0.
    ''' </summary>
    Public chk As Integer = 0

    Private _canvasTimeDomain As Drawing.Bitmap
    Private _canvasTimeDomainTmp As Drawing.Bitmap
    Private _canvasFrequencyDomain As Drawing.Bitmap

    Private _waveLeft As Double()
    Private _waveRight As Double()
    Private _fftLeft As Double()
    Private _fftRight As Double()

    Private _signalGenerator As SignalGenerator
    Private _isTest As Boolean = False

    Public Sub New(ByVal isTest As Boolean)
        _isTest = isTest
    End Sub

    ''' <summary>
    ''' wave must be non-null even in test mode, because its length sizes the arrays first.
    ''' </summary>
    Public Sub Process(ByRef wave As Byte())

        '
        ' Get time domain vertices
        '

        ' get number of vertices
        ' = number of samples = number of bytes / 4
        ' - where 2 bytes (16 bits) = 1 sample and 1 vertex
        '         1 sample for left channel, 1 sample for right channel

        _waveLeft = New Double(wave.Length / 4 - 1) {}
        _waveRight = New Double(wave.Length / 4 - 1) {}

        ' convert short to double
        If _isTest = False Then
            Dim n As Integer = 0
            ' Each 4-byte frame holds the left Int16 at offset 0 and the right Int16 at offset 2.
            For li = 0 To wave.Length - 1 Step 4

                ' left channel
                _waveLeft(n) = BitConverter.ToInt16(wave, li)

                ' right channel
                _waveRight(n) = BitConverter.ToInt16(wave, li + 2)

                ' next sample
                n += 1
            Next
        Else
            ' create new signal generator
            _signalGenerator = New SignalGenerator()
            _signalGenerator.SetWaveform("Sine")
            _signalGenerator.SetSamplingRate(44100)
            _signalGenerator.SetSamples(2 ^ 14)
            _signalGenerator.SetFrequency(5000.0)
            _signalGenerator.SetAmplitude(32768)
            ' Both channels get the same 2^14 = 16384-sample tone, replacing the arrays sized from
            ' wave.
            _waveLeft = _signalGenerator.GenerateSignal()
            _waveRight = _signalGenerator.GenerateSignal()
        End If

        '
        ' Get frequency domain vertices
        '

        ' get left/right fft arrays
        _fftLeft = FourierTransform.FFTDb(_waveLeft)
        _fftRight = FourierTransform.FFTDb(_waveRight)

    End Sub

    Public Sub RenderTimeDomain(ByRef pictureBox As PictureBox)

        '
        ' Prepare time domain
        ' 

        ' instance current and tmp canvas
        _canvasTimeDomain = New Bitmap(pictureBox.Width, pictureBox.Height)
        _canvasTimeDomainTmp = New Bitmap(pictureBox.Width, pictureBox.Height)

        ' get graphic object
        Dim g As Graphics = Graphics.FromImage(_canvasTimeDomain)

        ' define background and pen
        Dim b As New SolidBrush(Color.FromArgb(0, 0, 0))
        Dim pen As New Pen(Color.WhiteSmoke)

        '
        ' Draw zero line
        '

        ' get canvas limits, in time domain reference left top corner
        Dim left = 0
        Dim top = 0
        Dim right = _canvasTimeDomain.Width
        Dim bottom = CInt(_canvasTimeDomain.Height / 2)

        ' get amplitude related to rectangle
        Dim centerY = bottom
        ' This leaves a 1-pixel gap around the centre line: the left channel is drawn above it,
        ' the right below.
        Dim maxY = bottom + 1
        Dim minY = bottom - 1

        ' draw center line
        g.DrawLine(pen, left, centerY, right, centerY)

        ' draw time domain for left and right channel
        ' get canvas limits, in time domain reference
        Dim leftLeft = 0
        Dim topLeft = 0
        Dim rightLeft = right
        Dim bottomLeft = minY
        Dim leftRight = 0
        Dim topRight = maxY
        Dim rightRight = right
        Dim bottomRight = _canvasTimeDomain.Height

        ' Point variables used in loops

        ' left channel
        Dim yMinLeft = topLeft
        Dim yMaxLeft = bottomLeft
        Dim yScaleLeft = (yMaxLeft - yMinLeft) / 2
        ' Maps ±32768 to ±half the band. At height 200 the band is 0..99, so 32767 lands near y
        ' 99.
        Dim yScaleFactorLeft = 0.5 * (yMaxLeft - yMinLeft) / 32768

        Dim pX0, pY0, pX1, pY1 As Integer
        pX0 = 0
        pY0 = 0

        For pEnd0 As Integer = leftLeft To rightLeft - 1
            ' first point, end
            pY1 = CInt(yScaleLeft + _waveLeft(CInt(_waveLeft.Length / (rightLeft - leftLeft) * pEnd0)) * yScaleFactorLeft)
            ' Column 0 only seeds the start point; line segments begin at column 1.
            If pEnd0 = 0 Then
                ' first pixel
                pX0 = 0
                pY0 = pY1
            Else
                ' draw line
                pen.Color = Color.LimeGreen
                g.DrawLine(pen, pX0, pY0, pEnd0, pY1)

                ' next point, begin
                pX0 = pEnd0
                pY0 = pY1
            End If
        Next

        ' right channel
        Dim yMinRight = topRight
        Dim yMaxRight = bottomRight
        Dim yScaleRight = CInt(yMinRight + ((yMaxRight - yMinRight) / 2))
        Dim yScaleFactorRight = (0.5 * (yMaxRight - yMinRight)) / 32768

        pX0 = 0
        pY0 = 0

        For pEnd1 As Integer = leftRight To rightRight - 1
            ' first point, end
            pY1 = CInt(yScaleRight + _waveRight(CInt(_waveRight.Length / (rightRight - leftRight) * pEnd1)) * yScaleFactorRight)
            If pEnd1 = 0 Then
                ' first pixel
                pX0 = 0
                pY0 = pY1
            Else
                ' draw line
                pen.Color = Color.Red
                g.DrawLine(pen, pX0, pY0, pEnd1, pY1)

                ' next point, begin
                pX0 = pEnd1
                pY0 = pY1
            End If
        Next

        ' render image
        Dim oldImage As Image = pictureBox.Image
        pictureBox.Image = _canvasTimeDomain
        If oldImage IsNot Nothing AndAlso oldImage IsNot _canvasTimeDomain Then oldImage.Dispose()

        ' The new bitmap is not disposed, because the picture box now shows it.
        g.Dispose()
        b.Dispose()
        pen.Dispose()
        _canvasTimeDomainTmp.Dispose()

    End Sub

    Public Sub RenderFrequencyDomain(ByVal amp As Object)

        Dim leftLeft, topLeft, rightLeft, bottomLeft As Integer
        ' 44100 / 64.5 = 683.7, stored as the Integer 684, which is the number of spectrum points
        ' checked.
        Dim totalVertexs As Integer = 44100 / 64.5

        ' define start and end position to render
        leftLeft = 0
        topLeft = 0

        rightLeft = totalVertexs
        bottomLeft = 0

        Dim bottomRight = totalVertexs

        Dim pointLeft As Double

        ' Any exception in the scan is caught and dropped, leaving chk as it was.
        Try

            For bVertex As Integer = leftLeft To rightLeft - 1
                pointLeft = CInt(_fftLeft(CInt(_fftLeft.Length / totalVertexs * bVertex)))

                ' Negative values are clamped to 0 before the threshold test.
                If pointLeft < 0 Then
                    pointLeft = 0
                End If

                ' amp is compared late-bound as Object. Only the left spectrum is scanned, and the
                ' scan stops at the first bin above amp.
                If (pointLeft > amp) Then
                    chk = 1
                    Exit For
                End If
            Next


        Catch ex As Exception

        End Try

    End Sub

End Class
