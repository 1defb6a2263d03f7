' Handles the form's saved window placement, the camera property dialogs and all audio work.
' Recording starts one WAV recorder per checked input device in a dated folder, and
' stopaudiorecord stops them all. Detection captures from the device selected in sourcelist
' through a WaveInRecorder whose DataArrived callback feeds an audio frame for frequency
' rendering. When _isPlayer is set, the same data is pushed into _stream, which the Filler
' callback drains for playback. getaudiodevice fills the device lists in WaveIn order, so list
' indices double as device numbers.
#Region "Imports"

Imports System.Threading
Imports System.IO
Imports AForge.Video
Imports AForge.Vision
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports NAudio.Wave
Imports VoiceRecorder.Audio
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Management

#End Region

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Common"

    ''' <summary>
    ''' Reads srcset.mul one value per line: window state, then left, top, height and width. A
    ''' missing file, a negative value or a failed conversion all leave the form maximized.
    ''' </summary>
    Private Sub setscreenposition()
        If Not File.Exists(Application.StartupPath + "\srcset.mul") Then
            Me.WindowState = FormWindowState.Maximized
            Exit Sub
        End If

        Dim srread As New StreamReader(Application.StartupPath + "\srcset.mul", False)
        Dim lin As String
        lin = srread.ReadLine()
        ' A stored state of 2 is FormWindowState.Maximized, so the bounds lines are skipped.
        If lin = "2" Then
            GoTo er
        End If

        ' A non-numeric line makes CInt throw, and the empty Catch drops through to er, which
        ' maximizes the form.
        Try
            Me.WindowState = CInt(lin)
            If Val(lin) < 0 Then GoTo er
            lin = srread.ReadLine()
            If Val(lin) < 0 Then GoTo er
            Me.Left = CInt(lin)
            lin = srread.ReadLine()
            If Val(lin) < 0 Then GoTo er
            Me.Top = CInt(lin)
            lin = srread.ReadLine()
            If Val(lin) < 0 Then GoTo er
            Me.Height = CInt(lin)
            lin = srread.ReadLine()
            If Val(lin) < 0 Then GoTo er
            Me.Width = CInt(lin)
            GoTo done
        Catch ex As Exception
        End Try
er:
        Me.WindowState = FormWindowState.Maximized
' Both the er path and the success path end here, so the reader is closed either way.
done:
        srread.Close()
    End Sub

    ''' <summary>
    ''' Ignores req and returns the path of test.html in the startup folder.
    ''' </summary>
    Function getRequest(ByVal req As String) As String
        Return Application.StartupPath + "\test.html"
    End Function

#End Region

#Region "Tools"

    'Function to set camera1 properties.
    Public Function camera1propertypage()
        ' With IntPtr.Zero as the parent window, the capture device's own settings dialog is shown
        ' unowned.
        vidcap1.DisplayPropertyPage(IntPtr.Zero)
    End Function

    'Function to set camera2 properties.
    Public Function camera2propertypage()
        vidcap2.DisplayPropertyPage(IntPtr.Zero)
    End Function

    'Function to set camera3 properties.
    Public Function camera3propertypage()
        vidcap3.DisplayPropertyPage(IntPtr.Zero)
    End Function

    'Function to set camera4 properties.
    Public Function camera4propertypage()
        vidcap4.DisplayPropertyPage(IntPtr.Zero)
    End Function

    'Function to start audio recording.
    Public Function startaudiorecord()
        ' Recordings go to recordingpath\audio\<date>, and both folders are created on demand.
        If Not Directory.Exists(recordingpath + "\audio") Then
            Directory.CreateDirectory(recordingpath + "\audio")
        End If

        'creating a folder for recording
        todayvidnm = Date.Today
        ' Builds a dd-MM-yyyy folder name with zero-padded day and month, e.g. 5 March 2024 gives
        ' 05-03-2024.
        If Len(CStr(Date.Today.Day)) = 1 Then
            todayvidnm = "0" + CStr(Date.Today.Day)
        Else
            todayvidnm = CStr(Date.Today.Day)
        End If
        If Len(CStr(Date.Today.Month)) = 1 Then
            todayvidnm = todayvidnm + "-0" + CStr(Date.Today.Month)
        Else
            todayvidnm = todayvidnm + "-" + CStr(Date.Today.Month)
        End If
        todayvidnm = todayvidnm + "-" + CStr(Date.Today.Year)

        todayvidnm = todayvidnm.Replace("/", "-")
        If Not Directory.Exists(recordingpath + "\audio\" + todayvidnm) Then
            Directory.CreateDirectory(recordingpath + "\audio\" + todayvidnm)
        End If

        Dim filename As String
        Dim selectedDirectory As String = recordingpath + "\audio\" + todayvidnm
        Dim di As New System.IO.DirectoryInfo(selectedDirectory + "\")
        ' Existing .wav names with the extension stripped are added to an Integer list, so every
        ' .wav here is expected to have a numeric name.
        Dim aryFi As System.IO.FileInfo() = di.GetFiles()
        Dim fi1 As FileInfo
        Dim namelis As New List(Of Integer)
        For Each fi1 In aryFi
            If InStr(fi1.ToString, ".wav") > 0 Then
                namelis.Add(Replace(fi1.Name, ".wav", ""))
            End If

        Next

        'setting the audio monitor function
        If sourcelist.Items.Count <= 0 Then Exit Function
        ' With an empty folder, numbering starts at 1. i is the device index, while num counts
        ' only checked devices and sizes recaud, e.g. devices 0 and 2 checked record 1.wav and
        ' 2.wav into recaud(0) and recaud(1).
        If namelis.Count = 0 Then
            filename = "1.wav"
            Dim num As Integer = 0
            For i = 0 To chlist.Items.Count - 1
                If chlist.GetItemChecked(i) = True Then
                    filename = num + 1 & ".wav"
                    ReDim Preserve recaud(num)
                    recaud(num) = New AudioRecorder(30)
                    recaud(num).BeginMonitoring(i)
                    recaud(num).BeginRecording(selectedDirectory + "\" + filename)
                    num = num + 1
                End If
            Next
        Else
            ' Otherwise numbering continues past the largest existing number: with 1.wav to 3.wav
            ' present, sorting puts 3 last, so the checked devices write 4.wav, 5.wav and so on.
            namelis.Sort()
            Dim numb As Integer = Val(namelis.Item(namelis.Count - 1)) + 1
            Dim num As Integer = 0
            For i = 0 To chlist.Items.Count - 1
                If chlist.GetItemChecked(i) = True Then
                    filename = numb & ".wav"
                    ReDim Preserve recaud(num)
                    recaud(num) = New AudioRecorder(30)
                    recaud(num).BeginMonitoring(i)
                    recaud(num).BeginRecording(selectedDirectory + "\" + filename)
                    num = num + 1
                    numb = numb + 1
                End If
            Next
        End If
    End Function

    'Function to stop audio recording.
    Public Function stopaudiorecord()
        ' Stops each recorder that startaudiorecord placed in recaud, so that method must have run
        ' first.
        For i = 0 To recaud.Length - 1
            recaud(i).Stop()
        Next
    End Function

    ''' <summary>
    ''' Appends each captured buffer to waveWriter and flushes after every write so the file on disk
    ''' stays current. It does nothing while no writer is open, and errors are swallowed.
    ''' </summary>
    Private Sub sourceStream_DataAvailable(ByVal sender As Object, ByVal e As WaveInEventArgs)
        Try
            If waveWriter Is Nothing Then Return

            waveWriter.WriteData(e.Buffer, 0, e.BytesRecorded)
            waveWriter.Flush()
        Catch ex As Exception
        End Try
    End Sub


    'Function to start audio detection function.
    Public Function startaudiodetection()
        ' Detection needs at least one wave input device. The FIFO playback stream exists only in
        ' player mode.
        If WaveNative.waveInGetNumDevs() = 0 Then Exit Function

        If (_isPlayer) Then
            _stream = New FifoStream
        End If
        _audioFrame = New AudioFrame(_isTest)
        Start()
    End Function

    'Function to stop audio detection function.
    Public Function stopaudiodetection()
        ' Capture and playback stop before each detector in recauddet is told to stop.
        [Stop]()
        If recauddet IsNot Nothing Then Array.ForEach(recauddet, Sub(r) r.stop_Detection())
    End Function

    ''' <summary>
    ''' Finally clears each field even if Dispose throws, so Start never reuses a disposed object.
    ''' </summary>
    Private Sub [Stop]()

        If _recorder IsNot Nothing Then
            Try
                _recorder.Dispose()
            Finally
                _recorder = Nothing
            End Try
        End If

        If (_isPlayer) Then
            If _player IsNot Nothing Then
                Try
                    _player.Dispose()
                Finally
                    _player = Nothing
                End Try
            End If
            _stream.Flush()
        End If

    End Sub

    ''' <summary>
    ''' Stop runs first so a restart never leaves a second recorder open. Both recorder and player
    ''' use three buffers of _audioFrameSize * 2 bytes, and device -1 selects the default wave
    ''' output.
    ''' </summary>
    Private Sub Start()
        [Stop]()

        Try
            _waveFormat = New WaveFormat(_audioFrameSize, _audioBitsPerSample, _audioChannels)
            _recorder = New WaveInRecorder(sourcelist.SelectedIndex, _waveFormat, _audioFrameSize * 2, 3, New BufferDoneEventHandler(AddressOf DataArrived))
            If (_isPlayer) Then
                _player = New WaveOutPlayer(-1, _waveFormat, _audioFrameSize * 2, 3, New BufferFillEventHandler(AddressOf Filler))

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Playback callback: it supplies size bytes from _stream when that much is queued, and
    ''' otherwise zeros the buffer so silence plays instead of stale audio. The buffer is reused and
    ''' only grows.
    ''' </summary>
    Private Sub Filler(ByVal data As IntPtr, ByVal size As Integer)
        Try
            If (_isPlayer) Then
                If _playerBuffer Is Nothing OrElse _playerBuffer.Length < size Then
                    _playerBuffer = New Byte(size - 1) {}
                End If

                If _stream.Length >= size Then
                    _stream.Read(_playerBuffer, 0, size)
                Else
                    For i As Integer = 0 To _playerBuffer.Length - 1
                        _playerBuffer(i) = 0
                    Next
                End If

                Marshal.Copy(_playerBuffer, 0, data, size)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Recorder callback: it copies the native buffer into a managed array, queues it for playback
    ''' in player mode, then analyses and renders it.
    ''' </summary>
    Private Sub DataArrived(ByVal data As IntPtr, ByVal size As Integer)
        Try
            If _recorderBuffer Is Nothing OrElse _recorderBuffer.Length < size Then
                _recorderBuffer = New Byte(size - 1) {}
            End If

            If _recorderBuffer IsNot Nothing Then
                Marshal.Copy(data, _recorderBuffer, 0, size)

                If (_isPlayer) Then
                    _stream.Write(_recorderBuffer, 0, _recorderBuffer.Length)
                End If

                _audioFrame.Process(_recorderBuffer)
                ' The rendering parameter comes from the item chosen in ComboBox4.
                _audioFrame.RenderFrequencyDomain(GetSelecetedValue)

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Callbacks arrive off the UI thread, so Invoke re-runs this function on the UI thread to read
    ''' the combo box.
    ''' </summary>
    Private Function GetSelecetedValue() As Integer
        If ComboBox4.InvokeRequired Then
            Return CInt(ComboBox4.Invoke(New Func(Of Integer)(AddressOf GetSelecetedValue)))
        Else
            Return CInt(ComboBox4.SelectedItem)
        End If
    End Function

    'Function to get audio devices installed on system.
    Public Function getaudiodevice()
        ' Devices are listed in WaveIn order, so an item's index in sourcelist, chlist or chlist1
        ' equals the device number passed to the recorders.
        Dim devices As New List(Of WaveInCapabilities)
        For i As Integer = 0 To WaveIn.DeviceCount - 1
            devices.Add(WaveIn.GetCapabilities(i))
        Next
        sourcelist.Items.Clear()
        For Each cap As WaveInCapabilities In devices
            Dim listViewItem As New ListViewItem(cap.ProductName)
            sourcelist.Items.Add(listViewItem.Text)
            chlist.Items.Add(listViewItem.Text)
            chlist1.Items.Add(listViewItem.Text)
        Next
    End Function

#End Region

End Class
